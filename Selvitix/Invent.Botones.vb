' Handlers for the inventory form: toolbar buttons and the picture box forward to menu items
' through PerformClick, key filters restrict numeric fields, and changes to cost, currency and
' package fields start the cost and sales price recalculations. cmdsalvar.Enabled works as the
' edit-mode flag, and txtcode holds the current product. Most actions are blocked while editing,
' and many reload the product with FindProduct before acting so that they use fresh stock figures.
' The movement history for the selected period is built from a yearly tab-separated file, filtered
' by date, with rows from GetHist_MoveS added after the file rows; lblTipoReporte selects which
' history view VerHistoric builds.
Partial Public Class invent
    Inherits System.Windows.Forms.Form


    Private Sub Txtcostfact_TextChanged(sender As Object, e As EventArgs) Handles txtcostfact.TextChanged
        ' TextChanged also fires when the code itself assigns the text, so the Focused check
        ' limits the recalculation to typing by the user; KeepCostoOriginal runs before
        ' CalcularCosto.
        If Not txtcostfact.Focused Then Exit Sub
        KeepCostoOriginal()
        CalcularCosto()
    End Sub

    Private Sub CancelarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelarToolStripMenuItem.Click
        ' An existing product (Esnuevo = 0) is reloaded from storage, which drops the unsaved
        ' edits shown on screen. For a new product the code box is cleared instead. Esnuevo is
        ' then reset so the next save is not treated as a new product.
        Inv_bloqCotroles(True, 0)
        MsgBox("¡Se ha cancelado el Proceso!", MsgBoxStyle.Exclamation, "Proceso Cancelado")
        If Esnuevo = 0 Then
            If Not txtcode.Text = "" Then
                FindProduct(txtcode.Text)
            End If
        Else
            txtcode.Text = ""
        End If

        Esnuevo = 0
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Text = ""
        txtsearch.Focus()
    End Sub

