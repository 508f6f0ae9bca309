' Fills the dbhistoric grid with an item's stock movements, merging yearly tab-delimited archive
' files with live rows from the Moveproducts table, and lets the user print, export or open the
' sales document behind a row. The four period menu items call VerHistoricMovimientos and then set
' lblquebusca. Export and print reuse that label as their title. Row clicks and key releases store
' the selected index in slrow, which Hacer later reads when the user double-clicks or presses
' Enter. Every loader and Hacer stop early while cmdsalvar is enabled.
Imports System.IO
Imports PrtFiscal_DevPrSeInst
Imports MySql.Data.MySqlClient
Imports Selvitix.ModMain
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iopt picks the period: 0 shows database rows only; 1 is the current month and 2 the previous
    ''' month; 3 is the current year and 4 the previous year. Any other nonzero value shows the
    ''' whole archive year. It returns True only when the grid ends up with rows. It also returns
    ''' False when txtcode is empty or cmdsalvar is enabled; in those cases the grid is left empty
    ''' or with headers only. The file lookup uses icode, while the database query uses
    ''' txtcode.Text.
    ''' </summary>
    Public Function VerHistoricMovimientos(ByVal iopt As Integer, ByVal icode As String, ByVal itipounid As String) As Boolean
        dbhistoric.Rows.Clear()
        dbhistoric.Columns.Clear()
        tlprt1.Enabled = False
        tlexport.Enabled = False
        If txtcode.Text = "" Then
            Exit Function
        End If
        ' Nine columns, rebuilt on every call. Column 8 carries the internal document number; it
        ' is hidden and later read by Hacer.
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Documento")
        dbhistoric.Columns.Add(2, "Descripción")
        dbhistoric.Columns.Add(3, "Entrada")
        dbhistoric.Columns.Add(4, "Costo Uni. " & Mone.ToString)
        dbhistoric.Columns.Add(5, "Salida")
        dbhistoric.Columns.Add(6, "PVP Uni. " & Mone.ToString)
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
        dbhistoric.Columns(8).Visible = False
        ' The columns are already in place, so this exit still leaves an empty grid with headers
        ' and the print/export buttons disabled.
        If cmdsalvar.Enabled Then
            Exit Function
        End If
        ' The quantity decimal count is 3 unless the unit type equals DevUniMedidaStr(0). The menu
        ' handlers in this file always pass that value, so from them it is 0.
        Dim qytuni As Integer = 3
        If itipounid = DevUniMedidaStr(0) Then qytuni = 0
        If iopt = 0 Then
            GetHist_MoveS(txtcode.Text, 1, qytuni)
            If dbhistoric.Rows.Count > 0 Then
                tlprt1.Enabled = True
                tlexport.Enabled = True
                VerHistoricMovimientos = True
            Else
                tlprt1.Enabled = False
                tlexport.Enabled = False
                VerHistoricMovimientos = False
            End If
        Else
            Dim afile As String
            Dim mes As String = ""
            Dim elano As String = ""
            Dim mifecha As Date
            ' The reference date is the Date conversion of the main form's cash-date label. Year
            ' and two-digit month are then taken from it as strings.
            mifecha = Main.LblFecaja.Text
            elano = mifecha.Year
            mes = Format(mifecha.Month, "00")
            If iopt = 4 Then elano = mifecha.Year - 1
            ' For the previous month, January wraps to December of the previous year. For example,
            ' month 01 of year N gives mes "12" and elano N-1, so the year-N-1 archive file is
            ' read.
            If iopt = 2 Then
                If mes = "01" Then
                    elano = Val(elano) - 1
                    mes = "12"
                Else
                    Dim sumar As Integer = Val(mes)
                    sumar = sumar - 1
                    mes = Format(sumar, "00")
                End If
            End If
            ' One archive file per item code and year. For options 1 to 4, the year chosen above
            ' decides which file is opened.
            afile = RutaMain.ToString & EmpFolder & "Data\inh\s" & icode & elano & ".d3x"
            If My.Computer.FileSystem.FileExists(afile) Then
                Try
                    FileOpen(1, afile, OpenMode.Input)
                    Do Until EOF(1)
                        Dim tmpstring(6) As String
                        Dim insertar As Boolean = False
                        ' Four tabs are appended before splitting, so a line with six fields still
                        ' gives indexes 0 to 9. A shorter line throws here. The catch below then
                        ' returns False, and the rows already added stay in the grid.
                        tmpstring = Split(LineInput(1) & vbTab & vbTab & vbTab & vbTab, vbTab)
                        Dim tmp(8) As String
                        tmp(0) = tmpstring(0)
                        tmp(1) = tmpstring(1)
                        tmp(2) = tmpstring(2)
                        ' A "*" in field 9 marks the compact layout. Field 3 is the quantity and
                        ' field 4 the unit value, and field 6 is a flag: zero puts them in the
                        ' entry columns, nonzero in the exit columns. Field 8 is the existence.
                        If tmpstring(9) = "*" Then
                            'usa cantidades,costo unitarios
                            If IsNumeric(tmpstring(3)) Then
                                tmpstring(3) = My_Formati(tmpstring(3), qytuni, 1)
                            End If
                            If IsNumeric(tmpstring(4)) Then
                                tmpstring(4) = My_Formati(tmpstring(4), DecTot, 1)
                            End If
                            If Val(tmpstring(6)) = 0 Then
                                tmp(3) = tmpstring(3)
                                tmp(4) = tmpstring(4)
                                tmp(5) = "0"
                                tmp(6) = My_Formati(0, DecTot, 1)
                            Else
                                tmp(3) = "0"
                                tmp(4) = My_Formati(0, DecTot, 1)
                                tmp(5) = tmpstring(3)
                                tmp(6) = tmpstring(4)
                            End If
                            tmp(7) = tmpstring(8)
                            tmp(8) = Val(tmpstring(9))
                        Else
                            If IsNumeric(tmpstring(3)) Then
                                tmpstring(3) = My_Formati(tmpstring(3), qytuni, 1)
                            End If
                            If IsNumeric(tmpstring(4)) Then
                                tmpstring(4) = My_Formati(tmpstring(4), DecTot, 1)
                            End If
                            tmp(3) = tmpstring(3)
                            tmp(4) = tmpstring(4)
                            If IsNumeric(tmpstring(5)) Then
                                tmpstring(5) = My_Formati(tmpstring(5), qytuni, 1)
                            End If
                            If IsNumeric(tmpstring(6)) Then
                                tmpstring(6) = My_Formati(tmpstring(6), DecTot, 1)
                            End If
                            tmp(5) = tmpstring(5)
                            tmp(6) = tmpstring(6)
                            If IsNumeric(tmpstring(7)) Then
                                tmp(7) = My_Formati(tmpstring(7), qytuni, 1)
                            End If
                            tmp(8) = "0"
                        End If
                        ' Month filters compare everything from character 4 of the date field with
                        ' "MM/yyyy". This assumes a "dd/MM/yyyy" date, so for a date in month 03
                        ' of year N the tail is "03/N". The year options and the catch-all keep
                        ' every line of the file.
                        If iopt = 1 Then
                            'Mes actual
                            If Mid(tmpstring(0), 4) = mes & "/" & elano Then
                                insertar = True
                            End If
                        ElseIf iopt = 2 Then
                            'Mes anterior
                            If Mid(tmpstring(0), 4) = mes & "/" & elano Then
                                insertar = True
                            End If
                        ElseIf iopt = 3 Then
                            'Todo el año
                            insertar = True
                        ElseIf iopt = 4 Then
                            'Todo el año anterior
                            insertar = True
                        Else
                            'Todo
                            insertar = True
                        End If
                        If insertar Then
                            dbhistoric.Rows.Add(tmp)
                        End If
                    Loop
                Catch ex As Exception
                    VerHistoricMovimientos = False
                    Exit Function
                Finally
                    ' File handle 1 is fixed, so it must be released on every path, including the
                    ' early exit from the catch.
                    FileClose(1)
                End Try
            End If
            ' For the current month and current year, movements still in the database are appended
            ' after the archived lines, with no date filter applied.
            If iopt = 1 Or iopt = 3 Then
                GetHist_MoveS(txtcode.Text, 1, qytuni)
            End If
            If dbhistoric.Rows.Count > 0 Then
                tlprt1.Enabled = True
                tlexport.Enabled = True
                VerHistoricMovimientos = True
            Else
                tlprt1.Enabled = False
                tlexport.Enabled = False
                VerHistoricMovimientos = False
            End If
        End If
    End Function
    ''' <summary>
    ''' Appends one grid row per Moveproducts record matching the code and the product/service flag.
    ''' Existing grid rows are not cleared. It returns True on success. It returns False when the
    ''' connection fails or the fill throws, and leaves any rows already added. itipounid is used as
    ''' the quantity decimal count.
    ''' </summary>
    Friend Function GetHist_MoveS(ByVal ncode As String, ByVal ProdoServ As Short, ByVal itipounid As Integer) As Boolean
        ' With no connection, the function exits at once and returns the default False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Function
        End If
        If Not My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Data\inh\s") Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Data\inh\s")
        End If
        ' MyData, MyCommand and MyAdapter are shared objects. The parameter list is cleared so
        ' that values from an earlier query on the same command are dropped.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM Moveproducts where mcode=@mcode and mprser=" & ProdoServ & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@mcode", ncode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim cuantos As Integer = 0
            Dim i As Integer
            If MyData.Rows.Count > 0 Then
                Dim lista(8) As String
                For i = 0 To MyData.Rows.Count - 1
                    lista(0) = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("mdate").ToString)
                    lista(1) = MyData.Rows(i).Item("mdoc").ToString
                    lista(2) = MyData.Rows(i).Item("mdescribe").ToString
                    ' A zero mlink means an entry: quantity and cost go in columns 3 and 4, and
                    ' the exit side is zeroed. Any other value means an exit, and the same two
                    ' fields go in columns 5 and 6.
                    If Val(MyData.Rows(i).Item("mlink").ToString) = 0 Then
                        'entrada--- cuando es servicio, la Kantidad es 0.00 - siempre se registra en entrada
                        lista(3) = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("mcantidad").ToString), itipounid, 0)
                        lista(4) = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("mcosto").ToString), DecTot, 1)
                        lista(5) = "0"
                        lista(6) = My_Formati(0, DecTot, 1)
                    Else
                        'salida
                        lista(3) = "0"
                        lista(4) = My_Formati(0, DecTot, 1)
                        lista(5) = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("mcantidad").ToString), itipounid, 0)
                        lista(6) = My_Formati(Reemplazardecimales(MyData.Rows(i).Item("mcosto").ToString), DecTot, 1)
                    End If
                    lista(7) = Reemplazardecimales(MyData.Rows(i).Item("mexistefinal").ToString)
                    lista(8) = Val(MyData.Rows(i).Item("mdocinternal").ToString)

                    dbhistoric.Rows.Add(lista)
                Next
            End If
            ' The connection is closed on both the success and the failure path, so each call
            ' opens and releases its own connection through ConectaLe.
            CN_Close(CoN)
            GetHist_MoveS = True
        Catch exx As Exception
            GetHist_MoveS = False
            CN_Close(CoN)

        End Try
    End Function
    Private Sub MesActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MesActualToolStripMenuItem.Click
        VerHistoricMovimientos(1, txtcode.Text, DevUniMedidaStr(0))
        ' The label is set after loading because export and print use it as the report title.
        lblquebusca.Text = "Mes Actual"
    End Sub
    Private Sub MesAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MesAnteriorToolStripMenuItem.Click
        VerHistoricMovimientos(2, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Mes Anterior"
    End Sub
    Private Sub AñoActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AñoActualToolStripMenuItem.Click
        VerHistoricMovimientos(3, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Año Actual"
    End Sub
    Private Sub AñoAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AñoAnteriorToolStripMenuItem.Click
        VerHistoricMovimientos(4, txtcode.Text, DevUniMedidaStr(0))
        lblquebusca.Text = "Año Anterior"
    End Sub
    ''' <summary>
    ''' The user may pick .csv or .txt, but the separator passed is a tab either way. Any exception
    ''' from the dialog or the export is swallowed silently.
    ''' </summary>
    Private Sub Tlexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexport.Click
        If dbhistoric.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim SFD As New SaveFileDialog
        SFD.Title = "Exportar " & lblquebusca.Text & " " & txtcode.Text & " - " & txtdescribe.Text
        SFD.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(dbhistoric, lblquebusca.Text & " " & txtcode.Text & " - " & txtdescribe.Text, SFD.FileName,
                                    "", vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Tlprt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlprt1.Click
        ' Each array has eight entries, one for each visible column 0 to 7. The hidden
        ' internal-number column 8 is left out of the printout.
        Dim tamanocolumnas(7) As Integer
        Dim mostrarcol(7) As Integer
        Dim situar(7) As Integer
        Dim alineaciones(7) As Integer
        Dim cambiatit(7) As String
        Dim anchocoltit(7) As Integer
        Dim Print1 As Boolean = False
        Dim objPrint As New OpcionPrint
        tamanocolumnas = {0, 1, 2, 3, 4, 5, 6, 7}
        mostrarcol = {60, 60, 150, 80, 100, 80, 100, 80}
        situar = {0, 60, 60, 150, 80, 100, 80, 100}
        alineaciones = {0, 0, 0, 1, 1, 1, 1, 1}
        cambiatit = {"", "", "", "", "", "", "", ""}
        anchocoltit = {0, 60, 60, 80, 80, 80, 50, 50}
        objPrint.MadeReportPrinted(True, dbhistoric, dbhistoric.RowCount - 1, txtcode.Text & " - " & txtdescribe.Text, lblquebusca.Text, 6, 7, False, tamanocolumnas,
                                   mostrarcol, situar, alineaciones, cambiatit, anchocoltit, 0, False)
    End Sub

    ''' <summary>
    ''' Opens the accservi form as an MDI child of Main. It only does so when not in edit mode, when
    ''' Legaliza passes, and when the access check Seguro(36, ...) leaves HrespA True.
    ''' </summary>
    Private Sub AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Not Legaliza() Then Exit Sub
        Seguro(36, "Edición avanzada de Servicios")
        If Not HrespA Then Exit Sub
        accservi.MdiParent = Main
        accservi.Show()

    End Sub
    ''' <summary>
    ''' Hacer pertinente solo cuando es de tipo venta.
    ''' </summary>
    Private Sub Hacer()
        ' Works on the row in slrow, which is set by the grid's click and key-up handlers. If the
        ' user never clicked or navigated, slrow may still hold an old index.
        If cmdsalvar.Enabled Then Exit Sub
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Dim aprobadoV As Boolean = False
        ' Only descriptions whose first five characters read "VENTA", in any case, can open a
        ' document. Every other row ends with the "not available" message.
        Dim tipoOP As String = Microsoft.VisualBasic.Left(dbhistoric.Item(2, slrow).Value, 5)
        Select Case tipoOP.ToUpper
            Case "VENTA"
                If FormIsOpenYet("emisiones") Then MsgBox("¡El Módulo para mostrar el documento ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto") : Exit Sub
                Dim mTD As String = "FCT"
                Dim mNro As Integer
                ' A positive internal number from hidden column 8 opens the document editable.
                ' Zero or a non-numeric value opens it read-only.
                If Val(dbhistoric.Item(8, slrow).Value) > 0 Then
                    mNro = Val(dbhistoric.Item(8, slrow).Value)
                End If
                Dim soloConsulta As Boolean = True
                If mNro > 0 Then soloConsulta = False
                Dim Encontrado As Boolean = MostrarMyDocumento(mNro, dbhistoric.Item(1, slrow).Value, mTD, dbhistoric.Item(0, slrow).Value, soloConsulta, 0)
                ' The document is looked up first as type "FCT" and, if not found, as "NTE". The
                ' same number, document and date are used both times.
                If Not Encontrado Then
                    mTD = "NTE"
                    Encontrado = MostrarMyDocumento(mNro, dbhistoric.Item(1, slrow).Value, mTD, dbhistoric.Item(0, slrow).Value, soloConsulta, 0)
                End If
                If Encontrado Then aprobadoV = True : Emisiones.ShowDialog()
        End Select
        If Not aprobadoV Then MsgBox("¡Documento no disponible o no aplica para el tipo de movimiento!", MsgBoxStyle.Exclamation, "Detalles mas específicos")
    End Sub
    Private Sub dbhistoric_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        ' Remembers the selected row for Hacer. Without rows, CurrentRow would be Nothing, so the
        ' guard above is needed.
        slrow = dbhistoric.CurrentRow.Index
    End Sub
    Private Sub cmdthirt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdthirt.Click
        ' Choosing a third party is allowed only in edit mode with chkKeepThird checked. The name
        ' and id labels are reset before the customer list opens.
        If Not cmdsalvar.Enabled Then Exit Sub
        If Not chkKeepThird.Checked Then Exit Sub
        lblnameCustomer.Text = ""
        lblidTerceros.Text = 0
        listaClientes.chkopcion.Text = "Agregar Resultados a iServicios"
        ' The list is shown modally unless it is already open. BUscarClienteThird runs after the
        ' dialog closes in either case.
        If Not FormIsOpenYet("listaClientes") Then listaClientes.ShowDialog()
        BUscarClienteThird()
    End Sub
    Private Sub dbhistoric_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbhistoric.DoubleClick
        Hacer()
    End Sub
    Private Sub dbhistoric_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhistoric.KeyPress
        ' Chr(13) is the Enter key, which opens the document just as a double-click does.
        If e.KeyChar = Chr(13) Then
            Hacer()
        End If
    End Sub
    Private Sub dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        ' Releasing a key also updates slrow, so rows reached with the arrow keys become the
        ' target of Hacer.
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbhistoric.CellContentClick

    End Sub
End Class
