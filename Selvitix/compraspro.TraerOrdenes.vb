' Loads a saved purchase order or goods-receipt file into the purchase form's header controls and
' the dbocitems grid, handles exchange-rate and import-tax inputs, prints either the document list
' or the current document's product lines, and expands or collapses sections of TableLayoutPanel6.
' Each loader calls LimpiarOrdenesdeCompraPrev first, rebuilds the grid columns, then reads the
' file line by line and dispatches on each line's first character. The collapsible sections share
' one rule: each link toggles a row between 24 and an expanded height, and then Ajustarpanel1 must
' run so the panel height equals the sum of its row heights. The TextChanged and
' SelectedIndexChanged handlers recalculate only while their control has focus, so values the
' loaders assign in code do not trigger recalculation.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports System.Drawing.Printing
Imports System.Web
Imports System.Text
Imports System.Math
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Non-numeric text is replaced with 0 before DeterminaElCambio runs, so that routine always
    ''' receives a number. The background is reset only on editable boxes, which undoes the GotFocus
    ''' highlight.
    ''' </summary>
    Private Sub Txttasacambio_LostFocus(sender As Object, e As System.EventArgs) Handles txttasacambio.LostFocus
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0
        If Not txttasacambio.ReadOnly Then txttasacambio.BackColor = SystemColors.Window
        DeterminaElCambio()

    End Sub


    ''' <summary>
    ''' Read-only boxes are left alone; editable ones are highlighted and have all their text
    ''' selected, so typing replaces the whole rate.
    ''' </summary>
    Private Sub Txttasacambio_GotFocus(sender As Object, e As System.EventArgs) Handles txttasacambio.GotFocus
        If Not txttasacambio.ReadOnly Then
            txttasacambio.BackColor = System.Drawing.Color.LightGreen
            If txttasacambio.Text <> "" Then

                txttasacambio.SelectionStart = 0
                txttasacambio.SelectionLength = Len(txttasacambio.Text)
            End If
        End If
    End Sub
    Private Sub Txttasacambio_TextChanged(sender As Object, e As System.EventArgs) Handles txttasacambio.TextChanged
        ' Returns early unless the user is typing in the box. When a loader assigns a rate in code
        ' the box is not focused, so formulas and sale prices are not recomputed then.
        If Not txttasacambio.Focused Then Exit Sub
        AplicarFormula()
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' i selects the report: 0 prints the Dbcompra document list and 1 prints the DbProductos lines
    ''' of the current document; any other value prints nothing. iNorma is passed straight to
    ''' MadeReportPrinted.
    ''' </summary>
    Sub Imprimirtodos(i As Short, iNorma As Boolean)
        Dim EColPrint() As Integer
        Dim SColPrint() As Integer
        Dim TColPrint() As Integer
        Dim AlignCellPrinted() As Integer
        Dim FindedAliasFac As Boolean = False
        Dim SumColPrint() As String
        Dim WFPrintedxD As OpcionPrint = New OpcionPrint
        Dim sCOLP As Integer()
        If i = 0 Then
            ' These arrays are parallel, one entry per printed column, so all eight must stay the
            ' same length. EColPrint holds grid column indexes, and each TColPrint entry equals
            ' the SColPrint width of the column before it, starting at 0.
            EColPrint = New Integer() {0, 1, 2, 3, 4, 5, 7, 11}
            SColPrint = New Integer() {80, 200, 100, 100, 100, 100, 80, 150}
            TColPrint = New Integer() {0, 80, 200, 100, 100, 100, 100, 80}
            ' Only the last column, the document total, gets alignment 1.
            AlignCellPrinted = New Integer() {0, 0, 0, 0, 0, 0, 0, 1}
            '(t) Data print
            SumColPrint = New String() {"", "Total Documentos (" & lblitemsall.Text & ")", "", "-", "", "", "", lbtotalg.Text}
            sCOLP = New Integer() {80, 200, 100, 100, 100, 100, 80, 150}

            WFPrintedxD.MadeReportPrinted(iNorma, Dbcompra, Dbcompra.RowCount - 1, lblopcione.Text.ToUpper, "", 6, 7,
                                       True, EColPrint, SColPrint, TColPrint, AlignCellPrinted, SumColPrint, sCOLP, 0, True)

        ElseIf i = 1 Then
            ' Thirteen printed columns, including grid columns 34 and 35; the other twelve arrays
            ' in this branch also have thirteen entries and must keep that length.
            EColPrint = New Integer() {1, 34, 35, 2, 3, 4, 5, 6, 7, 10, 18, 20, 21}
            SColPrint = New Integer() {50, 30, 30, 100, 160, 90, 90, 90, 100, 100, 100, 40, 70}
            TColPrint = New Integer() {0, 55, 30, 30, 100, 160, 90, 90, 90, 100, 100, 110, 40}
            ' The only non-empty total cell besides the caption is the fifth, which shows the
            ' final total in both the local currency and the second currency, formatted with
            ' DecTot decimals.
            AlignCellPrinted = New Integer() {1, 0, 1, 0, 0, 1, 1, 1, 1, 1, 1, 0, 1}
            '(t) Data print
            SumColPrint = New String() {"", "Totales", "", "", Mone.ToString & " " & My_Formati(lbltotalfinal.Text, DecTot, 1) & "   / " &
                            Monex1.ToString & " " & My_Formati(lbltotramon.Text, DecTot, 1), "", "", "", "", "", "", "", ""}
            ' sCOLP differs from SColPrint in a few positions, such as 55 against 50 for the first
            ' column, so the two width sets are kept separately.
            sCOLP = New Integer() {55, 30, 30, 100, 160, 100, 90, 90, 100, 100, 100, 50, 80}

            WFPrintedxD.MadeReportPrinted(iNorma, DbProductos, DbProductos.RowCount - 1, "Productos Listados en Compra - Doc. " & label55.Text _
                                       & " Nro. " & lblfact1.Text & "Control Nro. " & txtcontrol.Text, "Proveedor: " & lblprov1.Text.ToUpper _
                                       & " de Fecha: " & lblfecha1.Text, 6, 7, True, EColPrint, SColPrint, TColPrint, AlignCellPrinted, SumColPrint, sCOLP, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' Sums the eight row heights and assigns the result to the panel, so any row change must be
    ''' followed by a call here. With the IniciarPpanel1 defaults the sum is
    ''' 24+52+220+24+24+24+24+190 = 582. Row heights are Single and are converted implicitly to the
    ''' Integer total.
    ''' </summary>
    Sub Ajustarpanel1()
        Dim AltoT As Integer = 582
        Dim AltoNuevoCelda As Integer = 0
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(0).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(1).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(2).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(3).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(4).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(5).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(6).Height
        AltoNuevoCelda += TableLayoutPanel6.RowStyles(7).Height
        TableLayoutPanel6.Height = AltoNuevoCelda
    End Sub
    ''' <summary>
    ''' Restores the default row heights. The panel height is set directly to 582, the same value
    ''' Ajustarpanel1 would compute for these rows.
    ''' </summary>
    Sub IniciarPpanel1()
        TableLayoutPanel6.RowStyles(0).Height = 24
        TableLayoutPanel6.RowStyles(1).Height = 52
        TableLayoutPanel6.RowStyles(2).Height = 220
        TableLayoutPanel6.RowStyles(3).Height = 24
        TableLayoutPanel6.RowStyles(4).Height = 24
        TableLayoutPanel6.RowStyles(5).Height = 24
        TableLayoutPanel6.RowStyles(6).Height = 24
        TableLayoutPanel6.RowStyles(7).Height = 190
        TableLayoutPanel6.Height = 582
    End Sub

    Private Sub Txtnaci_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnaci.KeyPress
        ' Both decimal separators are first passed through Cambiadecimales, so the user gets the
        ' separator that function returns whichever key was pressed.
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        ' Backspace, Enter, the separators and digits pass through; any other character is
        ' replaced and so is not typed.
        Select Case e.KeyChar
            Case ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves focus to the next import field.
        If e.KeyChar = ChrW(Keys.Enter) Then txtajus2i.Focus()

    End Sub


    Private Sub Txtnaci_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtnaci.TextChanged
        ' Import totals are recalculated only on user edits, not when the value is set in code.
        If Not txtnaci.Focused Then Exit Sub
        sumarImporta()
    End Sub
    Private Sub cmbivaImporta1_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbivaImporta1.SelectedIndexChanged
        ' Same focus guard as the text box, so selecting an item in code does not trigger a
        ' recalculation.
        If Not cmbivaImporta1.Focused Then Exit Sub
        sumarImporta()

    End Sub

    ''' <summary>
    ''' Maps a tax rate to the combo text and the rate label. 0 maps to tax name 0, Iva1 to name 1
    ''' and Iva2 to name 2. Any other nonzero rate falls back to Iva1, and because the comparison is
    ''' exact on Double, a value that differs only by rounding also falls back.
    ''' </summary>
    Private Sub DterminarIvaImport(ByVal MONTOIVA As Double)


        If MONTOIVA = 0 Then
            cmbivaImporta1.Text = DevTaxNameSTR(0)
            lblivaimporta.Text = "0"

        Else
            If MONTOIVA = Iva1 Then
                cmbivaImporta1.Text = DevTaxNameSTR(1)
                lblivaimporta.Text = Iva1
            ElseIf MONTOIVA = Iva2 Then
                cmbivaImporta1.Text = DevTaxNameSTR(2)
                lblivaimporta.Text = Iva2
            Else
                cmbivaImporta1.Text = DevTaxNameSTR(1)
                lblivaimporta.Text = Iva1
            End If
        End If
    End Sub

    Private Sub linklabelimporta_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklabelimporta.LinkClicked
        ' Any height at or below 24 counts as collapsed. Expanding row 6 to 388 from the defaults
        ' grows the panel from 582 to 582 - 24 + 388 = 946.
        If TableLayoutPanel6.RowStyles(6).Height <= 24 Then
            TableLayoutPanel6.RowStyles(6).Height = 388
            ' The exchange calculation is refreshed before the import section is shown, so its
            ' figures reflect the current rate.
            DeterminaElCambio()
            txtfobi.Focus()
        Else
            TableLayoutPanel6.RowStyles(6).Height = 24
        End If
        Ajustarpanel1()
    End Sub

    Private Sub linklabelcostos_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklabelcostos.LinkClicked
        ' Toggles the cost section, row 5, between 24 and 161 and focuses its first field when it
        ' opens.
        If TableLayoutPanel6.RowStyles(5).Height <= 24 Then
            TableLayoutPanel6.RowStyles(5).Height = 161
            txtprobase.Focus()
        Else
            TableLayoutPanel6.RowStyles(5).Height = 24
        End If
        Ajustarpanel1()
    End Sub
    ''' <summary>
    ''' Loads RutaMain &amp; EmpFolder &amp; "OrBuy\" &amp; enfile &amp; ".Ddo" and returns True on
    ''' success. The folder is created if missing, and the form is cleared before the file check, so
    ''' a missing file leaves an empty form and returns False. Any exception while reading also
    ''' returns False, and the form keeps whatever was filled in before the failure.
    ''' </summary>
    Friend Function TraerOrdendeCompra(ByVal enfile As String) As Boolean
        Dim Filetempo As String = RutaMain.ToString & EmpFolder & "OrBuy\"
        If My.Computer.FileSystem.DirectoryExists(Filetempo) = False Then My.Computer.FileSystem.CreateDirectory(Filetempo)

        LimpiarOrdenesdeCompraPrev()
        If My.Computer.FileSystem.FileExists(Filetempo & enfile & ".Ddo") = False Then Return 0

        Try
            ' Columns are rebuilt in this fixed order because Rows.Add below passes fifteen values
            ' by position; the grid needs exactly columns 0 to 14 in this order.
            dbocitems.Columns.Clear()
            dbocitems.Columns.Add(0, "Cantidad")

            dbocitems.Columns.Add(1, "Código")
            dbocitems.Columns.Add(2, "Descripción")
            dbocitems.Columns.Add(3, IVApais.ToString)
            dbocitems.Columns.Add(4, "Presentación")
            dbocitems.Columns.Add(5, "Costo " & Mone.ToString)
            dbocitems.Columns.Add(6, "Sub Total " & Mone.ToString)
            dbocitems.Columns.Add(7, "Tipo")
            dbocitems.Columns.Add(8, "CCE")
            dbocitems.Columns.Add(9, "Qty")
            dbocitems.Columns.Add(10, "VTax")
            dbocitems.Columns.Add(11, "Empty")
            dbocitems.Columns.Add(12, "Moneda")
            dbocitems.Columns.Add(13, "vacio")
            dbocitems.Columns.Add(14, "a montar")


            Dim lineatmp0001 As New System.Text.StringBuilder
            ' The file uses fixed file number 1, and the Catch closes it too, so an error cannot
            ' leave it open for the next load.
            FileOpen(1, Filetempo & enfile & ".Ddo", OpenMode.Input)
            Dim camposr() As String
            Do While Not EOF(1)
                ' The preset array is replaced by Split. Mid from position 2 drops the marker
                ' character, and the appended "^" adds an empty trailing field; a header with
                ' fewer than ten fields throws and ends the load with False.
                camposr = New String(20) {}
                lineatmp0001.Length = 0
                lineatmp0001.Append(LineInput(1))
                If Strings.Left(lineatmp0001.ToString, 1) = "*" Then
                    camposr = Split(Mid(lineatmp0001.ToString & "^", 2), "^")
                    ' Val turns a non-numeric order number into 0.
                    txtnrordene.Text = Val(camposr(0))   'Modif 15-02-19
                    lblfechaordenc.Text = camposr(1)
                    txtidprov.Text = camposr(2)
                    txtrifprov.Text = camposr(3)
                    txtprov.Text = camposr(4)
                    txtdir.Text = camposr(5)
                    txtmail.Text = camposr(6)
                    txttelef.Text = camposr(7)
                    ' The currency code in field 8 becomes a currency name that drives both
                    ' combos. The rate for that currency is then looked up and applied through
                    ' DeterminaElCambio, without the TextChanged recalculation, because the box is
                    ' not focused.
                    lblmonedaordenc.Text = DevMonedaSTR(Val(camposr(8)))
                    cmbambito.Text = lblmonedaordenc.Text
                    cmbtipomenda.Text = lblmonedaordenc.Text
                    Label129.Text = "Moneda"
                    lblstatusoc.Text = LoStatusOrdenCompraSTR(Val(camposr(9)))
                    txttasacambio.Text = DevMonedaValorcambioInternaDBL(cmbtipomenda.Text)
                    DeterminaElCambio()
                ElseIf Strings.Left(lineatmp0001.ToString, 1) = "~" Then
                    camposr = Split(Mid(lineatmp0001.ToString & "^", 2), "^")
                    lblivaret.Text = My_Formati(camposr(0), DecTot, 1)
                    lblislrret.Text = My_Formati(camposr(1), DecTot, 1)
                    ' Condition 1 is kept as is; any other value maps to condition 0, and
                    ' PreparaCondicion then applies it to the form.
                    If LoDevConditionINT(camposr(5)) = 1 Then
                        cmbcondicion.Text = LoDevConditionSTR(1)
                    Else
                        cmbcondicion.Text = LoDevConditionSTR(0)
                    End If
                    PreparaCondicion()
                ElseIf Strings.Left(lineatmp0001.ToString, 1) = "{" Then
                    ' Eight tabs are appended so short item lines still reach index 12. For
                    ' example, a line with 5 fields (4 tabs) becomes 12 tabs, giving 13 elements,
                    ' indexes 0 to 12. Fields 9 and 10 go through CDbl, so empty or non-numeric
                    ' values throw and the load returns False.
                    camposr = Split(Mid(lineatmp0001.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)
                    Dim AddIt As Boolean = True 'Modifica 15-02-19
                    ' Items with status 1 in field 12 are skipped, so the item count label below
                    ' counts only the rows that were added.
                    If Val(camposr(12)) = 1 Then AddIt = False 'Modifica 29-01-21 a 4 si fue pre-aplicado a 1 si no lo fue
                    ' The quantity is formatted with 3 decimals and the costs with DecTot; the
                    ' last two columns start as "" and 0.
                    If AddIt Then dbocitems.Rows.Add(My_Formati(camposr(0), 3, 0), camposr(1), camposr(2), camposr(3), camposr(4), My_Formati(camposr(5), DecTot, 1),
                                     My_Formati(camposr(6), DecTot, 1), camposr(7), camposr(8), CDbl(camposr(9)), CDbl(camposr(10)), camposr(11), Val(camposr(12)), "", 0)
                End If
            Loop
            FileClose(1)
            lbldetordenc.Text = "Orden " & enfile
            lblitemsordenc.Text = dbocitems.Rows.Count
            cmbtipodoc.Focus()
            Return 1
        Catch ex As Exception
            FileClose(1)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Same flow as TraerOrdendeCompra, but it reads from the RecpMer folder. Here "*" holds the
    ''' document data, "£" the supplier contact and currency, "Ç" the retentions and condition, "{"
    ''' the items, and "~" lines are ignored. PreAplicado is reset here and set by items marked 4.
    ''' </summary>
    Friend Function TraerOrdendeRecepcion(ByVal enfile As String) As Boolean
        Dim Filetempo As String = RutaMain.ToString & EmpFolder & "RecpMer\"
        If My.Computer.FileSystem.DirectoryExists(Filetempo) = False Then My.Computer.FileSystem.CreateDirectory(Filetempo)

        LimpiarOrdenesdeCompraPrev()
        If My.Computer.FileSystem.FileExists(Filetempo & enfile & ".Ddo") = False Then Return 0

        Try
            dbocitems.Columns.Clear()
            dbocitems.Columns.Add(0, "Cantidad")
            dbocitems.Columns.Add(1, "Código")
            dbocitems.Columns.Add(2, "Descripción")
            dbocitems.Columns.Add(3, IVApais.ToString)
            dbocitems.Columns.Add(4, "Presentación")
            dbocitems.Columns.Add(5, "Costo " & Mone.ToString)
            dbocitems.Columns.Add(6, "Sub Total " & Mone.ToString)
            dbocitems.Columns.Add(7, "Tipo")
            dbocitems.Columns.Add(8, "CCE")
            dbocitems.Columns.Add(9, "Qty")
            dbocitems.Columns.Add(10, "VTax")
            dbocitems.Columns.Add(11, "Empty")
            dbocitems.Columns.Add(12, "Moneda")
            dbocitems.Columns.Add(13, "vacio")
            dbocitems.Columns.Add(14, "a montar")
            PreAplicado = False
            Dim lineatmp0001 As New System.Text.StringBuilder
            FileOpen(1, Filetempo & enfile & ".Ddo", OpenMode.Input)
            Dim camposr() As String
            Do While Not EOF(1)
                camposr = New String(20) {}
                lineatmp0001.Length = 0
                lineatmp0001.Append(LineInput(1))
                If Strings.Left(lineatmp0001.ToString, 1) = "*" Then
                    camposr = Split(Mid(lineatmp0001.ToString & "^", 2), "^")
                    txtnrordene.Text = Val(camposr(0))
                    lblfechaordenc.Text = camposr(1)
                    ' The RIF and name are copied only when the supplier id is positive, so an id
                    ' of 0 leaves them blank after the clearing step.
                    txtidprov.Text = Val(camposr(2))
                    If Val(txtidprov.Text) > 0 Then
                        txtrifprov.Text = camposr(3)
                        txtprov.Text = camposr(4)
                    End If
                    lblocreg.Text = camposr(14)
                    lblobservaciones.Text = camposr(11)
                    lblobservadoc.Text = camposr(5)
                    lblhora.Text = camposr(9)
                    lbltransporte.Text = camposr(10)
                    lblstatusoc.Text = LoStatusOrdenCompraSTR(Val(camposr(13)))
                    ' The rate is looked up for whatever currency cmbtipomenda holds at this
                    ' point, which after clearing is Mone. A "£" line read later sets the currency
                    ' and looks up the rate again.
                    txttasacambio.Text = DevMonedaValorcambioInternaDBL(cmbtipomenda.Text)
                    ' The document type is applied and PreparaTipoDoc runs before the number and
                    ' control fields are filled.
                    cmbtipodoc.Text = camposr(6)
                    PreparaTipoDoc()
                    txtnumfac.Text = camposr(7)
                    txtcontrol.Text = camposr(12)
                    ' The same date fills both issue and due dates, and only when it parses as a
                    ' date; otherwise both keep their previous values.
                    If IsDate(camposr(8)) Then
                        txtdateemite.Text = camposr(8)
                        txtdatevence.Text = camposr(8)
                    End If
                ElseIf Strings.Left(lineatmp0001.ToString, 1) = "£" Then
                    camposr = Split(Mid(lineatmp0001.ToString & "^", 2), "^")
                    txtdir.Text = camposr(5)
                    txtmail.Text = camposr(6)
                    txttelef.Text = camposr(7)
                    lblmonedaordenc.Text = DevMonedaSTR(Val(camposr(8)))
                    cmbambito.Text = lblmonedaordenc.Text
                    cmbtipomenda.Text = lblmonedaordenc.Text
                    Label129.Text = "Moneda"
                    txttasacambio.Text = DevMonedaValorcambioInternaDBL(cmbtipomenda.Text)
                    DeterminaElCambio()
                ElseIf Strings.Left(lineatmp0001.ToString, 1) = "~" Then
                    'no hacer nada
                ElseIf Strings.Left(lineatmp0001.ToString, 1) = "Ç" Then
                    camposr = Split(Mid(lineatmp0001.ToString & "^", 2), "^")
                    lblivaret.Text = My_Formati(camposr(0), DecTot, 1)
                    lblislrret.Text = My_Formati(camposr(1), DecTot, 1)
                    If LoDevConditionINT(camposr(5)) = 1 Then
                        cmbcondicion.Text = LoDevConditionSTR(1)
                    Else
                        cmbcondicion.Text = LoDevConditionSTR(0)
                    End If
                    PreparaCondicion()
                ElseIf Strings.Left(lineatmp0001.ToString, 1) = "{" Then
                    camposr = Split(Mid(lineatmp0001.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)
                    Dim AddIt As Boolean = True 'Modificado 20-06-2010
                    ' Status 1 excludes the item. Status 4 still adds it but marks the whole
                    ' reception as already applied to stock.
                    If Val(camposr(12)) = 1 Then
                        AddIt = False 'Modificado 20 - 10 - 18, si It es una exclusion buy
                    ElseIf Val(camposr(12)) = 4 Then 'Si es pre-aplicado
                        PreAplicado = True
                    End If
                    ' Unlike orders, the quantity comes from field 14, and that value is also
                    ' stored numerically in the last column. This requires at least 7 fields per
                    ' line (n fields plus 8 tabs give n + 8 elements, and index 14 needs 15).
                    If AddIt Then dbocitems.Rows.Add(My_Formati(camposr(14), 3, 0), camposr(1), camposr(2), camposr(3), camposr(4), My_Formati(camposr(5), DecTot, 1),
                                     My_Formati(camposr(6), DecTot, 1), camposr(7), camposr(8), CDbl(camposr(9)), CDbl(camposr(10)), camposr(11), Val(camposr(12)), "", CDbl(camposr(14)))
                End If
            Loop
            FileClose(1)
            lbldetordenc.Text = "Recepción " & enfile
            lblitemsordenc.Text = dbocitems.Rows.Count
            ' Defaults to the local currency when no "£" line set one.
            If lblmonedaordenc.Text = "" Then lblmonedaordenc.Text = Mone.ToString
            ' Both messages appear only after the file is closed and all rows are loaded.
            If lblobservaciones.Text <> "" Then MsgBox(lblobservaciones.Text, MsgBoxStyle.Information, "Observaciones de Recepción # " & enfile)
            If PreAplicado Then MsgBox("¡Las existencias de los productos de esta compra ya fueron incluidas en el inventario, solo se aplicaran las caracteristicas sin existencias!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Existencia de productos ya incluida")
            cmbtipodoc.Focus()
            Return 1
        Catch ex As Exception
            FileClose(1)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Resets everything both loaders fill. Grid rows are cleared but the columns are kept, the
    ''' currency goes back to Mone, the rate to 0, and the hour is copied from the main form.
    ''' </summary>
    Sub LimpiarOrdenesdeCompraPrev()
        Label129.Text = ""
        lblmonedaordenc.Text = ""
        lblstatusoc.Text = ""
        lbldetordenc.Text = "No Definida"
        txtnrordene.Text = ""
        lblfechaordenc.Text = ""
        lblitemsordenc.Text = ""
        txtrifprov.Text = ""
        txtprov.Text = ""
        txtidprov.Text = ""
        txtdir.Clear()
        txttelef.Clear()
        txtmail.Clear()
        lblivaret.Text = 0
        lblislrret.Text = 0
        dbocitems.Rows.Clear()
        cmbtipomenda.Text = Mone.ToString
        txttasacambio.Text = 0
        PreAplicado = False
        lblocreg.Text = 0
        lblobservaciones.Text = 0
        lblobservadoc.Text = 0
        lblhora.Text = Main.lblhora.Text
        lbltransporte.Text = ""
    End Sub

    ''' <summary>
    ''' Recomputes the panel height without toggling any row.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Ajustarpanel1()
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Toggles row 3 between 24 and 24 + 28*2 = 80.
        If TableLayoutPanel6.RowStyles(3).Height <= 24 Then
            TableLayoutPanel6.RowStyles(3).Height = 24 + (28 * 2)
            txtdesc1.Focus()
        Else
            TableLayoutPanel6.RowStyles(3).Height = 24
        End If
        Ajustarpanel1()
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Toggles row 2 between 24 and 24 + 98*2 = 220, the same height IniciarPpanel1 gives it,
        ' so this section starts expanded.
        If TableLayoutPanel6.RowStyles(2).Height <= 24 Then
            TableLayoutPanel6.RowStyles(2).Height = 24 + (98 * 2)
            cmbtipodoc.Focus()
        Else
            TableLayoutPanel6.RowStyles(2).Height = 24
        End If
        Ajustarpanel1()
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Toggles row 1 between 24 and 24 + 14*2 = 52, which matches its default, so it starts
        ' expanded.
        If TableLayoutPanel6.RowStyles(1).Height <= 24 Then
            TableLayoutPanel6.RowStyles(1).Height = 24 + (14 * 2)
            Button10.Focus()
        Else
            TableLayoutPanel6.RowStyles(1).Height = 24
        End If
        Ajustarpanel1()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Row 0 expands to 52 but defaults to 24, so this section starts collapsed.
        If TableLayoutPanel6.RowStyles(0).Height <= 24 Then
            TableLayoutPanel6.RowStyles(0).Height = 24 + (14 * 2)
            txtnrordene.Focus()
        Else
            TableLayoutPanel6.RowStyles(0).Height = 24
        End If
        Ajustarpanel1()
    End Sub
    ''' <summary>
    ''' Turns the link red on hover.
    ''' </summary>
    Private Sub linklabel1_MouseHover(sender As Object, e As System.EventArgs) Handles LinkLabel1.MouseHover
        LinkLabel1.ForeColor = Color.Red
    End Sub

    Private Sub linklabel2_MouseHover(sender As Object, e As System.EventArgs) Handles LinkLabel2.MouseHover
        LinkLabel2.ForeColor = Color.Red
    End Sub

    Private Sub linklabel3_MouseHover(sender As Object, e As System.EventArgs) Handles LinkLabel3.MouseHover
        LinkLabel3.ForeColor = Color.Red
    End Sub

    Private Sub linklabel4_MouseHover(sender As Object, e As System.EventArgs) Handles LinkLabel4.MouseHover
        LinkLabel4.ForeColor = Color.Red
    End Sub

    Private Sub linklabel5_MouseHover(sender As Object, e As System.EventArgs) Handles LinkLabel5.MouseHover
        LinkLabel5.ForeColor = Color.Red
    End Sub
    Private Sub linklabelcostos_MouseHover(sender As Object, e As System.EventArgs) Handles linklabelcostos.MouseHover
        linklabelcostos.ForeColor = Color.Red
    End Sub
    ''' <summary>
    ''' Restores the link colour after the hover highlight.
    ''' </summary>
    Private Sub linklabelcostos_MouseLeave(sender As Object, e As System.EventArgs) Handles linklabelcostos.MouseLeave
        linklabelcostos.ForeColor = MyColorDordaBex
    End Sub

    Private Sub linklabelimporta_MouseHover(sender As Object, e As System.EventArgs) Handles linklabelimporta.MouseHover
        linklabelimporta.ForeColor = Color.Red
    End Sub
    Private Sub linklabelimporta_MouseLeave(sender As Object, e As System.EventArgs) Handles linklabelimporta.MouseLeave
        ' Same restore for the import link.
        linklabelimporta.ForeColor = MyColorDordaBex
    End Sub

End Class