#Region "Verificador de Cambios"
    ''' <summary>
    ''' Detecta si hubo algún cambio en la existencia y deposito, por movimiento añadido de compras, facturas o ajustes 
    ''' </summary>
    ''' <returns>Si ha cambiado retornará un VERDADERO </returns>
    ''' <remarks></remarks>
    Friend Function HaveChagenProduct() As Boolean
        ' Takes a snapshot of main stock and the ten deposit quantities before reloading; CDbl
        ' throws if any of these boxes is empty or not numeric. Index 11 is never filled.
        Dim Listme(11) As Double
        Listme(0) = CDbl(txtexistencia.Text)
        Listme(1) = CDbl(txtdeposito1.Text)
        Listme(2) = CDbl(txtdeposito2.Text)
        Listme(3) = CDbl(txtdeposito3.Text)
        Listme(4) = CDbl(txtdeposito4.Text)
        Listme(5) = CDbl(txtdeposito5.Text)
        Listme(6) = CDbl(txtdeposito6.Text)
        Listme(7) = CDbl(txtdeposito7.Text)
        Listme(8) = CDbl(txtdeposito8.Text)
        Listme(9) = CDbl(txtdeposito9.Text)
        Listme(10) = CDbl(txtdeposito10.Text)

        If Not txtcode.Text = "" Then 'Refrescar los datos obtenidos
            ' FindProduct overwrites the boxes with stored values; comparing them against the
            ' snapshot shows whether stock moved since the product was loaded.
            FindProduct(txtcode.Text)
        End If

        ' Example: existencia is 10 in the snapshot and 8 after the reload, so cambios becomes 1
        ' and the function returns True.
        Dim cambios As Int16 = 0
        If Not Listme(0) = CDbl(txtexistencia.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(1) = CDbl(txtdeposito1.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(2) = CDbl(txtdeposito2.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(3) = CDbl(txtdeposito3.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(4) = CDbl(txtdeposito4.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(5) = CDbl(txtdeposito5.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(6) = CDbl(txtdeposito6.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(7) = CDbl(txtdeposito7.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(8) = CDbl(txtdeposito8.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(9) = CDbl(txtdeposito9.Text) Then
            cambios = cambios + 1
        End If
        If Not Listme(10) = CDbl(txtdeposito10.Text) Then
            cambios = cambios + 1
        End If

        ' With no differences the function falls through and returns the Boolean default, False.
        If cambios > 0 Then
            Return True
        End If

    End Function


#End Region

    Private Sub btninicia_Click(sender As Object, e As EventArgs) Handles btninicia.Click
        DuplicarImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ToolStripMenuItem2.PerformClick() 'Clasificar
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Showhelp1("inventario", "")
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick() 'Finalizar
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ModificarCódigoDeProductoToolStripMenuItem.PerformClick() 'Actualizar codigo
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        AgregarSerialesToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        InsertarImagenDeProductoToolStripMenuItem1.PerformClick()
    End Sub

    Private Sub btnrevisar_Click(sender As Object, e As EventArgs) Handles btnrevisar.Click
        ModificarYAgregarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub invent_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Keeps the picture anchored to the right edge with a 19-pixel margin: a form 800 wide
        ' with a 150-wide picture gives Left = 631.
        pbpicture.Left = Me.Width - (pbpicture.Width + 19)
    End Sub

    Private Sub pbpicture_Click(sender As Object, e As EventArgs) Handles pbpicture.Click

        ' In edit mode a click loads a new image; otherwise it opens the viewer for the current
        ' one.
        If cmdsalvar.Enabled Then

            InsertarImagenDeProductoToolStripMenuItem1.PerformClick()
        Else
            VerImagenDeProductoToolStripMenuItem.PerformClick()
        End If


    End Sub

    Private Sub cmbiva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbiva.SelectedIndexChanged
        LlenarceldasIva()
    End Sub

    Private Sub Tlentradas_Click(sender As Object, e As EventArgs) Handles tlentradas.Click
        EntradaDeProToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' Reloading is skipped while editing, so unsaved changes on screen are not overwritten.
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        FindProduct(txtcode.Text)
    End Sub

    Private Sub Txtpzmax_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpzmax.KeyPress
        Select Case e.KeyChar
            ' Only digits, Backspace and Enter pass; any other key is suppressed by replacing it
            ' with character 0.
            Case "0"c To "9"c, ChrW(Keys.Back) : 'Allow this keys
            Case ChrW(Keys.Enter)
            Case Else : e.KeyChar = ChrW(0) ' Discard
        End Select

        ' Enter moves the cursor to the next field in the entry sequence.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtmaxdesc.Focus()
        End If
    End Sub

    Private Sub Txtmaxdesc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmaxdesc.KeyPress
        '.............Convertir comas en puntos....................
        If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
            ' A typed period or comma is first passed through Cambiadecimales; the filter below
            ' then accepts both separators.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ",", "." : 'Allow this keys
            Case Else : e.KeyChar = ChrW(0) ' Discard
        End Select

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtmaxcomis.Focus()
        End If
    End Sub

    Private Sub Txtmaxdesc_GotFocus(sender As Object, e As EventArgs) Handles txtmaxdesc.GotFocus
        ' Selecting the whole text lets the next keystroke replace the value instead of adding to
        ' it.
        If Not txtmaxdesc.Text = "" Then
            txtmaxdesc.SelectionStart = 0
            txtmaxdesc.SelectionLength = txtmaxdesc.Text.Length
        End If
    End Sub

    Private Sub Txtmaxcomis_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmaxcomis.KeyPress
        '.............Convertir comas en puntos....................
        If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ",", "." : 'Allow this keys
            Case Else : e.KeyChar = ChrW(0) ' Discard
        End Select
        Exit Sub
    End Sub

    Private Sub Txtmaxcomis_GotFocus(sender As Object, e As EventArgs) Handles txtmaxcomis.GotFocus
        If Not txtmaxcomis.Text = "" Then
            txtmaxcomis.SelectionStart = 0
            txtmaxcomis.SelectionLength = txtmaxcomis.Text.Length
        End If
    End Sub

    Private Sub EditarInformaciónDeLotesDeInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarInformaciónDeLotesDeInventarioToolStripMenuItem.Click
        ' Requires a loaded product and view mode; KeepLock blocks the edit with a warning.
        If txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled Then Exit Sub

        If KeepLock Then
            MsgBox("¡No está autorizado para Editar el producto actual!", MsgBoxStyle.Exclamation, "No autorizado a Editar")
        Else
            ' The product is reloaded so that the available quantity checked below is current.
            FindProduct(txtcode.Text)
            If chklotes.CheckState = CheckState.Checked Then
                ' Lots can only be assigned when the available quantity is above zero.
                If CDbl(lblmaxexisteavailable.Text) <= 0 Then
                    MsgBox("¡No hay existencia para asignar Lotes!", MsgBoxStyle.Exclamation, "Lotes de Inventario")
                    Exit Sub
                Else
                    ' The dialog receives the product code, the available quantity and the id of
                    ' the selected main currency before it is shown modally.
                    LotesFull.LOADED(0, txtcode.Text, "", CDbl(lblmaxexisteavailable.Text), DevMonedaID(cmbmonedappal.Text), 0)
                    LotesFull.ShowDialog()
                End If

            Else
                MsgBox("¡Este producto no maneja Lotes de Inventarios!", MsgBoxStyle.Exclamation, "Información de Lotes")
            End If

        End If

    End Sub

    Private Sub mnlote_Click(sender As Object, e As EventArgs) Handles tllote.Click
        EditarInformaciónDeLotesDeInventarioToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmbqtyempaque_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbqtyempaque.KeyPress
        ' When the unit equals DevUniMedidaStr(0) the package quantity takes whole digits only;
        ' any other unit also accepts a decimal separator.
        If cmbuni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back) : 'Allow this keys
                Case ChrW(Keys.Enter)
                Case Else : e.KeyChar = ChrW(0) ' Discard
            End Select
        Else
            '.............Convertir comas en puntos....................
            If (e.KeyChar = "."c Or e.KeyChar = ","c) Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ",", "." : 'Allow this keys
                Case Else : e.KeyChar = ChrW(0) ' Discard
            End Select
        End If

        ' Enter in either mode moves to txtagotado.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtagotado.Focus()
        End If
    End Sub

    Private Sub cmbempaque_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbempaque.SelectedIndexChanged

        ' Ignores changes made from code; only a user selection toggles the quantity box and
        ' recalculates.
        If Not cmbempaque.Focused Then Exit Sub

        ' With "N/A" as the package type, the package quantity cannot be entered.
        If cmbempaque.Text = "N/A" Then
            cmbqtyempaque.Enabled = False
        Else
            cmbqtyempaque.Enabled = True
        End If
        calcularempaque()

    End Sub
    Private Sub cmbqtyempaque_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbqtyempaque.SelectedIndexChanged
        If Not cmbqtyempaque.Focused Then Exit Sub
        calcularempaque()
    End Sub
    ''' <summary>
    ''' Builds the package price caption, then recalculates the sales prices.
    ''' </summary>
    Sub calcularempaque()
        Dim cantidadEmpaque As Integer
        If Not IsNumeric(cmbqtyempaque.Text) Then cantidadEmpaque = 0
        ' Val gives 0 for non-numeric text, and assigning its Double to Integer rounds it.
        ' Example: "abc" gives 0 and the generic caption; "3.7" gives 4.
        cantidadEmpaque = Val(cmbqtyempaque.Text)

        If cantidadEmpaque = 0 Then
            Label63.Text = "Precio total por Empaque"
        Else
            ' Example: package "Caja", quantity 12 and unit "UND" give "Precio Caja de (12) UND".
            Label63.Text = "Precio " & cmbempaque.Text & " de (" & cantidadEmpaque & ") " & cmbuni.Text
        End If
        CalculoPreciosVenta()
    End Sub


    Private Sub cmbqtyempaque_TextChanged(sender As Object, e As EventArgs) Handles cmbqtyempaque.TextChanged
        If Not cmbqtyempaque.Focused Then Exit Sub
        calcularempaque()
    End Sub

    Private Sub VerImagenDeProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerImagenDeProductoToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        ' The viewer opens only if a file named after the product code with a .jpg extension
        ' exists in the company Data folder.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString() & EmpFolder & "Data\" & txtcode.Text & ".jpg") = False Then Exit Sub

        invImagenB.pb1.Image = ReturnImage(txtcode.Text, RutaMain.ToString() & EmpFolder & "Data\", ".jpg")
        invImagenB.Text = UCase(txtcode.Text)
        invImagenB.Show()
    End Sub

    Private Sub editarcoloresMenu_Click(sender As Object, e As EventArgs) Handles editarcoloresMenu.Click
        If txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled Then Exit Sub
        FindProduct(txtcode.Text)
        ' Only the main stock is checked here; a product with stock in deposits but none in
        ' existencia is refused.
        If CDbl(txtexistencia.Text) <= 0 Then
            MsgBox("¡No hay existencia para asignar Tallas y/o Colores!", MsgBoxStyle.Exclamation, "Colores")
            Exit Sub
        End If
        Dim Coloslot As Integer = 0
        Dim Totalcalculado As Double = 0
        ' Coloslot encodes the product options: 1 = sizes and colors, 2 = sizes only, 3 = colors
        ' only, 0 = neither, which shows the refusal message.
        If chktallas.CheckState = CheckState.Checked And Chkcolores.CheckState = CheckState.Checked Then
            Coloslot = 1
        Else
            If chktallas.CheckState = CheckState.Checked And Chkcolores.CheckState = CheckState.Unchecked Then
                Coloslot = 2
            End If
            If chktallas.CheckState = CheckState.Unchecked And Chkcolores.CheckState = CheckState.Checked Then
                Coloslot = 3
            End If
            If chktallas.CheckState = CheckState.Unchecked And Chkcolores.CheckState = CheckState.Unchecked Then
                Coloslot = 0
            End If
        End If

        If Coloslot > 0 Then
            ' The total handed to the sizes dialog is main stock plus all ten deposits: existencia
            ' 5, deposito1 3 and the rest 0 give 8.
            Totalcalculado = CDbl(txtexistencia.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito2.Text) + CDbl(txtdeposito3.Text) + CDbl(txtdeposito4.Text) + CDbl(txtdeposito5.Text) + CDbl(txtdeposito6.Text) + CDbl(txtdeposito7.Text) + CDbl(txtdeposito8.Text) + CDbl(txtdeposito9.Text) + CDbl(txtdeposito10.Text)
            Tallas.Load_Tallas(0, Coloslot, txtcode.Text, txtdescribe.Text, Totalcalculado)
            Tallas.ShowDialog()
        Else : MsgBox("¡Este producto no maneja Tallas y/o Colores!", MsgBoxStyle.Exclamation, "Colores")
        End If
    End Sub

    Private Sub mncolor_Click(sender As Object, e As EventArgs) Handles tlcolor.Click
        editarcoloresMenu.PerformClick()
    End Sub

    Private Sub cmbmonedappal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmonedappal.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtcostfact.Focus()
        End If
    End Sub
#Region "Monedas Primaria Inventario"
    Private Sub cmbmonedappal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        ' Only a user selection triggers the chain; the four recalculations run in this order each
        ' time.
        If Not cmbmonedappal.Focused Then Exit Sub
        CambialoAntes()
        CalcularVmonedas()
        CalcularCosto()
        CalculoPreciosVenta()
    End Sub
#End Region

    Private Sub lblpreciop1_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop1.MouseHover
        ' Each price label passes its own level number, 1 to 5, to Lomuestraaqui.
        Lomuestraaqui(1)
    End Sub

    Private Sub lblpreciop2_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub

    Private Sub lblpreciop3_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop3.MouseHover
        Lomuestraaqui(3)
    End Sub

    Private Sub lblpreciop4_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop4.MouseHover
        Lomuestraaqui(4)
    End Sub

    Private Sub lblpreciop5_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop5.MouseHover
        Lomuestraaqui(5)
    End Sub

    Private Sub chkrestringe_CheckedChanged(sender As Object, e As EventArgs) Handles chkrestringe.CheckedChanged
        ' The maximum-pieces box is editable only while the restriction is checked.
        If chkrestringe.CheckState = CheckState.Checked Then
            txtpzmax.ReadOnly = False
        Else
            txtpzmax.ReadOnly = True
        End If
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        ' Opens the export form as a child window of Main, and only when not editing.
        If cmdsalvar.Enabled Then Exit Sub

        My.Forms.Expinvent.MdiParent = My.Forms.Main
        My.Forms.Expinvent.Show()
    End Sub

    Private Sub ObtenerListadoDeLotesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ObtenerListadoDeLotesToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        Dim Rap As New ReportsAll
        ' Rep_LotesAll_List returns False when no lots exist, and then the report window is not
        ' opened.
        If Rap.Rep_LotesAll_List(False, False) Then
            Lreports.lbltitulor.Text = "Listado de Lotes Registrados"
            Lreports.MdiParent = Main
            ' Lreports reads this code to know which report it is showing.
            Lreports.Label1.Text = "9"
            Lreports.Show()
        Else
            MsgBox("¡No existen vinculados lotes en el inventario Actual!", MsgBoxStyle.Exclamation, "No hay Lotes Registrados")
        End If

    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' VerHistoric picks the view from this label's text, so it must be set before the call and
        ' match the Case strings exactly.
        lblTipoReporte.Text = "Movimientos"
        VerHistoric(txtcode.Text)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        lblTipoReporte.Text = "Info Ventas"
        VerHistoric(txtcode.Text)
    End Sub

    Private Sub SoloEntradasYSalidasRealesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloEntradasYSalidasRealesToolStripMenuItem.Click
        lblTipoReporte.Text = "Entradas y Salidas"
        VerHistoric(txtcode.Text)
    End Sub


    Public Function VerHistoric(icode As String) As Boolean
        ' An unrecognized report type leaves the result False and builds nothing.
        VerHistoric = False

        Select Case lblTipoReporte.Text
            Case "Info Ventas"
                VerHistoric = VerReporteVentasOnly(icode)
            Case "Movimientos"
                VerHistoric = VerHistoricMovsOLD(icode)
            Case "Entradas y Salidas"
                VerHistoric = EntradasSalidasOnly(icode)
        End Select




    End Function

    Public Function VerHistoricMovsOLD(icode As String) As Boolean
        ' With no product loaded the function returns False without touching the grid.
        If txtcode.Text = "" Then Exit Function
        ' The columns are rebuilt on every call; print and export stay disabled until rows are
        ' found.
        dbhistoric.Columns.Clear()
        tlprt1.Enabled = False
        tlexport.Enabled = False
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Dcmto")
        dbhistoric.Columns.Add(2, "Descripción")
        dbhistoric.Columns.Add(3, "Entrada")
        dbhistoric.Columns.Add(4, "T. Costo " + Mone.ToString)
        dbhistoric.Columns.Add(5, "Salida")
        dbhistoric.Columns.Add(6, "T. PVP " + Mone.ToString)
        dbhistoric.Columns.Add(7, "Exist. Actual")
        dbhistoric.Columns.Add(8, "Doc Interno")
        dbhistoric.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns(0).Width = 80
        dbhistoric.Columns(1).Width = 70
        dbhistoric.Columns(2).Width = 140
        dbhistoric.Columns(3).Width = 50
        dbhistoric.Columns(5).Width = 50
        ' The hidden column 8 carries the internal lot document number for each row.
        dbhistoric.Columns(8).Visible = False
        ' In edit mode the grid is left with headers only and the result is False.
        If cmdsalvar.Enabled Then Exit Function

        ' When both period dates equal the cash-register date in Main, only GetHist_MoveS fills
        ' the grid and the history file is not read.
        If datePeriodoDesde.Value = Main.LblFecaja.Text And datePeriodoHasta.Value = Main.LblFecaja.Text Then
            GetHist_MoveS(txtcode.Text, 0, DevFormatoUnidadINT(cmbuni.Text))
            If dbhistoric.Rows.Count > 0 Then
                tlprt1.Enabled = True
                tlexport.Enabled = True
                VerHistoricMovsOLD = True
            Else
                tlprt1.Enabled = False
                tlexport.Enabled = False
                VerHistoricMovsOLD = False
            End If
            Exit Function
        Else
            '................Obteniendo Lineas por Archivo.............
            Dim midb As String = datePeriodoHasta.Value.Year
            Dim achivos As String = RutaMain.ToString() & EmpFolder & "Data\inh\" & icode & midb & ".d3x"
            Dim Splinea() As String
            Dim lineas As String

            If My.Computer.FileSystem.FileExists(achivos) Then
                Try
                    ' File number 1 is fixed, so the Finally block must close it before any other
                    ' code opens that number.
                    FileOpen(1, RutaMain.ToString() & EmpFolder & "Data\inh\" & icode & midb & ".d3x", OpenMode.Input)
                    Do While Not EOF(1)

                        Dim ConFilter As Boolean = False

                        ' Four tabs are appended so that short lines still produce the higher
                        ' indexes. A line with 7 fields splits into 11 elements, and Splinea(9)
                        ' and Splinea(10) come back as empty strings instead of raising an error.
                        lineas = LineInput(1) & Chr(9) & Chr(9) & Chr(9) & Chr(9)
                        Splinea = Split(lineas, Chr(9))
                        Dim IsAll(8) As String
                        IsAll(0) = Splinea(0) 'Fecha
                        IsAll(1) = Splinea(1) 'Documento
                        IsAll(2) = Splinea(2) 'Descripcion

                        ' A "*" in field 9 marks the alternate line layout: quantity in field 3,
                        ' total in field 4, and field 6 telling entry (0) from exit (non-zero).
                        If Splinea(9) = "*" Then

                            ' Quantities are formatted with the unit's decimals from
                            ' DevFormatoUnidadINT and money with DecTot; non-numeric text is kept
                            ' as it is.
                            If IsNumeric(Splinea(3)) Then Splinea(3) = My_Formati(CDbl(Splinea(3)), DevFormatoUnidadINT(cmbuni.Text), 1)
                            If IsNumeric(Splinea(4)) Then Splinea(4) = My_Formati(CDbl(Splinea(4)), DecTot, 1)

                            ' Val of field 6 is 0 for an entry: the quantity and total go to the
                            ' entry columns and zeros to the exit columns. Any other value swaps
                            ' them.
                            If Val(Splinea(6)) = 0 Then
                                IsAll(3) = Splinea(3) 'Cantidad Entrada
                                IsAll(4) = Splinea(4) 'Total Entrada
                                IsAll(5) = 0 'Cantidad Salida
                                IsAll(6) = My_Formati(0, DecTot, 1) 'Costo Total Salida
                            Else
                                IsAll(3) = 0 'Cantidad Entrada
                                IsAll(4) = My_Formati(0, DecTot, 1) 'Total Entrada
                                IsAll(5) = Splinea(3) 'Cantidad Salida
                                IsAll(6) = Splinea(4) 'Costo Total Salida
                            End If

                            ' In this layout the current stock comes from field 8 unchanged, and
                            ' field 10 carries the lot document number.
                            IsAll(7) = Splinea(8) 'Existencia Actual
                            IsAll(8) = Val(Splinea(10)) 'Docinterno de lote
                        Else


                            If IsNumeric(Splinea(3)) Then Splinea(3) = My_Formati(CDbl(Splinea(3)), DevFormatoUnidadINT(cmbuni.Text), 1)
                            If IsNumeric(Splinea(4)) Then Splinea(4) = My_Formati(CDbl(Splinea(4)), DecTot, 1)
                            IsAll(3) = Splinea(3) 'Cantidad Entrada
                            IsAll(4) = Splinea(4) 'Total Entrada


                            ' The regular layout holds separate entry (3, 4) and exit (5, 6)
                            ' pairs, and field 7 holds the stock, which defaults to 0 when not
                            ' numeric.
                            If IsNumeric(Splinea(5)) Then Splinea(5) = My_Formati(CDbl(Splinea(5)), DevFormatoUnidadINT(cmbuni.Text), 1)
                            If IsNumeric(Splinea(6)) Then Splinea(6) = My_Formati(CDbl(Splinea(6)), DecTot, 1)
                            IsAll(5) = Splinea(5) 'Cantidad Salida
                            IsAll(6) = Splinea(6) 'Costo Total Salida

                            Dim ExistenciaActual As Double = 0
                            If IsNumeric(Splinea(7)) Then ExistenciaActual = Splinea(7)
                            IsAll(7) = My_Formati(ExistenciaActual, DevFormatoUnidadINT(cmbuni.Text), 1) 'Existencia Actual


                            IsAll(8) = 0
                        End If


                        Dim Ff As String = Splinea(0)
                        ' Lines whose first field is not a date are dropped; the other lines are
                        ' kept only when the date lies within both period limits, inclusive.
                        If IsDate(Ff) Then
                            Dim Fcham As Date = CDate(Ff)
                            If Fcham >= datePeriodoDesde.Value And Fcham <= datePeriodoHasta.Value Then ConFilter = True
                        End If


                        If ConFilter = True Then
                            dbhistoric.Rows.Add(IsAll)
                        End If
                    Loop
                Catch ex As Exception
                    ' Finally still closes file 1 before the jump. Rows already added are removed
                    ' from the grid, database rows are not appended, and the print and export buttons keep
                    ' the disabled state set at the start.
                    dbhistoric.Rows.Clear()
                    MsgBox("¡No se pudo leer el historial del producto!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Historial")
                    VerHistoricMovsOLD = False
                    GoTo lalabel
                Finally
                    FileClose(1)
                End Try
            End If

            ' Rows from GetHist_MoveS are added after the file rows whenever the end of the period
            ' is on or after the cash-register date.
            If Not datePeriodoHasta.Value < Main.LblFecaja.Text Then
                GetHist_MoveS(txtcode.Text, 0, DevFormatoUnidadINT(cmbuni.Text))
            End If


            ' The print and export buttons and the return value follow whether the grid ended up
            ' with any rows.
            If dbhistoric.Rows.Count > 0 Then
                tlprt1.Enabled = True
                tlexport.Enabled = True
                VerHistoricMovsOLD = True
            Else
                tlprt1.Enabled = False
                tlexport.Enabled = False
                VerHistoricMovsOLD = False
            End If

        End If
' The error path jumps here, past the GetHist_MoveS call and the final button update.
lalabel:
    End Function


End Class
