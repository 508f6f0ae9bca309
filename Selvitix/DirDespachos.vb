''' <summary>
''' Shows a list of dispatch addresses in the grid Db1, loaded from LblDespacho.Text as
''' "£"-separated entries, and changes its behaviour by the form caption. With "Direcciones de
''' despacho - Cliente" and Tag 2 the user can add, edit and delete rows, and on closing the rows
''' are joined back with "£" into Clientes.lbldespachos. With the other two captions,
''' double-clicking or pressing Enter copies the selected address into PagoNew or ConsignaProcess
''' and closes the form. Slrows carries the selected row from the key and mouse handlers to the
''' edit, delete and pick actions.
''' </summary>
Public Class DirDespachos

    ''' <summary>
    ''' Index of the grid row last selected by key or mouse release; stays 0 until then.
    ''' </summary>
    Private Slrows As Integer

    ''' <summary>
    ''' Text of the row taken out by TlEdit until TlAdd puts it back; empty when no edit is open.
    ''' </summary>
    Private EditOriginal As String = ""

    Private Sub Despacho_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ct As String = ""
        Dim clg As Integer
        ' Only the editable client mode writes back; other modes close without touching the client
        ' form.
        If Me.Text = "Direcciones de despacho - Cliente" And Me.Tag = 2 Then
            For clg = 0 To Me.Db1.Rows.Count - 1
                ct = ct & Me.Db1.Item(0, clg).Value & "£"
            Next
            ' An edit still open when the form closes has its row removed from the grid, so the
            ' original text is appended to keep the address.
            If EditOriginal <> "" Then ct = ct & EditOriginal & "£"
            ' Each row becomes "text£", so two rows A and B give "A£B£" before apostrophes are
            ' stripped.
            Clientes.lbldespachos.Text = Replace(ct, "'", "")
        End If
        Me.Dispose()
    End Sub

    Private Sub Despacho_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Db1.Columns.Clear()
        Me.Db1.Columns.Add(0, "Dirección de Despacho")
        Me.Db1.Columns(0).Width = ((Me.Width) - (Me.Db1.Columns(0).Width - 20))
        Me.TlNew.Enabled = False
        Call SiCargarlas()
        If Me.Text = "Direcciones de despacho - Cliente" Then
            ' New addresses can be added only in client mode with Tag 2; the other buttons are
            ' enabled later by Accione.
            If Val(Me.Tag) = 2 Then Me.TlNew.Enabled = True
        Else
        End If
        Me.Db1.Focus()
    End Sub
    Sub SiCargarlas()
        If Me.LblDespacho.Text = "" Then Exit Sub

        Me.Db1.Rows.Clear()
        Dim alportes As String() = Strings.Split(Me.LblDespacho.Text, "£")

        Try
            ' Needs at least one "£": "A£B£" splits into A, B and an empty entry, giving two rows,
            ' while a lone "A" gives one element and loads nothing.
            If UBound(alportes) > 0 Then
                Dim clg As Integer
                For clg = 0 To UBound(alportes)
                    If alportes(clg) <> "" Then Me.Db1.Rows.Add(alportes(clg))
                Next
            End If
            Call Resumar()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub AccionesLocales()
        If Me.Db1.RowCount = 0 Then Exit Sub
        ' A blank selected row picks nothing.
        If Me.Db1.Item(0, Me.Slrows).Value = "" Then Exit Sub
        Dim i As Boolean = False
        If Me.Text = "Direcciones de despacho" Then 'PagoNew
            PagoNew.txtotrosmsg.Text = "Despachar en: " & Me.Db1.Item(0, Me.Slrows).Value
            i = True
        ElseIf Me.Text = "Direcciones de despacho - Consignaciones" Then
            ConsignaProcess.lbldirdespacha.Text = "Despachar en: " & Me.Db1.Item(0, Me.Slrows).Value
            i = True
        Else
        End If
        If i = True Then
            Me.Close()
            Me.Dispose()
        End If

    End Sub
    Sub Accione()
        If Me.Db1.RowCount = 0 Then Exit Sub
        ' Copies the selected address into the text box, where TlEdit takes its original value
        ' from.
        Me.TxtAddDir.Text = Me.Db1.Item(0, Me.Slrows).Value
        If Me.Text = "Direcciones de despacho - Cliente" Then
            If Val(Me.Tag) = 2 Then
                Me.TlKill.Enabled = True
                Me.TlEdit.Enabled = True
            End If
        End If
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        If Me.Db1.Rows.Count = 0 Then Exit Sub
        Slrows = Me.Db1.CurrentRow.Index
        Accione()
    End Sub

    Private Sub db1_MouseUp(sender As Object, e As MouseEventArgs) Handles Db1.MouseUp
        If Me.Db1.Rows.Count = 0 Then Exit Sub
        Slrows = Me.Db1.CurrentRow.Index
        Accione()
    End Sub
    Private Sub Db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.DoubleClick
        Call AccionesLocales()
    End Sub

    Private Sub TlExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlExit.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar = Chr(13) Then
            Call AccionesLocales()
        End If
    End Sub
    Private Sub TlNew_Click(sender As Object, e As EventArgs) Handles TlNew.Click
        Me.TxtAddDir.Text = ""
        Me.TxtAddDir.Enabled = True
        Me.TlAdd.Enabled = True
        Me.TlNew.Enabled = False
        Me.TlKill.Enabled = False
        Me.TlEdit.Enabled = False
        Me.TxtAddDir.Focus()
    End Sub
    Private Sub TlEdit_Click(sender As Object, e As EventArgs) Handles TlEdit.Click
        If Me.TxtAddDir.Text = "" Then Exit Sub
        ' Keeps the old text so closing mid-edit does not lose the address.
        EditOriginal = Me.TxtAddDir.Text
        Me.TxtAddDir.Enabled = True
        Me.TlAdd.Enabled = True
        Me.TlNew.Enabled = False
        Me.TlKill.Enabled = False
        Me.TlEdit.Enabled = False
        ' The row is removed now and TlAdd adds the edited text as a new last row, so it does not
        ' keep its position.
        If Db1.RowCount = 1 Then
            Db1.Rows.Clear()
        Else
            Db1.Rows.RemoveAt(Me.Slrows)
        End If
        Call Resumar()
        Me.TxtAddDir.Focus()

    End Sub
    Private Sub TlKill_Click(sender As Object, e As EventArgs) Handles TlKill.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        ' MsgBox returns the clicked button, compared with vbNo to cancel.
        Dim tt As Short = MsgBox("¿Desea Eliminar la dirección de despacho seleccionada?", vbYesNo + vbQuestion, "Eliminar dirección de despacho")
        If tt = vbNo Then Exit Sub
        If Db1.RowCount = 1 Then
            Db1.Rows.Clear()
        Else
            Db1.Rows.RemoveAt(Me.Slrows)
        End If
        Call Resumar()
        Me.TlNew.Enabled = True
        Me.TlKill.Enabled = False
        Me.TlEdit.Enabled = False
        Me.TxtAddDir.Text = ""
    End Sub
    Sub Resumar()
        Label1.Text = Me.Db1.Rows.Count & " Direcciones de despacho registradas"
    End Sub

    Private Sub TlAdd_Click(sender As Object, e As EventArgs) Handles TlAdd.Click
        ' Empty text adds no row, so clearing the box during an edit drops that address once
        ' EditOriginal is reset below.
        If Me.TxtAddDir.Text <> "" Then Me.Db1.Rows.Add(Me.TxtAddDir.Text)
        EditOriginal = ""
        Me.TlAdd.Enabled = False
        Me.TlNew.Enabled = True
        Me.TxtAddDir.Enabled = False
        Me.TlKill.Enabled = False
        Me.TlEdit.Enabled = False
        Call Resumar()
    End Sub
End Class
