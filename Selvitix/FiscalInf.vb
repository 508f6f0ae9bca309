''' <summary>
''' A Windows form for running service and report operations on a fiscal printer. Each option radio
''' button writes a fixed Spanish phrase into LblWhat. Button1_Click compares that phrase against
''' its own copies of the same strings and calls one method on a new Fiscales instance, passing the
''' printer name held in lblprinter. It writes progress and outcome lines into txtresultado. The
''' chkmodo1 field is set by three other radio buttons and goes into both Z report calls, and the
''' KeyPress handlers keep the number fields to digits and move focus along the entry chain.
''' </summary>
Public Class FiscalInf
    ''' <summary>
    ''' Mode value sent as the last argument of both Z report calls. RadioButton5, 6 and 10 set it
    ''' to 0, 1 or 2, and it stays 0 until one of them raises CheckedChanged.
    ''' </summary>
    Dim chkmodo1 As Integer = 0
    Private Sub FiscalInf_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.label1.BackColor = MyColorDordaBex
        LblWhat.Text = ""
        ' Every Fiscales call in Button1_Click takes this label's text as its printer argument, so
        ' it decides which printer each operation targets.
        lblprinter.Text = ImpFact.ToString
        ' Get_DOC_FromMemoriaAuditoria receives the selected item's text unchanged as the document
        ' type, so rewording an item changes what is sent.
        cmbtipo.Items.Clear()
        cmbtipo.Items.Add("Factura")
        cmbtipo.Items.Add("Nota de Débito")
        cmbtipo.Items.Add("Nota de Credito")
        cmbtipo.Items.Add("Documento No fiscal")
        cmbtipo.Items.Add("Reporte X")
        cmbtipo.Items.Add("Reporte Z")
        cmbtipo.Text = "Factura"
        ' The ten-document option is made visible only when Quien_es starts with "20"; otherwise
        ' radbi15 keeps the visibility set in the designer.
        If Microsoft.VisualBasic.Left(Quien_es, 2) = "20" Then
            radbi15.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Dispatches on the exact text of LblWhat, which must match the phrases written by the radio
    ''' handlers character for character. If no branch matches, the output box is still cleared and
    ''' nothing else happens.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Holds the MsgBox answer for the two confirmation prompts; each is compared with vbNo.
        Dim x As Short
        ' Load clears LblWhat, so it stays empty until an option button has been chosen.
        If LblWhat.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna opción!", MsgBoxStyle.Exclamation, "Seleccione una opción")
            Exit Sub
        End If
        txtresultado.Clear()
        ' Reset before every run so the reconnect branch below judges only the outcome of this
        ' attempt.
        PFNerror = False
        ' A new printer object is created on each click; no instance is kept between operations.
        Dim printer As New Fiscales
        If LblWhat.Text = "Estado de la Impresora" Then
            txtresultado.Text = "Verificando estado de Impresora" & vbCrLf
            If printer.Get_CheckPF(lblprinter.Text) Then
                txtresultado.Text += "Impresora en perfecto estado" & vbCrLf
            Else
                txtresultado.Text += "Imposible comunicar con impresora" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Reconectar Impresora" Then
            txtresultado.Text = "Reconectando Impresora" & vbCrLf
            ' Reconnect runs the init call and then Get_FuncionesPF with 0. Success is judged
            ' afterwards from the shared PFNerror flag and from SerialMaquinaN, which counts as a
            ' failure if its text is blank after trimming.
            printer.Set_IniciaPF(lblprinter.Text)
            printer.Get_FuncionesPF(lblprinter.Text, 0)
            If Trim(SerialMaquinaN.ToString).Length < 1 Then PFNerror = True
            If PFNerror = False Then
                txtresultado.Text += "Impresora Reconectada satisfactoriamente." & vbCrLf
                MsgBox("La impresora Fiscal fue configurada Satisfactoriamente " & vbCrLf & lblprinter.Text & ", Serial: " & SerialMaquinaN.ToString(), MsgBoxStyle.Information, "Impresora Fiscal")
            Else
                txtresultado.Text += "No puede configurarse la impresora" & vbCrLf
                MsgBox("¡No Existe ninguna Impresora fiscal Instalada, Verifique la Instalación de la misma!", MsgBoxStyle.Critical, "Impresora Fiscal")
            End If
        ElseIf LblWhat.Text = "Realizar un Cierre X" Then
            txtresultado.Text = "Solicitando un Cierre X" & vbCrLf
            If printer.Set_CierreX(lblprinter.Text) Then
                txtresultado.Text += "Cierre X, Satisfactorio" & vbCrLf
            Else
                txtresultado.Text += "Imposible realizar Cierre X" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Realizar un Cierre Z" Then
            ' If the user answers No, the handler exits here, leaving the output box empty from
            ' the Clear above.
            x = MsgBox("CIERRE Z: (Finaliza la jornada fiscal del dia)" & vbCrLf & " La impresión innecesaria de un Cierre Z puede Reducir la vida de la Impresora Fiscal" & vbCrLf & "¿Seguro que desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Cierre Fiscal Z")
            If x = vbNo Then Exit Sub
            txtresultado.Text = "Solicitando un Cierre Fiscal Z" & vbCrLf
            If printer.Set_CierreZ(lblprinter.Text) Then
                txtresultado.Text += "Cierre Z, satisfactorio" & vbCrLf
            Else
                txtresultado.Text += "Imposible realizar Cierre Z" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Reporte Z por Numeros" Then
            ' Both Z report branches stop silently when Legaliza returns False.
            If Legaliza() = False Then Exit Sub
            ' Each empty or non-numeric box gets the focus and stops the run. Checking both boxes
            ' for empty before checking either for IsNumeric means the first empty box wins, even
            ' if the other holds non-numeric text.
            If txtNzeta1.Text = "" Then
                txtNzeta1.Focus() : Exit Sub
            End If
            If txtnzeta2.Text = "" Then
                txtnzeta2.Focus() : Exit Sub
            End If
            If Not IsNumeric(txtNzeta1.Text) Then txtNzeta1.Focus() : Exit Sub
            If Not IsNumeric(txtnzeta2.Text) Then txtnzeta2.Focus() : Exit Sub
            txtresultado.Text = "Preparando un Reporte Z por numeros desde, hasta" & vbCrLf
            ' The range goes as the raw text of the two boxes, together with the current chkmodo1
            ' mode.
            Dim x2 As Boolean = printer.GET_ReporteZporNumerosMF(lblprinter.Text, txtNzeta1.Text, txtnzeta2.Text, chkmodo1)
            If x2 = True Then
                txtresultado.Text += "Reporte Z por (Numeros desde: " & txtNzeta1.Text & ", desde: " & txtnzeta2.Text & " satisfactorio" & vbCrLf
            Else
                txtresultado.Text += "¡No se encuentran los reportes!" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Reporte Z por Fechas" Then
            If Legaliza() = False Then Exit Sub
            ' The dates are only checked for being non-empty; no format check is done here, and
            ' the text goes on as typed.
            If txtfecha1.Text = "" Then
                txtfecha1.Focus() : Exit Sub
            End If
            If txtfecha2.Text = "" Then
                txtfecha2.Focus() : Exit Sub
            End If
            txtresultado.Text = "Preparando un Reporte Z desde - hasta ..." & vbCrLf
            Dim X3 As Boolean = printer.Get_ReporteZporFechasMF(lblprinter.Text, txtfecha1.Text, txtfecha2.Text, chkmodo1)
            If X3 = True Then
                txtresultado.Text += "Reporte Z por fecha desde: " & txtfecha1.Text & ", hasta: " & txtfecha2.Text & ", satisfactorio" & vbCrLf
            Else
                txtresultado.Text += "¡No se encuentra el reporte!" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Documento en Memoria # Por Número" Then
            ' Only the start number is required. txtnhasta may be empty and is passed as it is.
            ' The final argument is 0 here and 1 in the date branch below; apart from the range
            ' fields, that is the only difference between the two calls.
            If txtndesde.Text = "" Then txtndesde.Focus() : Exit Sub
            txtresultado.Text = "Consultando en Memoria de auditoria el Documento tipo (" & cmbtipo.Text & ") Numero #: " & txtndesde.Text & vbCrLf
            If printer.Get_DOC_FromMemoriaAuditoria(lblprinter.Text, txtndesde.Text, txtnhasta.Text, cmbtipo.Text, 0) Then
                txtresultado.Text += "Encontrado el documento satisfactoriamente ..." & vbCrLf
            Else
                txtresultado.Text += "¡No se encuentra el Documento (" & txtndesde.Text & ")!" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Documento en Memoria # Por Fechas" Then
            If txtfechaaudt1.Text = "" Then txtfechaaudt1.Focus() : Exit Sub
            txtresultado.Text = "Consultando en Memoria de auditoria el Documento tipo (" & cmbtipo.Text & ") Fechas #: " & txtfechaaudt1.Text & vbCrLf
            If printer.Get_DOC_FromMemoriaAuditoria(lblprinter.Text, txtfechaaudt1.Text, txtfechaaudt2.Text, cmbtipo.Text, 1) Then
                txtresultado.Text += "Encontrado el documento satisfactoriamente ..." & vbCrLf
            Else
                txtresultado.Text += "¡No se encuentra el Documento (" & txtfechaaudt1.Text & ")!" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Ultimo Número de Documento" Then
            ' The returned string is appended as is; txtresultado was cleared above, so it ends up
            ' as the only text.
            Dim r4 As String = printer.Get_UltimosSecuenciales(lblprinter.Text)
            txtresultado.Text += r4 & vbCrLf
        ElseIf LblWhat.Text = "Programación" Then
            txtresultado.Text += "Enviada petición de programación a Impresora ..." & vbCrLf
            If printer.SET_ImprimirProgram(lblprinter.Text) Then
                txtresultado.Text += "Respuesta de Petición de Impresión ..." & vbCrLf
            Else
                txtresultado.Text += "¡No se obtuvo respuesta!" & vbCrLf
            End If
        ElseIf LblWhat.Text = "Imprimir Prueba" Then
            txtresultado.Text += "Enviada petición de Impresión a Impresora ..." & vbCrLf
            If printer.Set_PrintText(lblprinter.Text, "Prueba de Impresión " & lblprinter.Text) Then
                txtresultado.Text += "Resultado Satisfactorio ..." & vbCrLf
            Else
                txtresultado.Text += "No se recibió respuesta ..." & vbCrLf
            End If
        ElseIf LblWhat.Text = "Imprimir Documentos fiscales" Then
            txtresultado.Text += "Enviada petición de Impresión a Impresora ..." & vbCrLf
            If printer.Set_PrintFiscalTest(lblprinter.Text) Then
                txtresultado.Text += "Resultado Satisfactorio ..." & vbCrLf
            Else
                txtresultado.Text += "No se recibió respuesta ..." & vbCrLf
            End If
        ElseIf LblWhat.Text = "Imprimir 10 Documentos fiscales continuos" Then

            ' After confirmation, loop N runs 0 through 9. Each pass sleeps one second and then
            ' asks for one fiscal test print, so the window is blocked for at least ten seconds. N
            ' is added to each result line to show which pass it belongs to.
            x = MsgBox("Esta opción generará 10 Facturas con sus Notas de Crédito y no quedarán registradas en el sistema, sino en la maquina fiscal!" & vbCrLf & "¿Seguro que desea continuar?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Realizar 10 documentos de prueba")
            If x = vbNo Then Exit Sub
            For N As Integer = 0 To 9
                System.Threading.Thread.Sleep(1000)
                If printer.Set_PrintFiscalTest(lblprinter.Text) Then
                    txtresultado.Text += "Resultado Satisfactorio ..." & N & vbCrLf
                Else
                    txtresultado.Text += "No se recibió respuesta ..." & N & vbCrLf
                End If
            Next
        ElseIf LblWhat.Text = "Optener IP de Equipo" Then
            txtresultado.Text += "Enviada petición de Lectura de IP" & vbCrLf
            If printer.Get_IpPrinterPF(lblprinter.Text) Then
                txtresultado.Text += "Resultado Satisfactorio ..." & vbCrLf
            Else
                txtresultado.Text += "No se recibió respuesta ..." & vbCrLf
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking a radio button raises CheckedChanged on the button losing its check and on the one
    ''' gaining it, and then Click on the clicked button. The clicked option's phrase is therefore
    ''' written last, and Click rewrites it even when the button was already checked.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton1.Click
        LblWhat.Text = "Estado de la Impresora"
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged, RadioButton2.Click
        LblWhat.Text = "Reconectar Impresora"
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged, RadioButton3.Click
        LblWhat.Text = "Realizar un Cierre X"
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged, RadioButton4.Click
        LblWhat.Text = "Realizar un Cierre Z"
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton8.CheckedChanged, RadioButton8.Click
        LblWhat.Text = "Reporte Z por Numeros"
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged, RadioButton7.Click
        LblWhat.Text = "Reporte Z por Fechas"
    End Sub

    ''' <summary>
    ''' Lets through only the digits 0 to 9 (Chr(48) through Chr(57)), Backspace and Enter; any
    ''' other key is replaced with Chr(0) so nothing is inserted. Comparing the text with Nothing
    ''' treats an empty box as Nothing, so Enter moves on to Button1 only when a number is present.
    ''' </summary>
    Private Sub TxtNzeta2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnzeta2.KeyPress
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), vbBack, vbCr
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) And txtnzeta2.Text <> Nothing Then Button1.Focus()
    End Sub

    ''' <summary>
    ''' Same digit filter as the second box. Enter on a non-empty box moves to txtnzeta2, giving the
    ''' chain first number, second number, button.
    ''' </summary>
    Private Sub TxtNzeta1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtNzeta1.KeyPress
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), vbBack, vbCr
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) And txtNzeta1.Text <> Nothing Then txtnzeta2.Focus()
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton9.CheckedChanged, RadioButton9.Click
        LblWhat.Text = "Documento en Memoria # Por Número"
    End Sub

    ''' <summary>
    ''' The three mode handlers listen only to CheckedChanged, which fires on both losing and
    ''' gaining the check. The newly checked button raises it last, so its value is what remains in
    ''' chkmodo1.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        chkmodo1 = 0
    End Sub

    Private Sub RadioButton6_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        chkmodo1 = 1
    End Sub

    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton10.CheckedChanged
        chkmodo1 = 2
    End Sub

    ''' <summary>
    ''' Disposes the form whenever it closes, whether from the window frame or from the menu item
    ''' below.
    ''' </summary>
    Private Sub FiscalInf_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        ' Close already raises FormClosing, which disposes the form, so the next Dispose runs on a
        ' form that is already disposed.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enter on a non-empty start number moves focus to the end-number box.
    ''' </summary>
    Private Sub Txtndesde_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtndesde.KeyPress
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), vbBack, vbCr
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) And txtndesde.Text <> Nothing Then txtnhasta.Focus()
    End Sub

    ''' <summary>
    ''' Unlike the start box, Enter jumps to Button1 even when this box is empty, since the end
    ''' number is optional for the lookup.
    ''' </summary>
    Private Sub Txtnhasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnhasta.KeyPress
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), vbBack, vbCr
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then Button1.Focus()
    End Sub

    ''' <summary>
    ''' Blocks every typed key except Enter, so the document type can be changed only by picking
    ''' from the list; Enter moves on to the start-number box.
    ''' </summary>
    Private Sub cmbtipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipo.KeyPress
        Select Case e.KeyChar
            Case vbCr
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then txtndesde.Focus()
    End Sub

    Private Sub rbdoc_CheckedChanged(sender As Object, e As EventArgs) Handles rbdoc.CheckedChanged, rbdoc.Click
        LblWhat.Text = "Ultimo Número de Documento"
    End Sub

    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged, RadioButton11.Click
        LblWhat.Text = "Programación"
    End Sub

    Private Sub RadioButton12_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton12.CheckedChanged, RadioButton12.Click
        LblWhat.Text = "Imprimir Prueba"
    End Sub

    Private Sub RadioButton13_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged, RadioButton13.Click
        LblWhat.Text = "Documento en Memoria # Por Fechas"
    End Sub

    Private Sub RadioButton14_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton14.CheckedChanged, RadioButton14.Click
        LblWhat.Text = "Imprimir Documentos fiscales"
    End Sub

    ''' <summary>
    ''' This option can be reached only when Load has made radbi15 visible.
    ''' </summary>
    Private Sub radbi15_CheckedChanged(sender As Object, e As EventArgs) Handles radbi15.CheckedChanged, radbi15.Click
        LblWhat.Text = "Imprimir 10 Documentos fiscales continuos"
    End Sub

    Private Sub RadioButton15_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton15.CheckedChanged, RadioButton15.Click
        LblWhat.Text = "Optener IP de Equipo"
    End Sub
End Class
