' Lets the user pick a reporting period for the expenses form, keeps two date pickers and a
' caption label in step with it, and checks in MySQL whether an expense is already recorded.
' Choosing a period in cmbmoving seeds date1 and date2 from the cash date shown on Main, and then
' Seleccionar rewrites lblopcione. Any change to either picker runs Seleccionar again. Pressing
' Enter moves focus from date1 to date2 and then to the toolbar. The duplicate check works through
' the shared MyCommand, MyAdapter and MyData objects.
Imports MySql.Data.MySqlClient
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' Both pickers start locked, and only the free-choice periods below unlock them.
        date1.Enabled = False : date2.Enabled = False
        ' An empty selection is treated as HOY and written back into the combo.
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            date1.Text = Main.LblFecaja.Text : date2.Text = date1.Text

        ElseIf cmbmoving.Text = "AYER" Then
            ' Both pickers get the day before the cash date, so the range covers a single day.
            date1.Text = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "EL DIA" Then
            ' The single-day and single-month modes collapse the range onto date1 and let the user
            ' choose it.
            date2.Text = date1.Text
            date1.Enabled = True
            date1.Focus()

        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            date1.Text = Main.LblFecaja.Text : date2.Text = date1.Text

        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            ' DateAdd clamps the day to the end of the shorter month when stepping back.
            date1.Text = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "MES" Then
            date2.Text = date1.Text
            date1.Enabled = True
            date1.Focus()

        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            date1.Text = Main.LblFecaja.Text
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            date1.Text = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "POR RANGO" Then
            ' Range mode is the only one that unlocks date2.
            date1.Enabled = True : date2.Enabled = True
            date1.Focus()
        End If

        ' Assigning date1.Text above already raises date1_ValueChanged, so the caption can be
        ' rebuilt more than once. This call covers selections where no date changed.
        Call Seleccionar()
    End Sub
    ''' <summary>
    ''' Rebuilds the caption from the current period and picker values. The prefix is parked in
    ''' lblopcione.Tag, and passing chispa as True leaves it empty.
    ''' </summary>
    Private Sub Seleccionar(Optional chispa As Boolean = False)
        Dim rxm As New DateTime

        rxm = date1.Value

        If Not chispa Then : lblopcione.Tag = "Lista de Gastos" : Else : lblopcione.Tag = "" : End If

        If cmbmoving.Text = "HOY" Then
            lblopcione.Text = lblopcione.Tag & " " & "De " & cmbmoving.Text & " (" & date1.Value & ")"

        ElseIf cmbmoving.Text = "AYER" Then
            lblopcione.Text = lblopcione.Tag & " " & "De " & cmbmoving.Text & " (" & date1.Value & ")"

        ElseIf cmbmoving.Text = "EL DIA" Then
            ' "D" followed by "EL DIA" reads "DEL DIA", for example "Lista de Gastos DEL DIA
            ' (date)".
            lblopcione.Text = lblopcione.Tag & " " & "D" & cmbmoving.Text & " (" & date1.Value & ")"
            ' Keeps date2 equal to date1 while the user edits date1. This raises
            ' date2_ValueChanged, which reruns this method with equal values.
            date2.Value = date1.Value

        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            ' Month captions pass date1's month number (1–12) to Dev_Mes and add the year; the day
            ' is ignored.
            lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val((rxm.Month))) & " - " & rxm.Year

        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val((rxm.Month))) & " - " & rxm.Year

        ElseIf cmbmoving.Text = "MES" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val((rxm.Month))) & " - " & rxm.Year
            date2.Value = date1.Value

        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Año " & rxm.Year

        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            lblopcione.Text = lblopcione.Tag & " " & "Del Año " & rxm.Year

        ElseIf cmbmoving.Text = "POR RANGO" Then
            lblopcione.Text = lblopcione.Tag & " Por Rango Desde (" & date1.Value & ") Hasta (" & date2.Value & ")"

        End If
    End Sub
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        ' Code 13 is Enter. Focus moves on to date2 only in range mode; otherwise it stays on
        ' date1.
        If Asc(e.KeyChar) = 13 Then
            If date2.Enabled Then
                date2.Focus()
            End If
        End If
    End Sub
    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ToolStrip3.Focus()
        End If
    End Sub
    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        Call Seleccionar()
    End Sub
    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        Call Seleccionar()
    End Sub

    Private Sub btndelette_Click(sender As Object, e As EventArgs) Handles btnfin.Click
        ' Asks before discarding the expense; answering No leaves the form unchanged.
        Dim x As Integer = MsgBox("¿Seguro que desea cancelar esta Gasto?", MsgBoxStyle.Question + vbYesNo, "Gastos y Servicios")

        If x = vbNo Then : Exit Sub : End If

        ' Clears the entry, returns to the first tab and disables the actions that need a loaded
        ' expense.
        Call LIMPIAR_tODOS() : TabControl1.SelectTab(0) : btnaplica.Enabled = False : btnfin.Enabled = False
        LblCompran.Text = "" : tledit.Enabled = False : tlkill.Enabled = False : TlSeePayWay.Enabled = False
    End Sub
    ''' <summary>
    ''' Passing True enables the three toolstrips and False locks them.
    ''' </summary>
    Public Sub LockAll(ByVal falsep As Boolean)
        TlP1.Enabled = falsep
        TlDocMain.Enabled = falsep
        TlTotales.Enabled = falsep
    End Sub
    ''' <summary>
    ''' Returns True when lista_gastos already has a row with the same document number, control
    ''' number and provider id. It returns False for no match, a failed connection or any exception.
    ''' </summary>
    Private Function VerificarSiExisteoNoGasto(ByVal inlidprov As Integer, ByVal inlndoc As String, ByVal inlnctrl As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then : Return False : End If

        Dim iL As String = ""

        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            iL = "where "
            MyCommand.CommandText = "select gnumerof from lista_gastos where gnumerof=@gnumerof and gncontrol=@gncontrol and gidprov=@gidprov;"
            ' MyCommand is shared, so its parameters are cleared before and after each use.
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@gnumerof", inlndoc)
            MyCommand.Parameters.AddWithValue("@gncontrol", inlnctrl)
            MyCommand.Parameters.AddWithValue("@gidprov", CStr(inlidprov))
            MyAdapter.SelectCommand = MyCommand

            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' Zero rows means no such expense is stored.
            If Not MyData.Rows.Count <> 0 Then : CN_Close(CoN) : Return False : End If
            Return True
        Catch ex As Exception : CN_Close(CoN) : Return False
        End Try
    End Function

End Class
