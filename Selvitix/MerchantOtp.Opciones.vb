' A Windows Forms dialog that lets an operator run the functions of a merchant payment platform
' and read the reply in txtanswer. Load fills the gateway list and shows a neutral state.
' OrdenarAqui, with NroPosPlat already set, checks the platform through amores and fills the
' function list. Picking a function resets the inputs and hands them to that platform's parameter
' routine. Tlexecute then routes by the same NroPosPlat to that platform's validation routine. The
' shared key is lblfuncion.Text, which both steps compare against literal function names.
Imports MySql.Data.MySqlClient
Imports Prog = System.Diagnostics.Process
Imports System.Security.Permissions
Imports System.IO.Ports
Imports System.Drawing.Printing 'escribe
Imports ZXing
Imports System.Net.Sockets
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close raises FormClosing, so the handler below runs before this explicit Dispose.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub VposOtp_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' "Ninguna" in lblfuncion is the placeholder that Tlexecute_Click treats as no function
    ''' chosen. Label2 and Label3 start out showing the currency and country values.
    ''' </summary>
    Private Sub VposOtp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblfuncion.BackColor = MyColorDordaBex
        Me.Text = "Funciones y Servicios de Merchant Server "
        lblfuncion.Text = "Ninguna"
        Label2.Text = Mone.ToString
        Label3.Text = IDpais.ToString
        Label7.Text = ""
        pbanswer.BackgroundImage = My.Resources.page_white
        Esther.MerchantServ_list_integred(CmbPasarella)
    End Sub
    ''' <summary>
    ''' NroPosPlat must be set before this is called. Zero means no platform: all three toolbar
    ''' buttons stay disabled and no amores call is made. Execute stays disabled until a function is
    ''' picked.
    ''' </summary>
    Sub OrdenarAqui()
        tlconfig.Enabled = False
        tlcheck.Enabled = False
        tlexecute.Enabled = False
        If NroPosPlat = 0 Then
            Exit Sub
        Else
            tlconfig.Enabled = True
            tlcheck.Enabled = True
        End If
        Dim respsn As String = amores.AbreConfIniciaVposN(NroPosPlat)
        ' A failed status check only disables the actions group. The form stays open so the
        ' operator can retry with tlcheck.
        If Not amores.ChecK_Status_RunN(NroPosPlat) Then
            MsgBox("Error al inicializar comunicación con Plataforma de Enlace", MsgBoxStyle.Exclamation, "Error de comunicación")
            grpacciones.Enabled = False
        Else
            grpacciones.Enabled = True
        End If
        ' Only platform 2 shows a port, read from amores for that platform number.
        If NroPosPlat = 2 Then
            tln1.Visible = True
            tlpuerto.Visible = True
            tlpuerto.Text = amores.Devolver_Vpos_PuertoN(NroPosPlat)
        Else
            tln1.Visible = False
            tlpuerto.Visible = False
        End If
        ' The list is filled before focus moves to cmbop. This matters because the selection
        ' handler ignores changes while cmbop is not focused.
        LlenarOpciones()
        cmbop.Focus()
    End Sub
    Private Sub LlenarOpciones()
        amores.Funciones_listadas(NroPosPlat, cmbop)
    End Sub

    Private Sub ToolStripButton14_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the same status check as OrdenarAqui on demand. It also reports success and re-enables
    ''' grpacciones when the platform answers.
    ''' </summary>
    Private Sub Tlcheck_Click(sender As Object, e As EventArgs) Handles tlcheck.Click
        If CmbPasarella.Text = "" Or CmbPasarella.Text = "" Then Exit Sub
        If Not amores.ChecK_Status_RunN(NroPosPlat) Then
            MsgBox("Error al inicializar comunicación con Plataforma Merchant", MsgBoxStyle.Exclamation, "Error de comunicación")
            grpacciones.Enabled = False
        Else
            MsgBox("Conexión Satisfactoria con Plataforma Merchant", MsgBoxStyle.Information, "Comunicación Efectiva")
            grpacciones.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' The payment-type list is always cleared, but only platform 3 refills it, so for any other
    ''' platform it stays empty.
    ''' </summary>
    Sub LlenarComboList(vposn As Short, Otrasi As Short)
        CMBTipopago.Items.Clear()
        If vposn = 3 Then
            amores.Dev_TiposPagosAll_ListAdd(vposn, CMBTipopago, Otrasi)
        End If

    End Sub
    ''' <summary>
    ''' Resets every input to a default before the platform routine adjusts it: amount 0, parameter
    ''' empty, both boxes editable, first value "Requerido", second "Opcional", and both captions
    ''' blank. Execute is enabled here, so running a function needs a selection first.
    ''' </summary>
    Sub DevolverParametrodeFunciones()
        ' The selected item's text becomes the key the platform routines compare against literal
        ' strings, so the list entries must match those strings exactly.
        lblfuncion.Text = cmbop.SelectedItem
        txtmontovalor1.ReadOnly = False
        txtotroparametro.ReadOnly = False
        Label3.Text = ""
        Label2.Text = ""
        txtmontovalor1.Text = 0
        txtotroparametro.Text = ""
        tlexecute.Enabled = True
        lblreq1.Text = "Requerido"
        lblreq2.Text = "Opcional"
        Label7.Text = ""
        CMBTipopago.Enabled = False

        pbanswer.BackgroundImage = My.Resources.page_white
        txtanswer.Text = ""
        LlenarComboList(NroPosPlat, 0)
        ' Platform numbers 1 to 7 each map to one routine. Any other number leaves the defaults
        ' set above.
        If NroPosPlat = 1 Then
            Instapago_parametros()
        ElseIf NroPosPlat = 2 Then
            Megasoft_parametros()
        ElseIf NroPosPlat = 3 Then
            Novared_parametros()
        ElseIf NroPosPlat = 4 Then
            GtsApi_parametros()
        ElseIf NroPosPlat = 5 Then
            sitef_parametros()
        ElseIf NroPosPlat = 6 Then
            TheFactoryHka_parametros()
        ElseIf NroPosPlat = 7 Then
            LatinPagos_parametros()
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbop.SelectedIndexChanged
        ' Only changes the user makes while the combo is focused reset the parameters. Changes
        ' caused by filling the list in code are skipped.
        If Not cmbop.Focused Then Exit Sub
        DevolverParametrodeFunciones()
    End Sub
    ''' <summary>
    ''' Joins the trimmed, non-blank entries, each followed by CR LF. For example, {" A ", "", "B"}
    ''' gives "A" CR LF "B" CR LF, and an array of only blanks gives an empty string.
    ''' </summary>
    Private Function DevolverRespuestasAnsw(Resulto As String()) As String
        Dim Conta As Integer = 0, Devu As String = ""
        For Conta = 0 To UBound(Resulto, 1)
            Dim ansn As String = Resulto(Conta).Trim
            If ansn <> "" Then Devu = Devu & ansn & Chr(13) & Chr(10)
        Next

        Return Devu
    End Function
    ''' <summary>
    ''' The voucher number typed in txtotroparametro. Val reads only its leading digits, so "12ab"
    ''' gives 12 and an empty box 0. A number past the Integer range gives 0 too, which the
    ''' platforms refuse as an incorrect voucher number.
    ''' </summary>
    Private Function NroVoucherDigitado() As Integer
        Dim nroVoucher As Double = Val(txtotroparametro.Text)
        If nroVoucher > Integer.MaxValue Or nroVoucher < Integer.MinValue Then nroVoucher = 0
        Return CInt(nroVoucher)
    End Function
    Private Sub Tlexecute_Click(sender As Object, e As EventArgs) Handles tlexecute.Click
        ' Nothing runs unless a gateway is chosen and a real function, not the Load placeholder,
        ' is selected.
        If CmbPasarella.Text = "" Or CmbPasarella.Text = "" Then Exit Sub

        If lblfuncion.Text = "" Or lblfuncion.Text = "Ninguna" Then Exit Sub


        ' The answer starts with a header line, and the platform validation routine adds its
        ' output after it.
        txtanswer.Text = "Resultado" & Chr(13) & Chr(10)

        If NroPosPlat = 1 Then
            Instapago_Validaciones()
        ElseIf NroPosPlat = 2 Then
            Megasoft_Validaciones()
        ElseIf NroPosPlat = 3 Then
            NovaRed_Validaciones()
        ElseIf NroPosPlat = 4 Then
            GtsApi_Validaciones()
        ElseIf NroPosPlat = 5 Then 'sitef
            Sitef_Validaciones()
        ElseIf NroPosPlat = 6 Then 'thefactoryhka
            TheFactoryHKA_Validaciones()
        ElseIf NroPosPlat = 7 Then 'latinpagos
            LatinPagos_Validaciones()
        End If
        ' Removes every double quote from the finished answer after the platform routine has
        ' written it.
        txtanswer.Text = Replace(txtanswer.Text, """", "")
    End Sub

    ''' <summary>
    ''' Sets up the inputs for platform 1. Purchase, query, validation, transfer and charge
    ''' functions all keep the defaults: amount 0, an empty parameter, and the currency and country
    ''' shown again in Label2 and Label3.
    ''' </summary>
    Private Sub Instapago_parametros()
        If lblfuncion.Text = "Compra con Tarjeta Débito" Or lblfuncion.Text = "Compra con Tarjeta Crédito" Or lblfuncion.Text = "Compra con Tarjeta Débito Wifi" Or lblfuncion.Text = "Compra con Tarjeta Crédito Wifi" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Consultar Pago Movil" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Consultar Transferencia Recibida" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Validar Pago Movil" Or lblfuncion.Text = "Validar Pago Movil por QR" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Validar Transferencia Recibida" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Enviar Cambio" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Enviar Transferencia" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Validar Transferencia emitida" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Realizar Cobro" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = IDpais.ToString()
        ElseIf lblfuncion.Text = "Anulación Tarjeta Débito" Or lblfuncion.Text = "Anulación Tarjeta Crédito" Or lblfuncion.Text = "Anulación Tarjeta Débito Wifi" Or lblfuncion.Text = "Anulación Tarjeta Crédito Wifi" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString()
            Label3.Text = "Nro. Pedido"
            lblreq2.Text = "Requerido"
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        Else
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        End If
    End Sub

End Class
