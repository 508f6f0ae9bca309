''' <summary>
''' Lets the user choose a credit term in days and shows the due date, counted from the date in
''' Main.LblFecaja. Radio buttons r2, r3 and r4 fix the term and lock Nu1, while r5 unlocks it for a
''' custom count. Button1 passes the day count and a 0/1 flag from ChkIgtfCalc to
''' PagoNew.AdjudicarCredito, then closes the form.
''' </summary>
Public Class SellToCredit
    ''' <summary>
    ''' Code 1 gives 10 days, 2 gives 15 and 3 gives 30. Any other code enables Nu1 and keeps its
    ''' current value.
    ''' </summary>
    Sub ChanguesFechistas(ByVal al1 As Short)
        Nu1.Enabled = False
        Dim diass As Short = 0
        If al1 = 1 Then
            diass = 10
            Nu1.Value = diass
        ElseIf al1 = 2 Then
            diass = 15
            Nu1.Value = diass
        ElseIf al1 = 3 Then
            diass = 30
            Nu1.Value = diass
        Else
            Nu1.Enabled = True
            diass = Val(Nu1.Value)
        End If

        lblfechavence.Text = DateAdd(DateInterval.Day, diass, CDate(EformatTime(Main.LblFecaja.Text)))
    End Sub


    Private Sub r5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r5.CheckedChanged
        ChanguesFechistas(0)
    End Sub

    Private Sub r2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r2.CheckedChanged
        ChanguesFechistas(1)
    End Sub

    Private Sub r3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r3.CheckedChanged
        ChanguesFechistas(2)
    End Sub

    Private Sub r4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles r4.CheckedChanged
        ChanguesFechistas(3)
    End Sub

    Private Sub Nu1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Nu1.ValueChanged
        ' Keeps the due date current while the user edits a custom day count.
        lblfechavence.Text = DateAdd(DateInterval.Day, Nu1.Value, CDate(EformatTime(Main.LblFecaja.Text)))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ConIgtf As Byte = 0

        If ChkIgtfCalc.Checked Then
            ConIgtf = 1
        End If

        PagoNew.AdjudicarCredito(Nu1.Value, ConIgtf)

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub SellToCredit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label9.BackColor = MyColorDordaBex
        r5.Checked = True
        lblfechae.Text = Main.LblFecaja.Text

        ChkIgtfCalc.Visible = False
        ' The checkbox is shown only when MyCodeCountry is 862 and IsAgenteRetIva is True.
        If MyCodeCountry = 862 And IsAgenteRetIva = True Then
            ChkIgtfCalc.Visible = True
        End If
        ' Setting r5.Checked raises CheckedChanged only if the value changes, so this call makes
        ' sure the due date is always filled in.
        ChanguesFechistas(0)

    End Sub

    Private Sub SellToCredit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class
