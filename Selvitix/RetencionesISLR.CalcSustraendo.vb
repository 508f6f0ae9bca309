' Handles ISLR withholding vouchers on this form: TlIniciar checks the subject's data and builds
' the item list, SumarCampos and CalcSustraendo work out the withheld amount, and TlAplicaRetenc
' saves it under a voucher number for the period. State is passed through form labels.
' JulianCahngeItems sets lbljur, lblResidentee and lblTipoReten from the combos, and
' CalcSustraendo and TlIniciar read them. Nnuevo decides whether applying creates a new record (0)
' or saves over an existing one. When UsingDigInvoice is set, a successful save also registers the
' voucher through FctDigital and writes the returned control number back to table peislr.
Imports INTEGRADO
Imports TfhkaNET
Imports TfhkaNET.Enumeraciones
Imports merchant
Imports System.IO.Ports
Imports System.Web
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports PrtFiscal_DevPrSeInst

Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles TlIniciar.Click
        ' The Tags keep the concept and percent as typed, so they can be put back at the end of
        ' this handler when Nnuevo is 1.
        cmConceptpReten.Tag = cmConceptpReten.Text
        TxtPorcent.Tag = TxtPorcent.Text
        ' A non-numeric percent reloads the concept's data through ProtocolList, then the percent
        ' is forced to 0 anyway.
        If IsNumeric(TxtPorcent.Text) = False Then
            ProtocolList(cmConceptpReten.Text)
            TxtPorcent.Text = 0
        End If
        If txtrif.Text = "" Then
            MsgBox("¡Debe Escribir el Rif del sujeto a retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
            Exit Sub
        End If
        ' Hyphens are removed from both sides first, so "J-1234" and "J1234" count as the same
        ' RIF.
        If Replace(RifEmpresa.ToString(), "-", "") = Replace(txtrif.Text, "-", "") Then
            MsgBox("¡No puede Retenerse a si mismo, debe retenerle solo a proveedores!", MsgBoxStyle.Exclamation, "Intentando Retener a " + RifEmpresa.ToString())
            txtrif.Focus()
            Exit Sub
        End If
        If TxtNombre.Text = "" Then
            MsgBox("¡Debe Escribir el Nombre del sujeto a retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
            Exit Sub
        End If
        If lblDirCliente.Text = "" Then
            MsgBox("¡Falta la dirección de del sujero a Retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
            Exit Sub
        End If
        If cmbTipoRetenciones.Text = "" Then
            MsgBox("¡Debe escoger el tipo de Retención!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            Exit Sub
        End If
        If CmbResidente.Text = "" Then
            MsgBox("¡Debe escoger el tipo de Receptor!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            Exit Sub
        End If
        If CmbTipoPersona.Text = "" Then
            MsgBox("¡Debe escoger el tipo de Contribuyente!", MsgBoxStyle.Exclamation, "Datos Incompletos")
            Exit Sub
        End If
        ' A RIF shorter than 10 characters always becomes a Natural person, and the flags are
        ' recomputed to match.
        Dim Longitrif As Byte = Len(txtrif.Text)
        If Longitrif < 10 Then
            CmbTipoPersona.Text = "Natural"
            JulianCahngeItems()
        End If
        ' lblTipoReten 0 builds the list with Addlist1 from the residency and legal-person flags;
        ' 1 (dividends) uses Addlist2.
        If Val(lblTipoReten.Text) = 0 Then
            Addlist1(CShort(Val(lblResidentee.Text)), CShort(Val(lbljur.Text)))
        Else
            Addlist2()
        End If
        TxtNombre.Text = TxtNombre.Text.ToUpper
        Pn1.Enabled = False
        Pt1.Enabled = True
        TlRevisar.Enabled = True
        txtDateEmiteDocAll.Enabled = True
        ' Totals are recalculated before the concept and percent are restored, so when Nnuevo is 1
        ' ProtocolList runs again on the restored concept.
        SumarCampos()
        If Nnuevo = 1 Then
            cmConceptpReten.Text = cmConceptpReten.Tag
            TxtPorcent.Text = TxtPorcent.Tag
            If cmConceptpReten.Text <> "" Then
                ProtocolList(cmConceptpReten.Text)
            End If
        End If
        TabControl2.SelectTab(0)
        txtDateEmiteDoc.Focus()
        SumaVinc()

    End Sub
    ''' <summary>
    ''' Only the toolbar and panels are locked here. Field contents and Nnuevo stay as they are.
    ''' </summary>
    Private Sub TlCancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        TlAplicaRetenc.Enabled = False
        TlCancel.Enabled = False
        TlNuevo.Enabled = True
        TlEditarComprobante.Enabled = False
        TlAnular.Enabled = False
        Pt1.Enabled = False
        Pn1.Enabled = False
        TlRevisar.Enabled = False
        txtDateEmiteDocAll.Enabled = False
    End Sub
    Private Sub TlAplicaRetenc_Click(sender As Object, e As EventArgs) Handles TlAplicaRetenc.Click
        ' A voucher number together with Nnuevo 0 means this entry was already applied. With
        ' Nnuevo nonzero the check is skipped.
        If lblComprobanteNro.Text <> "" And Nnuevo = 0 Then
            MsgBox("¡Ya fue ejecutada esta Retención Numero (" + lblComprobanteNro.Text + ")!", MsgBoxStyle.Exclamation, "Sin Totales")
            Exit Sub
        End If
        If lblcheck.Text = "" Then
            MsgBox("¡Debe Inlcuir el Documento antes de Ejecutar la Retención!", MsgBoxStyle.Exclamation, "Sin Revisar")
            Exit Sub
        End If
        ' These numeric checks exit without a message.
        If IsNumeric(lblTotalDocumentosAll.Text) = False Then
            Exit Sub
        End If
        If IsNumeric(txtb1.Text) = False Then
            Exit Sub
        End If
        If IsNumeric(TxtTotalDocumento.Text) = False Then
            TxtTotalDocumento.Text = txtb1.Text
        End If
        ' The text is compared to 0 through VB's implicit numeric conversion.
        If txtb1.Text <= 0 Then
            MsgBox("¡El monto de la Base imponible debe ser mayor que Cero!", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Exit Sub
        End If
        Dim nButton As String = MsgBox("¿Desea ejecutar este comprobante de retención de I.S.L.R.?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Comprobante I.S.L.R.")
        If nButton = vbNo Then
            Exit Sub
        End If
        ' The period label is year-month with a two-digit month, so month 3 gives "...-03".
        Dim FechaInicial = CDate(lbldesde.Text)
        lblperio1.Text = FechaInicial.Year & "-" & Format(FechaInicial.Month, "00")
        If Nnuevo = 0 Then
            ' The period key is lbldesde and lblhasta joined with slashes removed. A document
            ' counts as a duplicate when RIF, document number and base all match.
            If FindrelacionesISLR(Replace(lbldesde.Text & lblhasta.Text, "/", ""), txtrif.Text, txtnum.Text, txtb1.Text, 0) Then
                MsgBox("¡Este documento ya se encuentra en la relación del Periodo actual!", MsgBoxStyle.Critical, "Retención Duplicada")
                Exit Sub
            End If

        End If
        Dim pSave = False
        If Nnuevo = 0 Then
            ' If the RIF already has a voucher in this period, the user can link to that number or
            ' take a new one from AumentarNumbers("w"c).
            Dim Resultadonum As String = FindRifenPeriodoaVincularISLR(Replace(lbldesde.Text & lblhasta.Text, "/", ""), txtrif.Text)
            Dim Numeret As Integer
            If Resultadonum = "" Then
                Numeret = AumentarNumbers("w"c)
                lblComprobanteNro.Text = Numeret
            Else
                Dim Rvinc = MsgBox("¡Se encontró una o mas retenciones del Contribuyente actual" + vbNewLine + " ¿Le gustaría vincular esta Nueva retención a la Existente?", vbYesNo + vbQuestion, "Retenciones previas de Contribuyente")
                If Rvinc = vbYes Then
                    lblComprobanteNro.Text = Resultadonum
                Else
                    Numeret = AumentarNumbers("w"c)
                    lblComprobanteNro.Text = Numeret
                End If
            End If
            ' The third argument is False for a new record and True when Nnuevo is nonzero.
            If SaveRelacionISLR(Replace(lbldesde.Text & lblhasta.Text, "/", ""), lblperio1.Text, False) Then
                pSave = True
            End If
        Else
            If SaveRelacionISLR(Replace(lbldesde.Text & lblhasta.Text, "/", ""), lblperio1.Text, True) Then
                pSave = True
            End If

        End If
        ' After a successful save, the links for the voucher are reloaded and the form is locked.
        ' Nnuevo returns to 0, then the period's relation is refreshed and backed up.
        If pSave Then
            OpenRelacionesXVinc(Replace(lbldesde.Text & lblhasta.Text, "/", ""), txtrif.Text, lblComprobanteNro.Text)
            If UsingDigInvoice = True Then
                RegistrarRetInvoice()
            End If
            MsgBox("¡Retención de ISLR ejecutada satisfactoriamente!", MsgBoxStyle.Information, "Retención ISLR")
            Pn1.Enabled = False
            Pt1.Enabled = False
            txtDateEmiteDocAll.Enabled = False
            TlRevisar.Enabled = False
            TlAplicaRetenc.Enabled = False
            TxtNombre.ReadOnly = True
            TlCancel.Enabled = False
            TlNuevo.Enabled = True
            Nnuevo = 0
            OpenRelacionesISLR(Replace(lbldesde.Text + lblhasta.Text, "/", ""))
            BackupRelacionISLRYear(Replace(lbldesde.Text + lblhasta.Text, "/", ""))

        Else
            MsgBox("¡No se pudo aplicar la Retención de ISLR!", MsgBoxStyle.Exclamation, "Falla al aplicar Retención ISLR")

        End If
    End Sub

    ''' <summary>
    ''' Factor applied together with Unidadtributaria and the withholding fraction to get the
    ''' subtracted amount.
    ''' </summary>
    Private Const SusBase = 83.3334

    ''' <summary>
    ''' Writes the subtracted amount to LBLSUSTRAENDO. Only a non-legal, resident subject (lbljur 0,
    ''' lblResidentee 1) with a positive base gets a nonzero value; every other case writes 0.
    ''' Example: Unidadtributaria 10 and percent 3 give 10 × 0.03 × 83.3334 = 25.00002, then rounded
    ''' by My_Formati to DecTot decimals.
    ''' </summary>
    Public Sub CalcSustraendo()

        If IsNumeric(txtb1.Text) = False Then
            LBLSUSTRAENDO.Text = 0
            Exit Sub
        End If
        If txtb1.Text <= 0 Then
            LBLSUSTRAENDO.Text = 0
            Exit Sub
        End If

        If Val(lbljur.Text) = 0 And Val(lblResidentee.Text) = 1 Then
            Dim Montosustraendo As Double = My_Formati(Unidadtributaria * SusBase, DecTot, 0)
            Dim PorcentReten As Double = 0
            If IsNumeric(TxtPorcent.Text) Then PorcentReten = TxtPorcent.Text

            ' The percentage becomes a fraction by building a "0." string, so 5.5 formats as
            ' "05.50" (or "05,50", dot or comma dropped) and Val reads "0.0550" as 0.055. Val always uses
            ' "." as its decimal mark, so this holds under any culture, but only for percentages
            ' with two integer digits.
            LBLSUSTRAENDO.Text = My_Formati(Unidadtributaria * Val("0." + Replace(Replace(Format(PorcentReten, "00.00"), ",", ""), ".", "")) * SusBase, DecTot, 0)
        Else
            LBLSUSTRAENDO.Text = 0
        End If

        ' Guards against My_Formati returning text that is not a number.
        If IsNumeric(LBLSUSTRAENDO.Text) = False Then LBLSUSTRAENDO.Text = 0

    End Sub

    ''' <summary>
    ''' Computes the base in units (lbltotaluni) and the net amount withheld (lblaret1).
    ''' CalcSustraendo has to run first, because the subtraction below reads LBLSUSTRAENDO.
    ''' </summary>
    Friend Sub SumarCampos()
        Dim montoDoc As Double = 0
        Dim MontoPorcent As Double = 0
        If IsNumeric(txtb1.Text) Then montoDoc = txtb1.Text
        If IsNumeric(TxtPorcent.Text) Then MontoPorcent = TxtPorcent.Text


        lbltotaluni.Text = My_Formati(montoDoc / Unidadtributaria, DecTot, 0)
        CalcSustraendo()
        ' Example: base 1000 at 3% gives 0.03 × 1000 = 30. With a subtracted amount of 25, the net
        ' is 5. If the subtracted amount exceeds the withheld amount, the net becomes 0.
        Dim MontoRetenido As Double = montoDoc * Val("0." + Replace(Replace(Format(MontoPorcent, "00.00"), ",", ""), ".", ""))
        Dim TotretenAux As Double = MontoRetenido - LBLSUSTRAENDO.Text

        If TotretenAux < 0 Then
            TotretenAux = 0
        End If

        lblaret1.Text = My_Formati(TotretenAux, DecTot, 1)
        ValidarSustraendoInfo()
    End Sub
    ''' <summary>
    ''' Sends the voucher, subject data, amounts, emission month name and year, and the exchange
    ''' value from Monex1 to FctDigital. On success it copies NControlft into lblControlDig and
    ''' stores it.
    ''' </summary>
    Public Function RegistrarRetInvoice() As Boolean
        Dim FctInvoice As New FctDigital
        Dim MesPerio As String = Dev_Mes(txtDateEmiteDocAll.Value.Month)
        Dim YearPerio As String = txtDateEmiteDocAll.Value.Year
        If FctInvoice.RealizarRetencioncDig(ImpFact.ToString(), 1, lblv1p.Text, lblv3p.Text, lblv4p.Text, lblv2p.Text, lblv5p.Text, lblv6p.Text, txtrif.Text, TxtNombre.Text, lblDirCliente.Text, lbltelef.Text, lblmail.Text, lblComprobanteNro.Text, txtDateEmiteDocAll.Text, txtDateEmiteDocAll.Text, MesPerio, YearPerio, DevMonedaValorcambioDeCobroDBL(Monex1.ToString()), DbDocsVinc) Then
            lblControlDig.Text = NControlft
            ImplementarControlDig()
        End If

    End Function
    Public Sub ImplementarControlDig()

        ' An empty control number means nothing is written.
        If lblControlDig.Text = "" Then Exit Sub

        ' The row is matched by period, upper-cased RIF, document number, lblRefDoc, control
        ' number and the total rounded to two decimals. Every text value is escaped, and the
        ' update result is not acted on.
        If CrearVarios("UPDATE peislr SET pctrldig='" + MySqlHelper.EscapeString(lblControlDig.Text) + "' where peperiodo='" + MySqlHelper.EscapeString(lblperio1.Text) + "' and perif='" + MySqlHelper.EscapeString(txtrif.Text.ToUpper) + "' and pendoc='" + MySqlHelper.EscapeString(txtnum.Text) _
                   + "' and peempty=" & Val(lblRefDoc.Text) & " and penctrl='" + MySqlHelper.EscapeString(txtctrl.Text) + "' and round(petotret,2)=" + PrepararMontosDBLparaDB(CDbl(lblaret1.Text)), 0) = True Then
        End If

    End Sub

    Private Sub txtb1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtb1.KeyPress

        ' A dot or comma is converted by Cambiadecimales. The filter then passes only digits,
        ' Backspace, Enter and separators, and blanks any other key.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select

        ' Enter replaces a non-numeric base with 0 and recalculates only for a positive base.
        ' Focus then moves to the percent, or to the emission date if the percent is read-only.
        If e.KeyChar = Chr(13) Then
            If IsNumeric(txtb1.Text) = False Then txtb1.Text = 0
            If txtb1.Text > 0 Then SumarCampos()
            If TxtPorcent.ReadOnly = False Then
                TxtPorcent.Focus()
            Else
                txtDateEmiteDocAll.Focus()
            End If
        End If
    End Sub
    Private Sub txtb1_TextChanged(sender As Object, e As EventArgs) Handles txtb1.TextChanged
        ' Recalculates only while the user is typing here, so setting the text from code does not
        ' trigger SumarCampos.
        If txtb1.Focused = False Then Exit Sub
        SumarCampos()
    End Sub

    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Accepts digits and the RIF prefix letters V, E, P, J and G in either case.
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), "V"c, "E"c, "P"c, "J"c, "G"c, "v"c, "e"c, "p"c, "j"c, "g"c
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            TlIniciar.Focus()
            Lbut()
        End If
    End Sub
    Private Sub txtrif_LostFocus(sender As Object, e As EventArgs) Handles txtrif.LostFocus
        txtrif.Text = txtrif.Text.ToUpper
    End Sub
    ''' <summary>
    ''' Upper-cases the RIF and strips hyphens and dots before the lookup. If BuscarProv finds no
    ''' match, the name is made editable and focused for manual entry; otherwise it stays read-only.
    ''' </summary>
    Friend Sub Lbut()
        txtrif.Text = txtrif.Text.ToUpper
        txtrif.Text = Replace(txtrif.Text.ToUpper, "-", "")
        txtrif.Text = Replace(txtrif.Text.ToUpper, ".", "")
        If txtrif.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Rif o Cédula!", MsgBoxStyle.Exclamation, "Ejemplo JXXXXXXXXX")
            Exit Sub
        End If
        If TxtNombre.ReadOnly = False Then
            TxtNombre.ReadOnly = True

        End If

        If BuscarProv(txtrif.Text) = False Then
            TxtNombre.ReadOnly = False
            TxtNombre.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Resets all three flags to 0, then sets them to 1 only on exact combo texts. Any other
    ''' wording, such as a different spelling, leaves the flag at 0.
    ''' </summary>
    Public Sub JulianCahngeItems()
        lbljur.Text = 0
        lblTipoReten.Text = 0
        lblResidentee.Text = 0
        If cmbTipoRetenciones.Text = "Dividendos Y Acciones" Then lblTipoReten.Text = 1
        If CmbResidente.Text = "Residente" Then
            lblResidentee.Text = 1
        Else

        End If
        If CmbTipoPersona.Text = "Juridica" Then
            lbljur.Text = 1
        End If
        ValidarSustraendoInfo()
    End Sub
    Private Sub cmbtipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmConceptpReten.KeyPress
        ' Typing in the concept combo is blocked. Enter alone passes through and moves focus to
        ' the base.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtb1.Focus()
        End If
    End Sub
    Private Sub cmbtipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmConceptpReten.SelectedIndexChanged
        ' Only changes the user makes reload the concept's data, so code that sets the selection
        ' does not call ProtocolList.
        If cmConceptpReten.Focused = False Then Exit Sub
        ProtocolList(cmConceptpReten.Text)
    End Sub
End Class
