' Records municipal tax withholding vouchers. The save handler validates the form, then
' MakeRetencionOrEDit inserts a new row into retmcpal or updates an existing one, and adjusts the
' supplier's debt through AbonarDeudaSupplierSinNroLyo. Nnuevo and lblNroComprobante together set
' the mode: TlEditarComprobante_Click sets Nnuevo to 1 and saves the previous withheld amount in
' lblTotaRetiene.Tag, and a successful save sets Nnuevo back to 0 and reloads the period list.
' Printing, PDF export and e-mail each build the same pipe-separated string of fourteen form
' fields, and none of them runs while Nnuevo is 1. Keypress handlers filter numeric input and move
' focus from field to field on Enter, and a menu option moves the tax period back one month after
' a permission check.
Imports System.Net.Mail
Imports MySql.Data.MySqlClient

Partial Public Class RetMcpalEmite
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the voucher shown on the form, either as a new voucher or as an edit of the loaded
    ''' one, and then returns the form to view mode.
    ''' </summary>
    Private Sub TlAplicaRetenc_Click(sender As System.Object, e As System.EventArgs) Handles TlAplicaRetenc.Click

        ' With Nnuevo at 0 the voucher number is forced to "0", which MakeRetencionOrEDit reads as
        ' a new voucher. With Nnuevo set and a number of "0", edit mode was reached without a
        ' loaded voucher, so the save is refused.
        If Nnuevo = 0 Then
            lblNroComprobante.Text = "0"
        ElseIf lblNroComprobante.Text = "0" Then
            MsgBox("¡Procedimiento incorrecto para modificar retención!",
                   MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Edición de Comprobante de Retención")
            Exit Sub
        End If

        '###########################################################################################
        '################## Verificando que el Componente posea todos los Datos ####################
        '###########################################################################################

        If CDate(txtDateEmite.Text) > CDate(lblhasta.Text) Then
            ' The checks run in a fixed order and only the first one that fails is reported. Every
            ' date is compared with lblhasta, the end of the period, and CDate raises an
            ' InvalidCastException if a box holds text that is not a date. Unlike the next two
            ' branches, this one does not move the focus.
            MsgBox("¡La fecha del Documento a retener (" & txtDateEmite.Text & ") es superior a la fecha limite del Periodo (" & lblhasta.Text & ")!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Retención fuera de Fecha")
        ElseIf CDate(txtDateEmiteComprobante.Text) > CDate(lblhasta.Text) Then
            MsgBox("¡La fecha de emisión del Documento es mayor al Periodo actual!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            txtDateEmiteComprobante.Focus()
        ElseIf CDate(txtDateEntrega.Text) > CDate(lblhasta.Text) Then
            MsgBox("¡La fecha de entrega del Documento es mayor al Periodo actual!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            txtDateEntrega.Focus()
        ElseIf TxtNombre.Text = "" Then
            MsgBox("¡Debe seleccionar un Sujeto a Retener!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf txtnum.Text = "" Then
            MsgBox("¡Debe Definir el número del Documento!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf Not IsNumeric(txtTotalDoc.Text) Then
            ' IsNumeric is checked for both amounts before the CDbl comparisons below, so those
            ' conversions receive numeric text.
            MsgBox("¡Debe Definir el monto total del Documento!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf Not IsNumeric(txtb1.Text) Then
            MsgBox("¡Debe Determinar el Monto Base para retención!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf CDbl(txtTotalDoc.Text) <= 0 Then
            MsgBox("¡Debe Determinar el Monto Total del Documento superior a Cero!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf CDbl(txtb1.Text) <= 0 Then
            MsgBox("¡Debe Determinar el Monto Base para Retención superior a Cero!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf CDbl(lblTotaRetiene.Text) <= 0 Then
            ' lblTotaRetiene is the amount later passed as TotalRetienex and credited to the
            ' supplier's debt, so it must be above zero.
            MsgBox("¡No hay un monto valido de retención!",
            MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        ElseIf TxtConcepto.Text = "" Then
            MsgBox("¡Debe Definir un Concepto para la retención!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos imcompletos")
        Else

            '# Confirmar la Transacion o proceso # 

            Dim tMsg = MsgBox("¿Desea ejecutar esta Retención de Impuestos Municipales?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Comprobante de Retención")
            ' Answering No leaves the form and the database unchanged.
            If tMsg = MsgBoxResult.No Then Exit Sub

            ' ### Efectuar la emison de comprobante
            If Not MakeRetencionOrEDit(CInt(lblNroComprobante.Text),
                                       txtrif.Text,
                                       TxtNombre.Text,
                                       txtDirecction.Text,
                                       txtDateEmiteComprobante.Text,
                                       txtDateEmite.Text,
                                       txtnum.Text,
                                       txtctrl.Text,
                                       CDbl(txtTotalDoc.Text),
                                       CDbl(txtb1.Text),
                                       CDbl(txtPorcent.Text),
                                       TxtConcepto.Text,
                                       CDbl(lblTotaRetiene.Text),
                                       txtDateEntrega.Text) Then
                ' On failure the controls stay as they are, so the user can correct the data and
                ' try again.
                MsgBox("¡No se pudo aplicar la Retención Municipal!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Falla al aplicar Retención")
                Exit Sub
            Else
                ' After a successful save the form goes back to view mode: the grid, concept,
                ' apply and cancel controls are locked, and only a new voucher can be started.
                MsgBox("¡Retención Municipal ejecutada satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Retención Municipal")
                tbGrid.Enabled = False
                TxtConcepto.ReadOnly = True
                TlAplicaRetenc.Enabled = False
                TxtNombre.ReadOnly = True
                TlCancel.Enabled = False
                TlNuevo.Enabled = True
                ' Resetting Nnuevo to 0 lets the print, PDF and e-mail handlers run again for the
                ' saved voucher.
                Nnuevo = 0
                ' The period key is both label texts joined with every "/" removed, which is the
                ' same value written to the pendice column.
                Dim Tperiodos As String = Replace(lbldesde.Text & lblhasta.Text, "/", "")
                OpenRelacionesMCples(Tperiodos)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Aplica la Retencion y/o Edita
    ''' </summary>
    ''' <returns></returns>
    Private Function MakeRetencionOrEDit(ByVal NroComprobante As Integer,
                                 ByVal rifx As String,
                                 ByVal Nombrex As String,
                                 ByVal Direcctionx As String,
                                 ByVal DateEmiteComprobante As String,
                                 ByVal dateDocumentox As String,
                                 ByVal numx As String,
                                 ByVal ctrlx As String,
                                 ByVal TotalDocx As Double,
                                 ByVal b1x As Double,
                                 ByVal Porcentx As Double,
                                 ByVal Conceptox As String,
                                 ByVal TotalRetienex As Double,
                                 ByVal DateEntregx As String) As Boolean

        ' Resultado stays False unless CrearVarios reports success, and it becomes the function's
        ' return value.
        Dim Resultado As Boolean = False
        Dim Ejecutar As Integer = 0
        ' The UPDATE is built first, keyed on perecibo, and is used as is for edits. Text is
        ' escaped with MySqlHelper.EscapeString, and Left cuts the name and address to 100
        ' characters and the concept to 30. Amounts go through PrepararMontosDBLparaDB, and Val
        ' turns a non-numeric label into 0. The percentage goes to petotret and the withheld
        ' amount to pensujeto, in the same order as the INSERT below, and pctrldig is cleared.
        Dim tSQLx As String =
            "UPDATE retmcpal SET " &  ' Cabecera
                "pendice='" & Replace(lbldesde.Text & lblhasta.Text, "/", "") & "'," &  ' Indice tributario 
                "pefecha='" & FechaFormatedYMD(dateDocumentox) & "'," & 'fecha de emision original 
                "perif='" & MySqlHelper.EscapeString(rifx) & "'," &  ' numero de rif 
                "pename='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Nombrex, 100)) & "'," & 'razon social 
                "pedir='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Direcctionx, 100)) & "'," &  ' direccion fiscal 
                "pendoc='" & MySqlHelper.EscapeString(numx) & "'," &  ' numero de documento 
                "penctrl='" & MySqlHelper.EscapeString(ctrlx) & "'," & 'numero de control 
                "peconcepto='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Conceptox, 30)) & "'," & ' concepto 
                "petotope=" & PrepararMontosDBLparaDB(TotalDocx) & "," & ' total del documento 
                "peprreten=" & PrepararMontosDBLparaDB(b1x) & "," &  ' monto base para el calculo de la retencion 
                "petotret=" & PrepararMontosDBLparaDB(Porcentx) & "," & 'porcentaje retenido 
                "pensujeto=" & PrepararMontosDBLparaDB(TotalRetienex) & "," &  ' cantidad de impuesto retenido 
                "pesite=" & Val(lblRefDoc.Text) & "," &  ' codigo del proveedor  
                "pefechret='" & FechaFormatedYMD(DateEmiteComprobante) & "'," & ' fecha del comprobante de retencion 
                "pdateentrega='" & FechaFormatedYMD(DateEntregx) & "'," & 'fecha de entrega del comprobante
                "pvinculomcpalid=" & Val(lblVinculoMain.Text) & "," &
                "pctrldig='' " &
            "where perecibo='" & NroComprobante & "'"

        ' A number of 0 is the new-voucher signal set by TlAplicaRetenc_Click.
        If NroComprobante = 0 Then

            ' AumentarNumbers supplies the new voucher number. It is shown in lblNroComprobante
            ' before the insert runs, so the print and e-mail handlers use it afterwards.
            NroComprobante = AumentarNumbers("x"c)
            lblNroComprobante.Text = NroComprobante
            ' The INSERT lists the same columns, values and formatting as the UPDATE, with
            ' perecibo added to carry the new number.
            tSQLx =
              "INSERT INTO retmcpal(" &
                "pendice," &
                "perecibo," &
                "pefecha," &
                "perif," &
                "pename," &
                "pedir," &
                "pendoc," &
                "penctrl," &
                "peconcepto," &
                "petotope," &
                "peprreten," &
                "petotret," &
                "pensujeto," &
                "pesite," &
                "pefechret," &
                "pdateentrega," &
                "pvinculomcpalid," &
                "pctrldig" &
              ") VALUES(" &
                "'" & Replace(lbldesde.Text & lblhasta.Text, "/", "") & "'," &  ' Indice tributario 
                "'" & NroComprobante & "'," &  ' numero de recibo 
                "'" & FechaFormatedYMD(dateDocumentox) & "'," & 'fecha de emision original 
                "'" & MySqlHelper.EscapeString(rifx) & "'," &  ' numero de rif 
                "'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Nombrex, 100)) & "'," & 'razon social 
                "'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Direcctionx, 100)) & "'," &  ' direccion fiscal 
                "'" & MySqlHelper.EscapeString(numx) & "'," &  ' numero de documento 
                "'" & MySqlHelper.EscapeString(ctrlx) & "'," & ' numero de control 
                "'" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(Conceptox, 30)) & "'," & ' concepto 
                "" & PrepararMontosDBLparaDB(TotalDocx) & "," & ' total del documento 
                "" & PrepararMontosDBLparaDB(b1x) & "," &  ' monto base para el calculo de la retencion 
                "" & PrepararMontosDBLparaDB(Porcentx) & "," & ' porcentaje retenido 
                "" & PrepararMontosDBLparaDB(TotalRetienex) & "," &  ' cantidad de impuesto retenido 
                "" & Val(lblRefDoc.Text) & "," &  ' codigo del proveedor  
                "'" & FechaFormatedYMD(DateEmiteComprobante) & "'," & ' fecha del comprobante de retencion 
                "'" & FechaFormatedYMD(DateEntregx) & "'," & 'fecha de entrega del comprobante
                "" & Val(lblVinculoMain.Text) & "," &
                "''" &
              ")"
            ' The debt is credited with the withheld amount only after the row is stored. The
            ' final True argument marks this as a credit, as opposed to the False used for the
            ' reversal on edit.
            Resultado = CrearVarios(tSQLx, 0)
            ' ### Efectuar el Abono a la deuda
            If Resultado Then AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), TotalRetienex, 0, True)
        Else
            ' ### Se edita el comprobante
            Dim montoPrev As Double = 0
            ' montoPrev comes from the Tag that TlEditarComprobante_Click filled before editing.
            ' If the Tag is not numeric, montoPrev stays 0 and nothing is reversed.
            If IsNumeric(lblTotaRetiene.Tag) Then montoPrev = CDbl(lblTotaRetiene.Tag)
            ' Example: a voucher that withheld 50 is edited to 80. The update runs, 50 is reversed
            ' with False, and then 80 is credited with True, so the debt reflects 80 rather than
            ' 130.
            Resultado = CrearVarios(tSQLx, 0)
            ' ### Al Editar, proceder a devolver el total de la retencion
            If Resultado And montoPrev > 0 Then AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), montoPrev, 0, False)
            ' ### Efectuar el Abono a la deuda
            If Resultado Then AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), TotalRetienex, 0, True)

        End If

        ' The debt is credited or reversed above only when CrearVarios stored the voucher. The
        ' return value comes from CrearVarios alone.
        Return Resultado

    End Function

    ''' <summary>
    ''' Handles keys in the base-amount box, accepting only what can form a number.
    ''' </summary>
    Private Sub txtb1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtb1.KeyPress

        ' A typed period or comma is replaced by the character whose code Cambiadecimales returns.
        If e.KeyChar = "." Or e.KeyChar = Chr(44) Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        ' Only Enter, Backspace, comma, period and digits are kept, and every other key is
        ' overwritten so it is not typed.
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(44), Chr(46), "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

        ' On Enter, non-numeric text is reset to 0 and the totals are recalculated when the base
        ' is positive. Focus then moves to the percentage box if it is enabled, or otherwise to
        ' the document date.
        If e.KeyChar = Chr(13) Then

            If Not IsNumeric(txtb1.Text) Then txtb1.Text = 0
            If CDbl(txtb1.Text) > 0 Then
                MeSumar()
            End If
            If txtPorcent.Enabled Then
                txtPorcent.Focus()
            Else
                txtDateEmite.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every change to the base recalculates the totals, so the call made on Enter repeats this
    ''' one.
    ''' </summary>
    Private Sub txtb1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtb1.TextChanged
        MeSumar()
    End Sub

    ''' <summary>
    ''' Filters keys in the RIF or identity box to digits and the letters G, P, V, J and E in either
    ''' case.
    ''' </summary>
    Private Sub txtrif_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrif.KeyPress

        ' The converted character still goes through the filter below, which accepts neither a
        ' period nor a comma.
        If e.KeyChar = "." Or e.KeyChar = Chr(44) Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case Chr(13), Chr(8), "0" To "9", "g", "G", "p", "P", "v", "V", "j", "J", "e", "E"
            Case Else
                e.KeyChar = ""
        End Select

        ' Enter runs the supplier lookup and then moves focus to the document date.
        If e.KeyChar = Chr(13) Then
            Lbut()
            txtDateEmite.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Upper-cases the RIF when the box loses focus, including text that was pasted.
    ''' </summary>
    Private Sub txtrif_LostFocus(sender As Object, e As System.EventArgs) Handles txtrif.LostFocus
        txtrif.Text = txtrif.Text.ToUpper
    End Sub
    ''' <summary>
    ''' Buscar en la tabla Proveedores al sujeto a Retener
    ''' </summary>
    Friend Sub Lbut()

        ' The RIF is upper-cased and its hyphens and dots removed, so "j-12.345" becomes "J12345"
        ' before the lookup.
        txtrif.Text = txtrif.Text.ToUpper
        txtrif.Text = Replace(txtrif.Text.ToUpper, "-", "")
        txtrif.Text = Replace(txtrif.Text.ToUpper, ".", "")

        ' The warning does not return, so the lookup below still runs with the empty text.
        If txtrif.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Rif o Cédula!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Ejemplo JXXXXXXXXX")
        End If

        ' The name box is locked so the name comes only from the lookup.
        If TxtNombre.ReadOnly = False Then TxtNombre.ReadOnly = True

        ' Focus moves to the document date only when BuscarProv returns False.
        If Not BuscarProv(txtrif.Text) Then txtDateEmite.Focus()

    End Sub

    ''' <summary>
    ''' Prints only a saved voucher viewed outside edit mode, passing 5 as the nvinculo argument.
    ''' </summary>
    Private Sub ImprimirComprobanteActualToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImprimirComprobanteActualToolStripMenuItem.Click

        If Nnuevo = 1 Then Exit Sub
        If Val(lblNroComprobante.Text) = 0 Then Exit Sub

        ComoImprimo(5, True)

    End Sub

    ''' <summary>
    ''' Builds the voucher data as fourteen pipe-separated fields and hands it to OpcionPrint
    ''' together with db2f and an amounts array. The field order is number, RIF, name, address,
    ''' voucher date, document date, document number, control number, total, base, percentage,
    ''' concept, withheld amount and delivery date. The PDF and e-mail handlers use this same order.
    ''' </summary>
    Sub ComoImprimo(ByVal nvinculo As Byte, ByVal ncomo As Boolean)
        ' ## Entra un 5 si llamamos la ventana de opciones 
        '########################################################################################
        '######################################## Toma de decisión de Impresión o Envío de Correo
        '########################################################################################
        Dim obImpresionN As New OpcionPrint
        Dim tdate As String = txtDateEmiteComprobante.Text
        Dim tMsg As String = ""
        If Ltrue = False And LdemoX <> 2 Then tMsg = "Versión demostrativa Contoso Soft - Selvitix  "
        Dim nprinter As Boolean = True

        Dim ContMake As String = _
                lblNroComprobante.Text & "|" &
                txtrif.Text & "|" &
                TxtNombre.Text & "|" &
                txtDirecction.Text & "|" &
                txtDateEmiteComprobante.Text & "|" &
                txtDateEmite.Text & "|" &
                txtnum.Text & "|" &
                txtctrl.Text & "|" &
                txtTotalDoc.Text & "|" &
                txtb1.Text & "|" &
                txtPorcent.Text & "|" &
                TxtConcepto.Text & "|" &
                lblTotaRetiene.Text & "|" &
                txtDateEntrega.Text

        ' mnt_ivas(6) creates seven elements, indices 0 to 6. Only indices 0 to 5 are set here,
        ' but Double elements start at 0, so all seven are zero.
        Dim mnt_ivas(6) As Double
        mnt_ivas(0) = 0
        mnt_ivas(1) = 0
        mnt_ivas(2) = 0
        mnt_ivas(3) = 0
        mnt_ivas(4) = 0
        mnt_ivas(5) = 0
        '#############################################################################################
        obImpresionN.ImprimirRetenciones(nvinculo, ncomo, db2f, ContMake, mnt_ivas)

    End Sub

    ''' <summary>
    ''' Clears the subject, document and amount fields for a new entry, sets the document date to
    ''' the voucher date, and recalculates the totals over the empty values.
    ''' </summary>
    Sub Limpiar()

        txtrif.Text = ""
        TxtNombre.Text = ""
        txtDirecction.Text = ""
        lblIdProveedor.Text = 0
        lblmail.Text = ""
        lblNroComprobante.Text = 0
        lblControlDig.Text = ""
        txtTotalDoc.Text = ""
        txtb1.Text = ""
        txtPorcent.Text = ""
        txtDateEmite.Text = txtDateEmiteComprobante.Text
        txtnum.Text = ""
        txtctrl.Text = ""
        lblTotaRetiene.Text = 0
        lblInforma.Text = ""
        lblClonSujeto.Text = ""
        lblClonTotalDoc.Text = ""
        TxtConcepto.Text = ""
        MeSumar()

    End Sub

    ''' <summary>
    ''' Switches a loaded voucher into edit mode, but only while its tax period is still open.
    ''' </summary>
    Private Sub TlEditarComprobante_Click(sender As Object, e As System.EventArgs) Handles TlEditarComprobante.Click

        If Val(lblNroComprobante.Text) = 0 Then Exit Sub

        '###################################################################
        '############ Verificando si el Periodo se encuantra activo
        '###################################################################
        If lblestado.Text = "Finalizado" Then
            MsgBox("¡Periodo finalizado!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Periodo Finalizado")
            Exit Sub
        End If

        Dim tMsgbx As Int16
        ' The caption shows Label20's text, and the reply is compared with vbNo.
        tMsgbx = MsgBox("¿Desea Modificar este comprobante de retención?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Comprobante " & Label20.Text)

        If tMsgbx = vbNo Then Exit Sub

        ' The Tags keep the values from before the edit. MakeRetencionOrEDit reads
        ' lblTotaRetiene.Tag to reverse the amount previously credited to the debt.
        txtnum.Tag = txtnum.Text
        txtctrl.Tag = txtctrl.Text
        txtb1.Tag = txtb1.Text
        ' CDbl raises an exception if the label does not hold a number.
        lblTotaRetiene.Tag = CDbl(lblTotaRetiene.Text)

        ' Nnuevo = 1 sends the next save down the edit path, and it makes the print, PDF and
        ' e-mail handlers exit.
        Nnuevo = 1
        tbGrid.Enabled = True
        TxtConcepto.ReadOnly = False
        TlEditarComprobante.Enabled = False
        TlAnular.Enabled = False
        TlAplicaRetenc.Enabled = True
        TlCancel.Enabled = True
        TlNuevo.Enabled = False
        txtrif.Focus()

    End Sub

    ''' <summary>
    ''' Enter in the document date moves to the document number. With the handlers below, the Enter
    ''' chain runs RIF, date, number, control, total, base.
    ''' </summary>
    Private Sub dateComprobante_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDateEmite.KeyPress

        If e.KeyChar = Chr(13) Then
            txtnum.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter in the document number moves to the control number.
    ''' </summary>
    Private Sub txtnum_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnum.KeyPress
        If e.KeyChar = Chr(13) Then txtctrl.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the control number moves to the document total.
    ''' </summary>
    Private Sub txtctrl_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtctrl.KeyPress
        If e.KeyChar = Chr(13) Then txtTotalDoc.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same key filter as the base-amount box, and Enter moves on to the base amount.
    ''' </summary>
    Private Sub txtTotalDoc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalDoc.KeyPress

        If e.KeyChar = "." Or e.KeyChar = Chr(44) Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(44), Chr(46), "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = Chr(13) Then txtb1.Focus()

    End Sub

    ''' <summary>
    ''' Prints the tape version of the voucher with nvinculo 6, under the same guards as the normal
    ''' print.
    ''' </summary>
    Private Sub ImprimirCintaParaDocumentoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ImprimirCintaParaDocumentoToolStripMenuItem.Click

        If Nnuevo = 1 Then Exit Sub
        If Val(lblNroComprobante.Text) = 0 Then Exit Sub

        ComoImprimo(6, True)

    End Sub
    ''' <summary>
    ''' Crear y enviar el correo con la retencion
    ''' </summary>
    Private Sub Tlemail_Click(sender As System.Object, e As System.EventArgs) Handles Tlemail.Click

        ' E-mail requires a saved voucher outside edit mode.
        If Nnuevo = 1 Then Exit Sub
        If Val(lblNroComprobante.Text) = 0 Then Exit Sub

        ' The recipient address comes from lblmail. When it is empty, nothing is generated.
        If lblmail.Text = "" Then
            MsgBox("¡El Sujeto a Retener No posee Ningún Correo Válido!" & vbCrLf _
                   & "Debe asignarle un correo valido en su perfil", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Falta el Correo a Enviar")

        Else
            Dim ofMail As New Correo
            Dim tNorden As Boolean
            Dim ofPDF As New dPdf
            If Text = "Hoja de Retención de Impuestos (Historico)" Then
                tNorden = True
            Else
                tNorden = False
            End If
            '### Remplazando primeros los Decimales usados en la base de datos por las Comas usadas en la importacion
            Dim Contenido1x As String
            Contenido1x = lblNroComprobante.Text & "|" & _
                txtrif.Text & "|" & _
                TxtNombre.Text & "|" & _
                txtDirecction.Text & "|" & _
                txtDateEmiteComprobante.Text & "|" & _
                txtDateEmite.Text & "|" & _
                txtnum.Text & "|" & _
                txtctrl.Text & "|" & _
                txtTotalDoc.Text & "|" & _
                txtb1.Text & "|" & _
                txtPorcent.Text & "|" & _
                TxtConcepto.Text & "|" & _
                lblTotaRetiene.Text & "|" & _
                txtDateEntrega.Text
            '############## Crear el archivo en la carpeta de Instalacion
            Dim CrearArch As Boolean
            ' The PDF is written to RutaLocal under a name that includes the voucher number, and
            ' that same path is attached below.
            CrearArch = ofPDF.RetencionMCPal_PDF(RutaLocal.ToString & "Reteneción Municipal Nro. " & lblNroComprobante.Text & ".pdf", Contenido1x)

            ' When creating the PDF fails, no message is shown and no e-mail is sent.
            If CrearArch Then
                ' Enviar_correo receives the recipient, a subject and body that name the voucher
                ' and the company, the attachment path, and an empty final argument.
                If ofMail.Enviar_correo(lblmail.Text, "Reteneción Municipal Nro. " & lblNroComprobante.Text, "Envío de Reteneción Municipal Nro. " & lblNroComprobante.Text & vbCrLf & "Empresa: " & NombreEmpresa.ToString, RutaLocal.ToString & "Reteneción Municipal Nro. " & lblNroComprobante.Text & ".pdf", "") Then
                    MsgBox("¡Retención Enviada Satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Envio de Retenciones")
                Else
                    MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Envío de Retenciones")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the supplier window as a modal dialog, with lblaccion set to 13. Any instance already
    ''' open is closed and disposed first. Exceptions are caught and ignored.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click

        Try

            If FormIsOpenYet("proveedor") Then
                proveedor.Close() : proveedor.Dispose()
            End If

            proveedor.lblaccion.Text = 13
            proveedor.ShowDialog()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Exports the grid db1 to a file and does nothing when the grid has no rows.
    ''' </summary>
    Private Sub TlExport1_Click(sender As System.Object, e As System.EventArgs) Handles TlExport1.Click

        If db1.Rows.Count = 0 Then Exit Sub
        Dim DialogoGuardar As New SaveFileDialog

        DialogoGuardar.Title = "Exportar Listado de Retenciones de Impuestos"
        DialogoGuardar.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try

            If DialogoGuardar.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The title is the period range with "/" replaced by "-", and the header row joins
                ' four label captions with tabs. A tab separator is passed whichever file type is
                ' chosen.
                If ExportarReporteS( _
                           db1,
                           Replace(datePeriodoDesde.Text, "/", "-") & " - " & Replace(datePeriodoHasta.Text, "/", "-"),
                            DialogoGuardar.FileName,
                           Label4.Text & vbTab & Label11.Text & vbTab & Label10.Text & vbTab & Label12.Text,
                           vbTab, False) Then

                    MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, DialogoGuardar.Title)
                End If
            End If

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Saves the voucher as a PDF at a path the user picks. This handler checks only Nnuevo, not
    ''' the voucher number.
    ''' </summary>
    Private Sub TlPdf_Click(sender As System.Object, e As System.EventArgs) Handles TlPdf.Click

        If Nnuevo = 1 Then Exit Sub

        Dim tNorden As Boolean
        If Text = "Hoja de Retención de Impuestos (Historico)" Then
            tNorden = True
        Else
            tNorden = False
        End If
        Dim DialogoGuardar As New SaveFileDialog
        Dim nameDoc As String = "Reteneción de Impuestos " & Label20.Text & ".pdf"

        DialogoGuardar.Title = "Exportar " & nameDoc
        DialogoGuardar.Filter = "Archivo PDF(*.pdf) |*.pdf"
        DialogoGuardar.FileName = nameDoc
        Try

            If DialogoGuardar.ShowDialog = Windows.Forms.DialogResult.OK Then
                '### Remplazando primeros los Decimales usados en la base de datos por las Comas usadas en la importacion
                Dim ofPDF As New dPdf
                Dim tVinculo As Boolean = True
                Dim Contenido2x As String

                Contenido2x = lblNroComprobante.Text & "|" & _
                        txtrif.Text & "|" & _
                        TxtNombre.Text & "|" & _
                        txtDirecction.Text & "|" & _
                        txtDateEmiteComprobante.Text & "|" & _
                        txtDateEmite.Text & "|" & _
                        txtnum.Text & "|" & _
                        txtctrl.Text & "|" & _
                        txtTotalDoc.Text & "|" & _
                        txtb1.Text & "|" & _
                        txtPorcent.Text & "|" & _
                        TxtConcepto.Text & "|" & _
                        lblTotaRetiene.Text & "|" & _
                        txtDateEntrega.Text

                ' A success message appears only when RetencionMCPal_PDF returns True. Exceptions
                ' show a generic error instead.
                If ofPDF.RetencionMCPal_PDF(DialogoGuardar.FileName, Contenido2x) Then MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Archivo Exportado en PDF")

            End If

        Catch ex As Exception
            MsgBox("¡Error al Exportar!", MsgBoxStyle.Exclamation, "Error en PDF")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the tax period back by one month, after two confirmations and a permission check.
    ''' </summary>
    Private Sub CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Click

        MsgBox("Esta opción Reestablece el Periodo de Impuestos al mes anterior desde el actual", MsgBoxStyle.Information, "Modificar Periodo de Impuestos")
        Dim tMsgBox As String = MsgBox("¿Confirme que desea Cambiar el Periodo de Impuestos (" & lbldesde.Text & " - " & lblhasta.Text & ")" _
                & vbCrLf & "¡El Periodo se reiniciará al mes anterior!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reiniciar Periodo de Impuestos")
        If tMsgBox = vbNo Then Exit Sub

        Quien_es = "usuario"
        ' Seguro reports its result through HrespA, and a False value cancels the change.
        Seguro(88, "Forzar cierre de Periodo de Impuestos")
        If HrespA = False Then Exit Sub

        ' The new start is one month before the current start, and Fin_del_Mes gives the new end
        ' from that start.
        Dim nuevaDesde As DateTime = DateAdd(DateInterval.Month, -1, CDate(lbldesde.Text))
        Dim nuevaHasta As DateTime = Fin_del_Mes(nuevaDesde)

        ' The statement has no WHERE clause, so every row of preten receives the new range and
        ' imcplestadodia=1. CargarConfiGLocal then reloads the settings only when the update
        ' succeeds.
        If CrearVarios("UPDATE preten SET imcplestadodia=1, imcplfecha1='" & FechaFormatedYMD(nuevaDesde) & "',imcplfecha2='" & FechaFormatedYMD(nuevaHasta) & "'", 0) Then
            CargarConfiGLocal()
            MsgBox("¡Periodo Modificado satisfactoriamente!", MsgBoxStyle.Information, "Periodo Corregido")
        End If

    End Sub

    ''' <summary>
    ''' The toolbar exit button closes the form through the menu item's handler.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click

        mnusalir.PerformClick()

    End Sub

    ''' <summary>
    ''' Closes the form and then disposes it.
    ''' </summary>
    Private Sub mnusalir_Click(sender As System.Object, e As System.EventArgs) Handles mnusalir.Click

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub txtrif_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtrif.TextChanged

    End Sub

    ''' <summary>
    ''' Totals are recalculated only when the user types the percentage, because the Focused check
    ''' skips changes made from code.
    ''' </summary>
    Private Sub cmbPorcent_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPorcent.TextChanged
        If Not txtPorcent.Focused Then Exit Sub
        MeSumar()
    End Sub

End Class
