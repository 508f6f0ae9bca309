' Builds an inventory listing report on the Expinvent form. The toolbar click turns the sort and
' filter combo boxes into an ORDER BY clause and a parameterized WHERE clause. MyListados then
' queries the productos table and fills the db1 grid row by row. For each product it sums stock
' across pexiste and the ten deposit columns, picks the quantity to use from the stock-type combo
' via NtipoExisteINT, computes stock cost values, and drops rows that fail the stock-type test,
' while price cells go through ChangeMoneyADD to show them in the currency chosen in cmbmoneda.
Imports Microsoft.Office.Interop
Imports System.Data
Imports System.Data.SqlClient

Imports System.Net.WebClient
Imports System.Printing
Imports System.Drawing.Printing


Partial Public Class Expinvent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares only the SQL fragments and the filter value; querying, grid filling and row
    ''' filtering are left to MyListados, and the print and export buttons follow its result.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If listresult.Items.Count = 0 Then Exit Sub

        Dim porOrigen, Funcota, md6, Valfiltro As String, resCode As Short

        ' In demo mode, answering Yes (MsgBox result 6) opens RperoMain and abandons the report;
        ' answering No falls through and the report is still produced.
        If Ltrue = False And LdemoX <> 2 Then
            resCode = MsgBox("Esta es una Versión Demostrativa" + vbCrLf + _
                             "¿Desea activar el Producto?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, _
                             "Sistemas Dordabex - Demo")

            If resCode = 6 Then
                RperoMain.ShowDialog()
                Exit Sub
            End If

        End If

        ' Defaults are sort by description ascending, no WHERE clause and an empty filter value;
        ' an unrecognised cmborden text also falls back to description.
        porOrigen = "Order By pdescribe ASC"
        Funcota = ""
        Valfiltro = ""
        md6 = "ASC"

        If rbdesc.Checked = True Then md6 = "DESC"

        ' Column names come only from these fixed literals, never from typed text, which is why
        ' the ORDER BY can be concatenated straight into the SQL.
        Select Case cmborden.Text
            Case "Por Código"
                porOrigen = "Order By pcode " + md6
            Case "Por Referéncia"
                porOrigen = "Order By preferencia " + md6
            Case "Por Descripción"
                porOrigen = "Order By pdescribe " + md6
            Case "Por Departamento"
                porOrigen = "Order By pdepartamento " + md6
            Case "Por Sub-Departamento"
                porOrigen = "Order By psublinea " + md6
            Case "Por Marca"
                porOrigen = "Order By pmarca " + md6
            Case "Por Proveedor"
                porOrigen = "Order By pproveedor " + md6
            Case "Por Clasificación"
                porOrigen = "Order By psublineaa " + md6
            Case "Por Garantía"
                porOrigen = "Order By pgarantia " + md6
            Case "Por Extras"
                porOrigen = "Order By pextras " + md6
            Case "Por Impuesto"
                porOrigen = "Order By piva " + md6
            Case "Por Tipo de Producto"
                porOrigen = "Order By pden " + md6
            Case "Por Unidad de Medida"
                porOrigen = "Order By pmedida " + md6
            Case "Por Tipo de Empaque"
                porOrigen = "Order By pmedempaque " + md6
            Case "Por Cantidad por Empaque"
                porOrigen = "Order By pempaque " + md6
            Case "Por Observaciones"
                porOrigen = "Order By pobservacion " + md6
            Case "Por Precio de Costo"
                porOrigen = "Order By pcosto " + md6
            Case "Por Precios de Ventas"
                porOrigen = "Order By pventa1 " + md6
            Case "Por Existencia"
                porOrigen = "Order By pexiste " + md6
            Case Else
                porOrigen = "Order By pdescribe " + md6
        End Select

        If txtfiltrar.Text <> "" Then

            ' The stripped characters are written back into the text box, so the user sees the
            ' cleaned filter, and the cleaned text is what gets bound to @filtro.
            txtfiltrar.Text = Replace(txtfiltrar.Text, "'", "")
            txtfiltrar.Text = Replace(txtfiltrar.Text, "*", "")
            txtfiltrar.Text = Replace(txtfiltrar.Text, "!", "")
            txtfiltrar.Text = Replace(txtfiltrar.Text, "¡", "")

            Valfiltro = txtfiltrar.Text

            ' Matching is exact equality on the chosen column, not a partial match. An
            ' unrecognised field leaves Funcota empty, so MyListados binds no parameter and lists
            ' every product despite the typed text.
            Select Case cmbcampofiltra.Text

                Case "Código"
                    Funcota = "where pcode = @filtro"
                Case "Referéncia"
                    Funcota = "where preferencia = @filtro"
                Case "Descripción"
                    Funcota = "where pdescribe = @filtro"
                Case "Departamento"
                    Funcota = "where pdepartamento = @filtro"
                Case "Sub-Departamento"
                    Funcota = "where psublinea = @filtro"
                Case "Marca"
                    Funcota = "where pmarca = @filtro"
                Case "Proveedor"
                    Funcota = "where pproveedor = @filtro"
                Case "Clasificación"
                    Funcota = "where psublineaa = @filtro"
                Case "Garantía"
                    Funcota = "where pgarantia = @filtro"
                Case "Extras"
                    Funcota = "where pextras = @filtro"
                Case "Impuesto"
                    ' For the tax column the typed tax name is converted through DevTaxNameINT and
                    ' its number is bound instead of the text.
                    Valfiltro = CStr(DevTaxNameINT(txtfiltrar.Text))
                    Funcota = "where piva = @filtro"
                Case "Tipo de Producto"
                    Funcota = "where pden = @filtro"
                Case "Unidad de Medida"
                    Funcota = "where pmedida = @filtro"
                Case "Tipo de Empaque"
                    Funcota = "where pmedempaque = @filtro"
                Case "Cantidad por Empaque"
                    Funcota = "where pempaque = @filtro"
                Case "Observaciones"
                    Funcota = "where pobservacion = @filtro"
                Case "Precio de Costo"
                    Funcota = "where pcosto = @filtro"
                Case "Precios de Ventas"
                    Funcota = "where pventa1 = @filtro"
                Case "Existencia"
                    Funcota = "where pexiste = @filtro"
                Case Else
                    Funcota = ""

            End Select
        End If

        ' Adds the leading space, giving SQL such as "select * FROM productos  where pcode =
        ' @filtro Order By pcode ASC;" once MyListados joins the pieces.
        If Funcota.Length > 2 Then Funcota = " " + Funcota

        If MyListados(porOrigen, Funcota, Valfiltro) = True Then
            tlprint.Enabled = True
            tlexport.Enabled = True
            TabControl1.SelectTab(1)
        Else
            tlprint.Enabled = False
            tlexport.Enabled = False
            MsgBox("¡No hay Items para Preparar el reporte!", MsgBoxStyle.Exclamation, _
                   "No hay registros")
        End If

    End Sub
    ''' <summary>
    ''' Maps the stock-type combo text to the code MyListados tests: "Solo Disponible" 1, "Solo
    ''' Apartado" 2, "Solo Comprometido" 3, "Solo Agotado" 4, "Solo Producción" 5, and 0 for
    ''' anything else, meaning no stock-type filtering.
    ''' </summary>
    Public Function NtipoExisteINT(Nlor As String) As Short

        If Nlor = "Solo Disponible" Then
            NtipoExisteINT = 1
        ElseIf Nlor = "Solo Apartado" Then
            NtipoExisteINT = 2
        ElseIf Nlor = "Solo Comprometido" Then
            NtipoExisteINT = 3
        ElseIf Nlor = "Solo Agotado" Then
            NtipoExisteINT = 4
        ElseIf Nlor = "Solo Producción" Then
            NtipoExisteINT = 5
        Else
            NtipoExisteINT = 0
        End If

    End Function
    ''' <summary>
    ''' Returns True only when at least one row ends up in db1; it returns False on connection
    ''' failure (exiting before any assignment), an empty query result, no surviving rows, or an
    ''' exception.
    ''' </summary>
    Private Function MyListados(ByVal Loordeno As String, ByVal Condiciona As String, ByVal Valorfiltro As String) As Boolean
        Dim pr, Xbx, Nelem As Integer, LvPrint() As String, Muex As String, FilterSkip As Short, AddOK As Boolean
        Dim MverCost, MverCostoSIN, MXDSP As Double, PeRMoned As Short
        Dim KeyCol As String, SkipAll As Boolean


        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        ' MyData, MyCommand, MyAdapter and CoN are shared fields reused by every listing; clearing
        ' the parameters keeps an earlier @filtro from being carried into an unfiltered query.
        MyData = New DataTable()
        MyCommand.Connection = CoN

        ' Condiciona is either empty or begins with a space, and Loordeno always holds an ORDER BY
        ' clause supplied by the caller.
        MyCommand.CommandText = "select * FROM productos " & Condiciona & " " & Loordeno & ";"
        MyCommand.Parameters.Clear()
        If Condiciona <> "" Then MyCommand.Parameters.AddWithValue("@filtro", Valorfiltro)

        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                MyListados = False
                Exit Function
            End If


            PrepaleGrid()

            ' LvPrint has one slot more than the grid has columns; the fill loop stops at
            ' Columns.Count - 1, so the last slot stays unused.
            ReDim LvPrint(db1.Columns.Count)

            FilterSkip = NtipoExisteINT(cmbtipoeixte.Text)
            SkipAll = True
            KeyCol = ""

            ' Maps each grid header to its field name through ClaseCampos. If the grid shows any
            ' per-location quantity column, KeyCol ends up as the rightmost such column, and that
            ' column later replaces the computed quantity.
            For Xbx = 0 To db1.Columns.Count - 1

                Muex = ClaseCampos(db1.Columns.Item(Xbx).HeaderText)

                If Muex <> "" Then LvPrint(Xbx) = ClaseCampos(db1.Columns.Item(Xbx).HeaderText)
                If Muex = ("pexiste") Or Muex = ("pdeposito1") Or Muex = ("pdeposito2") Or Muex = ("pdeposito3") _
                        Or Muex = ("pdeposito4") Or Muex = ("pdeposito5") Or Muex = ("pdeposito6") Or Muex = ("pdeposito7") _
                        Or Muex = ("pdeposito8") Or Muex = ("pdeposito9") Or Muex = ("pdeposito10") _
                        Or Muex = ("pcomprometido") Or Muex = ("pproduce") Or Muex = ("papartado") Then
                    KeyCol = Muex
                    SkipAll = False
                End If

            Next

            For pr = 0 To MyData.Rows.Count - 1

                Dim ColsValues(db1.Columns.Count) As String
                Dim Muenex As Double
                Dim oEx, oApa, eCom, eProd As Double

                ' Total on hand across the main stock column and the ten deposits, each value
                ' passed through Reemplazardecimales first; e.g. pexiste 5 plus pdeposito1 3 with
                ' other deposits 0 gives oEx 8.
                oEx = My_Formati(CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pexiste").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito1").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito2").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito3").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito4").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito5").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito6").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito7").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito8").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito9").ToString)) + _
                                         CDbl(Reemplazardecimales(MyData.Rows(pr).Item("pdeposito10").ToString)), 3)
                oApa = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("papartado").ToString), 3)
                eCom = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("pcomprometido").ToString), 3)
                eProd = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("pproduce").ToString), 3)

                ' The default quantity adds every stock state: with oEx 8, papartado 2,
                ' pcomprometido 1 and pproduce 0, Muenex is 11. Code 1 narrows it to 8, and codes
                ' 4 and 0 keep the full total.
                Muenex = oEx + oApa + eCom + eProd

                If FilterSkip = 1 Then
                    Muenex = oEx
                ElseIf FilterSkip = 2 Then
                    Muenex = oApa
                ElseIf FilterSkip = 3 Then
                    Muenex = eCom
                ElseIf FilterSkip = 5 Then
                    Muenex = eProd
                End If

                ' Stock value of the chosen quantity, once with pcosto and once with pcostosalen;
                ' e.g. Muenex 8 and pcosto 2.5 give MverCost 20 before rounding to DecTot.
                MverCost = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("pcosto").ToString) * Muenex, DecTot)
                MverCostoSIN = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("pcostosalen").ToString) * Muenex, DecTot)

                MXDSP = CDbl(MyData.Rows(pr).Item("pagotado").ToString)

                PeRMoned = Val(MyData.Rows(pr).Item("pmoneydif").ToString)

                ' When a quantity column is shown, its own value overrides the stock-type choice
                ' for Muenex and both cost values, so the "**sumadas" cell and the code 1 and code
                ' 4 tests below use that column.
                If SkipAll = False And KeyCol <> "" Then
                    Muenex = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item(KeyCol).ToString), 3)
                    MverCost = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("pcosto").ToString) * Muenex, DecTot)
                    MverCostoSIN = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item("pcostosalen").ToString) * Muenex, DecTot)
                End If


                ' Each cell is chosen by its field name: "**" entries are computed values,
                ' quantities get 3 decimals, and costs and prices get DecTot decimals. Only pcosto
                ' and pventa1 to pventa5 are converted with the row's pmoneydif currency through
                ' ChangeMoneyADD; pcostosalen and pcostoreal stay in the stored currency.
                For Nelem = 0 To UBound(LvPrint) - 1

                    If LvPrint(Nelem) = ("**sumadas") Then
                        ColsValues(Nelem) = Muenex
                    ElseIf LvPrint(Nelem) = ("**costoexiste") Then
                        ColsValues(Nelem) = My_Formati(MverCost, DecTot, 1)

                    ElseIf LvPrint(Nelem) = ("**costoexistep") Then
                        ColsValues(Nelem) = My_Formati(MverCostoSIN, DecTot, 1)

                    ElseIf LvPrint(Nelem) = ("pexiste") Or LvPrint(Nelem) = ("pdeposito1") Or LvPrint(Nelem) = ("pdeposito2") Or LvPrint(Nelem) = ("pdeposito3") _
                        Or LvPrint(Nelem) = ("pdeposito4") Or LvPrint(Nelem) = ("pdeposito5") Or LvPrint(Nelem) = ("pdeposito6") Or LvPrint(Nelem) = ("pdeposito7") _
                        Or LvPrint(Nelem) = ("pdeposito8") Or LvPrint(Nelem) = ("pdeposito9") Or LvPrint(Nelem) = ("pdeposito10") _
                        Or LvPrint(Nelem) = ("pcomprometido") Or LvPrint(Nelem) = ("papartado") Or LvPrint(Nelem) = ("pproduce") Then
                        ColsValues(Nelem) = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item(LvPrint(Nelem)).ToString), 3)
                    ElseIf LvPrint(Nelem) = ("pcosto") Then
                        ColsValues(Nelem) = My_Formati(ChangeMoneyADD(Reemplazardecimales(MyData.Rows(pr).Item(LvPrint(Nelem)).ToString), PeRMoned), DecTot, 1)
                    ElseIf LvPrint(Nelem) = ("pcostosalen") Or LvPrint(Nelem) = ("pcostoreal") Then
                        ColsValues(Nelem) = My_Formati(Reemplazardecimales(MyData.Rows(pr).Item(LvPrint(Nelem)).ToString), DecTot, 1)
                    ElseIf LvPrint(Nelem) = ("pventa1") Or LvPrint(Nelem) = ("pventa2") Or LvPrint(Nelem) = ("pventa3") _
                     Or LvPrint(Nelem) = ("pventa4") Or LvPrint(Nelem) = ("pventa5") Then
                        ColsValues(Nelem) = My_Formati(ChangeMoneyADD(Reemplazardecimales(MyData.Rows(pr).Item(LvPrint(Nelem)).ToString), PeRMoned), DecTot, 1)
                    ElseIf LvPrint(Nelem) = ("pagotado") Then
                        ColsValues(Nelem) = My_Formati(MXDSP, DecTot, 1)
                    Else

                        ' Grid columns with no field mapping get an empty cell rather than a
                        ' lookup on a blank column name.
                        If Len(LvPrint(Nelem)) > 0 Then
                            ColsValues(Nelem) = MyData.Rows(pr).Item(LvPrint(Nelem)).ToString
                        Else
                            ColsValues(Nelem) = ""
                        End If
                    End If
                Next
                ' Stock-type test: codes 1, 2, 3 and 5 keep rows whose relevant quantity is
                ' positive. Code 4 keeps rows whose quantity is at or below the pagotado level,
                ' e.g. quantity 3 with pagotado 5 is kept. Code 0 keeps every row.
                AddOK = False

                If FilterSkip = 1 Then
                    If Muenex > 0 Then AddOK = True
                ElseIf FilterSkip = 2 Then
                    If oApa > 0 Then AddOK = True
                ElseIf FilterSkip = 3 Then
                    If eCom > 0 Then AddOK = True
                ElseIf FilterSkip = 4 Then
                    If Muenex <= MXDSP Then AddOK = True

                ElseIf FilterSkip = 5 Then
                    If eProd > 0 Then AddOK = True
                Else
                    AddOK = True

                End If

                If AddOK = True Then db1.Rows.Add(ColsValues)

            Next

            CN_Close(CoN)

            ' The count comes from db1, so it reflects only rows that passed the stock-type test,
            ' not how many rows the query returned.
            If db1.Rows.Count > 0 Then
                lblinformar.Text = db1.Rows.Count & " Items Listados"
                MyListados = True
            Else
                lblinformar.Text = db1.Rows.Count & "Sin Resultados"
                MyListados = False
            End If

        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            MyListados = False
        Finally
            CN_Close(CoN)
        End Try

    End Function


    ''' <summary>
    ''' Returns the price unchanged when it is zero or negative, or when cmbmoneda shows "Moneda del
    ''' Producto". Otherwise it passes the price, with the rate of the product's own currency (ilina
    ''' through DevMonedaSTR), to PriceInDifMoneyUPS. When the selected currency differs from Mone,
    ''' that result is passed with the selected currency's rate to PriceInDifMoneyDownS.
    ''' </summary>
    Private Function ChangeMoneyADD(clll As Double, ilina As Short) As Double
        ChangeMoneyADD = clll
        If clll > 0 Then
            If cmbmoneda.Text <> "Moneda del Producto" Then
                ChangeMoneyADD = PriceInDifMoneyUPS(clll, DevMonedaValorcambioInternaDBL(DevMonedaSTR(ilina)))

                If cmbmoneda.Text <> Mone.ToString Then ChangeMoneyADD = PriceInDifMoneyDownS(ChangeMoneyADD, _
                                                                                              DevMonedaValorcambioInternaDBL(cmbmoneda.Text))
            End If
        End If
    End Function

End Class
