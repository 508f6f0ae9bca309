''' <summary>
''' When the form loads, it resets the license text box, sets the product, version and tax-authority
''' labels, and draws a QR code. It then asks ParamOnlyDordaBex for the company's license record,
''' which comes back as a pipe-delimited string. Fields 0, 1, 2, 7 and 8 of that record fill the
''' expiry, activation, remaining-days, status and module-type lines. A record that is too short, or
''' any exception, replaces the text with an unregistered notice.
''' </summary>
Public Class about

    Private Sub about_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Inicia_lista()
    End Sub

    Private Sub Inicia_lista()
        tldesing.Clear()
        tldesing.Text = "** Licencia de uso comercial Registrada a **" & vbCrLf
        lproducto.Text = "Sistemas DordaBex - Selvitix "

        lblversion.Text = "Versión: 1.1.35"
        lblSeniatAuth.Text = "Autorización SENIAT 1216247 - 00000029 DEL 19-03-2025"
        PreparaImagenqr()

        Try
            Dim ModuloParamOnlyDordaBex As New ParamOnlyDordaBex
            Dim Regs As String() = Split(ModuloParamOnlyDordaBex.ObtenerDatosLIcenciaMIento(RifEmpresa.ToString), "|")
            ' UBound above 8 means at least ten fields, so indexes 0 to 8 are all in range. A
            ' record of exactly nine fields (UBound 8) still falls through to the demo text.
            If UBound(Regs) > 8 Then
                Dim Estatus As String = "Licenciamiento Solvente"
                ' Val gives 0 for empty or non-numeric text, so a malformed field reads as
                ' expired. The same holds for field 7, which then reads as the entrepreneur tier.
                If Val(Regs(8)) = 0 Then
                    Estatus = "Licenciamiento Vencido"
                End If
                Dim ModulosCompletos As String = "Completo"
                If Val(Regs(7)) = 0 Then
                    ModulosCompletos = "Emprendedor"
                End If
                tldesing.Text &= IDpais.ToString & " " & RifEmpresa.ToString & vbCrLf
                tldesing.Text &= "Licencia Activada el " & FechaFormatedCustomFromYMD(Regs(1)) & vbCrLf
                tldesing.Text &= "Se Vence el día: " & FechaFormatedCustomFromYMD(Regs(0)) & vbCrLf
                tldesing.Text &= "Días Restantes de Licenciamiento: " & Regs(2) & vbCrLf
                tldesing.Text &= "Estatus: " & Estatus & vbCrLf
                tldesing.Text &= "Tipo de Licenciamiento: " & ModulosCompletos & vbCrLf
                tldesing.Text &= "Licencia por Renovación Anual" & vbCrLf
                tldesing.Text &= "Actualizaciones Gratuitas" & vbCrLf
            Else
                ' This assigns rather than appends, so the registered header written earlier is
                ' discarded.
                tldesing.Text = "** Licencia de uso comercial No Registrada **" & vbCrLf
                tldesing.Text &= "Licencia No registrada modo DEMO" & vbCrLf
            End If

        Catch ex As Exception
            ' This catches failures from the license lookup and from date formatting alike. Either
            ' way, any lines already appended are overwritten.
            tldesing.Text = "** Licencia de uso comercial No Registrada **" & vbCrLf
            tldesing.Text &= "Licencia No registrada o en Error" & vbCrLf
        End Try
    End Sub

    Public Sub PreparaImagenqr()
        pbAutorizaSEniat.Image = Nothing
        Dim Cb As New CodigosBarraAll
        Dim Archivoqr As String
        Archivoqr = "https://syvitro.example/productos/p0/manuales/autoriza_seniat.php"
        ' The QR goes into BackgroundImage, while Image was cleared above.
        pbAutorizaSEniat.BackgroundImage = Cb.ReturnCodeBarQR(Archivoqr)
    End Sub

End Class
