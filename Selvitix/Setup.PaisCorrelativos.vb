' Holds part of the Setup form: it tests the outgoing mail settings, opens the template editor,
' fills country-dependent labels and lists, and edits the document counters kept in the correlos
' table. Counters flow in one loop: TraerCorrelativos sets captions, zeroes the boxes and copies
' the first table row into them; butsavec_LinkClicked validates, asks for confirmation and
' compares against the highest numbers already used; AjustarCorrelativos writes every box back,
' logs the change and reloads. DBloquercorre switches the counter boxes and their buttons between
' editable and locked. Choosing a country turns its name into a code, then fills labels, the
' contributor-type list and three combo boxes from Prod_listados.
Imports System.Data.OleDb
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports DPFP
Imports DPFP.Verification
Imports DPFP.Capture
Partial Public Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validates the mail fields in order and stops at the first failure, focusing that box; only
    ''' when all pass are the settings saved and a test message sent.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If txtrecip.Text = "" Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
        ElseIf txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", MsgBoxStyle.Information, "Numero de puerto")
            txtmailport.Focus()
        ElseIf txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostpassword.Focus()
        ElseIf chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostuser.Focus()
        Else
            ' An empty sender box is filled with the host user name before saving.
            If txtfrom.Text = "" Then txtfrom.Text = txthostuser.Text

            Dim GCorreo = New Correo()


            ' Settings are joined with "|" in a fixed field order (user, SMTP host, port, user,
            ' password, recipient, then the SSL state three times), so Correo must read them back
            ' in that same order. The CheckState enum joins as its number, so a checked box gives
            ' "1".
            If GCorreo.Save_Correo(txthostuser.Text + "|" + txtstmp.Text + "|" & txtmailport.Text & "|" & _
                                   txthostuser.Text + "|" + txthostpassword.Text + "|" + _
                                    txtrecip.Text + "|" & chkssl.CheckState & "|" & chkssl.CheckState & "|" & chkssl.CheckState) = True Then


                'Correo Enviado de prueba:

                Dim test = GCorreo.Enviar_correo("", "Verificando Estado de Configuración Sistemas DordaBex - Selvitix ", "Correo enviado para prueba de: " + NombreEmpresa.ToString, "", "")
                ' The test message is only attempted after Save_Correo returned True; a failed
                ' save shows nothing here.
                If test = True Then
                    MsgBox("¡Correo enviado Satisfactoriamente!", MsgBoxStyle.Information, "Configuración de Correo")
                Else
                    MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, "Configuración de Correo")
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' The template environment must be prepared with the document kind and the chosen model before
    ''' ShowDialog, because the editor opens modally on whatever was prepared.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        'Codigo para mandar a fraw la forma apropiada para editar la plantilla
        Plantillado.PreparaEntornoPlantilla("Presupuestos", Me.CmbpresuModelo.Text)
        Plantillado.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same as the budget template button, but for the "Pedidos" document kind and the model chosen
    ''' in cmbpedido.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Plantillado.PreparaEntornoPlantilla("Pedidos", Me.cmbpedido.Text)
        Plantillado.ShowDialog()
    End Sub
    ''' <summary>
    ''' The account box tlcuenta is usable only while Chkeste2 is checked.
    ''' </summary>
    Private Sub Chkeste2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkeste2.CheckedChanged
        If Chkeste2.Checked = True Then
            tlcuenta.Enabled = True
        Else
            tlcuenta.Enabled = False
        End If
    End Sub

    Private Sub cmbcountry_GotFocus(sender As Object, e As EventArgs) Handles cmbcountry.GotFocus

    End Sub

    ''' <summary>
    ''' Every key except Enter is replaced by the null character, so no text can be typed and a
    ''' country can only be picked from the list.
    ''' </summary>
    Private Sub cmbcountry_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcountry.KeyPress
        Dim e_KeyChar As Char = e.KeyChar
        Select Case e_KeyChar
            Case vbCr
                Exit Sub
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    Private Sub cmbcountry_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcountry.SelectedIndexChanged
        ' The lookup runs only when the user changed the selection; RellenarDataCountry_ByID
        ' itself sets cmbcountry.Text, and without this guard that programmatic change could
        ' trigger another lookup.
        If cmbcountry.Focused = False Then Exit Sub

        RellenarDataCountry_byCountryName(cmbcountry.Text)

    End Sub
    ''' <summary>
    ''' Resolves the country name to its integer code, then fills the form from that code.
    ''' </summary>
    Friend Sub RellenarDataCountry_byCountryName(nnombreCountry As String)

        Dim BGE = New Prod_listados()

        Dim nCOdeCountry As Integer = BGE.Dev_Code_Countries_IntegratedINT(nnombreCountry)

        RellenarDataCountry_ByID(nCOdeCountry)
    End Sub
    ''' <summary>
    ''' Fills the form from a country code; lblidcountry is set first because the contributor-type
    ''' loop below reads its value.
    ''' </summary>
    Public Sub RellenarDataCountry_ByID(piasss As Integer)

        Dim GPI = New Prod_listados()

        Dim dataC As DataCountryIntegred = GPI.Dev_Data_Integrated_Countries(piasss)

        lblidcountry.Text = dataC.codigoNumPaisSTR
        lblelifisc.Text = dataC.nombreIdentificaPaisRifNitSTR
        lbltaxname.Text = dataC.nombreIMpuestoSTR
        lblmonesimbol1.Text = dataC.monedaSimboloLargoPaisSTR & " " & dataC.monedaSimboloCortoPaisSTR
        ' Writing the name back keeps the combo text consistent when this is called with only a
        ' code.
        cmbcountry.Text = dataC.nombrPaisSTR

        ' The list is rebuilt on every country change, so types from a previous country never
        ' remain.
        cmbuseriva.Items.Clear()
        Dim icontr As Integer = 0

        ' Asks ElTipo_Contribuyente for codes 0 through 6 (seven calls) and adds only non-empty
        ' names. If a lower code returns empty, later names shift up, so a list position stops
        ' matching its code.
        Do

            Dim gecont As String = ElTipo_Contribuyente(icontr, Val(lblidcountry.Text))
            If gecont <> "" Then cmbuseriva.Items.Add(gecont)
            icontr = icontr + 1

        Loop Until icontr > 6

        ' The three combo boxes are handed to Prod_listados with the country code so it can fill
        ' them for that country.
        GPI.Dev_printerInvoice_integred(cmfacturaaqui, piasss)
        GPI.Dev_OrdenEntrega_integred(cmborden, piasss)
        GPI.Dev_GuiaDespacho_integred(cmbguiadespacho, piasss)


    End Sub
    ''' <summary>
    ''' Stores the list position, not the name; it is -1 when nothing is selected.
    ''' </summary>
    Private Sub cmbuseriva_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbuseriva.SelectedIndexChanged
        lblidcontribuye.Text = Val(cmbuseriva.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Captions for the seven extra sequence boxes; the last two are left blank.
    ''' </summary>
    Private Sub TitularCorrelativos()
        lblTitSec1.Text = "Rango FCT Dig 1"
        lblTitSec2.Text = "Rango FCT Dig 2"
        lblTitSec3.Text = "Retenciones Imp."
        lblTitSec4.Text = "Retenciones ISLR"
        lblTitSec5.Text = "Retenciones Munic."
        lblTitSec6.Text = ""
        lblTitSec7.Text = ""
    End Sub
    ''' <summary>
    ''' Puts "0" in every counter box so that, when the table has no row, the form shows zeros
    ''' instead of stale values.
    ''' </summary>
    Private Sub LimpiarCorrelativos()

        txtfacn.Text = 0
        txtnotafn.Text = 0

        txtdebfn.Text = 0
        TxtNotadeentrega.Text = 0

        txtformafn.Text = 0

        TxtNumcompras.Text = 0

        txtrecibefn.Text = 0

        txtpresfn.Text = 0

        txtpedidos.Text = 0
        txtventafn.Text = 0

        txttiquetepos.Text = 0
        txttrasfn.Text = 0

        txtajustafn.Text = 0

        txtordencfn.Text = 0

        txthojaserfn.Text = 0

        txtlistadespfn.Text = 0

        txtinternofn.Text = 0

        txtguiadespacho.Text = 0

        txtcongnaciones.Text = 0

        txtrecepcionmercancia.Text = 0
        TxtSecuencia1.Text = 0
        TxtSecuencia2.Text = 0
        TxtSecuencia3.Text = 0
        TxtSecuencia4.Text = 0
        TxtSecuencia5.Text = 0
        TxtSecuencia6.Text = 0
        TxtSecuencia7.Text = 0

    End Sub
    ''' <summary>
    ''' Loads the counters from the first row of correlos; if the connection cannot be opened it
    ''' returns without a message and the boxes keep their current contents.
    ''' </summary>
    Private Sub TraerCorrelativos()
        TitularCorrelativos()

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        ' A fresh DataTable on each call keeps rows from earlier loads out of the shared table.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "Select * FROM correlos;"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            ' Clearing happens only after Fill succeeded, so a failed query leaves the previous
            ' values visible.
            LimpiarCorrelativos()
            If MyData.Rows.Count > 0 Then


                ' A null column becomes an empty box, since DBNull.ToString gives an empty string.
                txtfacn.Text = MyData.Rows(0).Item("corre1").ToString
                txtnotafn.Text = MyData.Rows(0).Item("corre2").ToString

                txtdebfn.Text = MyData.Rows(0).Item("corre3").ToString
                ' The box order is not the column order: TxtNotadeentrega uses corre18 and
                ' txtguiadespacho uses corre4. AjustarCorrelativos writes the same pairs, so any
                ' remapping must change both methods together.
                TxtNotadeentrega.Text = MyData.Rows(0).Item("corre18").ToString

                txtformafn.Text = MyData.Rows(0).Item("corre5").ToString

                TxtNumcompras.Text = MyData.Rows(0).Item("corre6").ToString

                txtrecibefn.Text = MyData.Rows(0).Item("corre7").ToString

                txtpresfn.Text = MyData.Rows(0).Item("corre8").ToString

                txtpedidos.Text = MyData.Rows(0).Item("corre9").ToString
                txtventafn.Text = MyData.Rows(0).Item("corre10").ToString

                txttiquetepos.Text = MyData.Rows(0).Item("corre11").ToString
                txttrasfn.Text = MyData.Rows(0).Item("corre12").ToString

                txtajustafn.Text = MyData.Rows(0).Item("corre13").ToString

                txtordencfn.Text = MyData.Rows(0).Item("corre14").ToString

                txthojaserfn.Text = MyData.Rows(0).Item("corre15").ToString

                txtlistadespfn.Text = MyData.Rows(0).Item("corre16").ToString

                txtinternofn.Text = MyData.Rows(0).Item("corre17").ToString

                txtguiadespacho.Text = MyData.Rows(0).Item("corre4").ToString

                txtcongnaciones.Text = MyData.Rows(0).Item("corre19").ToString

                txtrecepcionmercancia.Text = MyData.Rows(0).Item("corre20").ToString
                TxtSecuencia1.Text = MyData.Rows(0).Item("corre21").ToString
                TxtSecuencia2.Text = MyData.Rows(0).Item("corre22").ToString
                TxtSecuencia3.Text = MyData.Rows(0).Item("corre23").ToString
                TxtSecuencia4.Text = MyData.Rows(0).Item("corre24").ToString
                TxtSecuencia5.Text = MyData.Rows(0).Item("corre25").ToString
                TxtSecuencia6.Text = MyData.Rows(0).Item("corre26").ToString
                TxtSecuencia7.Text = MyData.Rows(0).Item("corre27").ToString


            End If

            ' The connection is closed on both the success and the error path.
            CN_Close(CoN)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Correlativos")
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every counter box back into correlos in a single UPDATE with no WHERE clause, so
    ''' every row of the table receives the same values. Val turns each text into a number, e.g. "
    ''' 42" becomes 42.
    ''' </summary>
    Private Sub AjustarCorrelativos()
        Dim BiE = CrearVarios("UPDATE correlos SET " & _
                              "corre1=" & Val(txtfacn.Text) & "," & _
                              "corre2=" & Val(txtnotafn.Text) & "," & _
                         "corre3=" & Val(txtdebfn.Text) & "," & _
                        "corre4=" & Val(txtguiadespacho.Text) & "," & _
                         "corre5=" & Val(txtformafn.Text) & "," & _
                         "corre6=" & Val(TxtNumcompras.Text) & "," & _
                         "corre7=" & Val(txtrecibefn.Text) & "," & _
                         "corre8=" & Val(txtpresfn.Text) & "," & _
                         "corre9=" & Val(txtpedidos.Text) & "," & _
                        "corre10=" & Val(txtventafn.Text) & "," & _
                        "corre11=" & Val(txttiquetepos.Text) & "," & _
                         "corre12=" & Val(txttrasfn.Text) & "," & _
                         "corre13=" & Val(txtajustafn.Text) & "," & _
                         "corre14=" & Val(txtordencfn.Text) & "," & _
                        "corre15=" & Val(txthojaserfn.Text) & "," & _
                         "corre16=" & Val(txtlistadespfn.Text) & "," & _
                         "corre17=" & Val(txtinternofn.Text) & "," & _
                         "corre18=" & Val(TxtNotadeentrega.Text) & "," & _
                         "corre19=" & Val(txtcongnaciones.Text) & "," & _
                         "corre20=" & Val(txtrecepcionmercancia.Text) & "," & _
                         "corre21=" & Val(TxtSecuencia1.Text) & "," & _
                         "corre22=" & Val(TxtSecuencia2.Text) & "," & _
                         "corre23=" & Val(TxtSecuencia3.Text) & "," & _
                         "corre24=" & Val(TxtSecuencia4.Text) & "," & _
                         "corre25=" & Val(TxtSecuencia5.Text) & "," & _
                         "corre26=" & Val(TxtSecuencia6.Text) & "," & _
                         "corre27=" & Val(TxtSecuencia7.Text), 0)

        ' The log entry and the restart notice appear only when CrearVarios reports success.
        If BiE = True Then
            MsgBox("¡Los cambios se han realizado satisfactoriamente!" & vbNewLine & "Debe cerrar y Abrir nuevamente el programa, para aplicar la configuración", MsgBoxStyle.Information, "Configuración Realizada")

            ' Appends a tab-separated line (cash date, time, user, shift operator, station, the
            ' new invoice, credit-note, debit-note and order counters, Windows user) to a log
            ' under Cuentas. The file name takes the date text from its fourth character with "/"
            ' removed, so for a day/month/year text all changes in one month share a file.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "Log" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab &
                                UsuarioEnMemoriaTemporal & vbTab &
                              OperadorDiariodeTurno & vbTab &
                              YoSoy & vbTab & "Modificar Correlativos(Establecer FCT=" & txtfacn.Text & ",NCD=" & txtnotafn.Text & ",NDB=" & txtdebfn.Text & ",Pedidos=" & txtpedidos.Text & ")" + vbTab & UsuarioWin + vbTab & "")
        End If
        ' Reloads whether or not the update succeeded, so the boxes show what the database
        ' actually holds.
        TraerCorrelativos()
    End Sub
    ''' <summary>
    ''' Enables or disables every counter box plus the save and cancel links together; focus moves
    ''' to the invoice box only when unlocking.
    ''' </summary>
    Public Sub DBloquercorre(truep As Boolean)
        txtfacn.Enabled = truep
        txtnotafn.Enabled = truep
        txtdebfn.Enabled = truep
        TxtNotadeentrega.Enabled = truep
        txtformafn.Enabled = truep
        txtnotafn.Enabled = truep
        txtrecibefn.Enabled = truep
        txtpresfn.Enabled = truep
        txtpedidos.Enabled = truep
        txtventafn.Enabled = truep
        txttiquetepos.Enabled = truep
        TxtNumcompras.Enabled = truep
        txtinternofn.Enabled = truep
        txttrasfn.Enabled = truep
        txtajustafn.Enabled = truep
        txtordencfn.Enabled = truep
        txthojaserfn.Enabled = truep
        txtlistadespfn.Enabled = truep
        txtguiadespacho.Enabled = truep
        txtcongnaciones.Enabled = truep
        txtrecepcionmercancia.Enabled = truep
        TxtSecuencia1.Enabled = truep
        TxtSecuencia2.Enabled = truep
        TxtSecuencia3.Enabled = truep
        TxtSecuencia4.Enabled = truep
        TxtSecuencia5.Enabled = truep
        TxtSecuencia6.Enabled = truep
        TxtSecuencia7.Enabled = truep
        butsavec.Enabled = truep
        btncancel.Enabled = truep
        If truep = True Then txtfacn.Focus()
    End Sub

    ''' <summary>
    ''' Each counter box is checked in turn and the first non-numeric one stops the save with the
    ''' same message.
    ''' </summary>
    Private Sub butsavec_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles butsavec.LinkClicked

        If IsNumeric(txtfacn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If IsNumeric(txtnotafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If IsNumeric(txtdebfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(TxtNotadeentrega.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If IsNumeric(txtformafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If


        If IsNumeric(TxtNumcompras.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If IsNumeric(txtrecibefn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtpresfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtpedidos.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtventafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txttiquetepos.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txttrasfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtajustafn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtordencfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If IsNumeric(txthojaserfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If


        If IsNumeric(txtlistadespfn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtinternofn.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        If IsNumeric(txtguiadespacho.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtcongnaciones.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If
        If IsNumeric(txtrecepcionmercancia.Text) = False Then
            MsgBox("Existe un valor numerico incorrecto" & vbNewLine & "¡Solo numeros enteros!", MsgBoxStyle.Exclamation, "Numero invalido")
            Exit Sub
        End If

        ' After validation the user sees a critical warning, then must answer Yes to continue; No
        ' leaves everything unchanged.
        MsgBox("¡Este cambio puede afectar irreversiblemente la estabilidad del programa!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Ajustar correlativos")
        Dim tReSp As Short = MsgBox("¿Desea ejecutar esta operación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Cambiar correlativos")
        If tReSp = MsgBoxResult.No Then Exit Sub


        ' VerificarEstabilidadCorre returns the highest number already used by active documents of
        ' a kind. A counter may not be set below it: if it returns 120, a typed 100 is refused
        ' while 150 passes. A result of 0 skips the check.
        Dim STrnum As String = Val(VerificarEstabilidadCorre("pedido"))

        If STrnum > 0 And Val(STrnum) > Val(txtpedidos.Text) Then
            MsgBox("Existe un número de Pedido superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & STrnum)
            Exit Sub
        End If
        ' Same check for adjustments against txtajustafn.
        STrnum = Val(VerificarEstabilidadCorre("ajuste"))

        If STrnum > 0 And Val(STrnum) > Val(txtajustafn.Text) Then
            MsgBox("Existe un número de Ajuste superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & STrnum)
            Exit Sub
        End If
        ' Same check for transfers against txttrasfn.
        STrnum = Val(VerificarEstabilidadCorre("trasl"))

        If STrnum > 0 And Val(STrnum) > Val(txttrasfn.Text) Then
            MsgBox("Existe un número de Traslado superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & STrnum)
            Exit Sub
        End If

        'compras
        Dim STrnum2 As Integer = 0
        ' Purchases and expenses share one control counter, so the larger of the two highest
        ' numbers is used: with purchases at 40 and expenses at 55, NmValo is 55 and TxtNumcompras
        ' must be at least 55.
        STrnum = Val(VerificarEstabilidadCorre("compras"))
        STrnum2 = Val(VerificarEstabilidadCorre("gastos"))
        Dim NmValo As Integer = 0

        If STrnum2 > Val(STrnum) Then
            NmValo = STrnum2
        Else
            NmValo = Val(STrnum)
        End If


        If NmValo > 0 And NmValo > Val(TxtNumcompras.Text) Then
            MsgBox("Existe un número de Control de Compras superior registrado en uno o mas documentos activos", MsgBoxStyle.Exclamation, "Numero encontrado " & NmValo)
            Exit Sub
        End If

        ' Only after every check passes are the values written; the boxes are then locked again
        ' until editing is re-enabled.
        AjustarCorrelativos()
        DBloquercorre(False)

    End Sub

End Class
