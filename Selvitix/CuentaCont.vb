' Lists the accounting accounts stored in the cucontable table in the grid db1, and lets the user
' create, edit and delete them, or pick one for the Gastos form. Clicking a row records its index
' in slrow. A double-click then runs laccion1, which either returns the description to Gastos or
' loads the row into the edit fields. The editar flag tells Tlsave whether to insert (0) or update
' (1). An enabled tlsave button marks an edit in progress, and the new, edit and delete handlers
' ignore clicks while it lasts.
Imports MySql.Data.MySqlClient

Public Class CuentaCont
    ''' <summary>
    ''' editar is 0 for a new account and 1 for an edit; slrow is the grid row index last chosen by
    ''' a click.
    ''' </summary>
    Dim editar As Int16, slrow As Integer
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub CuentaCont_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' When the form was opened under this title, the Gastos account list is rebuilt on close
        ' so it shows any changes made here.
        If Me.Text = "Listado de Cuentas y Gastos Empresariales" Then Gastos.ListadodeCuentas()
        Me.Dispose()
    End Sub
    Private Sub CuentaCont_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        ListarGastos("")
    End Sub

    ''' <summary>
    ''' Reloads the grid from cucontable, filtered by a description prefix in dinu, or unfiltered
    ''' when dinu is empty. It stops without touching the grid if ConectaLe reports no connection.
    ''' </summary>
    Private Sub ListarGastos(ByVal dinu As String)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Descripción")
        db1.Columns.Add(2, "Cta Contable")
        db1.Columns(0).Width = 50
        db1.Columns(1).Width = 200
        db1.Columns(2).Width = 100
        Dim t As Integer
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            If dinu = "" Then
                MyCommand.CommandText = "select ccid, ccdescribe, ccsub, ccfecha from cucontable order by ccdescribe asc;"
            Else
                ' The trailing % makes this a starts-with match: dinu "CA" matches "CAJA" but not
                ' "ACAJA".
                MyCommand.CommandText = "select ccid, ccdescribe, ccsub, ccfecha from cucontable where ccdescribe like '" & MySqlHelper.EscapeString(dinu) & "%' order by ccdescribe asc;"
            End If
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            ' The label keeps this message when no rows come back; otherwise it is replaced by the
            ' row count.
            lblsumalist.Text = "No se han definido Cuentas"
            If MyData.Rows.Count > 0 Then
                For t = 0 To MyData.Rows.Count - 1
                    ' Only the id, description and code are shown; ccfecha is read but not
                    ' displayed. Descriptions are shown uppercased, whatever case is stored.
                    db1.Rows.Add(MyData.Rows(t).Item("ccid").ToString, MyData.Rows(t).Item("ccdescribe").ToString.ToUpper, MyData.Rows(t).Item("ccsub").ToString)
                Next
                lblsumalist.Text = db1.RowCount.ToString
            End If
            CN_Close(CoN)
        Catch ex As Exception
            lblsumalist.Text = "Error en Listados"
            CN_Close(CoN)
            Exit Sub
        End Try
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub
    Private Sub laccion1()
        ' Label3's text decides the mode: in selection mode, the chosen description goes back to
        ' Gastos.cmbgastos and the form closes.
        If Me.Label3.Text = "Seleccione la Cuenta Aplicable" Then
            Gastos.cmbgastos.Text = db1.Item(1, slrow).Value
            Me.Close()
            Me.Dispose()
        Else
            tleditar.Enabled = True
            tleliminar.Enabled = True
            Lblid.Text = db1.Item(0, slrow).Value
            txtgasto.Text = db1.Item(1, slrow).Value
            txtCodigoCtaCtbleS.Text = db1.Item(2, slrow).Value
            ' Tab index 1 holds the edit fields just filled from the row.
            TabControl1.SelectTab(1)
        End If
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Tlnuevo_Click(sender As Object, e As EventArgs) Handles tlnuevo.Click
        ' An enabled Save button means an edit is already open, so a second new or edit request is
        ' ignored.
        If tlsave.Enabled Then Exit Sub
        editar = 0
        ' The grid is locked during editing so slrow and Lblid can't change under the open record.
        db1.Enabled = False
        txtgasto.ReadOnly = False
        txtCodigoCtaCtbleS.ReadOnly = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        txtgasto.Text = ""
        txtCodigoCtaCtbleS.Text = ""
        ' An id of 0 marks "no record loaded", which Tleliminar checks before deleting.
        Lblid.Text = 0
        txtgasto.Focus()
    End Sub

    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        Dim IdCtaCtble As Integer = 0
        ' An empty, non-numeric or out-of-range code is saved as 0, and leading zeros are lost:
        ' "0045" is stored as 45.
        If IsNumeric(txtCodigoCtaCtbleS.Text) AndAlso Math.Abs(CDbl(txtCodigoCtaCtbleS.Text)) <= Integer.MaxValue Then
            IdCtaCtble = CInt(txtCodigoCtaCtbleS.Text)
        End If
        ' CrearVarios returns whether the statement succeeded; a failure only skips the message.
        If editar = 0 Then
            If CrearVarios("INSERT INTO cucontable(ccdescribe, ccsub, ccfecha) VALUES('" & MySqlHelper.EscapeString(txtgasto.Text) & "'," & IdCtaCtble & ",'" & Main.LblFecaja.Text & "');", 0) Then
                MsgBox("¡Cuenta Creada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            End If
        Else
            If CrearVarios("UPDATE cucontable SET ccdescribe='" & MySqlHelper.EscapeString(txtgasto.Text) & "',ccsub=" & IdCtaCtble & ",ccfecha='" & Main.LblFecaja.Text & "' where ccid=" & Val(Lblid.Text), 0) Then
                MsgBox("¡Cuenta Modificada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            End If
        End If
        ' Controls are locked and the list reloaded whether or not the save succeeded.
        txtgasto.ReadOnly = True
        txtCodigoCtaCtbleS.ReadOnly = True
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        db1.Enabled = True
        LClear()
        ListarGastos("")
    End Sub

    Private Sub Tleditar_Click(sender As Object, e As EventArgs) Handles tleditar.Click
        If tlsave.Enabled Then Exit Sub
        editar = 1
        tlsave.Enabled = True
        tlcancel.Enabled = True
        db1.Enabled = False
        txtgasto.ReadOnly = False
        txtCodigoCtaCtbleS.ReadOnly = False
        txtgasto.Focus()
    End Sub
    Private Sub Tleliminar_Click(sender As Object, e As EventArgs) Handles tleliminar.Click
        If tlsave.Enabled Then Exit Sub
        ' Nothing is deleted unless a row has been loaded into Lblid.
        If Val(Lblid.Text) = 0 Then Exit Sub
        Dim respuesta As Int16 = MsgBox("¿Desea eliminar este Cuenta? " & vbCrLf & txtgasto.Text & "-" & Lblid.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Cuenta")
        If respuesta = vbNo Then Exit Sub
        If CrearVarios("DELETE FROM CUCONTABLE WHERE CCID='" & Val(Lblid.Text) & "';", 0) Then
            MsgBox("¡Cuenta eliminada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas de Gastos")
            ' The form state is reset and the list reloaded only after a successful delete; on
            ' failure the record stays loaded.
            LClear()
            db1.Enabled = True
            tleditar.Enabled = False
            tleliminar.Enabled = False
            ListarGastos("")
        End If
    End Sub

    Private Sub LClear()
        txtgasto.Text = ""
        Lblid.Text = 0
    End Sub

    ''' <summary>
    ''' Cancel only locks the fields and re-enables the grid; typed text stays until the next row is
    ''' loaded.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        txtgasto.ReadOnly = True
        txtCodigoCtaCtbleS.ReadOnly = True
        tleditar.Enabled = False
        tleliminar.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        db1.Enabled = True
    End Sub

    Private Sub CuentaCont_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub
    Private Sub txtgasto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtgasto.KeyPress
        If e.KeyChar = Chr(13) Then txtCodigoCtaCtbleS.Focus()
    End Sub
    Private Sub txtCodigoCtaCtbleS_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCodigoCtaCtbleS.KeyPress
        ' Only digits 0-9, Backspace and Enter get through; any other key is replaced by the null
        ' character, which discards it. Pasted text is not filtered here, so Tlsave still checks
        ' the value.
        If (e.KeyChar < Chr(48) OrElse e.KeyChar > Chr(57)) AndAlso e.KeyChar <> Chr(8) AndAlso e.KeyChar <> Chr(13) Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub
End Class
