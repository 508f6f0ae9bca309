' Keystroke filters and toolbar handlers for the Setup form's correlative and sequence number
' fields and for unlocking its configuration. Each KeyPress handler lets only digits, Backspace
' and Enter through and turns Enter into a focus move, which links the boxes into chains that end
' at butsavec (for example txtventafn, txttiquetepos, txttrasfn, txtajustafn, txtordencfn,
' txthojaserfn, txtlistadespfn, txtinternofn, then butsavec). The modify button warns the user,
' calls DesbloquearAqui, swaps modify for save and may call Fiscales.Set_CerrarPuertos; when
' LdemoX is 2 it ends with LockAgresiv, which fixes and disables a long list of options. The
' support button reuses the modify click after its PartnerKey dialog, so both paths run the same
' unlock sequence.
Imports PrtFiscal_DevPrSeInst


Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Partial Public Class Setup
    Inherits System.Windows.Forms.Form


#Region "FAcnFNFA"

    ''' <summary>
    ''' Cancel link: calls DBloquercorre(False) and then TraerCorrelativos, in that order. Nothing
    ''' typed in the number boxes below is passed to either call from here.
    ''' </summary>
    Private Sub btncancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles btncancel.LinkClicked
        DBloquercorre(False)
        TraerCorrelativos()

    End Sub
    ''' <summary>
    ''' First of many identical filters. A key survives only if it is a digit, Backspace or Enter;
    ''' any other key is blanked. Enter then moves focus from txtfacn to txtnotafn.
    ''' </summary>
    Private Sub Txtfacn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtfacn.KeyPress
        Dim caracter As Char = e.KeyChar
        ' Chars compare by character code, so the range test Chr(48)..Chr(57) admits exactly '0'
        ' to '9'. Typing "a" (code 97, above 57) fails the range and is neither Chr(8) nor
        ' Chr(13), so it is blanked; typing "5" (code 53) falls inside the range and passes
        ' unchanged.
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            ' Replacing the key with Chr(0) means no character reaches the text box, so letters,
            ' signs and spaces never enter the field.
            e.KeyChar = Chr(0)
        End If
        ' This test reads e.KeyChar after the filter. The filter never alters Chr(13), so a
        ' pressed Enter always arrives here.
        If e.KeyChar = Chr(13) Then
            txtnotafn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Starts the chain txtdebfn, TxtNotadeentrega, txtformafn, TxtNumcompras, txtrecibefn, then
    ''' the save button.
    ''' </summary>
    Private Sub Txtdebfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdebfn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtNotadeentrega.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Attached to TxtNotadeentrega's KeyPress, whatever its own name says; Enter continues the
    ''' chain to txtformafn.
    ''' </summary>
    Private Sub Txtordenfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNotadeentrega.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtformafn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same digit filter; Enter continues the chain to TxtNumcompras.
    ''' </summary>
    Private Sub Txtformafn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtformafn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtNumcompras.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Attached to TxtNumcompras; Enter passes focus to txtrecibefn, which two separate chains
    ''' share as their next-to-last stop.
    ''' </summary>
    Private Sub Txtnotasfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNumcompras.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtrecibefn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Last box of the txtdebfn and txtpresfn chains; Enter lands on butsavec, so a second Enter
    ''' there would act on that button.
    ''' </summary>
    Private Sub Txtrevibefn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrecibefn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            butsavec.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Starts a short chain: txtpresfn, txtpedidos, then txtrecibefn, joining the txtdebfn chain at
    ''' its end.
    ''' </summary>
    Private Sub Txtpresfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpresfn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtpedidos.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter jumps to txtrecibefn rather than to a box of its own, so both chains finish through
    ''' the same field and then butsavec.
    ''' </summary>
    Private Sub Txtpedidos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpedidos.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtrecibefn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Entry point of the longest chain. txtcongnaciones also hands focus here, so that chain runs
    ''' on from it as well.
    ''' </summary>
    Private Sub Txtventafn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtventafn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txttiquetepos.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Attached to txttiquetepos; Enter moves to txttrasfn.
    ''' </summary>
    Private Sub TxtpresIfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttiquetepos.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txttrasfn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same filter; Enter continues to txtajustafn.
    ''' </summary>
    Private Sub Txttrasfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttrasfn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtajustafn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter continues to txtordencfn.
    ''' </summary>
    Private Sub Txtajustafn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtajustafn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtordencfn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Attached to txtordencfn; Enter continues to txthojaserfn.
    ''' </summary>
    Private Sub Txtordenc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtordencfn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txthojaserfn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same filter; Enter continues to txtlistadespfn.
    ''' </summary>
    Private Sub Txthojaserfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txthojaserfn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtlistadespfn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Attached to txtlistadespfn; Enter continues to txtinternofn.
    ''' </summary>
    Private Sub Txtlistadepfn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlistadespfn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtinternofn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' End of the txtventafn chain; Enter hands focus to butsavec.
    ''' </summary>
    Private Sub Txtinternofn_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtinternofn.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            butsavec.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Attached to txtguiadespacho; a two-box chain with txtrecepcionmercancia before the save
    ''' button.
    ''' </summary>
    Private Sub Txtempty1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtguiadespacho.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtrecepcionmercancia.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Attached to txtcongnaciones; Enter feeds into txtventafn, so from here Enter steps through
    ''' that whole chain to butsavec.
    ''' </summary>
    Private Sub Txtempty2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcongnaciones.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtventafn.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Attached to txtrecepcionmercancia; closes the txtguiadespacho chain at butsavec.
    ''' </summary>
    Private Sub Txtempty3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrecepcionmercancia.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            butsavec.Focus()
        End If
    End Sub

#End Region

#Region "TAB SECUENCES"
    ''' <summary>
    ''' The sequence boxes form one straight chain, TxtSecuencia1 through TxtSecuencia7, with the
    ''' same digit-only filter.
    ''' </summary>
    Private Sub TxtSecuencia1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia1.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtSecuencia2.Focus()
        End If
    End Sub
    Private Sub TxtSecuencia2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia2.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtSecuencia3.Focus()
        End If
    End Sub
    Private Sub TxtSecuencia3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia3.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtSecuencia4.Focus()
        End If
    End Sub
    Private Sub TxtSecuencia4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia4.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtSecuencia5.Focus()
        End If
    End Sub
    Private Sub TxtSecuencia5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia5.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtSecuencia6.Focus()
        End If
    End Sub
    Private Sub TxtSecuencia6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia6.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            TxtSecuencia7.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Last sequence box. It has no Enter branch, so Enter passes the filter unchanged and focus
    ''' stays in TxtSecuencia7.
    ''' </summary>
    Private Sub TxtSecuencia7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtSecuencia7.KeyPress
        Dim caracter As Char = e.KeyChar
        If (caracter < Chr(48) OrElse caracter > Chr(57)) AndAlso caracter <> Chr(8) AndAlso caracter <> Chr(13) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

#End Region

#Region "BOTON DE Cuentas"
    ''' <summary>
    ''' Modify button: opens the configuration for editing. The steps run in the order written, so
    ''' LockAgresiv, when it runs, gives the final Enabled and Checked state of every control it
    ''' touches.
    ''' </summary>
    Private Sub tlmodif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmodif.Click
        ' MsgBox is modal, so unlocking and closing ports wait until the user dismisses the
        ' warning.
        MsgBox("¡Para evitar fallas en el programa se recomienda no utilizarlo en ningun otro equipo" + vbCrLf + "mientras se realizan los cambios en la configuración!", vbInformation, "Debe cerrar todas las Instancias")
        DesbloquearAqui()
        ' Swapping the two buttons keeps modify from running a second time while save is
        ' available.
        tlmodif.Enabled = False
        tlsave.Enabled = True
        ' tlcuenta is enabled only while Chkeste2 is ticked; Tlcuenta_Click checks the same box
        ' again before acting.
        If Chkeste2.Checked Then tlcuenta.Enabled = True Else tlcuenta.Enabled = False
        If Pfiscal Then
            ' Only when Pfiscal is True, a new Fiscales instance calls Set_CerrarPuertos with the
            ' text of ImpFact.
            Dim oEP As New Fiscales
            oEP.Set_CerrarPuertos(ImpFact.ToString)
        End If
        If LdemoX = 2 Then LockAgresiv()
    End Sub
    ''' <summary>
    ''' Forces a fixed, reduced setup: it clears the alternate invoice printer and several printer
    ''' names, sets some options on or off, then disables their controls so the user can't change
    ''' them back. Nothing here restores them; it is reached only from tlmodif_Click when LdemoX
    ''' equals 2.
    ''' </summary>
    Sub LockAgresiv()

        cmfacturaaquiAlterna.Enabled = False
        ' Emptying Items drops any selection; setting Text to "" then clears whatever text the
        ' combo still shows.
        cmfacturaaquiAlterna.Items.Clear()
        cmfacturaaquiAlterna.Text = ""
        txtimpresorafactAlterna.Text = ""
        btnconfigfacturaAlterna.Enabled = False
        btnprinterfacturaAlterna.Enabled = False
        nucopiafactAlterna.Enabled = False
        ' These three boxes are forced to Checked here and disabled further down, so they stay on.
        chkstartday.CheckState = CheckState.Checked
        chkfacturaraqui.CheckState = CheckState.Checked
        chkYesF4.CheckState = CheckState.Checked
        ' The three lists are emptied here and disabled further down, so no document format can be
        ' picked from them.
        cmborden.Items.Clear()
        cmbguiadespacho.Items.Clear()
        cmbguiatraslado.Items.Clear()
        chktiendavirtual.CheckState = CheckState.Unchecked
        ChkSmsCheck.CheckState = CheckState.Unchecked
        ChkSmsCheck.Enabled = False
        chkAduanas.CheckState = CheckState.Unchecked
        chkAduanas.Enabled = False

        txtimpresoraorden.Text = ""
        impresorapres2.Text = ""
        txtimpresorapedi.Text = ""
        txtImpresoraRemota.Text = ""
        txtimpresoraguia.Text = ""
        TxtPrinterOrdenservicio.Text = ""
        ' Setting a NumericUpDown Value below its Minimum raises ArgumentOutOfRangeException, so
        ' this line needs nuordene.Minimum to be 0 or less.
        nuordene.Value = 0.0
        Chkcbhojaser.CheckState = CheckState.Unchecked
        ' ReadOnly rather than disabled keeps the message text visible and selectable but stops
        ' edits.
        TxtMensajepresup.ReadOnly = True
        TxtmensajeGuiaDesp.ReadOnly = True
        chkimprimealfinal.Enabled = False
        chkempty1.Enabled = False
        nsobregiro1.Enabled = True
        txtdescuento.Enabled = True
        nmaxdocs.Enabled = False
        ChkMultiDctos.Enabled = False
        chkpreciossiniva.Enabled = False
        chkrefeshow.Enabled = False
        chkmarcashow.Enabled = False
        chkimpuesto.Enabled = False
        chkduplicatecode.Enabled = False
        chkservicios.Enabled = False
        nblimitar.Enabled = False
        CmbCreditLimit.Enabled = False
        chkmenos.Enabled = False
        chkpvp2.Enabled = False
        chkexigecliente.Enabled = False
        chkexigirseriales.Enabled = False
        chkventasbajocosto.Enabled = False
        chkpreciof7.Enabled = False
        chkcupones.Enabled = False
        chkfijarprecioporcaja.Enabled = False
        chkclavecompras.Enabled = False
        chkaplicarbloqueocompras.Enabled = False
        chklotesinsecuencia.Enabled = False
        chktasacambioprod.Enabled = False
        txtmireten.Enabled = False
        Nutotales.Enabled = False
        cmbcontrasenaitems.Enabled = False

        chkdescuentos.Enabled = False
        chkkeyfctcredit.Enabled = False
        chkenddays.Enabled = False
        chkpediracc.Enabled = False
        chknomasclave.Enabled = False
        chklockventped.Enabled = False
        lblmodifi.Enabled = False
        lblnameU.Enabled = False
        ChkCaptahuella.Enabled = False
        btncolofbann.Enabled = False
        TxtGarantia.ReadOnly = True
        ' Disabling a container such as a GroupBox or TabPage also disables every control inside
        ' it, which is how whole sections are locked with one line.
        GroupBox1.Enabled = False
        chkenviar.Enabled = False
        chkenviainicio.Enabled = False
        chkenviafinal.Enabled = False
        GroupBox3.Enabled = False
        chknte.Enabled = False
        txtmax1.Enabled = False
        txtmax2.Enabled = False
        cmbmonedal.Enabled = False
        txtpromo2.Enabled = False
        ' This later assignment leaves nsobregiro1 disabled, whatever the Enabled = True set
        ' earlier in this method.
        nsobregiro1.Enabled = False
        chktiendavirtual.Enabled = False
        chkAduanas.Enabled = False
        chkstartday.Enabled = False
        chkfacturaraqui.Enabled = False
        chkYesF4.Enabled = False
        pnloptnouse.Enabled = False
        ChkSelEmpresaStart.Enabled = False
        Chkeste2.Enabled = False
        Chkeste3.Enabled = False
        chkyesf2.Enabled = False
        cmbmodulointer.Enabled = False
        chkmnotifica.Enabled = False
        Btninterc.Enabled = False
        cmbremotafact.Enabled = False
        Chkcbhojaser.Enabled = False
        chkotros.Enabled = False
        btnconfigcopiafact.Enabled = False
        btnprintercopiafactura.Enabled = False
        nucopiremote.Enabled = False
        BtnConfirgOrdenEntre.Enabled = False
        BtnSetPrinterOrdenE.Enabled = False
        cmborden.Enabled = False
        cmbguiadespacho.Enabled = False
        btnconfigraguia.Enabled = False
        btnpringuia.Enabled = False
        btnconfiguratraslado.Enabled = False
        btnprinttraslado.Enabled = False
        cmbguiadespacho.Enabled = False
        cmbguiatraslado.Enabled = False
        nuordene.Enabled = False
        nuguia.Enabled = False
        nutraslado.Enabled = False
        CmbpresuModelo.Enabled = False
        cmbpedido.Enabled = False
        cmbtiporecibos.Enabled = False
        cmbrecip.Enabled = False
        Button13.Enabled = False
        Button5.Enabled = False
        Button14.Enabled = False
        Button15.Enabled = False
        GrpVPPlainText.Enabled = False
        Ghuella.Enabled = False
        gticket.Enabled = False
        TabPage22.Enabled = False
        gtiketQR.Enabled = False
        cmbfiliales.Enabled = False
        CmbSucursales.Enabled = False
        chkconsigna.Enabled = False
        chkvpos.Enabled = False
        chkbpaid.Enabled = False
        chkparkingctrl.Enabled = False
    End Sub

