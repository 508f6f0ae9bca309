''' <summary>
''' Lets the user choose a port for the device type held in lbldiposi, then stores and tests that
''' choice. Load lists the machine's serial ports, plus extra entries that depend on the device type
''' and on Setup.cmfacturaaqui. Selecting an item copies it into lbltoshow, and Button2 or a double
''' click then runs loagrego. loagrego writes the choice into the matching Setup field and, for
''' Display, Gaveta and Balanza digital, refills the shared port and type buffers before running a
''' test. lbldiposi and lblademas must be set before the form loads, because Load reads them only
''' once.
''' </summary>
Public Class PuertosT

    Private Sub puertosT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting empty makes loagrego do nothing until an item has been selected.
        lbltoshow.Text = ""

        Dim puertos As Integer = My.Computer.Ports.SerialPortNames.Count
        list1.Items.Clear()

        For i As Integer = 0 To puertos - 1
            list1.Items.Add(My.Computer.Ports.SerialPortNames.Item(i))
        Next

        If (lbldiposi.Text = "Gaveta") Then
            list1.Items.Add("Mediante Impresora NO FISCAL")
            If Not (lblademas.Text = "") Then
                list1.Items.Add(lblademas.Text)
            End If
        ElseIf (lbldiposi.Text = "Display") Then
            If Not (lblademas.Text = "") Then
                list1.Items.Add(lblademas.Text)
            End If
        ElseIf (lbldiposi.Text = "Impresora Fiscal") Then
            ' The Devtech DTP-80I appears in both conditions, so it gets both a "USB" and an "IP"
            ' entry.
            If (Setup.cmfacturaaqui.Text = "Impresora Fiscal Bematech MP-4000") Or (Setup.cmfacturaaqui.Text = "Impresora Fiscal Bematech MP-2100") Or (Setup.cmfacturaaqui.Text = "Impresora Fiscal Devtech DTP-80I") Then
                list1.Items.Add("USB")
            End If
            If (Setup.cmfacturaaqui.Text = "Impresora Fiscal Devtech DTP-80I") Or (Setup.cmfacturaaqui.Text = "Impresora Fiscal HKA 20") Or (Setup.cmfacturaaqui.Text = "Impresora Fiscal AEG R1") Then
                list1.Items.Add("IP")
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub loagrego()
        ' With no selection the form stays open, so the user can still pick a port.
        If (lbltoshow.Text = "") Then
            Exit Sub
        End If
        Select Case lbldiposi.Text
            Case "Display"
                Setup.txtpuertodisplay.Text = lbltoshow.Text
                ' Setting Length to 0 before Append replaces the buffer's contents instead of
                ' adding to them, so the test that follows sees only the new port.
                DisPuerto.Length = 0
                DisPuerto.Append(lbltoshow.Text)
                DisTipo.Length = 0
                DisTipo.Append(Setup.cmbdisplay.Text)
                DisplayLCD("Probando Display", "Puerto = " & lbltoshow.Text & ":")
            Case "Gaveta"
                Setup.txtpuertogaveta.Text = lbltoshow.Text
                GavPuerto.Length = 0
                GavPuerto.Append(Setup.txtpuertogaveta.Text)
                GavTipo.Length = 0
                GavTipo.Append(Setup.cmbgavetamodelo.Text)
                GavetaOpenIt(1)
            ' The fiscal printer choice is only copied into Setup; no buffer is refilled and no
            ' test is run.
            Case "Impresora Fiscal"
                Setup.Txtpuertoprinter.Text = lbltoshow.Text
            Case "Balanza digital"
                Setup.txtpuertobalanza.Text = lbltoshow.Text
                BalPuerto.Length = 0
                BalPuerto.Append(Setup.txtpuertobalanza.Text)
                BalTipo.Length = 0
                BalTipo.Append(Setup.cmbbalanzadigital.Text)
                Dim tipopesos As New Balanzas_all
                Dim checkpeso As String = tipopesos.PesoOnly_BalanzaNumber()
                ' "X", "" and "XI" are treated as failure codes, and any other value is shown as
                ' the weight in Kg.
                If checkpeso = "X" Then
                    MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
                    ' Only this branch skips the Close below and leaves the form open; a timeout
                    ' or a bad reading still closes it.
                    Exit Sub
                ElseIf checkpeso = "" Then
                    MsgBox("Tiempo de respuesta agotado para la solicitud." & vbCrLf & "Verificar que la balanza este encendida." & vbCrLf & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error de Respuesta")
                ElseIf checkpeso = "XI" Then
                    MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
                Else
                    MsgBox("Peso detectado " & checkpeso & " Kg", MsgBoxStyle.Information, "Respuesta Satisfactoria")
                End If
        End Select
        ' Any other lbldiposi value skips every case and simply closes the form.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        loagrego()
    End Sub

    Private Sub list1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles list1.DoubleClick
        loagrego()
    End Sub

    Private Sub list1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles list1.SelectedIndexChanged
        lbltoshow.Text = list1.SelectedItem
    End Sub
End Class
