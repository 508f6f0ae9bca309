''' <summary>
''' Lists received branch transfers from the trasladomain table in the Db1 grid. For a pending line,
''' the user can split the received quantity across local stock, ten depots and a declared
''' shortfall, and can apply pending lines to inventory. CargarTrasLadosRecibidos rebuilds the grid
''' and its totals, and every other method reads grid cells by the column indexes set there.
''' Clicking a row (Marcar) copies it into the detail panel and stores its transfer ID in
''' LblNroTrasladoOK, which later reloads reuse as a filter. Editing runs through TlEdit_Click,
''' SumarAll and cmdsaves_Click; applying runs through TlAplicar_Click, AplicarTrasladoRecibido,
''' EjercePrecion and AutOreporteAjustes.
''' </summary>
Public Class TrasladosRecibidos
    ''' <summary>
    ''' Index of the grid row last chosen by mouse click or key. Marcar reads every detail value
    ''' from this row, and TlEdit_Click relies on it staying fixed while the grid is locked.
    ''' </summary>
    Dim Slrow3 As Integer
    Private Sub TrasladosRecibidos_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LblStatus.Text = "Todos"
        LblNroTrasladoOK.Text = "Todos"
        LblOpciones.Text = "Todos"
        LblStatus.Tag = 0
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    Private Function CargarTrasLadosRecibidos(Nfiltro As Int16, Nnumber As String) As Boolean
        ' Column 0 shows a status icon for each row instead of text, so it is an image column
        ' rather than a text column.
        Dim di_fail As New DataGridViewImageColumn
        If Nnumber = "" Or Nnumber = "Todos" Then Nnumber = ""
        With di_fail
            .Name = "0"
            .HeaderText = "."
        End With
        ' Columns are recreated on every load. All other methods read cells by these indexes, for
        ' example 6 for quantity, 35 for shortfall, 36 for local stock and 37–46 for depots. The
        ' Rows.Add call below passes its values in the same order, so adding or moving a column
        ' means updating every index used in this class.
        Db1.Columns.Clear()
        Db1.Columns.Add(di_fail)
        Db1.Columns.Add(1, "ID Traslado")
        Db1.Columns.Add(2, "Fecha Recepción")
        Db1.Columns.Add(3, "Tipo")
        Db1.Columns.Add(4, "Código")
        Db1.Columns.Add(5, "Descripción")
        Db1.Columns.Add(6, "Cantidad")
        Db1.Columns.Add(7, "Costo FCT * ")
        Db1.Columns.Add(8, "Costo Full * ")
        ' The total-cost header carries the current currency name from Mone.
        Db1.Columns.Add(9, "Total Costos " & Mone.ToString)
        Db1.Columns.Add(10, "Origen")
        Db1.Columns.Add(11, "Destino")
        Db1.Columns.Add(12, "Tipo Unidad")
        Db1.Columns.Add(13, "Serial")
        Db1.Columns.Add(14, "Lote")
        Db1.Columns.Add(15, "F.Lote")
        Db1.Columns.Add(16, "T")
        Db1.Columns.Add(17, "C")
        Db1.Columns.Add(18, "Usuario Origen")
        Db1.Columns.Add(19, "Equipo Origen")
        Db1.Columns.Add(20, "Usuario Receptor")
        Db1.Columns.Add(21, "Equipo Receptor")
        Db1.Columns.Add(22, "% Costos D %")
        Db1.Columns.Add(23, "% Costos I %")
        Db1.Columns.Add(24, "Precio 1")
        Db1.Columns.Add(25, "% Gan 1")
        Db1.Columns.Add(26, "Precio 2")
        Db1.Columns.Add(27, "% Gan 2")
        Db1.Columns.Add(28, "Precio 3")
        Db1.Columns.Add(29, "% Gan 3")
        Db1.Columns.Add(30, "Precio 4")
        Db1.Columns.Add(31, "% Gan 4")
        Db1.Columns.Add(32, "Precio 5")
        Db1.Columns.Add(33, "% Gan 5")
        Db1.Columns.Add(34, "Fecha Aplicación")
        Db1.Columns.Add(35, "Cant. Faltante")
        Db1.Columns.Add(36, "Ext. Local")
        Db1.Columns.Add(37, "Deposito 1")
        Db1.Columns.Add(38, "Deposito 2")
        Db1.Columns.Add(39, "Deposito 3")
        Db1.Columns.Add(40, "Deposito 4")
        Db1.Columns.Add(41, "Deposito 5")
        Db1.Columns.Add(42, "Deposito 6")
        Db1.Columns.Add(43, "Deposito 7")
        Db1.Columns.Add(44, "Deposito 8")
        Db1.Columns.Add(45, "Deposito 9")
        Db1.Columns.Add(46, "Deposito 10")
        Db1.Columns.Add(47, "Moneda")

        ' Widens the icon column and the description column; all other columns keep their default
        ' width.
        Db1.Columns(0).Width = 40
        Db1.Columns(5).Width = 200

        ' The cost, lot, size/color and price columns stay hidden, but they still carry the values
        ' that AplicarTrasladoRecibido and AutOreporteAjustes read by index.
        Db1.Columns(3).Visible = False
        Db1.Columns(7).Visible = False
        Db1.Columns(8).Visible = False
        Db1.Columns(9).Visible = False
        Db1.Columns(12).Visible = False
        Db1.Columns(13).Visible = False
        Db1.Columns(14).Visible = False
        Db1.Columns(15).Visible = False
        Db1.Columns(16).Visible = False
        Db1.Columns(17).Visible = False
        Db1.Columns(22).Visible = False
        Db1.Columns(23).Visible = False
        Db1.Columns(24).Visible = False
        Db1.Columns(25).Visible = False
        Db1.Columns(26).Visible = False
        Db1.Columns(27).Visible = False
        Db1.Columns(28).Visible = False
        Db1.Columns(29).Visible = False
        Db1.Columns(30).Visible = False
        Db1.Columns(31).Visible = False
        Db1.Columns(32).Visible = False
        Db1.Columns(33).Visible = False

        ' Right-aligns the cost total, origin, destination, shortfall, local stock and depot
        ' columns.
        Db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(35).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(36).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(37).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(38).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(39).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(40).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(41).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(42).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(43).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(44).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(45).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(46).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Counters are reset and Apply is disabled before the query. A failed connection or query
        ' therefore never leaves the previous totals or an enabled Apply button behind.
        LblQuantyTR.Text = 0
        LblQuantyToAplic.Text = 0
        LblTotQuanty.Text = 0
        LblFaltante.Text = 0
        TlAplicar.Enabled = False
        ' Maps the status code to ts_tipotras. A Tag of 0 or below adds no clause, 1 selects state
        ' 0, 2 selects state 1 and 3 selects state 2. Any larger value leaves Nfil at 0.
        Dim filtrostatus As String = ""
        If Nfiltro > 0 Then
            Dim Nfil As Int16 = 0
            Select Case Nfiltro
                Case 1
                    Nfil = 0
                Case 2
                    Nfil = 1
                Case 3
                    Nfil = 2
            End Select
            filtrostatus = " where ts_tipotras=" & Nfil
        End If
        ' The ID passes through Val, so only its leading numeric value reaches the SQL. For
        ' example, "12" gives " where ts_idorder=12", or " and ts_idorder=12" when a status clause
        ' already exists.
        If Nnumber <> "" Then
            If filtrostatus = "" Then
                filtrostatus = " where ts_idorder=" & Val(Nnumber)
            Else
                filtrostatus = filtrostatus & " and ts_idorder=" & Val(Nnumber)
            End If
        End If
        ' The query runs only when ConectaLe returns True.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
        Else
            ' A new DataTable is created on every load, so the Fill below never appends to rows
            ' from an earlier load.
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Rows come in ascending transfer ID order, so the lines of one transfer appear
            ' together in the grid.
            MyCommand.CommandText = "select * from trasladomain" & filtrostatus & " order by ts_idorder Asc"
            Db1.Rows.Clear()
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                ' cyaplicar counts the rows shown with the pending icon. Qty_1, Qty_2 and Qty_3
                ' feed LblTotQuanty, LblFaltante and LblFaltante.Tag.
                Dim cyaplicar As Integer = 0
                Dim Qty_1 As Double = 0
                Dim Qty_2 As Double = 0
                Dim Qty_3 As Double = 0
                If MyData.Rows.Count > 0 Then
                    Dim ro As Integer
                    For ro = 0 To MyData.Rows.Count - 1
                        ' ts_tipotras is the row state. The "Aplicados" filter selects 1, and
                        ' AplicarTrasladoRecibido writes 1 on success and 3 on failure.
                        Dim frompase As Int16 = Val(MyData.Rows(ro).Item("ts_tipotras").ToString)
                        Dim ntipodocto As Int16 = Val(MyData.Rows(ro).Item("ts_tipodoc").ToString)
                        ' The implicit string-to-Double conversion throws on text that is not
                        ' numeric, and the Catch then aborts the whole load with False.
                        Dim qty As Double = MyData.Rows(ro).Item("ts_quanty").ToString
                        Dim nfall As Double = MyData.Rows(ro).Item("ts_fail").ToString
                        ' Totals cover every listed row, applied or not. LblFaltante.Tag keeps
                        ' only the shortfall of pending rows, the one an apply run consumes.
                        Qty_1 += qty
                        Qty_2 += nfall
                        If frompase <> 1 And frompase <> 2 Then Qty_3 += nfall
                        ' Values follow column order 0–47, with Nothing in the icon cell, which is
                        ' filled below. Column 9 is ts_costofull times qty, so 2.5 × 4 gives 10
                        ' before formatting. Column 12 receives ts_tipodoc, which Marcar later
                        ' copies into LblUni. Column 13 is always left blank.
                        Db1.Rows.Add(Nothing, Val(MyData.Rows(ro).Item("ts_idorder").ToString), FechaFormatedCustomFromYMD(MyData.Rows(ro).Item("ts_dateorder").ToString), frompase, MyData.Rows(ro).Item("ts_code").ToString, MyData.Rows(ro).Item("ts_describe").ToString, qty, My_Formati(MyData.Rows(ro).Item("ts_costofct").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_costofull").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_costofull").ToString * qty, DecTot, 1), DevGlobalUbicationSTR(Val(MyData.Rows(ro).Item("ts_ubicfrom").ToString)), DevGlobalUbicationSTR(Val(MyData.Rows(ro).Item("ts_ubiclocal").ToString)), ntipodocto, "", Val(MyData.Rows(ro).Item("ts_lotes").ToString), MyData.Rows(ro).Item("ts_fechalote").ToString, Val(MyData.Rows(ro).Item("ts_talla").ToString), Val(MyData.Rows(ro).Item("ts_color").ToString), MyData.Rows(ro).Item("ts_userfrom").ToString, MyData.Rows(ro).Item("ts_pcfrom").ToString, MyData.Rows(ro).Item("ts_userlocal").ToString, MyData.Rows(ro).Item("ts_pclocal").ToString, My_Formati(MyData.Rows(ro).Item("ts_costodirecto").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_costoindirecto").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pv1").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pr1").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pv2").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pr2").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pv3").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pr3").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pv4").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pr4").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pv5").ToString, DecTot, 1), My_Formati(MyData.Rows(ro).Item("ts_pr5").ToString, DecTot, 1), FechaFormatedCustomFromYMD(MyData.Rows(ro).Item("ts_dateprocess").ToString), My_Formati(nfall, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d0").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d1").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d2").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d3").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d4").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d5").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d6").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d7").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d8").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d9").ToString, ntipodocto, 0), My_Formati(MyData.Rows(ro).Item("ts_d10").ToString, ntipodocto, 0), Val(MyData.Rows(ro).Item("ts_moneda").ToString))
                        ' The taller row height leaves room for the status icon.
                        Db1.Rows(Db1.RowCount - 1).Height = 40
                        ' State 1 gets the accept icon and state 2 the error icon. Every other
                        ' state, including 3, gets the repeat icon and is counted as pending.
                        ' AplicarTrasladoRecibido acts only on states 0 and 3 among these.
                        If frompase = 1 Then
                            Db1.Rows(Db1.RowCount - 1).Cells(0).Value = My.Resources.accept
                        ElseIf frompase = 2 Then
                            Db1.Rows(Db1.RowCount - 1).Cells(0).Value = My.Resources._error
                        Else
                            Db1.Rows(Db1.RowCount - 1).Cells(0).Value = My.Resources.control_repeat
                            cyaplicar += 1
                        End If
                    Next
                End If
                Call CN_Close(CoN)
                ' For example, 5 listed rows with 2 pending give LblQuantyTR 5 and
                ' LblQuantyToAplic 2, and the check below enables Apply.
                LblQuantyTR.Text = Db1.RowCount
                LblQuantyToAplic.Text = cyaplicar
                LblTotQuanty.Text = Qty_1
                LblFaltante.Text = Qty_2
                LblFaltante.Tag = Qty_3
                If Val(LblQuantyToAplic.Text) > 0 Then
                    TlAplicar.Enabled = True
                End If
                ' Collapses the detail panel to its 25-pixel row and clears it. After a reload no
                ' line is selected until Marcar expands the panel again.
                TableLayoutPanel5.RowStyles(0).Height = 25
                Limpiar()
                Return True
            Catch ex As Exception
                ' The connection is closed on the error path as well as after a successful fill.
                Call CN_Close(CoN)
                Return False
            End Try
        End If
    End Function
