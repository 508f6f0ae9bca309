''' <summary>
''' Dialog that reads a digits-only piece count and, when opened with origin code 0, stores it in
''' ventas.ntqtyPiezas before closing.
''' </summary>
Public Class QtyPiezas
    ''' <summary>
    ''' Origin code set by LocalINicia; any nonzero value closes the dialog without storing the
    ''' count.
    ''' </summary>
    Dim nfui As Byte = 0
    Friend Sub LocalINicia(ByVal ndesde As Byte, ByVal ndonde As String)
        Label8.Text = Microsoft.VisualBasic.Left(ndonde, 25) + "..."
        nfui = ndesde
    End Sub

    Private Sub txtiva1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCant.KeyPress
        Select Case e.KeyChar
            ' Enter is let through so the check below can press OK.
            Case "0" To "9", ChrW(Keys.Back)
            Case Chr(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(Keys.Return) Then Me.BtnOK.PerformClick()
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As EventArgs) Handles BtnOK.Click
        ' Empty text is not numeric, so the dialog stays open.
        If Not IsNumeric(TxtCant.Text) Then Exit Sub
        If nfui = 0 Then ventas.ntqtyPiezas = CDbl(TxtCant.Text)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub QtyPiezas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label8.BackColor = MyColorDordaBex
    End Sub
End Class
