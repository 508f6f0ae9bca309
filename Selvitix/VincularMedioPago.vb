''' <summary>
''' Dialog that takes one payment or collection record and either links it to a typed order number
''' or, when the delete box is checked, removes it unlinked. SetInfoData must run before the form is
''' shown, because it fills the labels and fields that Button1_Click later reads. Both the OK button
''' and the menu item go through Button1_Click, and that handler closes the form after every path
''' that gets past the checks and the confirmation. The checkbox and the order text box clear each
''' other, but only when the user changes them.
''' </summary>
Public Class VincularMedioPago
    Dim CobraElIGTF As Byte = 0
    ''' <summary>
    ''' These fields are set by SetInfoData and are read in Button1_Click only to post the reversing
    ''' bank entry after a delete.
    ''' </summary>
    Dim ElIdBanco As Integer = 0
    Dim IngresoEgreso As Boolean = False
    Dim nfechax As String = ""
    Dim ncateg As String = ""
    Dim ndescrip As String = ""
    Friend Sub SetInfoData(ByVal ititul As String, ByVal imoneda As String, ByVal Valor1 As Double, ByVal itipo As Byte, ByVal idmedio As Integer, ByVal esInborrable As Byte, idBanco As Integer, entraosale As Boolean, nfechaOperacion As String, ncategoria As String, ndescribe As String)
        Text = ititul
        LblMOnto.Text = Valor1
        LblMoneda.Text = imoneda
        lblIDMedio.Text = idmedio
        LblTipo.Text = itipo
        ChkKill.Enabled = True
        ElIdBanco = idBanco
        IngresoEgreso = entraosale
        nfechax = nfechaOperacion
        ncateg = ncategoria
        ndescrip = ndescribe
        ' Any non-zero esInborrable locks the delete checkbox, so the only choice left is linking.
        If esInborrable <> 0 Then
            ChkKill.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim iopcion As Byte = 0
        Dim Msg As String = "¿Desea vincular este medio de pago o cobro con el pedido " & Txtpedido.Text & "?"
        ' The delete path blanks the order number, so the confirmation text changes from linking
        ' to deleting.
        If ChkKill.Checked = True Then
            Txtpedido.Text = ""
            iopcion = 1
            Msg = "¿Desea eliminar este medio de pago o cobro sin vincular?"
        Else

            If Txtpedido.Text = "" Then
                MsgBox("¡Debe definir un numero de pedido para vincular el medio de pago!", MsgBoxStyle.Exclamation, "Falta el numero de pedido")
                Exit Sub
            End If

            ' IsNumeric catches pasted text, because KeyPress only filters typed keys.
            If IsNumeric(Txtpedido.Text) = False Then
                MsgBox("¡El un numero de pedido a vincular es incorrecto!", MsgBoxStyle.Exclamation, "Numero de pedido incorrecto")
                Exit Sub
            End If
            iopcion = 0

        End If
        Dim op As Short = MsgBox(Msg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Proceso de afectación de medio")
        If op = vbNo Then Exit Sub
        Dim idmedio As Integer = Val(lblIDMedio.Text)

        If iopcion = 1 Then
            ' The success message is inside the ElIdBanco check, so deleting a record with no bank
            ' id closes the form without a message.
            If Inst_Borrar_Pago(idmedio, Val(LblTipo.Text)) = True Then
                If ElIdBanco > 0 Then
                    Dim elentraegreso As Boolean = True
                    ' The bank entry goes the opposite way to the original, so True (income)
                    ' becomes False and False becomes True.
                    If IngresoEgreso = True Then
                        elentraegreso = False
                    End If
                    Call Set_Bancos_FeedLine(ElIdBanco, elentraegreso, LblMOnto.Text, nfechax, ncateg, "Anulación " & ndescrip, True, idmedio, "")
                    MsgBox("¡Medio de pago eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación satisfactoria")
                End If

            Else
                MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", MsgBoxStyle.Exclamation, "Error al eliminar el medio de pago")
            End If
        Else
            Dim Op2 As Integer = Val(Txtpedido.Text)
            If Inst_Revincular_PagosNew(idmedio, Op2, Main.LblFecaja.Text) = True Then

                MsgBox("¡Medio de pago Vinculado Satisfactoriamente a Pedido!", MsgBoxStyle.Information, "Vinculo satisfactorio")

            Else
                MsgBox("¡No se pudo procesar la vinculación!", MsgBoxStyle.Exclamation, "Error al el medio de pago")

            End If
        End If

        ' Closing here also runs FormClosing, which shuts the on-screen keyboard if it is open.
        Me.Close()
        Me.Dispose()


    End Sub


    Private Sub VincularMedioPago_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Txtpedido.ReadOnly = False Then
            Txtpedido.Focus()
        End If
    End Sub

    Private Sub Tpay_CashOtra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Sub mnuisok_Click(sender As Object, e As EventArgs) Handles mnuisok.Click
        Button1.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub

    Private Sub ChkKill_CheckedChanged(sender As Object, e As EventArgs) Handles ChkKill.CheckedChanged
        ' The Focused check means only a user click clears the order number, so the code that sets
        ' the checkbox and the text does not cascade between the two handlers.
        If ChkKill.Focused = False Then Exit Sub
        Txtpedido.Text = ""
    End Sub

    Private Sub Txtpedido_TextChanged(sender As Object, e As EventArgs) Handles Txtpedido.TextChanged
        If Txtpedido.Focused = False Then
            Exit Sub
        End If
        ' Only typing a non-empty number unchecks delete, so blanking the box leaves the checkbox
        ' as it is.
        If Txtpedido.Text = "" Then Exit Sub
        ChkKill.Checked = False
    End Sub

    Private Sub Txtpedido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtpedido.KeyPress
        Dim chrCaracter As [Char] = e.KeyChar
        ' Digits 48–57 and backspace 8 pass through, Enter 13 falls into the empty ElseIf, and
        ' every other key becomes ChrW(0), so it is dropped.
        If Not ((chrCaracter < ChrW(48) OrElse chrCaracter > ChrW(57)) AndAlso chrCaracter <> ChrW(8)) Then
        ElseIf chrCaracter = ChrW(13) Then
        Else
            e.KeyChar = ChrW(0)
        End If

        ' Enter moves focus to Button1 instead of submitting.
        If e.KeyChar = Chr(13) Then
            Button1.Focus()
        End If
    End Sub


    Private Sub VincularMedioPago_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If FormIsOpenYet("KeyBoardnew") = True Then
            KeyboardNew.Close()
            KeyboardNew.Dispose()
        End If
    End Sub
End Class
