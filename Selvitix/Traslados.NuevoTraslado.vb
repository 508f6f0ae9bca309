' Event handlers of the Traslados form for stock transfers: exporting the listed transfers with
' the detail lines stored in each one's tab-delimited .dat file, cancelling a transfer in
' progress, starting a local or branch transfer, choosing and testing the branch connection mode,
' importing a four-column file, and printing. NstatodTRaslado is the shared state that links
' starting and cancelling: NuevoTraslado sets it to 1 and refuses to run again while it stays 1,
' and cmdcl_Click puts it back to 0. NtipodeTraslado keeps the transfer kind (0 local, 1 branch)
' so that a reopened autosave can rebuild the same header through EsunTRasladoASucursaloNo.
' Cancelling also returns reserved serials and deletes the autosave for YoSoy, so a cancelled
' transfer is not offered again the next time one is started.
Imports System.Text
Imports MySql.Data.MySqlClient
Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a hidden grid of 42 columns, 0 to 41. Columns 0 to 36 come from each line of a
    ''' transfer's .dat file, and columns 37 to 41 repeat the five values of that transfer's row in
    ''' db1. The grid is then passed to ModMain.ExportarReporteS.
    ''' </summary>
    Private Sub ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem.Click
        ' With an empty list there is nothing to export and no message is shown.
        If db1.RowCount < 1 Then Exit Sub

        ' The grid is never shown on screen; it serves only as a table to hold the export data.
        Dim DbKArdes As New DataGridView
        DbKArdes.Columns.Clear()

        ' Columns.Add(name, header) takes the integer as the column name, so each name equals its
        ' position. The order must match the order of values passed to Rows.Add below.
        DbKArdes.Columns.Add(0, "Codigo")
        DbKArdes.Columns.Add(1, "Descripción")
        DbKArdes.Columns.Add(2, "Cantidad")
        DbKArdes.Columns.Add(3, "Costo FCT * ")
        DbKArdes.Columns.Add(4, "Costo Full * ")
        ' The currency in Mone is appended to the money headers, for example "Total Costos "
        ' followed by its value.
        DbKArdes.Columns.Add(5, "Total Costos " & Mone.ToString)

        DbKArdes.Columns.Add(6, "Origen")
        DbKArdes.Columns.Add(7, "Destino")
        DbKArdes.Columns.Add(8, "Referencia")
        DbKArdes.Columns.Add(9, "Tipo Unidad")

        DbKArdes.Columns.Add(10, "Serial")
        DbKArdes.Columns.Add(11, "Listado")
        DbKArdes.Columns.Add(12, "Lote")
        DbKArdes.Columns.Add(13, "F.Lote")
        DbKArdes.Columns.Add(14, "T")
        DbKArdes.Columns.Add(15, "C")
        DbKArdes.Columns.Add(16, "tipo")
        DbKArdes.Columns.Add(17, "Ex. Anterior")
        DbKArdes.Columns.Add(18, "Ex. Actual")
        DbKArdes.Columns.Add(19, "Costo Ex. Anterior " & Mone.ToString)
        DbKArdes.Columns.Add(20, "Costo Ex. Actual " & Mone.ToString)

        DbKArdes.Columns.Add(21, "Moneda")
        DbKArdes.Columns.Add(22, "% Costos D %")
        DbKArdes.Columns.Add(23, "% Costos I %")
        DbKArdes.Columns.Add(24, "Precio 1")
        DbKArdes.Columns.Add(25, "% Gan 1")
        DbKArdes.Columns.Add(26, "Precio 2")
        DbKArdes.Columns.Add(27, "% Gan 2")
        DbKArdes.Columns.Add(28, "Precio 3")
        DbKArdes.Columns.Add(29, "% Gan 3")
        DbKArdes.Columns.Add(30, "Precio 4")
        DbKArdes.Columns.Add(31, "% Gan 4")
        DbKArdes.Columns.Add(32, "Precio 5")
        DbKArdes.Columns.Add(33, "% Gan 5")
        DbKArdes.Columns.Add(34, "Akey")
        DbKArdes.Columns.Add(35, "Departamento")
        DbKArdes.Columns.Add(36, "Sub Departamento")

        DbKArdes.Columns.Add(37, "Fecha")

        DbKArdes.Columns.Add(38, "Documento")
        DbKArdes.Columns.Add(39, "Responsable")
        DbKArdes.Columns.Add(40, "Concepto")
        DbKArdes.Columns.Add(41, "Extras")

        DbKArdes.Rows.Clear()
        Dim i As Integer
        Dim nn As Integer
        ' Each transfer row in db1 produces either its file's detail lines or one "not found"
        ' line.
        For i = 0 To db1.RowCount - 1

            ' The file name uses the numeric value of db1 column 1, so a value of "0012" reads the
            ' file Tr12.dat under Cuentas.
            Dim archiv As String = RutaMain.ToString & EmpFolder & "Cuentas\Tr" & Val(db1.Item(1, i).Value) & ".dat"
            ' Existe becomes True only when the file exists and every line is read without an
            ' exception, so a read error counts the same as a missing file.
            Dim Existe As Boolean = False
            ' These five header values of the transfer are appended to each detail line, as
            ' columns 37 to 41. Element 4 joins db1 columns 2 and 3 with a space.
            Dim TextoExportadoCadaArchivoNoEncontrado() As String = {db1.Item(0, i).Value, db1.Item(1, i).Value,
                                                   db1.Item(4, i).Value, db1.Item(6, i).Value,
                                                   db1.Item(2, i).Value & " " & db1.Item(3, i).Value}

            If My.Computer.FileSystem.FileExists(archiv) Then
                ' Uses legacy file number 1; the file is closed both after a full read and in the
                ' Catch.
                FileOpen(1, archiv, OpenMode.Input)
                Try
                    While Not EOF(1)
                        Dim CadenaUnida As New System.Text.StringBuilder
                        CadenaUnida.Length = 0
                        ' Adds 30 tabs before splitting so that short lines still have indexes up
                        ' to 36. A line with 10 fields has 9 tabs and gives 40 elements. A line
                        ' with fewer than 7 fields cannot reach index 36; the exception goes to
                        ' the Catch and the file is reported as missing.
                        CadenaUnida.Append(LineInput(1) & StrDup(30, vbTab))
                        Dim DATICOS As String() = Split(CadenaUnida.ToString, vbTab)
                        ' Empty fields 20 and 21 are stored as "0", so the two cost columns never
                        ' export as blanks.
                        If DATICOS(20) = "" Then DATICOS(20) = "0"
                        If DATICOS(21) = "" Then DATICOS(21) = "0"
                        ' Declares 38 slots, 0 to 37, but only 0 to 36 are filled and exported.
                        Dim Cadena(37) As String
                        Cadena(0) = DATICOS(0)
                        Cadena(1) = DATICOS(1)
                        Dim SoloProducto As Boolean = False
                        ' A "Y" in field 34 marks a record whose fields are already in export
                        ' column order, so they are copied one to one.
                        If DATICOS(34) = "Y" Then SoloProducto = True

                        If SoloProducto Then
                            Cadena(2) = DATICOS(2)
                            Cadena(3) = DATICOS(3)
                            Cadena(4) = DATICOS(4)
                            Cadena(5) = DATICOS(5)
                            Cadena(6) = DATICOS(6)
                            Cadena(7) = DATICOS(7)
                            Cadena(8) = DATICOS(8)
                            Cadena(9) = DATICOS(9)
                            ' Val normalises field 10 to a number, so an empty or non-numeric
                            ' field becomes 0.
                            Cadena(10) = Val(DATICOS(10))
                            Cadena(11) = DATICOS(11)
                            Cadena(12) = DATICOS(12)
                            Cadena(13) = DATICOS(13)
                            Cadena(14) = DATICOS(14)
                            Cadena(15) = DATICOS(15)
                            Cadena(16) = DATICOS(16)
                            Cadena(17) = DATICOS(17)
                            Cadena(18) = DATICOS(18)
                            Cadena(19) = DATICOS(19)
                            Cadena(20) = DATICOS(20)
                            Cadena(21) = DATICOS(21)
                            Cadena(22) = DATICOS(22)
                            Cadena(23) = DATICOS(23)
                            Cadena(24) = DATICOS(24)
                            Cadena(25) = DATICOS(25)
                            Cadena(26) = DATICOS(26)
                            Cadena(27) = DATICOS(27)
                            Cadena(28) = DATICOS(28)
                            Cadena(29) = DATICOS(29)
                            Cadena(30) = DATICOS(30)
                            Cadena(31) = DATICOS(31)
                            Cadena(32) = DATICOS(32)
                            Cadena(33) = DATICOS(33)
                            Cadena(34) = DATICOS(34)
                            Cadena(35) = DATICOS(35)
                            Cadena(36) = DATICOS(36)
                        Else
                            If DATICOS(21) = "" Then DATICOS(21) = "99"


                            ' Any other record is remapped. Field 6 goes to the Cantidad column,
                            ' and fields 3, 4 and 5 move to columns 5, 6 and 7.
                            Cadena(2) = DATICOS(6)


                            ' Costs and the price and margin columns (22 to 33) are zeroed because
                            ' these records do not carry them.
                            Cadena(3) = 0
                            Cadena(4) = 0
                            Cadena(5) = DATICOS(3)
                            Cadena(6) = DATICOS(4)
                            Cadena(7) = DATICOS(5)
                            Cadena(8) = ""
                            Cadena(9) = DATICOS(9)
                            Cadena(10) = Val(DATICOS(10))
                            Cadena(11) = DATICOS(11)
                            Cadena(12) = DATICOS(12)
                            Cadena(13) = DATICOS(13)
                            Cadena(14) = DATICOS(14)
                            Cadena(15) = DATICOS(15)
                            Cadena(16) = DATICOS(16)
                            Cadena(17) = DATICOS(17)
                            Cadena(18) = DATICOS(18)
                            Cadena(19) = DATICOS(19)
                            Cadena(20) = DATICOS(20)
                            Cadena(21) = DATICOS(21)
                            Cadena(22) = 0
                            Cadena(23) = 0
                            Cadena(24) = 0
                            Cadena(25) = 0
                            Cadena(26) = 0
                            Cadena(27) = 0
                            Cadena(28) = 0
                            Cadena(29) = 0
                            Cadena(30) = 0
                            Cadena(31) = 0
                            Cadena(32) = 0
                            Cadena(33) = 0
                            ' "x" in the Akey column tells these remapped rows apart from the "Y"
                            ' rows copied as they were.
                            Cadena(34) = "x"
                            Cadena(35) = ""
                            Cadena(36) = ""

                        End If
                        ' Adds 37 record values plus 5 transfer values, which gives the 42 columns
                        ' defined above.
                        DbKArdes.Rows.Add(Cadena(0), Cadena(1), Cadena(2), Cadena(3), Cadena(4), Cadena(5), Cadena(6), Cadena(7), Cadena(8), Cadena(9),
                        Cadena(10), Cadena(11), Cadena(12), Cadena(13), Cadena(14), Cadena(15), Cadena(16), Cadena(17), Cadena(18), Cadena(19),
                        Cadena(20), Cadena(21), Cadena(22), Cadena(23), Cadena(24), Cadena(25), Cadena(26), Cadena(27), Cadena(28), Cadena(29),
                        Cadena(30), Cadena(31), Cadena(32), Cadena(33), Cadena(34), Cadena(35), Cadena(36),
                            TextoExportadoCadaArchivoNoEncontrado(0), TextoExportadoCadaArchivoNoEncontrado(1), TextoExportadoCadaArchivoNoEncontrado(2), TextoExportadoCadaArchivoNoEncontrado(3), TextoExportadoCadaArchivoNoEncontrado(4))
                    End While
                    FileClose(1)
                    Existe = True
                Catch ex As Exception
                    ' Rows added before the failure stay in the grid, and this transfer also
                    ' receives a "not found" line below.
                    FileClose(1)
                    Existe = False
                End Try
            End If
            If Existe = False Then
                nn = nn + 1
                ' The placeholder row puts "**!" under Codigo and the transfer's key values from
                ' db1 columns 0 to 3 under Descripción.
                DbKArdes.Rows.Add("**!", "No se encontró el soporte " & db1.Item(0, i).Value & "-" & db1.Item(1, i).Value & "-" & db1.Item(2, i).Value & "-" & db1.Item(3, i).Value)
            End If
        Next
        ' One missing file cancels the whole export, and nn gives the count in the message. If
        ' every file exists but all are empty, no rows are added and the message reports 0
        ' missing.
        If DbKArdes.Rows.Count = 0 Or nn > 0 Then
            MsgBox("¡No se pudo encontrar toda la información relacionada con el Traslado!" & vbNewLine & "Faltaron " & nn & " Soportes de Documentos", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error de Soporte de Archivos")
            Exit Sub
        End If
        Dim h As New SaveFileDialog
        h.Title = "Exportar Listado de Traslados con sus soportes"
        h.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' A failure in the dialog is swallowed, and no message is shown.
        Try
            If h.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The delimiter is always a tab, whichever extension was chosen. LblOpciones.Text
                ' is added to the report title, and the Boolean result decides which message is
                ' shown.
                If ModMain.ExportarReporteS(DbKArdes, "Listado de Traslados y sus Productos Incluidos (" & LblOpciones.Text & ")", h.FileName, "", vbTab, True) Then
                    MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Reporte Satisfactorio")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, h.Title)
                End If
            End If
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Cancels after confirmation. It unlocks the form, returns the reserved serials, clears the
    ''' transfer, reloads the current month's history, and resets the state and buttons. The
    ''' autosave is deleted last.
    ''' </summary>
    Private Sub cmdcl_Click(sender As Object, e As EventArgs) Handles cmdcl.Click
        Dim Resp As Short
        Resp = MsgBox("¿Desea cancelar el proceso actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "¡Cancelar proceso!")
        If Resp = MsgBoxResult.No Then Exit Sub
        AutoprotecT(0)
        Dim i As Integer
        For i = 0 To DbTrasl.Rows.Count - 1
            ' Serials are returned only when SerIn is on and column 11 holds a serial list; the
            ' product code is taken from column 0.
            If SerIn = True And Trim(DbTrasl.Item(11, i).Value) <> Nothing Then
                DevolverSeriales(Trim(DbTrasl.Item(11, i).Value), DbTrasl.Item(0, i).Value)
            End If
        Next
        LimpiarDatosTRaslado()
        TabControl1.SelectTab(0)
        ' The date range is reset to the cash-register date shown in Main, with the "MES ACTUAL"
        ' filter.
        date1.Value = Main.LblFecaja.Text
        cmbmoving.Text = "MES ACTUAL"
        CargarTrasLadosHistorico(date1.Value, date2.Value, cmbmoving.Text, False)
        Suma_trasladoPrepara()
        Suma_trasladoOK()
        ' Zero lets NuevoTraslado start another transfer.
        NstatodTRaslado = 0
        cmdnewtr.Enabled = True
        cmdsaves.Enabled = False
        tlkill2.Enabled = False
        LimpiarTraslados()
        Killguardado(YoSoy)
    End Sub
    Private Sub TrasladoLocalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrasladoLocalToolStripMenuItem.Click
        NuevoTraslado(0)
    End Sub
    ''' <summary>
    ''' Nambito is 0 for a local transfer and 1 for a branch transfer. The setup goes ahead only
    ''' when HrespA is True after Seguro(12, cadena). After setup, a pending autosave for YoSoy is
    ''' loaded in place of the blank transfer.
    ''' </summary>
    Sub NuevoTraslado(ByVal Nambito As Integer)
        ' A transfer already in progress blocks a new one until it is processed or cancelled.
        If NstatodTRaslado = 1 Then Exit Sub
        Main.UpdateHeres()
        Dim cadena As String
        cadena = "Traslado Local"
        LblFinalDestino.Text = cadena
        ' Stored so that a reopened autosave can rebuild the same header later.
        NtipodeTraslado = Nambito
        Label23.Text = cadena
        LimpiarDatosSucursal()
        If Nambito = 1 Then
            cadena = "Traslado a Sucursal"
            Label23.Text = cadena
        End If
        Label157.Text = Label23.Text
        LblMore.Text = ""
        LblMore1.Text = ""
        Seguro(12, cadena)
        If HrespA = True Then
            ImageResultadoCosas(0)

            AutoprotecT(1)
            LimpiarDatosTRaslado()
            If Nambito = 1 Then
                TabPage4.Text = "Datos de Sucursal a trasladar"
                ' The integer 1 is converted implicitly to True.
                Panel8.Visible = 1
                ToolStrip4.Visible = 1
                Tladdsuc.Enabled = 1
                AddSucData()
                ' The branch number in n1, for example "3", gives "Traslado a Sucursal 3".
                LblFinalDestino.Text = "Traslado a Sucursal " & Val(n1.Text)
            End If
            TabControl1.SelectTab(1)
            TabControl2.SelectTab(0)


            txtemisor.Focus()
            txtfirmatraslados.Text = UsuarioEnMemoriaTemporal
            txtfecha.Text = Trim(Main.LblFecaja.Text)
            LlenarListas()
            tlkill2.Enabled = False
            cmdnewtr.Enabled = False
            cmdsaves.Enabled = False
            DbTrasl.ForeColor = Color.Black
            ' Set before the autosave check, so the form counts as in process even when nothing is
            ' restored.
            NstatodTRaslado = 1 'En Proceso
            ' When the restored transfer has rows, editing resumes at once: products are locked,
            ' the action buttons are enabled and the header is rebuilt for the stored kind and
            ' branch.
            If AbrirAutoguardado(YoSoy) = True Then
                MsgBox("¡Existe un " & cadena & " Pendiente sin Procesar en este Equipo!" & vbNewLine & "¡Se abrirá el Traslado Pendiente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Traslado de Productos en Proceso")
                If DbTrasl.Rows.Count > 0 Then
                    GuardarDatosLista(YoSoy)
                    AutoprotecT(0)
                    LockProdtr(True)
                    tlkill2.Enabled = True
                    cmdpr.Enabled = 1
                    cmdcl.Enabled = 1
                    cmdsaves.Enabled = 1
                    EsunTRasladoASucursaloNo(NtipodeTraslado, Val(n1.Text))
                    TxtBuscartraslado.Focus()
                End If
            End If

            ' Totals and checks are recalculated whether or not an autosave was loaded.
            Suma_trasladoPrepara()
            Suma_trasladoOK()
            Checkfully()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the kind labels and the branch panel for Niu. The branch number is added to the
    ''' label only when Idsucursal is positive and TraerDatosSucursal returns True; otherwise the
    ''' label stays "Traslado a Sucursal".
    ''' </summary>
    Sub EsunTRasladoASucursaloNo(ByVal Niu As Short, ByVal Idsucursal As Integer)

        Dim cadena As String
        cadena = "Traslado Local"
        LblFinalDestino.Text = cadena
        LimpiarDatosSucursal()
        If Niu = 1 Then
            cadena = "Traslado a Sucursal"
            TabPage4.Text = "Datos de Sucursal a trasladar"
            Panel8.Visible = 1
            ToolStrip4.Visible = 1
            LblFinalDestino.Text = "Traslado a Sucursal"
            If Idsucursal > 0 Then
                If TraerDatosSucursal(Idsucursal) = True Then
                    LblFinalDestino.Text = "Traslado a Sucursal " & Val(Idsucursal)
                End If
            End If
        End If
        Label23.Text = cadena
        Label157.Text = Label23.Text
    End Sub
    Private Sub TrasladoASucursalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TrasladoASucursalesToolStripMenuItem.Click
        NuevoTraslado(1)
    End Sub
    ''' <summary>
    ''' The label text is the mode flag that Tltest_Click checks.
    ''' </summary>
    Private Sub EnLineaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnLineaToolStripMenuItem.Click
        LblModoSuc.Text = "En Linea"
    End Sub
    Private Sub SinConexiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SinConexiónToolStripMenuItem.Click
        LblModoSuc.Text = "Sin Conexión"
    End Sub
    ''' <summary>
    ''' Testing needs the exact text "En Linea" and a branch number other than 0. VerificarSucursal
    ''' returns the branch address, or Nothing when it cannot connect.
    ''' </summary>
    Private Sub Tltest_Click(sender As Object, e As EventArgs) Handles tltest.Click
        If LblModoSuc.Text <> "En Linea" Then
            MsgBox("¡No se puede probar en la modalidad <Sin Conexión>!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Modalidad Sin Conexión")
            Exit Sub
        End If
        If n1.Text = 0 Then
            MsgBox("¡No hay una sucursal seleccionada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No ha seleccioando la sucursal")
            Exit Sub
        End If
        Dim Rutaipsuc As String = VerificarSucursal(LblIpaddersuc.Text, UserDordaBexRoot, PassDordaBexRoot, Trim(LblDatabasenamesuc.Text.ToLower))
        ' When compared with Nothing in VB, an empty string also counts as no connection.
        If Rutaipsuc <> Nothing Then
            MsgBox("¡Sucursal verificada satisfactoriamente!" & vbNewLine & "Direccion Sucursal: " & Rutaipsuc, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Sucursal OK")
        Else
            MsgBox("¡No hay comunicación con la Sucursal!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Sucursal  - Sin Conexión")
        End If
    End Sub
    ''' <summary>
    ''' Checks the three required header fields. d counts every missing field, but lblactivo keeps
    ''' only the last message: with Emisor and Receptor both empty, d is 2 and the label names the
    ''' Receptor.
    ''' </summary>
    Private Sub Tlimportar_Click(sender As Object, e As EventArgs) Handles tlimportar.Click
        Dim d As Short = 0
        If txtemisor.Text = "" Then
            lblactivo.Text = "Falta el nombre del Emisor responsable del traslado" : d = d + 1
        End If
        If cmbmotivotr.Text = "" Then
            lblactivo.Text = "Falta el motivo del traslado" : d = d + 1
        End If
        If txtreceptor.Text = "" Then
            lblactivo.Text = "Falta el nombre del Receptor responsable de recibir el traslado" : d = d + 1

        End If
        If d > 0 Then
            MsgBox("¡Faltan parametros vitales por definir antes de intentar una Importación de Archivo de Traslados!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
            Exit Sub
        End If
        MsgBox("¡Esta opción permite preparar un trasldado desde un archivo de cuatro (4) Columnas: Código, Cantidad, Ubicación Origen, Ubicación destino!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Traslado de productos mediante archivo parametrizado")
        Dim f As New OpenFileDialog()
        f.Title = "Abrir Archivo de datos a Traslado de 4 columnas"
        f.Filter = "CSV (Archivo CSV) |*.csv|Archivos de texto delimitado por tabulaciones .TXT |*.txt"
        Try
            If f.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The success message appears only when AbrirArchivo returns True; any exception
                ' is shown as its text.
                If AbrirArchivo(f.FileName) Then

                    MsgBox("¡Se Importó un listado de Traslado Satisfactoriamente!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Listado satisfactorio")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub ImprimirListadoDeProductosTrasladosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirListadoDeProductosTrasladosToolStripMenuItem.Click
        ' Nothing is printed while the result grid is empty.
        If DbResultadoTR.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(3, 1)
    End Sub
End Class
