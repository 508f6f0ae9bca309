' Runs the sellers form: loading fills the currency labels and the sale-origin and report-filter
' lists, then starts a query over all sellers through ClearConsult. The enabled state of cmdsalvar
' works as the pending-edit flag, and both ways of closing refuse to close while it is on.
' LimpiarCtrl empties the seller fields and then calls ClearConsult and ClearReport, so one reset
' clears the query settings, both grids and the total labels together.
Imports System.Drawing.Printing
Partial Public Class Vendedores
    Inherits System.Windows.Forms.Form

    Private Sub Vendedores_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancelling the close keeps the form open while a save is still available; otherwise the
        ' form is disposed here.
        If cmdsalvar.Enabled = True Then
            e.Cancel = True
            Exit Sub
        Else
            Me.Dispose()
        End If
    End Sub
    Private Sub Vendedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label86.BackColor = MyColorDordaBex
        Label2.Text = IDpais.ToString

        Cargar_Vendedores()
        Cargar_HistPay(0)
        lblmoneda.Text = Mone.ToString
        tlmonea.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString

        ' A secondary currency button is hidden when its code is empty or its internal exchange
        ' rate is zero; Or evaluates both sides, so the rate lookup also runs for an empty code.
        If Monex1.ToString = "" Or DevMonedaValorcambioInternaDBL(Monex1.ToString) = 0 Then
            tlmoneb.Visible = False
        End If

        If Monex2.ToString = "" Or DevMonedaValorcambioInternaDBL(Monex2.ToString) = 0 Then
            tlmonec.Visible = False
        End If

        Me.Location = New Point(4, 5)
        InicioInforme()
        CmbOrigen.Items.Clear()
        CmbOrigen.Items.Add("Todas las Ventas")
        CmbOrigen.Items.Add("Solo ventas de Contado")
        CmbOrigen.Items.Add("Solo ventas a Crédito")
        CmbOrigen.Items.Add("Solo ventas a Contado y Crédito Pagadas")
        CmbOrigen.Items.Add("Solo ventas a Contado y Crédito Pagadas en rango")
        CmbOrigen.Text = "Todas las Ventas"

        CmbFiltros.Items.Clear()
        CmbFiltros.Items.Add("Documentos")
        CmbFiltros.Items.Add("Documentos Agrupados")
        CmbFiltros.Items.Add("Productos y Servicios")
        CmbFiltros.Items.Add("Productos y Servicios Agrupados")
        CmbFiltros.Items.Add("Solo Productos")
        CmbFiltros.Items.Add("Solo Servicios")
        CmbFiltros.Text = "Documentos"
        PrepararColumnasDb2()
        ' The first query covers every seller, as after a reset.
        ClearConsult()
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' Same rule as FormClosing: the menu exit does nothing while a save is pending.
        If cmdsalvar.Enabled = True Then Exit Sub
        Me.Dispose()
        Me.Close()
    End Sub
    Private Sub LimpiarCtrl()
        ' The id and payroll number reset to 0 rather than blank, and so does the last receipt
        ' number.
        LblIdVende.Text = 0
        Txtvendedor.Clear()
        txtrif.Clear()
        Txtnnomina.Text = 0
        Txtarea.Clear()
        Tlcalcular.Enabled = False
        TxtPOrcent.Clear()
        LblFechaLastCom.Text = ""
        LblTotalLastComi.Text = ""
        LblLastMOnto.Text = ""
        LblNroUltimoRecibo.Text = 0

        ClearConsult()
        ClearReport()
    End Sub
    Public Sub ClearReport()
        Db2.Rows.Clear()
        DbHist.Rows.Clear()
        lb1.Text = ""
        lb2.Text = ""
        lb3.Text = ""
        lb4.Text = ""
        lb5.Text = ""
        Ltot1.Text = ""
        Ltot2.Text = ""
        Ltot3.Text = ""
        Ltot4.Text = ""
        Ltot5.Text = ""
    End Sub
    Public Sub ClearConsult()
        lblmoneda.Text = Mone.ToString
        LblNombreVende.Text = "Todos los Vendedores" 'reinicializarla la consulta
        TxtComiCalculo.Text = "0"
        InicioInforme()
        CmbOrigen.Text = "Todas las Ventas"
        CmbFiltros.Text = "Documentos"
        ' These answer labels copy the combo texts, so they must follow the two assignments above.
        LblorigenAnsw.Text = CmbOrigen.Text
        LblFilstroAnsw.Text = CmbFiltros.Text
        Me.TlPagar.Enabled = False
    End Sub
    Private Sub BloquearF(truep As Boolean)
        txtrif.ReadOnly = truep
        Txtarea.ReadOnly = truep
        Txtvendedor.ReadOnly = truep
        TxtPOrcent.ReadOnly = truep
        Txtnnomina.ReadOnly = truep
        ' Editing and grid browsing exclude each other: locking the text boxes enables Db1, and
        ' unlocking disables it.
        If truep = True Then
            Db1.Enabled = True
        Else
            Db1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Returns valor2 percent of valorini, so 2000 and 5 give 100; any exception yields 0.
    ''' </summary>
    Private Function Ajustarcomision(ByVal valorini As Double, ByVal valor2 As Double) As Double
        Dim l As Double
        Try
            l = (valor2 * valorini) / 100
        Catch ex As Exception
            l = 0
        End Try
        Return l
    End Function

End Class
