''' <summary>
''' Form for editing fiscal-printer options and sending configuration commands to the printer
''' through Fiscales. On load it fills the checkboxes from the globals Fis1–Fis8, puts the port from
''' Setup into PFpuerto, starts the printer named by Label2 and shows its recommendations. On save
''' it writes every option as one pipe-delimited line to Center\PF.ini, then calls
''' ModMain.OpenFiscalIconf. Header, footer and WiFi edits share Panel1 and tx1–tx8, and
''' btnaplica.Tag decides which command Apply sends. Closing the form calls Set_CerrarPuertos on the
''' printer ports.
''' </summary>
Public Class Conffiscal
    ''' <summary>
    ''' Writes a single line "#0|" followed by CheckBox1–5, chkcodebar1, the numeric code of
    ''' cmbchuf, chklotes, chkanothermonto and two fixed zeros. A CheckState converted to String
    ''' gives its number, so with all boxes checked and "Código + Cantidad" selected the line is
    ''' "#0|1|1|1|1|1|1|2|1|1|0|0".
    ''' </summary>
    Private Function SaveFiscalSconf() As Boolean
        Try
            ' OpenMode.Output creates the file or overwrites it, so each save replaces the whole
            ' file.
            FileOpen(1, RutaLocal.ToString & "Center\PF.ini", OpenMode.Output)
            PrintLine(1, "#0|" & CType(CheckBox1.CheckState, String) & "|" & CType(CheckBox2.CheckState, String) & "|" & CType(CheckBox3.CheckState, String) & "|" & CType(CheckBox4.CheckState, String) & "|" & CType(CheckBox5.CheckState, String) & "|" & CType(chkcodebar1.CheckState, String) & "|" & CodigoRandonInfactFiscal_Int(cmbchuf.Text) & "|" & CType(chklotes.CheckState, String) & "|" & CType(chkanothermonto.CheckState, String) & "|" & "0|0")
            FileClose(1)
            ' Success is judged by the file existing after the write. Any exception goes to Catch,
            ' which releases file number 1 and returns False.
            If My.Computer.FileSystem.FileExists(RutaLocal.ToString & "Center\PF.ini") Then
                SaveFiscalSconf = True
            Else
                SaveFiscalSconf = False
            End If
        Catch ex As Exception
            FileClose(1)
            SaveFiscalSconf = False
        End Try
    End Function

    Private Sub conffiscal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim puet As New Fiscales()
        puet.Set_CerrarPuertos(ImpFact.ToString)

    End Sub

    Private Sub conffiscal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckBox1.Checked = Fis1
        CheckBox2.Checked = Fis2
        CheckBox3.Checked = Fis3
        CheckBox4.Checked = Fis4
        CheckBox5.Checked = Fis5
        chkcodebar1.Checked = Fis6
        chklotes.Checked = Fis7
        chkanothermonto.Checked = Fis8
        ' The Tag keeps the label's design-time text, because the WiFi editor overwrites Label1
        ' and the header editor restores it from here.
        Label1.Tag = Label1.Text

        Dim puet As New Fiscales()
        ' PFpuerto is cleared and refilled with the port from Setup before Set_IniciaPF, so the
        ' printer starts on the currently configured port.
        PFpuerto.Length = 0
        PFpuerto.Append(Setup.Txtpuertoprinter.Text)
        puet.Set_IniciaPF(Label2.Text())
        TextBox1.Text = puet.Get_Recomendaciones(Label2.Text)
        ' CheckBox4 is enabled only when the printer name matches one of these two exact strings.
        If Label2.Text = "Impresora Fiscal Dascom Tally 1125" Or Label2.Text = "Impresora Fiscal PNP PF 300" Then
            CheckBox4.Enabled = True
        Else
            CheckBox4.Enabled = False
        End If
        cmbchuf.Items.Clear()
        Dim t As Integer = 0

        ' Adds the texts for codes 0 through 4, so the list starts with "No Aplica". Code 5 has a
        ' text but is not added to the list.
        Do While t <= 4
            cmbchuf.Items.Add(CodigoRandonInfactFiscal_Str(t))
            t = t + 1
        Loop
        ' Shows the saved mode. Any value of CodPartfis outside 1–5 appears as "No Aplica".
        cmbchuf.Text = CodigoRandonInfactFiscal_Str(CodPartfis)
        ' When SopDeclneNot is False, these menu items keep whatever enabled state the designer
        ' gave them.
        If SopDeclneNot Then
            CambiarTasaDeImpuestoToolStripMenuItem.Enabled = True
            EstablecerParametrosEncabezadosToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Converts a mode code to its display text, and CodigoRandonInfactFiscal_Int does the reverse.
    ''' For example, 3 becomes "Código + Pedido + Item" and back to 3.
    ''' </summary>
    Private Function CodigoRandonInfactFiscal_Str(ByVal ilo As Integer) As String
        If ilo = 1 Then
            Return "Código del producto"
        ElseIf ilo = 2 Then
            Return "Código + Cantidad"
        ElseIf ilo = 3 Then
            Return "Código + Pedido + Item"
        ElseIf ilo = 4 Then
            Return "Código + Pedido + Item + Nro Aleatorio"
        ElseIf ilo = 5 Then
            Return "Código + Item + Nro. Aleatorio"
        Else
            Return "No Aplica"
        End If
    End Function

    ''' <summary>
    ''' Matching uses the exact text, so anything typed into cmbchuf that differs from the five
    ''' texts is saved as 0.
    ''' </summary>
    Private Function CodigoRandonInfactFiscal_Int(ByVal ilo As String) As Integer
        If ilo = "Código del producto" Then
            Return 1
        ElseIf ilo = "Código + Cantidad" Then
            Return 2
        ElseIf ilo = "Código + Pedido + Item" Then
            Return 3
        ElseIf ilo = "Código + Pedido + Item + Nro Aleatorio" Then
            Return 4
        ElseIf ilo = "Código + Item + Nro. Aleatorio" Then
            Return 5
        Else
            Return 0
        End If
    End Function

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        ' Cancel reuses the menu item's handler, so both paths close and dispose the form the same
        ' way.
        Me.RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        If SaveFiscalSconf() Then
            MsgBox("¡Configuración PF Almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Almacenar cambios en PF")
            ' The configuration is reloaded after a successful save and before the form closes.
            ModMain.OpenFiscalIconf()
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("¡Imposible almacenar!", MsgBoxStyle.Exclamation, "Error en Datos")
        End If
    End Sub

    Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub EstablecerFechaYHoraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstablecerFechaYHoraToolStripMenuItem.Click
        Dim resp As Short
        MsgBox("¡Esta función requiere que se realize un Reporte Zeta antes de Iniciar los cambios!", MsgBoxStyle.Information, "Reporte Zeta Requerido")
        resp = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Establecer parametros")
        ' MsgBox's result is stored in a Short and compared with vbNo, so only an explicit No
        ' stops the operation.
        If resp = vbNo Then Exit Sub
        Dim puf As New Fiscales
        ' "HH" is a 24-hour format, so 15:30:00 is sent as "15:30:00".
        If puf.SET_CambiarFechaHora(Label2.Text, Today.Date, Format(TimeOfDay, "HH:mm:ss")) Then
            MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
        Else
            MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
        End If
    End Sub

    Private Sub CambiarTasaDeImpuestoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarTasaDeImpuestoToolStripMenuItem.Click
        ' The array has four elements, but only indices 0–2 are filled. A rate that is not numeric
        ' stays at 0.
        Dim tres(3) As Double
        Dim resp As Short
        If IsNumeric(Setup.txtiva1.Text) Then tres(0) = CDbl(Setup.txtiva1.Text)
        If IsNumeric(Setup.txtiva2.Text) Then tres(1) = CDbl(Setup.txtiva2.Text)
        If IsNumeric(Setup.txtiva3.Text) Then tres(2) = CDbl(Setup.txtiva3.Text)

        ' Any missing or zero rate blocks the change. For example, if txtiva3 is empty, tres(2)
        ' stays 0 and the warning appears before the printer is contacted.
        If tres(0) = 0 Or tres(1) = 0 Or tres(2) = 0 Then
            MsgBox("Debe Especificar el monto de las Tasas de Impuesto en configuración antes de intentar este cambio", MsgBoxStyle.Exclamation, "Faltan las tasas de " & IVApais.ToString)
            Exit Sub
        End If
        MsgBox("¡Esta función requiere que se realize un Reporte Zeta antes de Iniciar los cambios!", MsgBoxStyle.Information, "Reporte Zeta Requerido")
        resp = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Establecer parametros")
        If resp = vbNo Then Exit Sub
        Dim puf As New Fiscales
        If puf.SET_CambiarTasaIva(Label2.Text, tres(0), tres(1), tres(2)) Then
            MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
        Else
            MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
        End If
    End Sub

    Private Sub EstablecerParametrosEncabezadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstablecerParametrosEncabezadosToolStripMenuItem.Click
        Dim resp As Short
        MsgBox("¡Esta función requiere que se realize un Reporte Zeta antes de Iniciar los cambios!", MsgBoxStyle.Information, "Reporte Zeta Requerido")
        resp = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Establecer parametros")
        If resp = vbNo Then Exit Sub
        ' Save stays disabled while the panel is open. It is enabled again only after a successful
        ' Apply.
        Panel1.Visible = True
        Panel1.Top = 27
        Panel1.Left = 0
        cmdsalvar.Enabled = False
        ' All eight lines are cleared and tx3–tx8 are re-enabled, since the WiFi editor may have
        ' disabled them.
        cleartxt()
        Label1.Text = CStr(Label1.Tag)
        tx3.Enabled = True
        tx4.Enabled = True
        tx5.Enabled = True
        tx6.Enabled = True
        tx7.Enabled = True
        tx8.Enabled = True
        tx1.Focus()
        ' Tag "1" sends the next Apply to the header command.
        btnaplica.Tag = "1"
    End Sub

    Private Sub btnaplica_Click(sender As System.Object, e As System.EventArgs) Handles btnaplica.Click
        Dim puf As New Fiscales, cerrar As Boolean = False
        ' "1" sends the header, "1wf" sends the WiFi settings, and any other Tag value falls
        ' through to the footer command.
        If btnaplica.Tag = "1" Then
            If puf.SET_CambiarEncabezados(Label2.Text, tx1.Text, tx2.Text, tx3.Text, tx4.Text, tx5.Text, tx6.Text, tx7.Text, tx8.Text) Then
                MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
                cerrar = True
            Else
                MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
            End If
        ElseIf btnaplica.Tag = "1wf" Then
            ' Only tx1 (SSID) and tx2 (password) are sent for WiFi.
            If puf.Set_ConfigurarWifi(Label2.Text, tx1.Text, tx2.Text) Then
                MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
                cerrar = True
            Else
                MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
            End If
        Else
            If puf.SET_CambiarPiePagna(Label2.Text, tx1.Text, tx2.Text, tx3.Text, tx4.Text, tx5.Text, tx6.Text, tx7.Text, tx8.Text) Then
                MsgBox("¡Cambio realizado satisfactoriamente!", MsgBoxStyle.Information, "Parametro Establecido")
                cerrar = True
            Else
                MsgBox("¡No se pudo ejecutar la solicitud!", MsgBoxStyle.Exclamation, "Parametro No Establecido")
            End If
        End If
        ' After a failure the panel stays open with Save disabled, so the user can correct the
        ' text and press Apply again.
        If cerrar Then
            Panel1.Visible = False
            cmdsalvar.Enabled = True
            cmdcancel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Empties tx1–tx8 before a new edit so text from an earlier header, footer or WiFi edit is not
    ''' sent again.
    ''' </summary>
    Private Sub cleartxt()
        tx1.Text = ""
        tx2.Text = ""
        tx3.Text = ""
        tx4.Text = ""
        tx5.Text = ""
        tx6.Text = ""
        tx7.Text = ""
        tx8.Text = ""
    End Sub

    Private Sub ImprimirProgramaciónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirProgramaciónToolStripMenuItem.Click
        Dim puf As New Fiscales
        puf.SET_ImprimirProgram(Label2.Text)
    End Sub

    Private Sub CheckBox6_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkcodebar1.CheckedChanged
        ' Unchecking resets the combo to "No Aplica", so a later save writes mode 0.
        If chkcodebar1.CheckState = CheckState.Checked Then
            cmbchuf.Enabled = True
        Else
            cmbchuf.Enabled = False
            cmbchuf.Text = CodigoRandonInfactFiscal_Str(0)
        End If
    End Sub

    Private Sub EstablecerConexiónWiFiToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EstablecerConexiónWiFiToolStripMenuItem.Click
        Dim resp As Short
        MsgBox("Esta función no esta disponible para todas las impresoras fiscales a exepción de algunos modelos", MsgBoxStyle.Exclamation, "Configurar WiFi")
        resp = MsgBox("¿Desea Continuar con esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Configurar WiFi")
        If resp = vbNo Then Exit Sub
        Panel1.Visible = True
        Panel1.Top = 27
        Panel1.Left = 0
        cmdsalvar.Enabled = False
        cleartxt()
        tx1.Focus()
        ' Label1 is overwritten here. The header editor restores it from Label1.Tag.
        Label1.Text = "Linea 1: SSID, Linea 2: Password"
        ' Only the first two lines are used for WiFi, so tx3–tx8 are locked.
        tx3.Enabled = False
        tx4.Enabled = False
        tx5.Enabled = False
        tx6.Enabled = False
        tx7.Enabled = False
        tx8.Enabled = False
        ' Tag "1wf" sends the next Apply to Set_ConfigurarWifi.
        btnaplica.Tag = "1wf"
    End Sub
End Class
