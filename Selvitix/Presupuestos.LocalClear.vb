' Resets a quote form to a blank state, shows the tax-inclusive price of the item row selected in
' the DBItems grid, and removes one or all item rows. A click or key release in the grid stores
' the current row index in Slrow. Removing a single row later uses that stored index. Every change
' to the grid's rows is followed by AutosumaFac. Toolbar buttons call the menu items through
' PerformClick, so both paths share one handler.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Empties the customer, search, price and quantity fields and the item grid. It picks the tax
    ''' label by IsContribuyente: DevTaxNameSTR(1) for true, (0) otherwise. It then sets the
    ''' currency text before DeterminaElCambio runs, and calls AutosumaFac last so the totals
    ''' reflect the emptied grid.
    ''' </summary>
    Private Sub LocalClear()
        lblEstado.Text = "Nuevo"
        LImpiarCliente()
        txtsearch.Clear()
        Label33.Text = "Existencias"
        Label36.Text = "Tipo"
        lblsearch.Text = ""
        lblfind.Text = ""
        txtprecio.Items.Clear()
        txtprecio.Text = CStr(0)
        txtcant.Clear()
        lbldepartament.Text = ""
        LblPrecioOriginal.Text = 0
        pbpicture.Image = Nothing
        lblexiste.Text = ""
        lbltipounidad.Text = ""
        If IsContribuyente = True Then
            lblivatipo.Text = DevTaxNameSTR(1)
        Else
            lblivatipo.Text = DevTaxNameSTR(0)
        End If

        DBItems.Rows.Clear()
        lbldpor.Text = 0
        lblprr.Text = 0
        TxtNombreCliente.Focus()

        PredefinirMOnedaAqui()
        DeterminaElCambio()
        AutosumaFac()
    End Sub
    ''' <summary>
    ''' The four checks run in turn, so if several items are checked, the later one overwrites the
    ''' text. If none is checked, the combo text stays as it was.
    ''' </summary>
    Public Sub PredefinirMOnedaAqui()
        If mnumoneda1.Checked = True Then CmbTipoMoneda.Text = Mone.ToString
        If mnumoneda2.Checked = True Then CmbTipoMoneda.Text = Monex1.ToString
        If mnumoneda3.Checked = True Then CmbTipoMoneda.Text = Monex2.ToString
        If mnumoneda4.Checked = True Then CmbTipoMoneda.Text = Monex3.ToString
    End Sub
    ''' <summary>
    ''' Enables the edit and return buttons, then maps esiva to a rate by comparing it with
    ''' DevTaxNameSTR(1) to (3). A name matching DevTaxNameSTR(4), or no match at all, gives 0. A
    ''' rate of 0 builds "1.0000", so the price shows unchanged.
    ''' </summary>
    Private Sub CalcularPrecioIva(ByVal precio As Double, ByVal esiva As String)
        Btndevol1.Enabled = True
        Tleditprod.Enabled = True
        Try
            Dim impuesto As Double
            If esiva = DevTaxNameSTR(1) Then
                impuesto = Iva1
            ElseIf esiva = DevTaxNameSTR(2) Then
                impuesto = Iva2
            ElseIf esiva = DevTaxNameSTR(3) Then
                impuesto = Iva3
            ElseIf esiva = DevTaxNameSTR(4) Then
                impuesto = 0
            Else : impuesto = 0
            End If
            ' Builds the multiplier as text: a rate of 13 formats as "13.00" (or "13,00"), whose
            ' dot or comma is removed, giving "1.1300"; Val reads it as 1.13, so a price
            ' of 100 shows 113.
            lblprecioiva.Text = My_Formati((precio * Val("1." & Replace(Replace(Format(impuesto, "00.00"), ",", ""), ".", ""))), DecTot, 0)
        Catch ex As Exception
            ' Any failure in the lookup or formatting shows 0 instead of raising.
            lblprecioiva.Text = 0
        End Try
    End Sub
    Private Sub DBItems_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DBItems.Click
        ' With no rows, CurrentRow would be Nothing. Column 4 is passed as the price and column 6
        ' as the tax name.
        If DBItems.Rows.Count = 0 Then Exit Sub
        Slrow = DBItems.CurrentRow.Index
        CalcularPrecioIva(DBItems.Item(4, Slrow).Value, DBItems.Item(6, Slrow).Value)
    End Sub
    Private Sub DBItems_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DBItems.KeyUp
        If DBItems.Rows.Count = 0 Then Exit Sub
        Slrow = DBItems.CurrentRow.Index
        CalcularPrecioIva(DBItems.Item(4, Slrow).Value, DBItems.Item(6, Slrow).Value)
    End Sub
    Private Sub DBItems_MouseClick(sender As Object, e As MouseEventArgs) Handles DBItems.MouseClick
        ' Opens the context menu at the pointer, relative to the grid. It does not update Slrow.
        If e.Button = MouseButtons.Right Then
            mc1.Show(DBItems, e.Location)
        End If
    End Sub

    Private Sub DevolverTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevolverTodosToolStripMenuItem.Click
        DBItems.Rows.Clear()
        AutosumaFac()
        Btndevol1.Enabled = False
        Tleditprod.Enabled = False
        DevolverTodosToolStripMenuItem.Enabled = False
    End Sub

    Private Sub DevolverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevolverToolStripMenuItem.Click
        ' Removes the row at the index stored by the last grid click or key release. Disabling the
        ' buttons afterwards means a new selection is needed before another single removal through
        ' them.
        If DBItems.Rows.Count = 0 Then Exit Sub
        DBItems.Rows.RemoveAt(Slrow)
        AutosumaFac()
        Btndevol1.Enabled = False
        Tleditprod.Enabled = False
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        DevolverTodosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btndevol1_Click(sender As Object, e As EventArgs) Handles Btndevol1.Click
        DevolverToolStripMenuItem.PerformClick()
    End Sub
    Private Sub T3_Click(sender As Object, e As EventArgs) Handles t3.Click
        Buscapedidospornumer(2)
    End Sub

    ''' <summary>
    ''' Forwards to the customer search menu item's handler.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        BuscarClientesToolStripMenuItem.PerformClick()
    End Sub


End Class