#Region "Ajustes de panel 3"
    ''' <summary>
    ''' Resets every detail field to blank or zero. LblAjustado is not reset here; Marcar or
    ''' SumarAll overwrite it before it is compared on save.
    ''' </summary>
    Sub Limpiar()
        lbldescribe.Text = ""
        Lblcodigo.Text = ""
        LblUni.Text = ""
        LblSumaTodo.Text = 0
        txtexistencia.Text = 0
        TxtExtFail.Text = 0
        txtdeposito1.Text = 0
        txtdeposito2.Text = 0
        txtdeposito3.Text = 0
        txtdeposito4.Text = 0
        txtdeposito5.Text = 0
        txtdeposito6.Text = 0
        txtdeposito7.Text = 0
        txtdeposito8.Text = 0
        txtdeposito9.Text = 0
        txtdeposito10.Text = 0
    End Sub
    ''' <summary>
    ''' Returns to listing all transfer IDs while keeping the current status filter from
    ''' LblStatus.Tag.
    ''' </summary>
    Private Sub TrasladoASucursalesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TrasladoASucursalesToolStripMenuItem.Click
        Label157.Text = "Traslado recibidos desde Sucursales"
        LblNroTrasladoOK.Text = "Todos"
        LblOpciones.Text = "Todos"
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    ''' <summary>
    ''' Needs a transfer ID chosen beforehand by clicking a grid row, since Marcar writes it into
    ''' LblNroTrasladoOK. It then reloads only that transfer's lines under the current status
    ''' filter.
    ''' </summary>
    Private Sub TrasladoLocalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TrasladoLocalToolStripMenuItem.Click
        If LblNroTrasladoOK.Text = "" Or LblNroTrasladoOK.Text = "Todos" Then
            MsgBox("¡No hay selección de traslado específico!", MsgBoxStyle.Information, "Datos incompletos")
            Exit Sub
        End If
        Label157.Text = "Traslado especifico recibido desde Sucursal"
        LblOpciones.Text = "Específico"
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    ''' <summary>
    ''' Exits on an empty grid, where CurrentRow has no row to index.
    ''' </summary>
    Private Sub db1_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Slrow3 = Db1.CurrentRow.Index
        Marcar()
    End Sub
    ''' <summary>
    ''' Mouse selection takes the same path as keyboard selection: it stores the row index, then
    ''' calls Marcar.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As System.EventArgs) Handles Db1.Click
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Slrow3 = Db1.CurrentRow.Index
        Marcar()
    End Sub
    ''' <summary>
    ''' Copies row Slrow3 into the detail panel and expands it. TlEdit is enabled only when column 3
    ''' holds 0, so lines in state 3 can be applied again but not re-edited.
    ''' </summary>
    Sub Marcar()
        TlEdit.Enabled = False
        ' The chosen row's transfer ID becomes the ID filter for later reloads from the status
        ' menus, Apply and Save. It also appears in the Seguro messages and in the adjustment
        ' reason text.
        LblNroTrasladoOK.Text = Db1.Item(1, Slrow3).Value
        TableLayoutPanel5.RowStyles(0).Height = 120
        If Val(Db1.Item(3, Slrow3).Value) = 0 Then
            TlEdit.Enabled = True
        End If
        Limpiar()
        lbldescribe.Text = Db1.Item(5, Slrow3).Value
        Lblcodigo.Text = Db1.Item(4, Slrow3).Value
        LblUni.Text = Db1.Item(12, Slrow3).Value
        ' LblSumaTodo holds the line quantity to distribute. LblAjustado starts equal to it, so
        ' the save check passes until a box is changed.
        LblSumaTodo.Text = CDbl(Db1.Item(6, Slrow3).Value)
        LblAjustado.Text = LblSumaTodo.Text
        ' CDbl reads back the strings that My_Formati put into the grid during the load.
        txtexistencia.Text = CDbl(Db1.Item(36, Slrow3).Value)
        TxtExtFail.Text = CDbl(Db1.Item(35, Slrow3).Value)
        txtdeposito1.Text = CDbl(Db1.Item(37, Slrow3).Value)
        txtdeposito2.Text = CDbl(Db1.Item(38, Slrow3).Value)
        txtdeposito3.Text = CDbl(Db1.Item(39, Slrow3).Value)
        txtdeposito4.Text = CDbl(Db1.Item(40, Slrow3).Value)
        txtdeposito5.Text = CDbl(Db1.Item(41, Slrow3).Value)
        txtdeposito6.Text = CDbl(Db1.Item(42, Slrow3).Value)
        txtdeposito7.Text = CDbl(Db1.Item(43, Slrow3).Value)
        txtdeposito8.Text = CDbl(Db1.Item(44, Slrow3).Value)
        txtdeposito9.Text = CDbl(Db1.Item(45, Slrow3).Value)
        txtdeposito10.Text = CDbl(Db1.Item(46, Slrow3).Value)
    End Sub
    ''' <summary>
    ''' Sets the pending filter, Tag 1, which lists ts_tipotras 0. LblNroTrasladoOK is passed as
    ''' well, so a row clicked earlier keeps restricting the list to its transfer.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        LblStatus.Text = "Por aplicar"
        LblStatus.Tag = 1
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    Private Sub TodosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TodosToolStripMenuItem.Click
        LblStatus.Text = "Todos"
        LblStatus.Tag = 0
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    ''' <summary>
    ''' Sets the applied filter, Tag 2, which lists ts_tipotras 1, combined with the current
    ''' transfer ID, if any.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        LblStatus.Text = "Aplicados"
        LblStatus.Tag = 2
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    ''' <summary>
    ''' Locks the filter menus and the grid while applying. With a pending shortfall, HrespA is
    ''' cleared and Seguro is called with level 11. The apply continues only if HrespA is True
    ''' afterwards; otherwise the controls are re-enabled and nothing changes.
    ''' </summary>
    Private Sub TlAplicar_Click(sender As System.Object, e As System.EventArgs) Handles TlAplicar.Click
        TlOpciones.Enabled = False
        TlStstus.Enabled = False
        Db1.Enabled = False
        If CDbl(LblFaltante.Tag) > 0 Then
            MessageBox.Show("Para poder aplicar la recepción de inventario es necesario ajustar el faltante declarado de " & CDbl(LblFaltante.Tag) & " Items", "Validación de ajuste de faltantes", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            HrespA = False
            Seguro(11, "Ajuste automatico por recepción imconpleta " & LblNroTrasladoOK.Text)
            If HrespA = False Then
                TlOpciones.Enabled = True
                TlStstus.Enabled = True
                Db1.Enabled = True
                Exit Sub
            End If
        End If
        ' The pending rows' shortfall is passed so that rows with Cant. Faltante produce the
        ' auto-consumption adjustment.
        Dim m_recbido As Int32 = AplicarTrasladoRecibido(CDbl(LblFaltante.Tag))
        ' m_recbido counts the rows whose apply call returned 1. Zero, including the case where
        ' every row failed, shows the failure message. The grid is then reloaded here, on top of
        ' the reload already done inside AplicarTrasladoRecibido.
        If m_recbido > 0 Then
            MessageBox.Show("Aplicados satisfactoriamente " & m_recbido, "Traslados aplicados", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("No se pudieron aplicar los traslados", "Traslado fallido", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    ''' <summary>
    ''' Applies every pending grid row to inventory. For each row it records daily history, lots,
    ''' size/color and the inventory log, and consumes declared shortfalls under one
    ''' auto-adjustment. It returns how many rows were applied. DebitaryAjustar is the total
    ''' shortfall of the listed pending rows, and only a value above zero enables adjustment
    ''' generation.
    ''' </summary>
    Public Function AplicarTrasladoRecibido(DebitaryAjustar As Double) As Integer
        ' e is the grid row index. One Stock instance serves all rows. rqItem counts applied rows,
        ' elendocs holds the adjustment number (0 until first needed) and consumtoPropio counts
        ' consumed shortfalls.
        Dim e As Integer
        Dim stk1 As New Stock
        Dim rqItem As Integer = 0
        Dim elendocs As Integer = 0
        Dim consumtoPropio As Integer = 0
        Label157.Text = "Preparando Traslados recibidos"
        ' The progress bar is sized to the grid row count. LockHeretips(False) disables the grid,
        ' the exit button and the filter menus for the whole run.
        ReportPreparing.PreparaEntornoBar(Db1.Rows.Count, "Aplicando los productos al inventario")
        ReportPreparing.Show()
        LockHeretips(False)
        Try
            Dim GenerarAutoreportAjustes As Boolean = False
            If DebitaryAjustar > 0 Then GenerarAutoreportAjustes = True
            For e = 0 To Db1.Rows.Count - 1
                Dim elndoce As Integer = Val(Db1.Item(1, e).Value)
                Dim Val3 As Integer = Val(Db1.Item(3, e).Value)
                ' Only states 0 and 3 are applied. Rows in any other state only advance the
                ' progress bar.
                If Val3 = 0 Or Val3 = 3 Then
                    Dim Ubicacion As Integer = DevGlobalUbicationINT(Db1.Item(11, e).Value)
                    Dim ubicacionstr As String = "EX"
                    If Ubicacion > 0 Then ubicacionstr = "D" & Ubicacion
                    Dim qtyneto As Double = Db1.Item(6, e).Value
                    ' The stock total passed is local stock plus shortfall, columns 36 + 35, so 6
                    ' + 1 gives 7. The line total is Costo Full × quantity. A return of 1 counts
                    ' as applied; any other value marks the row state 3 in pink, and a later run
                    ' picks it up again.
                    Dim linegeneration As Int16 = stk1.Set_TrasladoRecibidoAplicadoFromMain(elndoce, 1, Db1.Item(4, e).Value, Db1.Item(5, e).Value, qtyneto, Db1.Item(7, e).Value, Db1.Item(22, e).Value, Db1.Item(23, e).Value, Db1.Item(8, e).Value, My_Formati(CDbl(Db1.Item(8, e).Value) * CDbl(Db1.Item(6, e).Value), DecTot, 0), DevGlobalUbicationINT(Db1.Item(10, e).Value), DevGlobalUbicationINT(Db1.Item(11, e).Value), Db1.Item(14, e).Value, Db1.Item(15, e).Value, Val(Db1.Item(16, e).Value), Val(Db1.Item(17, e).Value), Val(Db1.Item(12, e).Value), OperadorDiariodeTurno, YoSoy, Main.LblFecaja.Text, Db1.Item(24, e).Value, Db1.Item(25, e).Value, Db1.Item(26, e).Value, Db1.Item(27, e).Value, Db1.Item(28, e).Value, Db1.Item(29, e).Value, Db1.Item(30, e).Value, Db1.Item(31, e).Value, Db1.Item(32, e).Value, Db1.Item(33, e).Value, 0, CDbl(Db1.Item(36, e).Value) + CDbl(Db1.Item(35, e).Value), Db1.Item(37, e).Value, Db1.Item(38, e).Value, Db1.Item(39, e).Value, Db1.Item(40, e).Value, Db1.Item(41, e).Value, Db1.Item(42, e).Value, Db1.Item(43, e).Value, Db1.Item(44, e).Value, Db1.Item(45, e).Value, Db1.Item(46, e).Value, Db1.Item(35, e).Value)
                    If linegeneration = 1 Then
                        Call ColorearUnaLinea(Db1, e, Color.LightGreen)
                        ' Writing state 1 into the grid right away means a second pass over the
                        ' same grid without a reload skips this row.
                        Db1.Item(3, e).Value = 1
                        rqItem += 1
                        ' Records the received quantity and its Costo Full value in the daily
                        ' movement history under the cash date from Main.
                        Call stk1.HistoricoMovimientosProductosDiarioLocaL(Main.LblFecaja.Text, Db1.Item(4, e).Value, Db1.Item(5, e).Value, elndoce, qtyneto, My_Formati(qtyneto * CDbl(Db1.Item(8, e).Value), DecTot, 0), 0, 0)
                        ' A lot record is added only when the lot number is above zero and the lot
                        ' date is present. Size/color is added when either code is above zero.
                        ' Both calls receive the same local-plus-shortfall total and the ten depot
                        ' quantities.
                        If Val(Db1.Item(14, e).Value) > 0 And Db1.Item(15, e).Value <> "" Then
                            Call stk1.Set_AddIrrlevantLotes(Db1.Item(4, e).Value, Db1.Item(14, e).Value, Db1.Item(15, e).Value, 1, 0, CDbl(Db1.Item(36, e).Value) + CDbl(Db1.Item(35, e).Value), Db1.Item(37, e).Value, Db1.Item(38, e).Value, Db1.Item(39, e).Value, Db1.Item(40, e).Value, Db1.Item(41, e).Value, Db1.Item(42, e).Value, Db1.Item(43, e).Value, Db1.Item(44, e).Value, Db1.Item(45, e).Value, Db1.Item(46, e).Value)
                        End If
                        If Val(Db1.Item(16, e).Value) > 0 Or Val(Db1.Item(17, e).Value) > 0 Then
                            Call stk1.Set_AddIrrlevantTallaColor(Db1.Item(4, e).Value, Val(Db1.Item(16, e).Value), Val(Db1.Item(17, e).Value), 0, 1, CDbl(Db1.Item(36, e).Value) + CDbl(Db1.Item(35, e).Value), Db1.Item(37, e).Value, Db1.Item(38, e).Value, Db1.Item(39, e).Value, Db1.Item(40, e).Value, Db1.Item(41, e).Value, Db1.Item(42, e).Value, Db1.Item(43, e).Value, Db1.Item(44, e).Value, Db1.Item(45, e).Value, Db1.Item(46, e).Value)
                        End If
                        If SerIn = True And Trim(Db1.Item(10, e).Value) <> Nothing Then
                        End If
                        ' The logged price is Costo Full. When the row has a currency ID above
                        ' zero, it is converted with that currency's internal exchange rate
                        ' through PriceInDifMoneyUPS.
                        Dim iVPrice As Double = Db1.Item(8, e).Value
                        If Val(Db1.Item(47, e).Value) > 0 Then iVPrice = PriceInDifMoneyUPS(iVPrice, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(Db1.Item(47, e).Value))))
                        Call InformaAlModificarInventario(Main.LblFecaja.Text, 2, Db1.Item(4, e).Value, Db1.Item(5, e).Value, qtyneto, Db1.Item(24, e).Value, iVPrice, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), Db1.Item(11, e).Value, UsuarioEnMemoriaTemporal, YoSoy, False, Val(Db1.Item(47, e).Value))
                        ' Shortfall consumption runs only when the caller passed a positive total
                        ' and this row's shortfall is positive. AumentarNumbers is called once, on
                        ' the first such row, so all shortfalls in one run share a single
                        ' adjustment number.
                        If GenerarAutoreportAjustes = True And Db1.Item(35, e).Value > 0 Then
                            If elendocs = 0 Then elendocs = AumentarNumbers("m"c)
                            If EjercePrecion(elendocs, "EX", Db1.Item(4, e).Value, Db1.Item(5, e).Value, Db1.Item(35, e).Value * 1, Db1.Item(8, e).Value, Val(Db1.Item(3, e).Value), Db1.Item(14, e).Value, Db1.Item(15, e).Value, Val(Db1.Item(16, e).Value), Val(Db1.Item(17, e).Value)) = True Then
                                consumtoPropio += 1
                                ' The row Tag stores the adjustment number. AutOreporteAjustes
                                ' selects rows by this Tag, so a row whose consumption failed is
                                ' left out of the detail file.
                                Db1.Rows(e).Tag = elendocs
                            End If
                        End If
                    Else
                        ' A failed apply leaves the row in state 3, so it still shows as pending
                        ' and is retried on the next Apply.
                        Call ColorearUnaLinea(Db1, e, Color.LightPink)
                        Db1.Item(3, e).Value = 3
                    End If
                End If
                ' The progress bar advances for every row, whether it was processed or skipped.
                ReportPreparing.ProgresoBar(e)
            Next
            ReportPreparing.Terminar()
            ' AutOreporteAjustes runs before the grid is reloaded, so the adjustment file is
            ' built from the rows whose shortfall was consumed in this run.
            If consumtoPropio > 0 Then
                ' Cleared so the handler below does not attempt the same adjustment again.
                consumtoPropio = 0
                If elendocs > 0 Then
                    Dim elmotivoas As String = "Ajuste por Diferencia en traslado recibido Nro. " & LblNroTrasladoOK.Text
                    If AutOreporteAjustes(elendocs, elmotivoas, "Recepción del día " & Main.LblFecaja.Text, UsuarioEnMemoriaTemporal) = True Then
                        MsgBox("¡Se ha creado un Ajuste Propio con el # (" & elendocs & ")!", vbInformation, "Ajustes propios")
                    End If
                End If
            End If
            ' Reloads with the same filters before unlocking, so the icons and totals reflect the
            ' new states.
            CargarTrasLadosRecibidos(Val(LblStatus.Tag), LblNroTrasladoOK.Text)
            LockHeretips(True)
            Return rqItem
        Catch ex As Exception
            ' On an exception, rows already applied stay applied and rqItem reports them. The grid
            ' is not reloaded here; the caller's reload refreshes it.
            ReportPreparing.Terminar()
            If consumtoPropio > 0 And elendocs > 0 Then Call AutOreporteAjustes(elendocs, "Ajuste por Diferencia en traslado recibido Nro. " & LblNroTrasladoOK.Text, "Recepción del día " & Main.LblFecaja.Text, UsuarioEnMemoriaTemporal)
            LockHeretips(True)
            Return rqItem
        End Try
    End Function
    ''' <summary>
    ''' Consumes ncantidad of product ecodajuste from location nubica under document elndoc and logs
    ''' the outflow. It returns True only when the Stock consumption call returned 1. An etipoprod
    ''' of 2 goes to combo consumption; any other value goes to product consumption. On success, lot
    ''' and size/color stock are reduced by the same quantity.
    ''' </summary>
    Private Function EjercePrecion(ByVal elndoc As Integer, ByVal nubica As String, ByVal ecodajuste As String, ByVal edescribe As String, ByVal ncantidad As Double, ByVal nprices As Double, ByVal etipoprod As Int16, ByVal nlote As String, ByVal nfechalote As String, ByVal ntalla As Integer, ByVal ncolores As Integer) As Boolean
        Dim i As Integer
        Dim kilataStr As Double = 0
        Dim NCantidad_Neta As Double = ncantidad
        Dim nerror As Integer = 0
        Dim stk1 As New Stock
        If kilataStr > 0 Then
        Else
            If etipoprod = 2 Then
                i = stk1.Set_AutoconsumoCombos(ecodajuste, NCantidad_Neta, nprices, nubica, elndoc)
            Else
                i = stk1.Set_AutoconsumoProducts(ecodajuste, NCantidad_Neta, nprices, nubica, elndoc)
            End If
            If i <> 1 Then
                nerror += 1
            Else
                ' PT is the depot number parsed from a "D<n>" location, so "D3" gives 3. "EX",
                ' which AplicarTrasladoRecibido always passes, keeps 0.
                Dim PT As Int16 = 0
                If Microsoft.VisualBasic.Left(nubica, 1) = "D" Then
                    Dim nub As String = Trim(Replace(nubica, "D", ""))
                    PT = Val(nub)
                End If
                ' Lot stock is reduced only for a non-empty lot value. Size/color stock is reduced
                ' when either code is above zero.
                If nlote <> "" Then Call stk1.SET_Remover_lote(ecodajuste, nlote, NCantidad_Neta, PT)
                If ntalla > 0 Or ncolores > 0 Then Call stk1.SET_Remove_TallaColor(ecodajuste, ntalla, ncolores, NCantidad_Neta, PT)
                ' The logged price is the unit cost nprices.
                Call InformaAlModificarInventario(Main.LblFecaja.Text, 2, ecodajuste, edescribe, NCantidad_Neta, 0, My_Formati(nprices, DecTot, 0), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Salida por Consumo Propio " & elndoc, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(Mone.ToString))
            End If
        End If
        Threading.Thread.Sleep(20)
        ' A failed consumption call makes the result False, and the caller then neither counts the
        ' row nor tags it.
        If nerror > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Writes the adjustment detail file Ar&lt;number&gt;.dat with one tab-separated line per grid
    ''' row whose shortfall was consumed under elndoc, then creates the adjustment header. Returns
    ''' True only when both the file and the header succeeded.
    ''' </summary>
    Private Function AutOreporteAjustes(elndoc As Integer, nmotivo As String, ndondepasa As String, nautoriza As String) As Boolean
        ' The path is built from RutaMain, EmpFolder and the Cuentas folder, so number 57 gives
        ' ...Cuentas\Ar57.dat. OpenMode.Output replaces any existing file of that name. File
        ' number 1 is fixed, so this cannot run while another open file uses number 1.
        Dim xarchivo As String = RutaMain.ToString & EmpFolder & "Cuentas\" & "Ar" & elndoc & ".dat"
        Dim exRec As Double = 0
        Dim reQC As Double = 0
        ' cy counts the completed steps: 1 after the file is written, 2 after the header is
        ' created.
        Dim cy As Integer = 0
        Try
            FileOpen(1, xarchivo, OpenMode.Output)
            For i = 0 To Db1.Rows.Count - 1
                ' Object.Equals compares the boxed Integer Tag with elndoc by value. Rows with no
                ' Tag, or with another number, are skipped.
                If Db1.Item(35, i).Value > 0 AndAlso Object.Equals(Db1.Rows(i).Tag, elndoc) Then
                    Dim qtyrecf As Double = Db1.Item(35, i).Value
                    ' reQC sums the shortfalls written to the file. For example, rows with 2 and 3
                    ' give 5, which is passed to the header.
                    reQC += qtyrecf
                    Dim nlocali As String = "Existencia Local"
                    ' Each line has 24 tab-separated fields. In order: code, description, 0,
                    ' shortfall quantity, a zero amount, Costo Full, currency, "Existencia Local",
                    ' reason, cash date, column 12, a blank, raw Costo Full, lot, lot date, size,
                    ' color, row state, four zero amounts, ndondepasa, and DevTaxNowValorDbl for
                    ' Monex1.
                    PrintLine(1, Db1.Item(4, i).Value & Chr(9) & Db1.Item(5, i).Value & Chr(9) & 0 & Chr(9) & qtyrecf & Chr(9) & My_Formati(0, DecTot, 1) & Chr(9) & My_Formati(Db1.Item(8, i).Value, DecTot, 1) & Chr(9) & Mone.ToString & Chr(9) & nlocali & Chr(9) & nmotivo & Chr(9) & Main.LblFecaja.Text & Chr(9) & Db1.Item(12, i).Value & Chr(9) & "" & Chr(9) & Db1.Item(8, i).Value & Chr(9) & Db1.Item(14, i).Value & Chr(9) & Db1.Item(15, i).Value & Chr(9) & Db1.Item(16, i).Value & Chr(9) & Db1.Item(17, i).Value & Chr(9) & Val(Db1.Item(3, i).Value) & Chr(9) & My_Formati(0, DecTot, 1) & Chr(9) & My_Formati(0, DecTot, 1) & Chr(9) & My_Formati(0, DecTot, 1) & Chr(9) & My_Formati(0, DecTot, 1) & Chr(9) & ndondepasa & Chr(9) & DevTaxNowValorDbl(Monex1.ToString))
                End If
            Next
            FileClose(1)
            cy += 1
        Catch ex As Exception
            ' On an error the file is closed and cy stays 0, so no header is created and the
            ' result is False.
            FileClose(1)
            MsgBox("¡No se pudo crear el detalle del ajuste # (" & elndoc & ")!", MsgBoxStyle.Exclamation, "Ajustes propios")
        End Try
        Dim nbloqu As String = "1"
        ' The header is created only when the file was written. Otherwise cy stays below 2
        ' and the result is False.
        If cy > 0 AndAlso Inst_CrearEditarAjusteAuto(elndoc, Main.LblFecaja.Text, nmotivo, ndondepasa, nautoriza, "admin", nbloqu, "", "admin", exRec, reQC, 0, 0, "", YoSoy, nautoriza, "", 0) = True Then
            cy += 1
        End If
        If cy > 1 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Cancel only relocks the panel. Typed values stay in the boxes until the next Marcar or
    ''' reload clears them.
    ''' </summary>
    Private Sub cmdcl_Click(sender As System.Object, e As System.EventArgs) Handles TlCancel.Click
        LockHeretips(True)
    End Sub
    ''' <summary>
    ''' Saves the split of the selected line and requires a specific transfer ID. Non-numeric boxes
    ''' become 0, then SumarAll recomputes LblAjustado, which must equal LblSumaTodo. For example,
    ''' quantity 10 split as local 6, depot 3 and shortfall 1 gives 10 and passes; a split totalling
    ''' 9 is rejected.
    ''' </summary>
    Private Sub cmdsaves_Click(sender As System.Object, e As System.EventArgs) Handles Tlsalvar.Click
        If LblNroTrasladoOK.Text = "Todos" Or LblNroTrasladoOK.Text = "" Then
            Exit Sub
        End If
        If IsNumeric(txtexistencia.Text) = False Then txtexistencia.Text = 0
        If IsNumeric(TxtExtFail.Text) = False Then TxtExtFail.Text = 0
        If IsNumeric(txtdeposito1.Text) = False Then txtdeposito1.Text = 0
        If IsNumeric(txtdeposito2.Text) = False Then txtdeposito2.Text = 0
        If IsNumeric(txtdeposito3.Text) = False Then txtdeposito3.Text = 0
        If IsNumeric(txtdeposito4.Text) = False Then txtdeposito4.Text = 0
        If IsNumeric(txtdeposito5.Text) = False Then txtdeposito5.Text = 0
        If IsNumeric(txtdeposito6.Text) = False Then txtdeposito6.Text = 0
        If IsNumeric(txtdeposito7.Text) = False Then txtdeposito7.Text = 0
        If IsNumeric(txtdeposito8.Text) = False Then txtdeposito8.Text = 0
        If IsNumeric(txtdeposito9.Text) = False Then txtdeposito9.Text = 0
        If IsNumeric(txtdeposito10.Text) = False Then txtdeposito10.Text = 0
        Call SumarAll()
        If CDbl(LblAjustado.Text) <> CDbl(LblSumaTodo.Text) Then
            MsgBox("¡No coincide el total de existencias recibidas con el total a trasladar!", MsgBoxStyle.Exclamation, "Error en suma de existencias")
            Exit Sub
        End If
        ' A shortfall above zero needs a Yes answer and then a Seguro level 11 check. HrespA must
        ' be True after that call for the save to go on.
        If TxtExtFail.Text > 0 Then
            Dim res As Int16 = MsgBox("¿Desea declarar un faltante en el traslado recibido?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "Exitencia con falla recibida")
            If res = vbNo Then Exit Sub
            MsgBox("¡Para esta acción debe contactar al supervisor de maximo nivel para ejecutar esta acción!", MsgBoxStyle.Exclamation, "Error en posible faltante de recepción")
            HrespA = False
            Seguro(11, "Declarar faltante en recepción # " & LblNroTrasladoOK.Text)
            If HrespA = False Then
                Exit Sub
            End If
        End If
        Dim stk1 As New Stock
        ' Sends the transfer ID, the product code from Lblcodigo, the line total, local stock, ten
        ' depots and the shortfall. The reload afterwards shows the stored values and a recomputed
        ' LblFaltante.Tag.
        Call stk1.Set_MarcarTrasladadoRecibidoFromMain(LblNroTrasladoOK.Text, 0, Main.LblFecaja.Text, OperadorDiariodeTurno, YoSoy, Lblcodigo.Text, LblSumaTodo.Text, txtexistencia.Text, txtdeposito1.Text, txtdeposito2.Text, txtdeposito3.Text, txtdeposito4.Text, txtdeposito5.Text, txtdeposito6.Text, txtdeposito7.Text, txtdeposito8.Text, txtdeposito9.Text, txtdeposito10.Text, TxtExtFail.Text)
        LockHeretips(True)
        CargarTrasLadosRecibidos(LblStatus.Tag, LblNroTrasladoOK.Text)
    End Sub
    ''' <summary>
    ''' LockHeretips(False) enters edit/work mode: the grid, exit button and filter menus are
    ''' disabled, the quantity boxes become editable, Save and Cancel are enabled and Apply is
    ''' disabled. LockHeretips(True) reverses this and collapses the detail panel to 25. Apply is
    ''' not re-enabled here; only a reload with pending rows does that.
    ''' </summary>
    Public Sub LockHeretips(ByVal falsep As Boolean)
        Db1.Enabled = falsep
        ToolStripButton12.Enabled = falsep
        TxtExtFail.ReadOnly = falsep
        txtexistencia.ReadOnly = falsep
        txtdeposito1.ReadOnly = falsep
        txtdeposito2.ReadOnly = falsep
        txtdeposito3.ReadOnly = falsep
        txtdeposito4.ReadOnly = falsep
        txtdeposito5.ReadOnly = falsep
        txtdeposito6.ReadOnly = falsep
        txtdeposito7.ReadOnly = falsep
        txtdeposito8.ReadOnly = falsep
        txtdeposito9.ReadOnly = falsep
        txtdeposito10.ReadOnly = falsep
        TlOpciones.Enabled = falsep
        TlStstus.Enabled = falsep
        If falsep = True Then
            TableLayoutPanel5.RowStyles(0).Height = 25
            ' falsep is inverted before the last two lines, so Save and Cancel always take the
            ' opposite state of the grid.
            falsep = False
        Else
            TlAplicar.Enabled = False
            falsep = True
        End If
        Tlsalvar.Enabled = falsep
        TlCancel.Enabled = falsep
    End Sub
    ''' <summary>
    ''' Key filter. When LblUni equals DevUniMedidaStr(0), only digits, Backspace and Enter pass.
    ''' Otherwise '.' and ',' first go through Cambiadecimales, whose result is used as a character
    ''' code, and both separators are accepted. Any other key becomes char 0, so nothing is typed.
    ''' Enter moves down the chain: local stock, depots 1–10, shortfall, ToolStrip2.
    ''' </summary>
    Private Sub Txtexistencia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtexistencia.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter as Txtexistencia_KeyPress, for depot 1; Enter moves focus to depot 2.
    ''' </summary>
    Private Sub Txtdeposito1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito1.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 2; Enter moves to depot 3.
    ''' </summary>
    Private Sub Txtdeposito2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 3; Enter moves to depot 4.
    ''' </summary>
    Private Sub Txtdeposito3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito4.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 4; Enter moves to depot 5.
    ''' </summary>
    Private Sub Txtdeposito4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito4.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito5.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 5; Enter moves to depot 6.
    ''' </summary>
    Private Sub Txtdeposito5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito5.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito6.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 6; Enter moves to depot 7.
    ''' </summary>
    Private Sub Txtdeposito6_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito6.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito7.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 7; Enter moves to depot 8.
    ''' </summary>
    Private Sub Txtdeposito7_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito7.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito8.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 8; Enter moves to depot 9.
    ''' </summary>
    Private Sub Txtdeposito8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito8.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito9.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 9; Enter moves to depot 10.
    ''' </summary>
    Private Sub Txtdeposito9_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito9.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            txtdeposito10.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for depot 10; Enter moves to the shortfall box, the last quantity in the chain.
    ''' </summary>
    Private Sub Txtdeposito10_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito10.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            TxtExtFail.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter for the shortfall box; Enter leaves the boxes by focusing ToolStrip2, where Save
    ''' sits.
    ''' </summary>
    Private Sub TxtExtFail_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtExtFail.KeyPress
        If LblUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        If e.KeyChar = Chr(13) Then
            ToolStrip2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Printing is skipped for an empty grid; otherwise report 0 is printed through Imprimirtodos.
    ''' </summary>
    Private Sub Tlprint_Click(sender As System.Object, e As System.EventArgs) Handles Tlprint.Click
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If

        Imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Only i = 0 builds a report; any other value prints nothing. The values in xwidth are grid
    ''' column indexes: 1 ID, 2 reception date, 4 code, 5 description, 6 quantity, 34 application
    ''' date, 35 shortfall, 10 origin, 11 destination, and 18 and 20 users. xalign holds one number
    ''' per entry.
    ''' </summary>
    Sub Imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean)
        Dim xwidth() As Integer
        Dim xalign() As Integer
        Dim printsub As Boolean = False
        Dim yconceptoT() As String
        Dim yxwidth() As Integer
        Dim yxalign() As Integer
        Dim yiColum() As Integer
        Dim OPT As New OpcionPrint
        If i = 0 Then 'Stock 
            xwidth = {1, 2, 4, 5, 6, 34, 35, 10, 11, 18, 20}
            xalign = {60, 80, 100, 299, 80, 60, 80, 50, 50, 50, 50}
            yxwidth = {0, 60, 80, 100, 299, 80, 60, 80, 50, 50, 50}
            yiColum = {0, 0, 0, 0, 1, 0, 1, 0, 0, 0, 0}
            ' Footer texts place the item count, quantity total and shortfall total at positions
            ' 0, 4 and 6, the same positions that yiColum marks with 1.
            yconceptoT = {"Total Items " & LblQuantyTR.Text, "", "", "", "Total Cantidades " & LblTotQuanty.Text, "", "Total faltante " & LblFaltante.Text, "", "", "", ""}
            yxalign = {60, 80, 100, 299, 80, 60, 80, 50, 50, 50, 50}
            ' The subtitle combines LblOpciones (all or specific transfer) with the status label,
            ' so the printout names the filters that produced the grid.
            OPT.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, "Listado de Productos recibidos desde sucursales", "Nro. Traslado " & LblOpciones.Text & " - Ref. " & LblStatus.Text, 6, 7, False, xwidth, xalign, yxwidth, yiColum, yconceptoT, yxalign, 0, True)
        End If
    End Sub
    ''' <summary>
    ''' Exports the whole grid with a tab delimiter, whichever file type is picked in the dialog. An
    ''' exception from the dialog or the export shows the same failure message as a False result.
    ''' </summary>
    Private Sub TlExport_Click(sender As System.Object, e As System.EventArgs) Handles TlExport.Click
        Dim titulox As String = "Lista de Traslados en Proceso"
        If Db1.Rows.Count = 0 Then
            MsgBox("¡El listado no tiene registros!", MsgBoxStyle.Exclamation, "Exportar")
        Else
            titulox = "Listado de Traslados recibidos"
            Dim mysave As New SaveFileDialog
            mysave.Title = "Exportar " & titulox
            mysave.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If mysave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim resp As Boolean = ExportarReporteS(Db1, titulox, mysave.FileName, "", Chr(9), True)
                    If resp = True Then
                        MsgBox("¡Listado exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                    End If
                End If
            Catch ex As Exception
                MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
            End Try
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Closes the form and disposes it, so it cannot be shown again from this instance.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The exit button reuses the menu handler. LockHeretips disables this button while editing or
    ''' applying.
    ''' </summary>
    Private Sub ToolStripButton12_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Opens editing on the selected pending line. Panel3 is enabled, SumarAll refreshes
    ''' LblAjustado from the boxes, and LockHeretips(False) disables the grid and filters so Slrow3
    ''' cannot change before Save or Cancel.
    ''' </summary>
    Private Sub TlEdit_Click(sender As System.Object, e As System.EventArgs) Handles TlEdit.Click
        Panel3.Enabled = True
        txtexistencia.Focus()
        TlCancel.Enabled = True
        Tlsalvar.Enabled = True
        TlAplicar.Enabled = False
        TlEdit.Enabled = False
        Call SumarAll()
        Call LockHeretips(False)
        txtexistencia.Focus()
    End Sub
    ''' <summary>
    ''' Recomputes only while the user types in the focused box. Programmatic fills by Marcar and
    ''' Limpiar leave LblAjustado as Marcar set it.
    ''' </summary>
    Private Sub txtexistencia_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtexistencia.TextChanged
        If txtexistencia.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for the shortfall box; a declared shortfall counts toward the total like
    ''' any depot.
    ''' </summary>
    Private Sub TxtExtFail_TextChanged(sender As Object, e As System.EventArgs) Handles TxtExtFail.TextChanged
        If TxtExtFail.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 1; the other depot handlers below repeat it for their own box.
    ''' </summary>
    Private Sub txtdeposito1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito1.TextChanged
        If txtdeposito1.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 2.
    ''' </summary>
    Private Sub txtdeposito2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito2.TextChanged
        If txtdeposito2.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 3.
    ''' </summary>
    Private Sub txtdeposito3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito3.TextChanged
        If txtdeposito3.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 4.
    ''' </summary>
    Private Sub txtdeposito4_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito4.TextChanged
        If txtdeposito4.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 5.
    ''' </summary>
    Private Sub txtdeposito5_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito5.TextChanged
        If txtdeposito5.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 6.
    ''' </summary>
    Private Sub txtdeposito6_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito6.TextChanged
        If txtdeposito6.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 7.
    ''' </summary>
    Private Sub txtdeposito7_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito7.TextChanged
        If txtdeposito7.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 8.
    ''' </summary>
    Private Sub txtdeposito8_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito8.TextChanged
        If txtdeposito8.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 9.
    ''' </summary>
    Private Sub txtdeposito9_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito9.TextChanged
        If txtdeposito9.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Same focus check for depot 10.
    ''' </summary>
    Private Sub txtdeposito10_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito10.TextChanged
        If txtdeposito10.Focused = True Then
            SumarAll()
        End If
    End Sub
    ''' <summary>
    ''' Sums local stock, shortfall and the ten depots into LblAjustado, which cmdsaves_Click
    ''' compares with LblSumaTodo. A box holding non-numeric text counts as 0, so local "6", depot 1
    ''' "x" and shortfall "3" give 9.
    ''' </summary>
    Sub SumarAll()
        Dim Q0 As Double = 0
        Dim Q1 As Double = 0
        Dim Q2 As Double = 0
        Dim Q3 As Double = 0
        Dim Q4 As Double = 0
        Dim Q5 As Double = 0
        Dim Q6 As Double = 0
        Dim Q7 As Double = 0
        Dim Q8 As Double = 0
        Dim Q9 As Double = 0
        Dim Q10 As Double = 0
        Dim Q11 As Double = 0
        If IsNumeric(txtexistencia.Text) = True Then Q0 = txtexistencia.Text
        If IsNumeric(TxtExtFail.Text) = True Then Q11 = TxtExtFail.Text
        If IsNumeric(txtdeposito1.Text) = True Then Q1 = txtdeposito1.Text
        If IsNumeric(txtdeposito2.Text) = True Then Q2 = txtdeposito2.Text
        If IsNumeric(txtdeposito3.Text) = True Then Q3 = txtdeposito3.Text
        If IsNumeric(txtdeposito4.Text) = True Then Q4 = txtdeposito4.Text
        If IsNumeric(txtdeposito5.Text) = True Then Q5 = txtdeposito5.Text
        If IsNumeric(txtdeposito6.Text) = True Then Q6 = txtdeposito6.Text
        If IsNumeric(txtdeposito7.Text) = True Then Q7 = txtdeposito7.Text
        If IsNumeric(txtdeposito8.Text) = True Then Q8 = txtdeposito8.Text
        If IsNumeric(txtdeposito9.Text) = True Then Q9 = txtdeposito9.Text
        If IsNumeric(txtdeposito10.Text) = True Then Q10 = txtdeposito10.Text
        Dim Tot As Double = Q0 + Q11 + Q1 + Q2 + Q3 + Q4 + Q5 + Q6 + Q7 + Q8 + Q9 + Q10
        LblAjustado.Text = Tot
    End Sub
End Class
