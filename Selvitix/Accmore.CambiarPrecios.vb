' Bulk-edits the checked rows of the dbchargue grid. Each routine walks every row, acts only where
' column 0 converts to True, writes a value or a recomputed figure into fixed columns, and returns
' how many rows it changed. Several routines move the pb1 progress bar from zero to the row count
' as they go. Directalos and CambiarPrecios share one pricing sequence: clean the cost, margin and
' discount cells, derive a base price from cost, rewrite the five sale prices, then refresh their
' percentage columns against the net-of-tax price, clamping negatives to zero.
Imports ZXing
Imports ZXing.Common
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports DTPDFiscalCOM

Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when the uppercased text equals one of DevUniMedidaStr(0) to
    ''' DevUniMedidaStr(8), stopping at the first match; salto only ever reaches 0 or 1, so it acts
    ''' as a found flag. Only the input is uppercased, so entries from DevUniMedidaStr match only if
    ''' they are already uppercase.
    ''' </summary>
    Public Function chequeaTipos(ByVal ndonde As String) As Boolean
        Dim salto As Integer = 0
        Dim i As Integer = 0
        For i = 0 To 8
            If ndonde.ToUpper = DevUniMedidaStr(i) Then
                salto = salto + 1
                Exit For
            End If
        Next
        If salto = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes ab into column 24 of every checked row and returns the count. pb1 is sized to all
    ''' rows, not just checked ones, so it advances once per row visited; the last assignment leaves
    ''' it full even when there are no rows.
    ''' </summary>
    Public Function ExTAgotada(ByVal ab As Double) As Integer
        Dim id As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        Dim i As Integer
        For i = 0 To dbchargue.RowCount - 1
            ' A row is processed only when its column 0 value converts to True; the same test
            ' gates every routine in this class part.
            If dbchargue.Item(0, i).Value Then
                dbchargue.Item(24, i).Value = ab
                id = id + 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return id
    End Function

    ''' <summary>
    ''' Replaces each case-insensitive occurrence of ab in column 2 of checked rows with cd and
    ''' returns how many rows contained ab. Matching is done on uppercased copies, so a changed cell
    ''' is stored entirely in uppercase, not just the replaced part, while cells without a match
    ''' keep their case. Example: "Cafe molido" with ab "molido" and cd "grano" becomes "CAFE
    ''' GRANO".
    ''' </summary>
    Public Function Reemplazalos(ByVal ab As String, ByVal cd As String) As Integer
        Dim ind As Integer = 0
        Dim idx As Integer
        Dim a As Integer
        For idx = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, idx).Value Then
                a = InStr(CStr(dbchargue.Item(2, idx).Value).ToUpper, ab.ToUpper)
                If a > 0 Then
                    dbchargue.Item(2, idx).Value = Replace(CStr(dbchargue.Item(2, idx).Value).ToUpper, ab.ToUpper, cd.ToUpper)
                    ind = ind + 1
                End If
            End If
        Next
        Return ind
    End Function

    ''' <summary>
    ''' Unlike Reemplazalos, this matches the whole cell of column ncelda rather than a substring: a
    ''' checked row whose value equals ab ignoring case gets cd in uppercase. ncelda must be a valid
    ''' column index of dbchargue.
    ''' </summary>
    Public Function ReemplazaCampo(ByVal ab As String, ByVal cd As String, ByVal ncelda As Integer) As Integer
        Dim ind As Integer = 0
        Dim idx As Integer
        For idx = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, idx).Value Then
                If ab.ToUpper = CStr(dbchargue.Item(ncelda, idx).Value).ToUpper Then
                    dbchargue.Item(ncelda, idx).Value = cd.ToUpper
                    ind = ind + 1
                End If
            End If
        Next
        Return ind
    End Function

    ''' <summary>
    ''' Same pattern as ExTAgotada, but ab goes into column 21 of each checked row.
    ''' </summary>
    Public Function Descuentalos(ByVal ab As Double) As Integer
        Dim id As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        Dim i As Integer
        For i = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, i).Value Then
                dbchargue.Item(21, i).Value = ab
                id = id + 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return id
    End Function
    ''' <summary>
    ''' Same pattern as ExTAgotada, but ab goes into column 22 of each checked row.
    ''' </summary>
    Public Function Comisionalos(ByVal ab As Double) As Integer
        Dim id As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        Dim i As Integer
        For i = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, i).Value Then
                dbchargue.Item(22, i).Value = ab
                id = id + 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return id
    End Function

    ''' <summary>
    ''' Sets column 4 to ab in uppercase. That column holds the tax name that CambiarPrecios
    ''' compares against DevTaxNameSTR and that Directalos passes to DevTaxNowValorDbl. Unlike the
    ''' numeric setters, it leaves pb1 untouched.
    ''' </summary>
    Public Function Impuestalos(ByVal ab As String) As Integer
        Dim id As Integer = 0
        Dim i As Integer
        For i = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, i).Value Then
                dbchargue.Item(4, i).Value = ab.ToUpper
                id = id + 1
            End If
        Next
        Return id
    End Function

    ''' <summary>
    ''' Sets one margin on every checked row, column 6 when alt is 0 and column 7 for any other alt,
    ''' then reprices the row from its cost. The base price is cost + cost*col6/100 + cost*col7/100
    ''' and is stored in column 8; the five sale prices are rewritten and their percentage columns
    ''' refreshed. Returns the number of rows repriced.
    ''' </summary>
    Public Function Directalos(ByVal ab As Double, ByVal alt As Integer) As Integer
        Dim id As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        Dim i As Integer
        For i = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, i).Value Then
                If alt = 0 Then
                    dbchargue.Item(6, i).Value = ab
                Else
                    dbchargue.Item(7, i).Value = ab
                End If
                Dim lname As String = dbchargue.Item(3, i).Value
                ' A blank or non-numeric cost is set to 0, and a cost of 0 or less is then
                ' replaced by the current base price in column 8, so a row without a cost is
                ' priced from its old base price.
                If IsNumeric(dbchargue.Item(5, i).Value) = False Then
                    dbchargue.Item(5, i).Value = 0
                End If
                If dbchargue.Item(5, i).Value <= 0 Then
                    dbchargue.Item(5, i).Value = dbchargue.Item(8, i).Value
                End If
                Dim lcosto As Double = dbchargue.Item(5, i).Value
                If IsNumeric(dbchargue.Item(6, i).Value) = False Then
                    dbchargue.Item(6, i).Value = 0
                End If
                Dim lutilidad As Double = dbchargue.Item(6, i).Value
                If IsNumeric(dbchargue.Item(7, i).Value) = False Then
                    dbchargue.Item(7, i).Value = 0
                End If
                Dim ldicorto As Double = dbchargue.Item(7, i).Value
                Dim liva As Double
                ' With YesIva off, liva is 0 and the divisor below becomes 1, so percentages are
                ' taken on the gross sale price.
                If YesIva = True Then
                    liva = DevTaxNowValorDbl(dbchargue.Item(4, i).Value)
                Else
                    liva = 0
                End If
                Dim lprecio2 As Double
                Dim lprecio3 As Double
                Dim lprecio4 As Double
                If lcosto = 0 And lprecio4 > 0 Then
                    lcosto = lprecio4
                End If
                ' Worked example: cost 100 with column 6 = 30 and column 7 = 5 gives 30 and 5, so
                ' the base price lprecio4 is 135. The 0 form of My_Formati is used for values kept
                ' for arithmetic; the 1 form is used for values written back to cells.
                lprecio2 = My_Formati(lcosto * lutilidad / 100, DecTot, 0)
                lprecio3 = My_Formati(lcosto * ldicorto / 100, DecTot, 0)
                lprecio4 = My_Formati(lcosto + lprecio2 + lprecio3, DecTot, 0)
                ' Column 23 scales the base price into the reference used only for the fifth
                ' price's percentage in column 18; a factor of 2 turns the example base of 135
                ' into 270.
                Dim lpuntomedio As Double = lprecio4 * dbchargue.Item(23, i).Value
                dbchargue.Item(5, i).Value = My_Formati(lcosto, DecTot, 1)
                dbchargue.Item(8, i).Value = My_Formati(lprecio4, DecTot, 1)
                ' Each sale price is rounded to two decimals through Format. That yields text,
                ' which is converted back to Double with the current culture, and the value is
                ' then written back so the cells hold the My_Formati form.
                Dim lprecio As Double = Format(CDbl(dbchargue.Item(9, i).Value), "0.00")
                Dim lprecio_2 As Double = Format(CDbl(dbchargue.Item(11, i).Value), "0.00")
                Dim lprecio_3 As Double = Format(CDbl(dbchargue.Item(13, i).Value), "0.00")
                Dim lprecio_4 As Double = Format(CDbl(dbchargue.Item(15, i).Value), "0.00")
                Dim lprecio_5 As Double = Format(CDbl(dbchargue.Item(17, i).Value), "0.00")
                dbchargue.Item(9, i).Value = My_Formati(lprecio, DecTot, 1)
                dbchargue.Item(11, i).Value = My_Formati(lprecio_2, DecTot, 1)
                dbchargue.Item(13, i).Value = My_Formati(lprecio_3, DecTot, 1)
                dbchargue.Item(15, i).Value = My_Formati(lprecio_4, DecTot, 1)
                dbchargue.Item(17, i).Value = My_Formati(lprecio_5, DecTot, 1)
                '' REVISA PORCENTAJES
                Dim lporimp As Double
                ' The tax is turned into a divisor by text: Format pads it to two integer digits,
                ' the comma or dot is removed, so 16 gives "1.1600", read as 1.16, 5 gives 1.05
                ' and 12.5 gives 1.125. A rate of 100 or more would give the wrong
                ' divisor, so liva must stay below 100.
                lporimp = lprecio / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                ' Columns 10, 12, 14 and 16 compare the net-of-tax sale price with the base price
                ' through DevPorcent, while column 18 compares the fifth price with lpuntomedio
                ' instead. Example with liva 16: a price of 174 gives a net of 150, which is
                ' compared with 135.
                dbchargue.Item(10, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio_2 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(12, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio_3 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(14, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio_4 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(16, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio_5 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(18, i).Value = My_Formati(DevPorcent(lpuntomedio, lporimp), DecTot, 1)
                ' Any negative result is stored as 0, so these five columns are never left
                ' negative.
                If dbchargue.Item(10, i).Value < 0 Then
                    dbchargue.Item(10, i).Value = 0
                End If
                If dbchargue.Item(12, i).Value < 0 Then
                    dbchargue.Item(12, i).Value = 0
                End If
                If dbchargue.Item(14, i).Value < 0 Then
                    dbchargue.Item(14, i).Value = 0
                End If
                If dbchargue.Item(16, i).Value < 0 Then
                    dbchargue.Item(16, i).Value = 0
                End If
                If dbchargue.Item(18, i).Value < 0 Then
                    dbchargue.Item(18, i).Value = 0
                End If
                id = id + 1
            End If
            ' pb1 advances for every row, checked or not.
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return id
    End Function

    ''' <summary>
    ''' Moves the prices of checked rows by ab through DevPrecioVal, in the direction set by
    ''' lsumaresta, on the targets chosen by lcacc. A value of 0 changes all five sale prices; 1
    ''' changes the cost, which recomputes the base price and lpuntomedio from the existing margins;
    ''' 2 to 6 each change one sale price (columns 9, 11, 13, 15, 17). Any other lcacc changes no
    ''' price but still cleans the cells and refreshes the percentage columns. Returns the number of
    ''' checked rows.
    ''' </summary>
    Public Function CambiarPrecios(ByVal ab As Double, ByVal lcacc As Integer, ByVal lsumaresta As String) As Integer
        Dim id As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        Dim i As Integer
        Dim lcosto As Double
        Dim lutilidad As Double
        Dim ldicorto As Double
        Dim liva As Double
        Dim lprecio1 As Double
        Dim lprecio2 As Double
        Dim lprecio3 As Double
        Dim lprecio4 As Double
        Dim lprecio_4 As Double
        Dim lprecio_5 As Double
        Dim lpuntomedio As Double
        For i = 0 To dbchargue.RowCount - 1
            If dbchargue.Item(0, i).Value Then
                ' The tax rate comes from matching the column 4 name against the first three tax
                ' names, giving Iva1, Iva2 or Iva3. The fourth name, any other name, and YesIva
                ' off all give 0, which makes the divisor below 1. Unlike Directalos, the rate is
                ' looked up here rather than through DevTaxNowValorDbl.
                If YesIva = True Then
                    If dbchargue.Item(4, i).Value = DevTaxNameSTR(1) Then
                        liva = Iva1
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(2) Then
                        liva = Iva2
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(3) Then
                        liva = Iva3
                    ElseIf dbchargue.Item(4, i).Value = DevTaxNameSTR(4) Then
                        liva = 0
                    Else
                        liva = 0
                    End If
                Else
                    liva = 0
                End If
                ' Same cleanup as Directalos: non-numeric cost, margin and discount become 0, and
                ' a cost of 0 or less falls back to column 8.
                If IsNumeric(dbchargue.Item(5, i).Value) = False Then
                    dbchargue.Item(5, i).Value = 0
                End If
                If dbchargue.Item(5, i).Value <= 0 Then
                    dbchargue.Item(5, i).Value = dbchargue.Item(8, i).Value
                End If
                lcosto = dbchargue.Item(5, i).Value
                If IsNumeric(dbchargue.Item(6, i).Value) = False Then
                    dbchargue.Item(6, i).Value = 0
                End If
                lutilidad = dbchargue.Item(6, i).Value
                If IsNumeric(dbchargue.Item(7, i).Value) = False Then
                    dbchargue.Item(7, i).Value = 0
                End If
                ldicorto = dbchargue.Item(7, i).Value
                ' The base price and lpuntomedio are computed before the change. Price-only modes
                ' (0 and 2 to 6) keep them, so only the percentages move; mode 1 recomputes them.
                Dim lprecio2n As Double = My_Formati(lcosto * lutilidad / 100, DecTot, 0)
                Dim lprecio3n As Double = My_Formati(lcosto * ldicorto / 100, DecTot, 0)
                lprecio4 = My_Formati(lcosto + lprecio2n + lprecio3n, DecTot, 0)
                lpuntomedio = lprecio4 * dbchargue.Item(23, i).Value

                lprecio1 = Format(CDbl(dbchargue.Item(9, i).Value), "0.00")
                lprecio2 = Format(CDbl(dbchargue.Item(11, i).Value), "0.00")
                lprecio3 = Format(CDbl(dbchargue.Item(13, i).Value), "0.00")
                lprecio_4 = Format(CDbl(dbchargue.Item(15, i).Value), "0.00")
                lprecio_5 = Format(CDbl(dbchargue.Item(17, i).Value), "0.00")
                ' CDbl throws on non-numeric lsumaresta, so it must hold a number. Only a value
                ' equal to 0 selects subtraction; any other number, including a negative one,
                ' selects addition.
                Dim suma As String = "+"
                If CDbl(lsumaresta) = 0 Then
                    suma = "-"
                End If
                If (lcacc = 0) Then
                    lprecio1 = My_Formati(DevPrecioVal(lprecio1, ab, suma), DecTot, 0)
                    lprecio2 = My_Formati(DevPrecioVal(lprecio2, ab, suma), DecTot, 0)
                    lprecio3 = My_Formati(DevPrecioVal(lprecio3, ab, suma), DecTot, 0)
                    lprecio_4 = My_Formati(DevPrecioVal(lprecio_4, ab, suma), DecTot, 0)
                    lprecio_5 = My_Formati(DevPrecioVal(lprecio_5, ab, suma), DecTot, 0)
                ElseIf (lcacc = 1) Then
                    ' In cost mode the sale prices stay as read, and the percentages below are
                    ' then measured against the new base. Example: if DevPrecioVal turns cost 100
                    ' into 110, margins 30 and 5 give a base of 110 + 33 + 5.5 = 148.5.
                    lcosto = My_Formati(DevPrecioVal(lcosto, ab, suma), DecTot, 0)
                    lprecio2n = My_Formati(lcosto * lutilidad / 100, DecTot, 0)
                    lprecio3n = My_Formati(lcosto * ldicorto / 100, DecTot, 0)
                    lprecio4 = My_Formati(lcosto + lprecio2n + lprecio3n, DecTot, 0)
                    lpuntomedio = lprecio4 * dbchargue.Item(23, i).Value
                ElseIf (lcacc = 2) Then
                    lprecio1 = My_Formati(DevPrecioVal(lprecio1, ab, suma), DecTot, 0)
                ElseIf (lcacc = 3) Then
                    lprecio2 = My_Formati(DevPrecioVal(lprecio2, ab, suma), DecTot, 0)
                ElseIf (lcacc = 4) Then
                    lprecio3 = My_Formati(DevPrecioVal(lprecio3, ab, suma), DecTot, 0)
                ElseIf (lcacc = 5) Then
                    lprecio_4 = My_Formati(DevPrecioVal(lprecio_4, ab, suma), DecTot, 0)
                ElseIf (lcacc = 6) Then
                    lprecio_5 = My_Formati(DevPrecioVal(lprecio_5, ab, suma), DecTot, 0)
                End If

                ' All cells are written back even in modes that changed nothing, so every checked
                ' row leaves with its cost, base price and five prices in the My_Formati form.
                dbchargue.Item(5, i).Value = My_Formati(lcosto, DecTot, 1)
                dbchargue.Item(8, i).Value = My_Formati(lprecio4, DecTot, 1)
                dbchargue.Item(9, i).Value = My_Formati(lprecio1, DecTot, 1)
                dbchargue.Item(11, i).Value = My_Formati(lprecio2, DecTot, 1)
                dbchargue.Item(13, i).Value = My_Formati(lprecio3, DecTot, 1)
                dbchargue.Item(15, i).Value = My_Formati(lprecio_4, DecTot, 1)
                dbchargue.Item(17, i).Value = My_Formati(lprecio_5, DecTot, 1)
                ' REVISA PORCENTAJES
                Dim lporimp As Double
                ' Same percentage refresh as Directalos, using the looked-up liva and the base
                ' price and lpuntomedio, which are updated only in cost mode.
                lporimp = lprecio1 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(10, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio2 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(12, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio3 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(14, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio_4 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(16, i).Value = My_Formati(DevPorcent(lprecio4, lporimp), DecTot, 1)
                lporimp = lprecio_5 / Val("1." & Replace(Replace(Format(liva, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(18, i).Value = My_Formati(DevPorcent(lpuntomedio, lporimp), DecTot, 1)
                ' Negative results are stored as 0.
                If dbchargue.Item(10, i).Value < 0 Then
                    dbchargue.Item(10, i).Value = 0
                End If
                If dbchargue.Item(12, i).Value < 0 Then
                    dbchargue.Item(12, i).Value = 0
                End If
                If dbchargue.Item(14, i).Value < 0 Then
                    dbchargue.Item(14, i).Value = 0
                End If
                If dbchargue.Item(16, i).Value < 0 Then
                    dbchargue.Item(16, i).Value = 0
                End If
                If dbchargue.Item(18, i).Value < 0 Then
                    dbchargue.Item(18, i).Value = 0
                End If
                id = id + 1
            End If
            ' pb1 counts every row, so it ends full.
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return id
    End Function

End Class
