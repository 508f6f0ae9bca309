''' <summary>
''' Records a consignment for the customer loaded into the sales form. On load it fills the customer
''' labels through PagosClienteAqui and ticks the link box when lblnro already holds a number. The
''' optional DirDespachos dialog receives the customer's address list. Processing passes lblnro and
''' the shipping address to ventas.DaleConsigna. Only on success does it empty the sales grid,
''' re-total it and close both forms.
''' </summary>
Public Class ConsignaProcess
    Private Sub btndespacha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndespacha.Click
        If Val(lblidcliente.Text) = 0 Then Exit Sub
        If lbldespachos.Text.Length = 0 Then Exit Sub
        My.Forms.DirDespachos.LblDespacho.Text = lbldespachos.Text
        My.Forms.DirDespachos.Text = "Direcciones de despacho - Consignaciones"
        My.Forms.DirDespachos.ShowDialog()
    End Sub

    Private Sub ConsignaProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lbltipodevenTa.Text = "Consignación en Proceso"
        Me.lbltipodevenTa.BackColor = MyColorDordaBex
        Me.Label1.Text = IDpais.ToString
        If Val(Me.lblidcliente.Text) > 0 Then
            PagosClienteAqui(CInt(Me.lblidcliente.Text))
        End If
        ' The link box starts enabled and ticked only when a document number above zero was set
        ' before the form opened.
        If Val(Me.lblnro.Text) > 0 Then
            chkvincula.Enabled = True
            chkvincula.CheckState = CheckState.Checked
        Else
            chkvincula.Enabled = False
            chkvincula.CheckState = CheckState.Unchecked
        End If
    End Sub
    Public Sub LimpiarAqui()
        Me.lblidcliente.Text = CStr(0)
        Me.lblrif.Text = ""
        Me.lbldir.Text = ""
        ' Resets the shipping address to the text "0".
        Me.lbldirdespacha.Text = CStr(0)
        Me.btndespacha.Enabled = False
    End Sub

    Friend Sub PagosClienteAqui(ByVal bfind As Integer)
        If bfind = 0 Then
            Exit Sub
        End If
        Try
            Dim QQ As String
            QQ = ObtenerDatosdeClientes(CStr(bfind), 0)
            If QQ = "" Then
                LimpiarAqui()
            Else
                ' Fields are pipe-separated; a reply with fewer than 16 fields raises an index
                ' error, which the Catch turns into a cleared customer.
                Dim QC() As String = Split(QQ, "|")
                Me.lblidcliente.Text = CStr(Val(QC(0)))
                Me.lblp1.Text = QC(1)
                Me.lblrif.Text = QC(2)
                Me.lbldir.Text = QC(3)
                ' The main address is the default shipping address until changed.
                Me.lbldirdespacha.Text = Me.lbldir.Text
                Me.lbldespachos.Text = QC(15)
                ' The address-picker button is enabled only when the address list is longer than
                ' four characters.
                If Me.lbldespachos.Text.Length > 4 Then
                    Me.btndespacha.Enabled = True
                Else
                    Me.btndespacha.Enabled = False
                End If
            End If
        Catch ex As Exception
            LimpiarAqui()
        End Try
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprocesa.Click
        If Val(Me.lblidcliente.Text) = 0 Then
            MsgBox("¡No hay ningún Cliente asignado!", MsgBoxStyle.Exclamation, "Debe existir un cliente para esta operación")
            Exit Sub
        End If
        ' If DaleConsigna returns False, both forms stay open unchanged.
        If My.Forms.ventas.DaleConsigna(CInt(Val(lblnro.Text)), lbldirdespacha.Text) = False Then Exit Sub
        My.Forms.ventas.db1.Rows.Clear()
        My.Forms.ventas.AutosumaFac()
        My.Forms.ventas.Close()
        My.Forms.ventas.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub chkvincula_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkvincula.CheckedChanged
        ' The Focused test ignores the change made in Load, so only user clicks run this.
        ' Unticking sets the number to 0, and ticking restores it from lblnro.Tag.
        If chkvincula.Focused = False Then Exit Sub
        If Val(lblnro.Tag) = 0 Then Exit Sub
        If chkvincula.CheckState = CheckState.Checked Then
            lblnro.Text = CStr(lblnro.Tag)
        Else
            lblnro.Text = CStr(0)
        End If
    End Sub
End Class
