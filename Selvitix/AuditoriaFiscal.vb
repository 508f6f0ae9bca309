''' <summary>
''' A form that summarizes the company's fiscal setup in a three-column grid and offers printing,
''' export and links to related fiscal reports. On load it sizes the grid, colors the title label,
''' disables the fiscal-info menu unless Pfiscal is set, and fills the grid. The information menu
''' item refills the grid. Printing and export both take whatever rows Db1 holds, and add
''' Main.LblFecaja.Text to the title.
''' </summary>
Public Class AuditoriaFiscal

    Private Sub AuditoriaFiscal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call IniciarGrid()
        lblopcione.BackColor = MyColorDordaBex

        If Not Pfiscal Then
            VerConsToolStripMenuItem.Enabled = False
        End If
        InformacionGeneral()
    End Sub
    Public Sub IniciarGrid()
        Db1.Columns.Clear()
        'Agrega Columnas
        Db1.Columns.Add(0, "Descripción")
        Db1.Columns.Add(1, "Valores")
        Db1.Columns.Add(2, "...")
        ' Column widths split the form width less 50 into quarters: for a width of 850, MyW is 800
        ' and Mt is 200, giving 600, 150 and 50, so the last two columns add up to one quarter.
        Dim MyW As Integer = Me.Width - 50
        Dim Mt As Integer = MyW / 4
        Db1.Columns.Item(0).Width = Mt * 3
        Db1.Columns.Item(1).Width = Mt - (Mt / 4)
        Db1.Columns.Item(2).Width = Mt / 4

        Db1.Columns.Item(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Clearing rows after rebuilding the columns leaves an empty grid for InformacionGeneral
        ' to fill.
        Db1.Rows.Clear()

    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AuditoriaFiscal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        MyBase.Dispose()
    End Sub

    Private Sub ClientesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem1.Click
        InformacionGeneral()
    End Sub
    Private Sub InformacionGeneral()
        ' Rows are cleared first so that refilling from the menu does not append a second copy of
        ' the summary.
        Db1.Rows.Clear()
        lblopcione.Text = "Informacion General"

        Db1.Rows.Add("Empresa: " + NombreEmpresa.ToString)
        Db1.Rows.Add(IDpais.ToString + ": " + RifEmpresa.ToString)
        Db1.Rows.Add("Tipo de Contribuyente: " + ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

        ' The three registered tax rates are joined with spaces into a single row, not one row per
        ' rate.
        Dim h As String = "Tasas de " + IVApais.ToString + " Registradas: " & Iva1 & "   " & Iva2 & "  " & Iva3
        Db1.Rows.Add(h)

        Dim ImpInfo As String = "Forma Libre, o por lo menos en este equipo"
        ' The checks run in order, so digital invoicing wins over a fiscal machine, which wins
        ' over the free-form default; if both flags are set, the text is the digital invoicing
        ' one.
        If Pfiscal Then ImpInfo = "Utiliza Maquina Fiscal "
        If UsingDigInvoice Then ImpInfo = "Utiliza Facturación digital"

        Db1.Rows.Add("Metodo de Facturación Implementado")
        Db1.Rows.Add(ImpInfo + " " + ImpFact.ToString)


    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Call ImprimirAlla(0, True) 'verifica si hay impresora conectada
    End Sub
    Public Sub ImprimirAlla(ByVal i As Short, ByVal iNorma As Boolean)
        Dim nada = New OpcionPrint
        ' Only layout 0 is defined; any other value of i prints nothing.
        If i = 0 Then
            Dim Ancho() As Integer = {0, 1}
            Dim Alto() As Integer = {600, 100}
            Dim Left() As Integer = {0, 600}
            Dim Top() As Integer = {0, 1}
            Dim Alineado() As String = {"", ""}
            Dim FontStyle(1) As Integer
            Dim PaginaEstaVacia = False
            ' The last row index is passed rather than the row count, and the grid's current
            ' section label is used as the subtitle.
            nada.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, "Auditoría Fiscal " + Main.LblFecaja.Text, lblopcione.Text, 10, 10,
                                  PaginaEstaVacia, Ancho, Alto, Left, Top, Alineado, FontStyle, 0, False)
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' An empty grid returns before any dialog is shown.
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim SaveFileDialog1 As New SaveFileDialog

        SaveFileDialog1.Title = "Exportar Auditoría Fiscal"
        SaveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' A tab delimiter is used whichever filter is chosen, and a False result is
                ' reported to the user, while exceptions from the dialog or the export go to the
                ' catch below.
                If Not ExportarReporteS(Db1, "Auditoría Fiscal " + Main.LblFecaja.Text, SaveFileDialog1.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, SaveFileDialog1.Title)
            End If
        Catch ex As System.Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, SaveFileDialog1.Title)
        End Try


    End Sub

    Private Sub VerConsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerConsToolStripMenuItem.Click
        FiscalInf.ShowDialog()
    End Sub

    Private Sub ProveedoresToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ProveedoresToolStripMenuItem1.Click
        ' The books form opens on the month that contains the cash date shown on the main form.
        Libros.date1.Value = CDate(Main.LblFecaja.Text)
        Libros.cmbmoving.Text = "Mes"

        Libros.MdiParent = Main
        Libros.Show()
    End Sub

    Private Sub VerReporteDeDocumentosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerReporteDeDocumentosToolStripMenuItem.Click
        ' The documents report uses the cash date as both its start and its end date, in the
        ' currency held by Mone.
        RventasNew.SetDatosIniciales("", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "Reporte de Documentos", "", "", Mone.ToString, 1)
        RventasNew.MdiParent = Main
        RventasNew.Show()
    End Sub
End Class
