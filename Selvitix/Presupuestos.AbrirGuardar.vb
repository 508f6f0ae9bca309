' Edits, saves and reloads quotes on this form, keeping each one as a text file named by its
' number under the company's Presupuestos folder. GuardarPresup writes the file as one header line
' starting with "*" and holding "^"-separated customer and terms fields, then one "!" line per
' grid row. AbrirPresupuesto reads that layout back into the labels and the grid, and also accepts
' item lines that start with "{", which use another column order. Column widths are stored
' separately in B1SPR1LI.DAT. Every file routine here uses VB file number 1, so no two of them may
' run at the same time.
Imports System.Text

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a seller list could be built, the dialog was shown and it left a
    ''' value in lblmultiseller. The label is cleared first so that a value from an earlier run does
    ''' not count. If either count label reads zero, it returns False without opening anything.
    ''' </summary>
    Private Function DevMultiSellers() As Boolean
        Dim result As Boolean
        If Val(lblmsellerint.Text) = 0 Or lblcom_prod.Text = 0 Then
            Return False
        End If

        lblmultiseller.Text = ""
        ' When no list can be prepared, result keeps its default of False and the user is told
        ' there are no sellers.
        If Listasimple.PrepararListados(17) = True Then
            Listasimple.ShowDialog()
            If lblmultiseller.Text <> "" Then
                result = True
            Else
                result = False
            End If
        Else
            Listasimple.Dispose()
            MsgBox("¡No existen Vendedores disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
        End If
        Return result
    End Function
    ''' <summary>
    ''' Restores the grid's column widths from the file that Local_CierraC writes, taking one line
    ''' per column in column order; a missing file leaves the designer widths in place.
    ''' </summary>
    Public Sub Local_IniciaGrid()
        Dim fila As Integer
        Dim dato As String
        Dim minColumns As Integer
        Dim MValue As Integer
        Dim Nfile As String = RutaLocal.ToString & "B1SPR1LI.DAT"
        If My.Computer.FileSystem.FileExists(Nfile) = False Then Exit Sub
        Try
            minColumns = DBItems.Columns.Count - 1
            FileOpen(1, Nfile, OpenMode.Input)
            Do Until EOF(1)
                dato = LineInput(1)
                ' Each saved line starts with the "~" marker written by Local_CierraC, so the
                ' first character is dropped before Val; for example "~120" becomes width 120.
                dato = dato.Remove(0, 1)
                MValue = Val(dato)
                ' Lines beyond the grid's last column are read but ignored, so a file saved when
                ' the grid had more columns still loads.
                If fila <= minColumns Then DBItems.Columns(fila).Width = MValue
                fila = fila + 1
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' Saves each column width as "~" plus the number, one line per column, in the order
    ''' Local_IniciaGrid reads them back.
    ''' </summary>
    Private Sub Local_CierraC()
        Dim i As Integer
        Try
            Dim Nfile As String = RutaLocal.ToString & "B1SPR1LI.DAT"
            FileOpen(1, Nfile, OpenMode.Output)
            For i = 0 To DBItems.Columns.Count - 1
                PrintLine(1, "~" & Val(DBItems.Columns(i).Width))
            Next i
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try

    End Sub
    ''' <summary>
    ''' Sets up a blank quote. Tax and currency captions come from the global settings, and the
    ''' grid, exchange rates and local configuration are loaded before the currency menus and the
    ''' print layout are chosen.
    ''' </summary>
    Private Sub Presupuestos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label35.Text = IVApais.ToString
        Label8.Text = "Total " & IVApais.ToString
        Label19.Text = IDpais.ToString
        Label14.Text = "Total con " & IVApais.ToString
        Label31.Text = "Precio " & Mone.ToString
        lblrestringir.Text = ""
        IniciarGrid()
        ReCargarTasasdeCambio()
        Conf_Local_OPEN()
        mnumoneda1.Text = "En Moneda " & Mone.ToString
        mnumoneda2.Text = "En Moneda " & Monex1.ToString
        mnumoneda3.Text = "En Moneda " & Monex2.ToString
        mnumoneda4.Text = "En Moneda " & Monex3.ToString
        ' A currency menu is hidden when its secondary currency has no name, so only configured
        ' currencies can be chosen.
        If Monex1.ToString = "" Then mnumoneda2.Visible = False
        If Monex2.ToString = "" Then mnumoneda3.Visible = False
        If Monex3.ToString = "" Then mnumoneda4.Visible = False
        If IsContribuyente Then lblivatipo.Text = DevTaxNameSTR(1) Else lblivatipo.Text = DevTaxNameSTR(0)

        ' The print layout follows ImpPres: "Completo" gives 1, "Ticket" 2, "Ticket Mini" 3, and
        ' any other value 0.
        If ImpPres.ToString = "Completo" Then
            SelTipoPresX(1)
        ElseIf ImpPres.ToString = "Ticket" Then
            SelTipoPresX(2)
        ElseIf ImpPres.ToString = "Ticket Mini" Then
            SelTipoPresX(3)

        Else : SelTipoPresX(0)

        End If
        Dev_Moneda_ListAdd(CmbTipoMoneda)
        CmbCondicion.Items.Clear()
        CmbCondicion.Items.Add("Contado")
        CmbCondicion.Items.Add("Crédito")
        CmbCondicion.Text = "Contado"
        lblpresupuestonro.Text = 0
        lblEstado.Text = "Nuevo"
        Txtpedidito.Text = 0
        lbldate.Text = Main.LblFecaja.Text
        lblinforma.Text = ""
        Text = "Presupuesto Nuevo"
        If LovenDen Then
            MnuSealsee.Visible = True
            If Val(lblvendId.Text) > 0 Then LblSealsOne.Text = RellenarVendedorSTR(Val(lblvendId.Text))
        End If
        lblsearch.Text = ""
        Location = New Point(4, 6)
        LocalIniciaConf()
        LocalClear()
        ' Imaxlejos starts from the "h" sequence counter, the same counter GuardarPresup advances
        ' to number new quotes, and that quote is then shown.
        Imaxlejos = Val(LoadSecuencial_Numbers("h"c))
        TxtRif.Focus()
        MostrarPresupuestos(Imaxlejos)
    End Sub
    ''' <summary>
    ''' Only when the grid is shorter than 100 pixels does it set the totals panel's second row to
    ''' 44 before resizing the panel.
    ''' </summary>
    Public Sub AjustarSizePanelTotalInicial()
        If DBItems.Height < 100 Then
            tblTotals.RowStyles(1).Height = 44
            AjustarSizePanel()

        End If

    End Sub
    ''' <summary>
    ''' Starts a new quote. If the current one is new, has rows and has no number yet, the user is
    ''' first asked whether to save it.
    ''' </summary>
    Private Sub AgregarClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        Dim exm As Short
        If lblEstado.Text = "Nuevo" And DBItems.RowCount > 0 And lblpresupuestonro.Text = 0 Then
            exm = MsgBox("¿Desea almacenar los cambios en el presupuesto actual?", vbQuestion + vbYesNo, "Presupuestos")
            If exm = MsgBoxResult.Yes Then
                ' Because lblpresupuestonro is 0 in this branch, GuardarPresup takes a new number
                ' from the counter. The form is cleared only if the save succeeds, and answering
                ' No leaves the unsaved quote untouched.
                If GuardarPresup(Me.DBItems, Val(lblpresupuestonro.Text)) Then
                    lblpresupuestonro.Text = 0
                    lblEstado.Text = "Nuevo Presupuesto"
                    Txtpedidito.Text = 0
                    lblinforma.Text = ""
                    Text = "Presupuesto Nuevo"
                    LocalClear()
                    Lockpanel(False)
                    TxtRif.Focus()
                End If
            End If
        Else
            ' This reset also sets the date to the cash-register date, enables Cancel and clears
            ' the tax ID, which the save branch above does not do.
            lblpresupuestonro.Text = 0
            lblEstado.Text = "Nuevo"
            Txtpedidito.Text = 0
            lblinforma.Text = ""
            lbldate.Text = Main.LblFecaja.Text
            Text = "Presupuesto Nuevo"
            LocalClear()
            Lockpanel(False)
            btncancel.Enabled = True

            TxtRif.Clear()
            TxtRif.Focus()

        End If

    End Sub
    ''' <summary>
    ''' Opens the product search or the service list depending on lbltipe1, tagging the opened form
    ''' with "Presupuestos" as its caller and showing it as a child of Main.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripMenuItem.Click
        txtprecio.Focus()
        If lbltipe1.Text = "Productos" Then
            Busqueda.lblllamada.Text = "Presupuestos"
            Busqueda.tLadd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()

        Else
            ListadoServicios.lblllamada.Text = "Presupuestos"
            ListadoServicios.Text = "Lista de Servicios"
            ListadoServicios.btnadd.Enabled = True
            ListadoServicios.MdiParent = Main
            ListadoServicios.Show()
        End If
    End Sub
    Private Sub ExportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarToolStripMenuItem.Click
        If DBItems.Rows.Count = 0 Then Exit Sub
        ' Export needs a saved quote because the number in lblpresupuestonro is written into the
        ' output.
        If Val(lblpresupuestonro.Text) = 0 Then
            MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Pedido sin número")
        Else
            Dim dlgs As New SaveFileDialog
            dlgs.Title = "Exportar Presupuesto"
            dlgs.Filter = "Archivo PDF(*.pdf) |*.pdf| Archivo WEB (*.htm) |*.htm"
            ' A failed export, or any exception from the dialog or either export, is reported to
            ' the user.
            Try
                If dlgs.ShowDialog = DialogResult.OK Then
                    ' The format is chosen only by the last three characters of the chosen name:
                    ' "quote.htm" goes to the HTML export, and "quote.pdf" or any other ending
                    ' goes to the PDF export.
                    If Strings.Right(dlgs.FileName, 3) = "htm" Then
                        If My_Pagina_webPr(dlgs.FileName, CmbTipoMoneda.Text) Then
                            MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")
                        Else
                            MsgBox("¡No se pudo exportar el archivo!", MsgBoxStyle.Exclamation, "Error al exportar")
                        End If
                    Else
                        If MyPagina_PDF(dlgs.FileName) Then MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio") Else MsgBox("¡No se pudo exportar el archivo!", MsgBoxStyle.Exclamation, "Error al exportar")
                    End If
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al exportar")
            End Try
            ' The dialog is disposed after the Try, so it is released whether or not the export
            ' failed.
            dlgs.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Builds the PDF from the current form values and grid. The condition counts as credit only
    ''' when the combo reads exactly "Crédito", and the rate passed is the one looked up for the
    ''' selected currency.
    ''' </summary>
    Private Function MyPagina_PDF(ByVal domnde As String) As Boolean
        Dim Cx As New dPdf
        Dim iscre As Boolean = False
        If CmbCondicion.Text = "Crédito" Then iscre = True
        If Cx.PDFPresupuesto(domnde, lblpresupuestonro.Text, DBItems, LBLSUBtotal.Text, Lbltotalventa.Text, 0, 0, 0, 0, iscre, TxtNombreCliente.Text.ToUpper, TxtRif.Text, TxtDir.Text, TxtTel.Text, lbldate.Text, lbldate.Text, LblSealsOne.Text, "", "", 0, Me.txtObservaciones.Text, 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, CmbTipoMoneda.Text, DevMonedaValorcambioInternaDBL(CmbTipoMoneda.Text), lbltasa.Text, lblivaret.Text, lblislr.Text) Then Return True Else Return False
    End Function
    ''' <summary>
    ''' Writes the grid as tab-separated text: company name and tax ID, the quote number, a header
    ''' row of column titles, then one line per grid row.
    ''' </summary>
    Private Sub ExportarReporte(ByVal nfile As String)
        Try
            Dim Strx As New StringBuilder
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            PrintLine(1, vbCrLf)
            PrintLine(1, "Presupuesto " & lblpresupuestonro.Text)
            PrintLine(1, vbCrLf)
            ' The builder is reused, so it is emptied before the header row and again before each
            ' data row; without this every line would repeat the ones before it.
            Strx.Length = 0
            Dim i As Integer
            Dim FilaX As Integer
            For i = 0 To DBItems.Columns.Count - 1
                Strx.Append(DBItems.Columns(i).HeaderText & Chr(9))
            Next i
            PrintLine(1, Strx.ToString)
            i = 0
            For FilaX = 0 To DBItems.Rows.Count - 1
                Strx.Length = 0
                For i = 0 To DBItems.Columns.Count - 1
                    Strx.Append(DBItems.Item(i, FilaX).Value & Chr(9))
                Next i
                PrintLine(1, Strx.ToString)
            Next FilaX
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Catch ex As Exception
            ' Errors are passed to Errores_locales with the error number and message instead of
            ' being shown directly.
            Errores_locales(Err.Number, ex.Message, "Exportar Presupuesto")
        Finally
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the grid. On success it takes the quote number that was used or newly assigned, shows
    ''' it in the title, redisplays that quote and locks the panel against edits.
    ''' </summary>
    Private Sub GuardarPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarPedidoToolStripMenuItem.Click
        ' An empty grid is never saved, so no quote file is written without item lines.
        If DBItems.Rows.Count = 0 Then
            MsgBox("¡No hay nada que guardar!", MsgBoxStyle.Exclamation, "Pedido Vacio")
        Else
            If GuardarPresup(Me.DBItems, Val(lblpresupuestonro.Text)) = True Then
                lbldate.Text = Main.LblFecaja.Text
                Txtpedidito.Text = lblpresupuestonro.Text
                Text = "Presupuesto " & Txtpedidito.Text
                Imaxlejos = Val(lblpresupuestonro.Text)
                Me.MostrarPresupuestos(Val(lblpresupuestonro.Text))
                Lockpanel(True)
                btncancel.Enabled = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads a quote file into the form and returns False on any error. With sidoc False, enfile is
    ''' a quote number and the path is built from the Presupuestos folder plus ".Ste"; with sidoc
    ''' True, enfile is a full path.
    ''' </summary>
    Private Function AbrirPresupuesto(ByVal enfile As String, ByVal sidoc As Boolean) As Boolean
        Dim ParaDatos As New StringBuilder
        Dim url As String = RutaMain.ToString & EmpFolder & "Presupuestos\"
        Dim idoc As Short
        If sidoc = False Then url = RutaMain.ToString & EmpFolder & "Presupuestos\" & enfile & ".Ste" : idoc = 1 Else url = enfile : idoc = 0
        Try
            ' The grid is cleared before the file is opened, so a failed load leaves an empty
            ' grid.
            DBItems.Rows.Clear()
            FileOpen(1, url, OpenMode.Input)
            Do Until EOF(1)
                ParaDatos.Length = 0
                ParaDatos.Append(LineInput(1))
                If Strings.Left(ParaDatos.ToString, 1) = "*" Then

                    ' Eight "^" are appended before splitting so that a short header still yields
                    ' at least indexes 0 to 15; the "*" is dropped by Mid. Index 8 is the fixed
                    ' "0" field that GuardarPresup writes and is not read here.
                    Dim Par() As String = Split(Mid(ParaDatos.ToString & "^^^^^^^^", 2), "^")

                    lblidcl.Text = Par(0)
                    TxtNombreCliente.Text = Par(2)
                    TxtRif.Text = Par(1)
                    TxtDir.Text = Par(3)
                    TxtTel.Text = Par(4)
                    lblpresupuestonro.Text = Val(Par(5))
                    TxtEmail.Text = Par(6)
                    chkagente.CheckState = Val(Par(7))
                    lbldate.Text = Par(9)
                    ' A missing currency falls back to the main currency, and a missing condition
                    ' falls back to "Contado".
                    If Par(10) = "" Then Par(10) = Mone.ToString
                    CmbTipoMoneda.Text = Par(10)
                    lbldpor.Text = Par(11)
                    lblprr.Text = Par(12)
                    lblvendId.Text = Val(Par(13))
                    LblSealsOne.Text = ""
                    If IsNumeric(lbldpor.Text) = False Then lbldpor.Text = 0
                    If IsNumeric(lblprr.Text) = False Then lblprr.Text = 0
                    If Par(14) = "" Then Par(14) = "Contado"
                    CmbCondicion.Text = Par(14)
                    ' "♀" marks the line breaks that GuardarPresup replaced so the notes would fit
                    ' on the single header line.
                    txtObservaciones.Text = Par(15).Replace("♀", vbCrLf)
                    If lbldate.Text = "" Then lbldate.Text = Main.LblFecaja.Text
                    If Val(lblvendId.Text) > 0 Then LblSealsOne.Text = RellenarVendedorSTR(Val(lblvendId.Text))
                    ' Exchange data is worked out once the header has set the currency.
                    Me.DeterminaElCambio()
                Else
                    ' Thirty tabs are appended so short lines still reach index 23. Tabs become
                    ' "|" so tab- and pipe-separated lines split the same way, and Mid removes the
                    ' leading "!" or "{"; for example "!2|A1|Bolt" gives futuro(0)="2",
                    ' futuro(1)="A1".
                    Dim buscax As String = ParaDatos.ToString & StrDup(30, Chr(9))
                    buscax = Mid(buscax.Replace(vbTab, "|"), 2)
                    Dim futuro() As String = Split(buscax, "|")
                    Dim CantidaL As Double = 0
                    Dim PreunitarioL As Double = 0
                    Dim PrecioBase As Double = 0
                    Dim CodigoL As String = futuro(1)
                    Dim DEsc As String = futuro(2)
                    Dim UnidadL As String
                    Dim idservi As Byte = 0
                    Dim DatodSer As String
                    Dim DescExt As String
                    Dim IvaP As Double = 1
                    Dim TallaC As String = ""
                    Dim idproduct As Integer = 0
                    Dim idservice As Integer = 0
                    Dim kodigi As String = ""
                    Dim sikit As String = ""
                    Dim costom As Double = 0
                    Dim tipomone As Byte = 0
                    ' Fields that are not numeric keep their defaults: quantity and prices 0, cost
                    ' 0, and IVA factor 1.
                    If IsNumeric(futuro(0)) Then CantidaL = futuro(0)
                    ' "{" lines have their own column order: the single price at index 3 is both
                    ' base and unit price, and the other fields come from higher indexes.
                    If Strings.Left(ParaDatos.ToString, 1) = "{" Then
                        If IsNumeric(futuro(3)) Then PreunitarioL = futuro(3)
                        PrecioBase = PreunitarioL
                        UnidadL = futuro(5)
                        DatodSer = futuro(6)
                        idservi = Val(futuro(13))
                        DescExt = futuro(22)
                        If IsNumeric(futuro(23)) Then IvaP = futuro(23)
                        TallaC = futuro(7)
                        idproduct = Val(futuro(20))
                        idservice = Val(futuro(21))
                        kodigi = futuro(18)
                        sikit = futuro(19)
                        If IsNumeric(futuro(16)) Then costom = futuro(16)
                        tipomone = Val(futuro(15))
                    Else
                        If IsNumeric(futuro(3)) Then PrecioBase = futuro(3)
                        If IsNumeric(futuro(4)) Then PreunitarioL = futuro(4)
                        UnidadL = futuro(6)
                        DatodSer = futuro(7)
                        idservi = Val(futuro(8))
                        DescExt = futuro(9)
                        If IsNumeric(futuro(10)) Then IvaP = futuro(10)
                        TallaC = futuro(11)
                        idproduct = Val(futuro(12))
                        idservice = Val(futuro(13))
                        kodigi = futuro(14)
                        sikit = futuro(15)
                        If IsNumeric(futuro(16)) Then costom = futuro(16)
                        tipomone = Val(futuro(17))
                    End If
                    ' The row total is unit price times quantity, for example 2 × 5.5 = 11.
                    Dim TotGrid As Double = PreunitarioL * CantidaL
                    Call AddGridItem(CantidaL, CodigoL, DEsc, PrecioBase, PreunitarioL, TotGrid, UnidadL, DatodSer, idservi, DescExt,
                                    IvaP, TallaC, idproduct, idservice, kodigi, sikit, costom, tipomone)

                End If

            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Writes the quote file from the given grid. A chups of 0 means a new quote, so the next "h"
    ''' sequence number is assigned and becomes the file name; any other value overwrites the file
    ''' for the number already shown.
    ''' </summary>
    Private Function GuardarPresup(ByVal obji As Object, ByVal chups As Integer) As Boolean
        Dim gridc As DataGridView
        gridc = CType(obji, DataGridView)
        Dim url As String = RutaMain.ToString & EmpFolder & "Presupuestos\"

        Try
            If chups = 0 Then lblpresupuestonro.Text = AumentarNumbers("h"c)
            FileOpen(1, url & lblpresupuestonro.Text & ".Ste", OpenMode.Output)

            ' Header field order must match what AbrirPresupuesto reads. The date written is the
            ' current cash-register date, not lbldate. "^" is removed from the notes because it
            ' separates the fields, and line breaks become "♀" to keep the header on one line.
            PrintLine(1, "*" & lblidcl.Text & "^" & TxtRif.Text & "^" & TxtNombreCliente.Text & "^" & TxtDir.Text & "^" & TxtTel.Text & "^" & Val(lblpresupuestonro.Text) & "^" & TxtEmail.Text & "^" & Val(chkagente.CheckState) & "^0^" & Main.LblFecaja.Text & "^" & CmbTipoMoneda.Text & "^" & lbldpor.Text & "^" & lblprr.Text & "^" & Val(lblvendId.Text) & "^" & CmbCondicion.Text & "^" & txtObservaciones.Text.Replace("^", "").Replace(vbCrLf, "♀"))
            Dim ir As Integer
            For ir = 0 To gridc.Rows.Count - 1
                Dim i As Integer

                Dim Zx As String = ""
                For i = 0 To gridc.ColumnCount - 1
                    ' Each cell value is followed by "|", so every row line ends with a trailing
                    ' separator; the "!" prefix sends it through the non-"{" branch when loaded.
                    Zx &= gridc.Item(i, ir).Value & "|"
                Next i
                PrintLine(1, "!" & Zx)
            Next ir

            FileClose(1)
            ' The status timer is started only after a complete write.
            tmrestado.Enabled = True
            Return True
        Catch ex As Exception
            ' A failure is both shown to the user and passed to Errores_locales, and the function
            ' returns False so callers skip their post-save updates.
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Presupuestos")
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' The toolbar buttons raise the matching menu items, so each action has a single handler.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        GuardarPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        EnviarToolStripMenuItem.PerformClick()

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ExportarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click

    End Sub


    ''' <summary>
    ''' Changes the customer list's option caption to say results go to quotes, then shows the list.
    ''' </summary>
    Private Sub BuscarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarClientesToolStripMenuItem.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Presupuestos"
        listaClientes.Show()
    End Sub

End Class
