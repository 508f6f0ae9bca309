' Implements a partner login dialog that checks the typed user and password with
' ParamOnlyDordaBex.CheckValidatePartnerKey, lowercasing the user name first. On success it sets
' the shared flag SopDeclneNot, writes an audit entry and closes. On failure it counts the
' attempt, audits it, appends a line to a monthly log file, and ends the whole application on the
' third failure. Enter moves from user to password and then submits, while Escape closes the
' dialog.
Imports System.Windows

Public Class PartnerKey
    ''' <summary>
    ''' Counts failed attempts for this form instance only, so opening the dialog again restarts it
    ''' at zero.
    ''' </summary>
    Private ncunrtr1 As Int32 = 0
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' An empty password or user returns silently and is not counted as an attempt.
        If Me.txtpasword.Text = "" Then Exit Sub
        If Me.txtUser.Text = "" Then Exit Sub

        Dim par007 As New ParamOnlyDordaBex
        If par007.CheckValidatePartnerKey(Me.txtUser.Text.ToLower, Me.txtpasword.Text) Then
            SopDeclneNot = True
            MsgBox("¡Bienvendio Partner Autorizado!", vbInformation, "Acceso concedido")
            lblpasw.Text = "Acceso permitido"
            AuditoriadeCambiosMakes("Modulo de Partner|Satisfactorio|Configuración de Datos Privados")
            Me.Close() : MyBase.Dispose()
        Else
            ncunrtr1 += 1
            MsgBox("¡Datos de Partner Invalidos, Intento (" & ncunrtr1 & " de 3) al tercer intento se bloqueará el programa y se enviará notificación de auditoría!", MsgBoxStyle.Critical, "Datos Incorrectos")
            lblpasw.Text = "Datos invalidos de acceso"
            AuditoriadeCambiosMakes("Modulo de Partner|fallido|Intento de intromisión en módulo de partner, intentos (" & ncunrtr1 & " de 3) ")

            ' Mid(...,4) drops the first three characters of the date label and Replace strips the
            ' slashes, so a day/month/year label gives one Log<month><year>.log file per month.
            Call GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Intento de intrusión al Módulo de Segruridad de Partners)" & vbTab & UsuarioWin & vbTab & "")

            ' End stops the entire program at once, not just this form.
            If ncunrtr1 = 3 Then
                End
            End If
        End If

    End Sub

    Private Sub PartnerKey_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblpasw.Text = "Introduzca sus Datos de acceso"
    End Sub

    Private Sub txtUser_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtUser.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close() : MyBase.Dispose()
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtpasword.Focus()
    End Sub

    Private Sub txtpasword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpasword.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then Me.Close() : MyBase.Dispose()
        ' Enter in the password box submits the form through Button1.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.Button1.PerformClick()
    End Sub

    Private Sub PartnerKey_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyBase.Dispose()
    End Sub
End Class