#End Region

    ' OFFICIAL SOPORTE CONFI
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSoporte.Click
        ' ShowDialog blocks, so SopDeclneNot is read only after the PartnerKey dialog has closed.
        PartnerKey.ShowDialog()
        If SopDeclneNot Then
            ' Runs tlmodif_Click, so support access gets the same warning, DesbloquearAqui call,
            ' port closing and possible LockAgresiv as the modify button.
            tlmodif.PerformClick()
            ' Disabling the support button stops this path from running again during the same
            ' session of the form.
            TlSoporte.Enabled = False
            Gpp1.Visible = True
            Gpp2.Visible = True
            ' SelectTab takes a zero-based index, so 2 opens the third tab; an index beyond the
            ' tab count raises ArgumentOutOfRangeException.
            TabMain.SelectTab(2)
        End If
    End Sub


    ''' <summary>
    ''' Rechecks Chkeste2 on each click, because its state can change after tlmodif_Click enabled
    ''' this button.
    ''' </summary>
    Private Sub Tlcuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcuenta.Click
        If Chkeste2.CheckState = CheckState.Checked Then
            ' SerieAccionesLocales(0) is called before ShowDialog, so tarcnt gets that call before
            ' it is shown.
            tarcnt.SerieAccionesLocales(0)
            tarcnt.ShowDialog()
        End If
    End Sub

    Private Sub Tlexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexit.Click
        ' Closes the form without a save step here; whatever tlsave would store is not written by
        ' this handler.
        Me.Close()
    End Sub
End Class
