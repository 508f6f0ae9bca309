Partial Public Class RetMcpalEmite

    ''' <summary>
    ''' Total a retener = monto base (txtb1) por el porcentaje (txtPorcent) / 100; un campo que no
    ''' es número cuenta como 0. Por ejemplo, base 1000 al 3% retiene 30.
    ''' </summary>
    Private Sub MeSumar()
        Dim montoBase As Double = 0
        Dim porcentaje As Double = 0
        If IsNumeric(txtb1.Text) Then montoBase = CDbl(txtb1.Text)
        If IsNumeric(txtPorcent.Text) Then porcentaje = CDbl(txtPorcent.Text)
        lblTotaRetiene.Text = My_Formati(montoBase * porcentaje / 100, DecTot, 1)
    End Sub

    Private Sub TlNuevo_Click(sender As Object, e As EventArgs) Handles TlNuevo.Click
        PulsarBotonNUevo()
    End Sub

    ''' <summary>
    ''' Comienza un comprobante nuevo: limpia la ficha y la deja editable (Nnuevo 0 = nuevo).
    ''' </summary>
    Public Sub PulsarBotonNUevo()
        Limpiar()
        Nnuevo = 0
        tbGrid.Enabled = True
        TxtNombre.ReadOnly = False
        TxtConcepto.ReadOnly = False
        TlEditarComprobante.Enabled = False
        TlAnular.Enabled = False
        TlAplicaRetenc.Enabled = True
        TlCancel.Enabled = True
        TlNuevo.Enabled = False
        txtrif.Focus()
    End Sub

    ''' <summary>
    ''' Busca al sujeto por RIF en proveedores y llena sus datos; True solo si lo encontró.
    ''' </summary>
    Friend Function BuscarProv(ByVal Bfind As String) As Boolean
        If Bfind = "" Then Return False
        Try
            Dim GetP As String = ObtenerDatosdeProveedores(Bfind, 1)
            lblIdProveedor.Text = 0
            lblmail.Text = ""
            lblInforma.Text = "Proveedor No encontrado"
            If GetP = "" Then Return False
            Dim Dato() As String = Split(GetP, "|")
            TxtNombre.Text = Dato(1)
            lblIdProveedor.Text = Val(Dato(0))
            txtDirecction.Text = Dato(3)
            lblmail.Text = Dato(5)
            If lblmail.Text.Length < 3 Then Tlemail.Enabled = False
            lblInforma.Text = "Proveedor Existente"
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
