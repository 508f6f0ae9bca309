''' <summary>
''' Lets the user pick a client as the third party for the current `ventas` document, looking it up
''' by the typed tax ID or through the `listaClientes` dialog. `LocalCliente` fills the ID label,
''' tax ID and name fields, and the other handlers read those fields, treating a `lblidcl` value of
''' 0 as "no third party". `Button5` copies the choice into `ventas` labels and shows its panel. The
''' two marking buttons apply or clear third-party marks on all existing `ventas.db1` rows through
''' `ventas.ImplementarMarcasTerceros`.
''' </summary>
Public Class FctTercerosAdd

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' The form is closed and then disposed, so a later open gets a fresh instance.
    ''' </summary>
    Private Sub mnusalir_Click(sender As Object, e As EventArgs) Handles mnusalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Routes through `mnusalir` so that all exit logic stays in one place.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        mnusalir.PerformClick()
    End Sub

    ''' <summary>
    ''' The marking buttons are enabled only when the sales grid has rows. `lblidcl` may already
    ''' hold an ID before loading, which shows the "defined" label.
    ''' </summary>
    Private Sub FctTercerosAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label49.Text = IDpais.ToString + " del Tercero"
        lblInformate.Text = "Tercero por definir"
        If ventas.db1.RowCount > 0 Then
            BtnDesmarca.Enabled = True
            BtnMarcaTodos.Enabled = True
        End If
        If Val(lblidcl.Text) > 0 Then
            lblInformate.Text = "Tercero Definido"
        End If
    End Sub

    ''' <summary>
    ''' The option text is set before the dialog opens, and the dialog opens modally only if it is
    ''' not already open.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Terceros"
        If FormIsOpenYet("listaClientes") = False Then
            listaClientes.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Fields are cleared first, so an empty lookup result leaves the third party undefined. In the
    ''' pipe-split result, field 0 is the ID, 1 the name, 2 the tax ID and 12 a flag. For example,
    ''' with "15|Ana|J1|…" and field 12 equal to "1", the function returns True. If there are fewer
    ''' than 13 fields, the exception is caught after the first fields are set and the function
    ''' returns False.
    ''' </summary>
    Friend Function LocalCliente(ByVal Bfind As String, ByVal Op As Short) As Boolean
        If Bfind = "" Then Return False
        If Bfind = "0" Then Return False
        Try
            Dim band As Boolean = False
            txtrif.Clear()
            lblidcl.Text = 0
            CmbNombre.Clear()
            lblInformate.Text = "Tercero por definir"
            Dim Result As String = ObtenerDatosdeClientes(Bfind, Op)
            If Result <> "" Then
                Dim Caracteres() As String = Split(Result, "|")
                lblidcl.Text = Val(Caracteres(0)) : txtrif.Text = Caracteres(2) : CmbNombre.Text = Caracteres(1)
                lblInformate.Text = "Tercero Definido"
                Dim SujetoEpecial As Integer = Val(Caracteres(12))
                If SujetoEpecial = 1 Then band = True
            End If
            Return band
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Return False
        End Try
    End Function
    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Pressing Enter looks up the typed tax ID with option 1. The return value is ignored.
            LocalCliente(txtrif.Text, 1)
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The ID is checked before the name and tax ID, so a selected client is required first.
        If Val(lblidcl.Text) = 0 Then
            MsgBox("¡Debe seleccionar el Cliente a Usar como Tercero!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
            Exit Sub
        End If
        If CmbNombre.Text = "" Or txtrif.Text = "" Then
            MsgBox("¡Debe seleccionar el " + IDpais.ToString + " del Tercero!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
            Exit Sub
        End If
        ventas.lblFacturacaTercerosPro.Text = 1 'Facturacion a terceros
        ventas.LblRifTerceros.Text = txtrif.Text
        ventas.lblNombreTerceros.Text = CmbNombre.Text
        ventas.lblidterceros.Text = Val(lblidcl.Text)
        ventas.PnlTerceros.Visible = True
        MsgBox("Se ha implementado la facturación a Terceros para este documento, todos los productos y servicios incluidos quedarán vincualdos al proceso!", MsgBoxStyle.Exclamation, "Facturación a terceros")
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub BtnMarcaTodos_Click(sender As Object, e As EventArgs) Handles BtnMarcaTodos.Click
        ' Marking needs both existing rows and a defined third party, followed by a Yes answer to
        ' the confirmation.
        If ventas.db1.RowCount = 0 Then
            Exit Sub
        End If
        If Val(lblidcl.Text) = 0 Then
            Exit Sub
        End If
        Dim res As Object = MsgBox("¿Desea Marcar todos los Items existentes a facturación por cuenta de terceros?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Marcar todos los items a facturación por cuenta de terceros")
        If res = MsgBoxResult.No Then
            Exit Sub
        End If
        ventas.ImplementarMarcasTerceros(True, CmbNombre.Text, txtrif.Text, Val(lblidcl.Text))
    End Sub

    Private Sub BtnDesmarca_Click(sender As Object, e As EventArgs) Handles BtnDesmarca.Click
        ' Unmarking does not require a selected third party. It passes empty values and 0.
        If ventas.db1.RowCount = 0 Then
            Exit Sub
        End If
        Dim res As Object = MsgBox("¿Desea quitar todas las marca de facturación a terceros implementadas previamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Quitar marcas de facturación por cuenta de terceros")
        If res = MsgBoxResult.No Then
            Exit Sub
        End If
        ventas.ImplementarMarcasTerceros(False, "", "", 0)
    End Sub
End Class
