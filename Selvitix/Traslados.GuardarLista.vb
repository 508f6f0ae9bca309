' Builds, saves, reloads and prints lists of products being transferred on the Traslados form.
' Add_CombosINSeparate expands a combo code into its component rows from combosS and pushes each
' one through the form's own add button. Checkfully scores the form's fields and enables btnagrega
' only when all requirements hold. GuardarDatosLista writes the DbTrasl grid and header fields to
' a MAGxsByOwn*.dat file, one encrypted line per record, and AbrirHere reads that format back.
' Imprimirtodos sends db1, DbTrasl or DbResultadoTR to OpcionPrint with per-report layout arrays.
Imports System.Drawing.Printing
Imports System.Text
Imports System.Windows.Forms.DataGridView
Imports Selvitix.ModuloImpresionLte
Imports MySql.Data.MySqlClient
Imports ZXing.Aztec

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds each component of combo laIdenti to DbTrasl by driving the UI: it loads the search box,
    ''' looks the product up, sets the quantity and clicks btnagrega. Returns 1 when every component
    ''' row was added and 3 on connection, query or insert failure. A combo with no rows gives 0 = 0
    ''' and returns 1.
    ''' </summary>
    Private Function Add_CombosINSeparate(ByVal laIdenti As String _
                                        , ByVal Lacantidad As Double _
                                        , ByVal mSitio As String) As Integer
        Dim ilin As Integer
        Dim Noinserted As Integer = 0

        ' No connection means nothing can be added, so this reports failure with the same code 3
        ' used for query errors.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 3
        End If
        ' A hidden, unbound grid holds the component rows so the loop below can walk them after
        ' the connection is closed.
        Dim DbPrinci As New DataGridView
        DbPrinci.AllowUserToAddRows = False
        DbPrinci.Columns.Clear()
        DbPrinci.Rows.Clear()
        DbPrinci.Columns.Add(CStr(0), "Cantidad")
        DbPrinci.Columns.Add(CStr(1), "Codigo")
        DbPrinci.Columns.Add(CStr(2), "Costo")
        DbPrinci.Columns.Add(CStr(3), "s total")
        DbPrinci.Columns.Add(CStr(4), "Tipo")

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select ccode2,ccosto,cventa1,cporc1,pdepaid FROM combosS " _
            & "where ccode1=@ccode1 order by ccode2 asc"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ccode1", laIdenti)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            DbPrinci.Rows.Clear()
            Dim vacio As Boolean = True
            If MyData.Rows.Count > 0 Then
                For res As Integer = 0 To MyData.Rows.Count - 1
                    ' cporc1 is read as the component quantity per combo unit, ccosto as cost and
                    ' cventa1 as subtotal. CDbl throws on non-numeric text, which lands in the
                    ' Catch and returns 3.
                    Dim p1 As Double = CDbl(MyData.Rows(res).Item("cporc1").ToString) 'mlcant
                    Dim p3 As Double = CDbl(MyData.Rows(res).Item("ccosto").ToString) 'mlcosto
                    Dim p4 As Double = CDbl(MyData.Rows(res).Item("cventa1").ToString) 'st
                    DbPrinci.Rows.Add(p1 _
                                     , MyData.Rows(res).Item("ccode2").ToString _
                                     , p3 _
                                     , p4 _
                                     , MyData.Rows(res).Item("pdepaid").ToString)
                Next
            End If

            ' Closed here and in the Catch so both the success and failure paths release CoN
            ' before the UI loop starts.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            Return 3 'error
        End Try
        Dim tnumeros As Double = 0
        For ilin = 0 To DbPrinci.RowCount - 1
            Me.TxtBuscartraslado.Text = DbPrinci.Item(1, ilin).Value
            ' Components whose code Buscar_ProdTraslados cannot find are skipped and never
            ' counted, so the final comparison returns 3.
            If Buscar_ProdTraslados(Me.TxtBuscartraslado.Text) = True Then
                Me.lbldescribe.Text &= "** (" + laIdenti + ")"
                ' Quantity is per-unit quantity times the combo quantity. For example, cporc1 = 2
                ' and Lacantidad = 3 put 6 in Txtcant.
                Me.Txtcant.Text = CDbl(DbPrinci.Item(0, ilin).Value) * Lacantidad
                ' btnagrega may refuse the row (Checkfully can leave it disabled), so success is
                ' measured by whether DbTrasl gained a row.
                Dim Nold As Integer = Me.DbTrasl.RowCount
                Me.btnagrega.PerformClick()
                Dim Nnew As Integer = Me.DbTrasl.RowCount
                If Nnew > Nold Then
                    Noinserted += 1
                End If
            End If
        Next
        If Noinserted = DbPrinci.RowCount Then
            Return 1 'All inserted
        Else
            Return 3 'error
        End If
    End Function
    ''' <summary>
    ''' Prints the history grid db1 in layout 0, only when it has rows.
    ''' </summary>
    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Selects the grid and layout by i: 0 prints db1, 2 prints DbTrasl as pending, 3 prints
    ''' DbResultadoTR as completed; any other value prints nothing. Within each case the arrays
    ''' passed to MadeReportPrinted have equal length, 9 for layout 0 and 15 for layouts 2 and 3.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim wdth() As Integer
        Dim twitdh() As Integer
        Dim startline() As Integer
        Dim BoldTotal As Boolean = False
        Dim TipoSum() As String
        Dim WidthCol() As Integer
        Dim KLi As New OpcionPrint
        If i = 0 Then
            wdth = {0, 1, 2, 3, 5, 6, 4, 10, 9}
            twitdh = {70, 70, 90, 200, 100, 100, 100, 100, 100}
            WidthCol = {0, 70, 70, 90, 200, 100, 100, 100, 100}
            startline = {0, 0, 0, 0, 0, 0, 0, 1, 1}
            TipoSum = {"", "", "", "", "", "", "", "", ""}
            KLi.MadeReportPrinted(iNorma, db1, db1.RowCount - 1,
                                   LblOpciones.Text, "",
                                   7, 7, True, wdth, twitdh, WidthCol, startline,
                                   TipoSum,
                                   {110, 100, 100, 150, 150, 100, 100, 100, 100}, 0, True)
        ElseIf i = 2 Then
            Dim motiv As String = "en proceso de traslado"
            wdth = {0, 1, 2, 4, 5, 6, 7, 8, 9, 16, 21, 17, 18, 19, 20}
            twitdh = {50, 160, 70, 80, 100, 60, 60, 50, 40, 40, 30, 60, 60, 100, 100}
            WidthCol = {0, 50, 160, 70, 80, 100, 60, 60, 50, 40, 40, 30, 60, 60, 100}
            startline = {0, 0, 1, 1, 1, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
            ' The totals row carries the current quantity and cost labels as text, so those labels
            ' must already be summed before printing.
            TipoSum = {"", "Totales", LblCantidades.Text, "", LblCostostrasladar.Text, "", "", "", "", "", "", "", "", "", ""}
            KLi.MadeReportPrinted(iNorma, DbTrasl, DbTrasl.RowCount - 1,
                                  "Listado de Productos " + motiv + " a " + LblFinalDestino.Text, "Origen Local a Multiples destinos",
                                  6, 7, False, wdth, twitdh, WidthCol, startline,
                                  TipoSum,
                                  {50, 60, 170, 100, 80, 100, 60, 60, 50, 40, 40, 30, 60, 60, 100}, 0, True)
        ElseIf i = 3 Then
            Dim motiv As String = "trasladados Satisfactoriamente"
            wdth = {0, 1, 2, 4, 5, 6, 7, 8, 9, 16, 21, 17, 18, 19, 20}
            twitdh = {50, 160, 70, 80, 100, 60, 60, 50, 40, 40, 30, 60, 60, 100, 100}
            WidthCol = {0, 50, 160, 70, 80, 100, 60, 60, 50, 40, 40, 30, 60, 60, 100}
            startline = {0, 0, 1, 1, 1, 0, 0, 0, 0, 0, 0, 1, 1, 1, 1}
            TipoSum = {"", "Totales", LblCantidades.Text, "", LblCostostrasladar.Text, "", "", "", "", "", "", "", "", "", ""}
            KLi.MadeReportPrinted(iNorma, DbResultadoTR, DbResultadoTR.RowCount - 1,
                                  "Listado de Productos " + motiv,
                                  "Origen Local a Multiples destinos",
                                  6, 7, False, wdth, twitdh, WidthCol, startline,
                                  TipoSum,
                                  {50, 60, 170, 100, 80, 100, 60, 60, 50, 40, 40, 30, 60, 60, 100}, 0, True)
        End If
    End Sub

    Private Sub Tladdsuc_Click(sender As Object, e As EventArgs) Handles Tladdsuc.Click
        ' A branch can be chosen only while cmdpr is enabled, that is, while a transfer is still
        ' being prepared.
        If cmdpr.Enabled = False Then Exit Sub
        AddSucData()
    End Sub

    Sub AddSucData()
        SucursalesMain.lblopcione.Text = "Seleccionar Sucursal"
        SucursalesMain.lbldiga.Text = "Haga doble click para seleccionar una Sucursal"
        SucursalesMain.ShowDialog()

        ' n1 and LxtNombresucursal are read after the modal dialog returns, so the labels show
        ' whatever branch is set when SucursalesMain closes.
        LblFinalDestino.Text = "Traslado a Sucursal " + n1.Text
        Label157.Text = "Traslado de productos a Sucursal " + n1.Text + " " + LxtNombresucursal.Text
    End Sub

    ''' <summary>
    ''' Counts satisfied conditions in sumreadys and enables btnagrega only at 8 or more. The eight
    ''' checks are emisor, motivo, receptor, product code, origin, destination, quantity &gt; 0 and
    ''' stock. Each failing check overwrites lblactivo, so the message shown is the last failure
    ''' found. Tag keeps the count.
    ''' </summary>
    Public Sub Checkfully()
        btnagrega.Image = Global.Selvitix.My.Resources.Resources._error
        lblactivo.Text = "Sin datos para el traslado"
        Dim sumreadys As Integer = 0
        lblactivo.ForeColor = Color.Red
        If txtemisor.Text = "" Then lblactivo.Text = "Falta el nombre del Emisor responsable del traslado" Else sumreadys += 1
        If cmbmotivotr.Text = "" Then lblactivo.Text = "Falta el motivo del traslado" Else sumreadys += 1
        If txtreceptor.Text = "" Then lblactivo.Text = "Falta el nombre del Receptor responsable de recibir el traslado" Else sumreadys += 1
        If Me.lblcodigo.Text <> "" Then sumreadys += 1
        If cmborigena.Text <> "" Then
            sumreadys += 1
        Else
            lblactivo.Text = "¡Debe seleccionar el Origen de los productos"
        End If

        If cmbdestino.Text <> "" Then
            sumreadys += 1
        Else
            lblactivo.Text = "¡Debe seleccionar el Destino de los productos"
        End If
        ' For a local transfer (NtipodeTraslado = 0) with the same origin and destination, one
        ' point is taken back. With everything else valid the score is 7 and the add button stays
        ' disabled.
        If cmborigena.Text = cmbdestino.Text And NtipodeTraslado = 0 Then
            lblactivo.Text = "¡El origen y el destino no puede ser el mismo en un Traslado Local!"
            sumreadys -= 1
        End If
        Dim mlcant As Double = 0
        If IsNumeric(Me.Txtcant.Text) Then
            mlcant = CDbl(Me.Txtcant.Text)
        End If

        If mlcant > 0 Then sumreadys += 1

        'no es un servicio
        If lblpexiste.Text = "~" Then
            sumreadys += 1
        Else
            If mlcant <= CDbl(lblpexiste.Text) Then
                sumreadys += 1
            End If
        End If
        ' A zero quantity still scores the stock point (0 ≤ stock), for 7 of 8, and this message
        ' explains why adding is blocked.
        If mlcant = 0 And Me.lblcodigo.Text <> "" Then lblactivo.Text = "Faltan las cantidades a trasladar"
        If sumreadys >= 8 Then
            lblactivo.ForeColor = Color.Blue
            btnagrega.Enabled = True
            btnagrega.Image = Global.Selvitix.My.Resources.Resources.add
            lblactivo.Text = "Listo para agregar los productos"
            lblactivo.Tag = "8"
        Else
            lblactivo.Tag = sumreadys
            btnagrega.Image = Global.Selvitix.My.Resources.Resources._error
            btnagrega.Enabled = False
        End If
    End Sub
    Private Sub Txtemisor_LostFocus(sender As Object, e As EventArgs) Handles txtemisor.LostFocus
        Checkfully()
    End Sub

    Private Sub Txtreceptor_LostFocus(sender As Object, e As EventArgs) Handles txtreceptor.LostFocus
        Checkfully()
    End Sub

    Private Sub cmbmotivotr_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmotivotr.SelectedIndexChanged
        ' Only user-driven changes revalidate, so setting cmbmotivotr.Text from code, as AbrirHere
        ' does, does not run Checkfully mid-load.
        If Not cmbmotivotr.Focused Then Exit Sub
        Checkfully()
    End Sub

    Private Sub Txtdeparttr_LostFocus(sender As Object, e As EventArgs) Handles txtdeparttr.LostFocus
        Checkfully()
    End Sub

    Private Sub ImprimirListadoDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirListadoDeProductosToolStripMenuItem.Click
        If DbTrasl.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(2, True)
    End Sub

    Private Sub ImprimirOrdenDeEntregaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirOrdenDeEntregaToolStripMenuItem.Click
        ' Delivery orders print only after processing, when cmdpr has been disabled, and only if
        ' results exist.
        If cmdpr.Enabled = True Then Exit Sub
        If DbResultadoTR.Rows.Count = 0 Then Exit Sub
        ImprimirOrdenes(0)
    End Sub

    Private Sub cmdsaves_Click(sender As Object, e As EventArgs) Handles cmdsaves.Click
        If DbTrasl.Rows.Count = 0 Then Exit Sub
        Dim rspt As Short = MsgBox("¿Desea Guardar este " + LblFinalDestino.Text + " para Aplicarlo Luego?", MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                                   "Guardar Traslado en proceso")
        If rspt = vbNo Then Exit Sub

        ' The list is written with an empty suffix to MAGxsByOwn.dat, the file cmdopen looks for.
        ' Killguardado(YoSoy) is called only after that write succeeds.
        If Not GuardarDatosLista("") Then MsgBox("¡No se pudo guardar el " + LblFinalDestino.Text + "!", MsgBoxStyle.Exclamation, "Traslado de Productos en Proceso") : Exit Sub
        Killguardado(YoSoy)
        MsgBox("¡" + LblFinalDestino.Text + " Guardado pendiente por Procesar!", MsgBoxStyle.Information, LblFinalDestino.Text + " Almacenado")

        ' After saving, the form is reset to a fresh state: history reloaded for the current
        ' month, NstatodTRaslado back to 0, and save/delete disabled.
        AutoprotecT(False)
        LimpiarDatosTRaslado()
        Me.TabControl1.SelectTab(0)
        Suma_trasladoPrepara()
        Suma_trasladoOK()
        date1.Value = CDate(Main.LblFecaja.Text)
        cmbmoving.Text = "MES ACTUAL"
        CargarTrasLadosHistorico(date1.Value, date2.Value, cmbmoving.Text, False)
        NstatodTRaslado = 0
        cmdnewtr.Enabled = True
        LimpiarTraslados()
        LimpiarDatosSucursal()
        cmdsaves.Enabled = False
        tlkill2.Enabled = False
    End Sub
    ''' <summary>
    ''' Writes one header line marked "Ø" and one line per DbTrasl row marked "ƒ", each body
    ''' encrypted with pas. The output file is recreated each time, so an earlier save with the same
    ''' suffix is replaced. The header holds 15 tab-separated fields in the order AbrirHere indexes
    ''' them. Field 12 is the row count, 13 the transfer type and 14 the numeric branch value.
    ''' </summary>
    Private Function GuardarDatosLista(ByVal otp As String) As Boolean

        Dim NrutaSal As String = RutaMain.ToString() & EmpFolder & "Cuentas\MAGxsByOwn" & otp & ".dat"
        Const pas As String = "4789"
        Try
            ' File number 1 is fixed, so this and AbrirHere must not run while another channel 1
            ' is open.
            FileOpen(1, NrutaSal, OpenMode.Output)
            PrintLine(1, "Ø" & EncryptStr(txtfecha.Text + vbTab _
                                        + Me.txtemisor.Text + vbTab _
                                        + cmbmotivotr.Text + vbTab _
                                        + txtextrastr.Text + vbTab _
                                        + "Origen Local" + vbTab _
                                        + "Multiples destinos" + vbTab _
                                        + Me.txtreceptor.Text + vbTab _
                                        + txtdeparttr.Text + vbTab _
                                        + txttransporttr.Text + vbTab _
                                        + txtpesotr.Text + vbTab _
                                        + txtbultosttr.Text + vbTab _
                                        + txtfirmatraslados.Text + vbTab _
                                        + CStr(Me.DbTrasl.RowCount) + vbTab _
                                        + CStr(NtipodeTraslado) + vbTab _
                                        + CStr(Val(Me.n1.Text)), pas))
            Dim x As Integer
            For x = 0 To Me.DbTrasl.Rows.Count - 1
                Dim str1 As New System.Text.StringBuilder()
                str1.Length = 0
                Dim i As Integer
                For i = 0 To Me.DbTrasl.Columns.Count - 1
                    'Add cell
                    str1.Append(Me.DbTrasl(i, x).Value & vbTab)
                Next
                PrintLine(1, "ƒ" & EncryptStr(str1.ToString, pas))
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Failures are logged and the channel is closed before returning False. The caller
            ' then shows its own message and keeps the list on screen.
            Errores_locales(CStr(Err.Number), ex.Message, "Guardando Productos para Ajustes")
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Otp selects which file: "" is the shared saved list, YoSoy the per-user copy. A missing file
    ''' returns False without touching the form.
    ''' </summary>
    Private Function AbrirAutoguardado(ByVal Otp As String) As Boolean
        Dim NrutaSal As String = RutaMain.ToString() & EmpFolder & "Cuentas\MAGxsByOwn" & Otp & ".dat"
        If My.Computer.FileSystem.FileExists(NrutaSal) Then
            Return AbrirHere(NrutaSal)
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Rows are appended to DbTrasl as read, so the grid is expected to be empty beforehand.
    ''' Returns True only if the grid holds rows afterwards.
    ''' </summary>
    Private Function AbrirHere(ByVal NrutaSal As String) As Boolean
        Try
            Dim linatmp As String = ""
            Dim alin As String
            Const pas As String = "4789"


            FileOpen(1, NrutaSal, OpenMode.Input)
            Do While Not EOF(1)
                alin = LineInput(1)
                ' The first character tells the record type. Mid from 2 strips that marker before
                ' decrypting with the same key used for writing.
                If Strings.Left(alin, 1) = "ƒ" Then
                    Dim lic() As String = Strings.Split(UnEncryptStr(Strings.Mid(alin, 2), pas), vbTab)
                    DbTrasl.Rows.Add(lic)
                ElseIf Strings.Left(alin, 1) = "Ø" Then
                    ' LlenarListas runs before the header values are assigned, so the combo boxes
                    ' are filled first and then receive the saved text.
                    LlenarListas()
                    ' Two extra tabs pad the split so a header with fewer fields still yields
                    ' indexes up to 14. Fields 4, 5 and 12 are written but not read back here.
                    Dim lic() As String = Strings.Split(UnEncryptStr(Strings.Mid(alin, 2), pas) + vbTab + vbTab, vbTab)
                    txtfecha.Text = lic(0)
                    txtemisor.Text = lic(1)
                    cmbmotivotr.Text = lic(2)
                    txtextrastr.Text = lic(3)


                    txtreceptor.Text = lic(6)
                    txtdeparttr.Text = lic(7)
                    txttransporttr.Text = lic(8)
                    txtpesotr.Text = lic(9)
                    txtbultosttr.Text = lic(10)
                    txtfirmatraslados.Text = lic(11)
                    NtipodeTraslado = CShort(Val(lic(13)))

                    ' Val then CStr normalises the branch number. For example, "07" is read back
                    ' as "7".
                    Me.n1.Text = CStr(Val(lic(14)))
                End If
            Loop
            FileClose(1)
            Me.LblMore.Text = ""
            Me.LblMore1.Text = ""
            If DbTrasl.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any read or parse error closes channel 1 and reports the exception text, and returns
            ' False to the caller.
            FileClose(1)
            MsgBox("¡No se pudo leer el traslado almacenado! " + ex.Message, MsgBoxStyle.Exclamation, "Traslado de Productos en Proceso")
            Return False
        End Try
    End Function
    Private Sub cmdopen_Click(sender As Object, e As EventArgs) Handles cmdopen.Click
        ' NstatodTRaslado = 1 marks a transfer already open, so a second open is ignored until the
        ' form is reset to 0.
        If NstatodTRaslado = 1 Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(RutaMain.ToString() & EmpFolder & "Cuentas\MAGxsByOwn.dat") Then
            MsgBox("¡No existe ningun traslado de Productos en Proceso almacenado!", MsgBoxStyle.Exclamation, "Traslado de Productos en Proceso")
            Exit Sub
        End If
        Main.UpdateHeres()
        LimpiarDatosTRaslado()

        NstatodTRaslado = 1
        LblFinalDestino.Text = "Traslado Local"
        ImageResultadoCosas(False)
        If AbrirAutoguardado("") = True Then

            If DbTrasl.Rows.Count > 0 Then
                ' A loaded list is immediately rewritten under the YoSoy suffix, so the working
                ' copy exists separately from the shared MAGxsByOwn.dat.
                GuardarDatosLista(YoSoy)
                AutoprotecT(False)
                LockProdtr(True)
                cmdpr.Enabled = True
                cmdcl.Enabled = True
                tlkill2.Enabled = True
                cmdsaves.Enabled = True
                ' Type and branch number come from header fields 13 and 14 of the file just read.
                EsunTRasladoASucursaloNo(NtipodeTraslado, Val(n1.Text))

                Me.TxtBuscartraslado.Focus()
            End If
            Suma_trasladoPrepara()
            Suma_trasladoOK()

            ' Revalidation runs after the fields are restored, so btnagrega reflects the loaded
            ' data.
            Checkfully()
        Else
            ' When the file has no rows or cannot be read, the form returns to the same reset
            ' state used after saving.
            LimpiarDatosTRaslado()
            Me.TabControl1.SelectTab(0)

            date1.Value = CDate(Main.LblFecaja.Text)
            cmbmoving.Text = "MES ACTUAL"
            CargarTrasLadosHistorico(date1.Value, date2.Value, cmbmoving.Text, False)
            Suma_trasladoPrepara()
            Suma_trasladoOK()
            NstatodTRaslado = 0
            cmdnewtr.Enabled = True
            cmdsaves.Enabled = False
            LimpiarTraslados()
            Killguardado(YoSoy)
        End If
    End Sub
    ''' <summary>
    ''' False shows the "in preparation" state with the error icon; True shows "processed" with the
    ''' accept icon.
    ''' </summary>
    Public Sub ImageResultadoCosas(ByVal hyes As Boolean)
        If hyes = False Then
            LblResultadoTR.Text = "En preparación"
            ImgResultadoTR.Image = Global.Selvitix.My.Resources.Resources._error
        Else
            LblResultadoTR.Text = "Procesada"
            ImgResultadoTR.Image = Global.Selvitix.My.Resources.Resources.accept
        End If
    End Sub

    Private Sub ExportarListadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim dialogo1 As New SaveFileDialog
        dialogo1.Title = "Exportar Listado Histórico de Traslados"

        dialogo1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If dialogo1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The export always uses a tab delimiter, whichever file type was picked in the
                ' dialog, and passes the dialog title as the report title.
                If ExportarReporteS(db1, dialogo1.Title, dialogo1.FileName, "", vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
