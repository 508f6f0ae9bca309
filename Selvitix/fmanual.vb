''' <summary>
''' Collects the numbers for a sale (a control number, a document number and, in fiscal mode, a
''' printer serial and a Z report number), checks them and copies them into shared variables and
''' into PagoNew's control combo before closing. The form's title picks the mode: two exact titles
''' ask only for the control number, and any other title requires the document number plus either
''' the fiscal or the manual fields. Piefiscal switches the layout between manual (0) and fiscal
''' (any other value). Load starts in manual. Enter moves focus from field to field towards Button1.
''' </summary>
Public Class fmanual

    Private Sub Cmbcontrol_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcontrol.KeyPress
        ' Report Z is disabled in manual mode, so pressing Enter there leaves focus where it is.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If cmbreportz.Enabled Then cmbreportz.Focus()
        End If
    End Sub

    Private Sub Cmbdocumento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdocumento.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If cmbcontrol.Enabled Then cmbcontrol.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only digits, Backspace and Enter get through. Any other key is turned into a null char so
    ''' nothing is typed. Keys.Return and Keys.Enter share a value, so Enter passes the filter and
    ''' then moves focus to the button.
    ''' </summary>
    Private Sub cmbreportz_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbreportz.KeyPress
        'preguntamos si la tecla pulsada es distinta a un numero y a la tecla retroceso
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Back) OrElse e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
        Else
            'si no es la tecla pulsada no imprimimos nada en la caja de texto
            e.KeyChar = ControlChars.NullChar
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            Button1.Focus()
        End If

    End Sub
  
    Private Sub cmbserialm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbserialm.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If cmbreportz.Enabled Then cmbreportz.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' The mode depends on the exact title text, so changing a title string changes which
        ' checks run. The first two branches act the same.
        If Me.Text = "Introduzca el Número de Control" Then
            ' Trimming and removing apostrophes turns " 00-'0123 " into "00-0123". The cleaned
            ' text is written back to the box.
            cmbcontrol.Text = Replace(Trim(cmbcontrol.Text), "'", "")
            cmbdocumento.Text = Replace(Trim(cmbdocumento.Text), "'", "")
            If cmbcontrol.Text = "" Then
                MsgBox("¡Debe especificar el Numero de Control" & vbCrLf & "Ejemplo: (00-000123)", vbOKOnly + vbExclamation, "Numero de control Preimpreso")
                cmbcontrol.Focus()
            Else
                ' The value is stored before Close and Dispose, so callers read NControlft after
                ' the form is gone.
                NControlft = cmbcontrol.Text
                Me.Close()
                Me.Dispose()
            End If
        ElseIf Me.Text = "Introduzca el Número de Control (**)" Then
            cmbcontrol.Text = Replace(Trim(cmbcontrol.Text), "'", "")
            cmbdocumento.Text = Replace(Trim(cmbdocumento.Text), "'", "")
            If cmbcontrol.Text = "" Then
                MsgBox("¡Debe especificar el Numero de Control" & vbCrLf & "Ejemplo: (00-000123)", vbOKOnly + vbExclamation, "Numero de control Preimpreso")
                cmbcontrol.Focus()
            Else
                NControlft = cmbcontrol.Text
                Me.Close()
                Me.Dispose()
            End If
        Else
            cmbcontrol.Text = Replace(Trim(cmbcontrol.Text), "'", "")
            cmbdocumento.Text = Replace(Trim(cmbdocumento.Text), "'", "")
            If cmbdocumento.Text = "" Then
                MsgBox("¡Debe especificar el Numero de Factura!" & vbCrLf & "Ejemplo: (123)", vbOKOnly + vbExclamation, "Numero de Factura Preimpreso")
                cmbdocumento.Focus()
            Else
                If rbfiscal.Checked Then
                    ' The serial must have at least 4 characters, so "ABC" is rejected. Exit Sub
                    ' keeps the form open with what was typed.
                    If cmbserialm.Text.Length < 4 Then
                        MsgBox("¡Debe especificar el Númmero de Serial de Impresora Fiscal!", vbOKOnly + vbExclamation, "Datos Incompletos")
                        Exit Sub
                    End If
                    If cmbreportz.Text.Length < 1 Then
                        MsgBox("¡Debe especificar el Númmero de Reporte Z a Vincular!", vbOKOnly + vbExclamation, "Datos Incompletos")
                        Exit Sub
                    End If
                Else
                    If cmbcontrol.Text = "" Then
                        MsgBox("¡Debe especificar el Numero de Control" & vbCrLf & "Ejemplo: (00-000123)", vbOKOnly + vbExclamation, "Numero de control Preimpreso")
                        cmbcontrol.Focus()
                        Exit Sub
                    End If
                    ' Manual mode blanks the fiscal fields, so empty strings are stored in
                    ' SerialMaquinaN and lAZz below.
                    cmbserialm.Text = ""
                    cmbreportz.Text = ""
                End If

                My.Forms.PagoNew.cmbcontrol.Text = cmbcontrol.Text
                NFacturaGeneral = cmbdocumento.Text
                NControlft = cmbcontrol.Text
                ' Setting Length to 0 empties the buffer, so after Append it holds only the new
                ' serial.
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(cmbserialm.Text)
                lAZz = cmbreportz.Text
                Me.Close()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub fmanual_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The fiscal option is enabled only when Pfiscal is set and the document combo is usable.
        If Pfiscal = True And cmbdocumento.Enabled = True Then rbfiscal.Enabled = True
        Label14.BackColor = MyColorDordaBex
        Piefiscal(0)
    End Sub
    ''' <summary>
    ''' In fiscal mode, the previous lAZz and SerialMaquinaN are offered as the only dropdown items,
    ''' while the typed text starts empty.
    ''' </summary>
    Sub Piefiscal(ByVal asd1 As Int16)
        If asd1 = 0 Then
            cmbcontrol.Enabled = True
            cmbreportz.Enabled = False
            cmbserialm.Enabled = False
            cmbreportz.Text = ""
            cmbserialm.Text = ""
            ' Manual mode pre-fills the control number from PagoNew, so the user's last value
            ' shows again.
            cmbcontrol.Text = My.Forms.PagoNew.cmbcontrol.Text
        Else
            cmbcontrol.Enabled = True
            cmbreportz.Enabled = True
            cmbserialm.Enabled = True

            cmbreportz.Items.Clear()
            cmbreportz.Items.Add(lAZz)
            cmbserialm.Items.Clear()
            cmbserialm.Items.Add(SerialMaquinaN.ToString)
            cmbreportz.Text = ""
            cmbserialm.Text = ""
            cmbcontrol.Text = ""
            cmbdocumento.Focus()

        End If

    End Sub

    Private Sub cmbdocumento_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbdocumento.SelectedIndexChanged
        If Pfiscal = True Then
            ' When Pfiscal is set, picking a document copies its text into the control number.
            cmbcontrol.Text = cmbdocumento.Text
        End If
    End Sub

    Private Sub rbmanual_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbmanual.CheckedChanged
        ' Both radio buttons raise CheckedChanged when the choice switches. The Focused test makes
        ' only the one the user clicked call Piefiscal, so the layout is not applied twice.
        If rbmanual.Focused = True Then Piefiscal(0)
    End Sub

    Private Sub rbfiscal_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbfiscal.CheckedChanged
        If rbfiscal.Focused = True Then Piefiscal(1)
    End Sub
End Class
