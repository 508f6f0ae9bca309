' Sets up the self-service order screen and switches it between a full-screen welcome panel and
' the working order view. On load, the grids are built and the form checks whether an order is
' already in progress. If one is, it opens straight into the order view; otherwise it shows the
' welcome panel. Layout is then scaled up for taller screens. Pressing Enter in the search box
' cleans the text and starts a search.
Imports System.Drawing.Drawing2D
Imports iTextSharp.text.pdf
Imports ZXing
Imports ZXing.Common
Imports MySql.Data.MySqlClient
Imports DTPDFiscalCOM
Imports System.Web.Script.Serialization
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports System.Web
Imports DPFP

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        TxtSearch.Clear()
        TxtSearch.Focus()
    End Sub
    ''' <summary>
    ''' True shows the welcome panel and starts a fresh customer on the first tab; False hides it
    ''' and re-enables input. Timer3 runs only while the welcome panel is shown.
    ''' </summary>
    Public Sub MontarPanelMain(nx As Boolean)
        If nx Then
            Dim VapoyaCambio As String = " - " & Mone.ToString & "/" & Monex2.ToString & Vmonexa2
            ' When Monex2 is empty, the second rate part is dropped, so the label shows only the
            ' Mone/Monex1 rate.
            If Monex2.ToString = "" Then
                VapoyaCambio = ""
            End If
            lblTasaCool.Text = "Tasa Cambio " & Mone.ToString & "/" & Monex1.ToString & Vmonexa1 & VapoyaCambio
            PnlWelcome.Visible = True
            PnlWelcome.Dock = DockStyle.Fill
            TlMain.Dock = DockStyle.Fill
            ' Disabling TblMainAll blocks all order input behind the welcome panel.
            TblMainAll.Enabled = False
            Timer3.Enabled = True
            NuevoCliente()
            TabMain.SelectTab(0)
        Else
            PnlWelcome.Visible = False
            TblMainAll.Enabled = True
            Timer3.Enabled = False
            TxtSearch.Focus()
        End If
    End Sub
    Private Sub AutoPagoPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        IiniciaConfigPublicity()
        IniciarGridPedido()
        IniciarGridBusqueda()
        ConfiguraGridPagos()
        ComprobarEnuso()
        lbladd.BackColor = MyColorDordaBex
        ' Both conditions are always evaluated because And does not short-circuit. Non-numeric
        ' order text gives Val 0, so the welcome panel is shown.
        If db1.RowCount > 0 And Val(lblPedido.Text) > 0 Then
            MontarPanelMain(False)
            TxtSearch.Focus()
        Else
            MontarPanelMain(True)
            ' Timer1 is set to 2000 ms only on the welcome path; the resume path keeps its
            ' existing interval.
            Timer1.Interval = 2000
        End If
        ChangeSizeApariencia()
        LocaliniciaAutoGrid()
    End Sub
    Public Sub ChangeSizeApariencia()
        Dim ancho As Integer = Me.Width
        Dim alto As Integer = Me.Height
        Dim Vancho As Integer = 1920
        Dim Valto As Integer = 1080
        lblResoluc.Text = "Resolución de Pantalla - Ancho: " & ancho & " x Alto: " & alto
        ' Only the height is tested, and only screens taller than 1080 are resized. A 1920x1200
        ' screen is resized; a 2560x1080 screen keeps the designer sizes.
        If alto > Valto Then
            TableAllP.RowStyles(0).Height = 120
            TblMainAll.RowStyles(0).Height = 100
            lblCustomer.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblCountIn.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblBusqueda.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblPagar.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            lblDescartar.Font = New Font(lblCustomer.Font.FontFamily, 30, lblCustomer.Font.Style)
            TblCustomers.RowStyles(0).Height = 30
            TblCustomers.RowStyles(1).Height = 40
            TblCustomers.RowStyles(2).Height = 30
            ' tbl1 rows 0 and 3 are set again further down, so their final heights are 300 and
            ' 120.
            tbl1.RowStyles(0).Height = 400
            tbl1.RowStyles(3).Height = 150
            tbl1.Font = New Font(tbl1.Font.FontFamily, 20, tbl1.Font.Style)
            TlAdd.Font = New Font(TlAdd.Font.FontFamily, 20, TlAdd.Font.Style)
            sizeItemsGrid = 90
            lblPrecioFin.Font = New Font(lblPrecioFin.Font.FontFamily, 22, lblPrecioFin.Font.Style)
            LblTotalMain.Font = New Font(LblTotalMain.Font.FontFamily, 40, LblTotalMain.Font.Style)
            lblTotalMainDiv.Font = New Font(lblTotalMainDiv.Font.FontFamily, 40, lblTotalMainDiv.Font.Style)
            Tbl5.RowStyles(0).Height = 50
            tbl1.RowStyles(0).Height = 300
            tbl1.RowStyles(3).Height = 120
            tblBUsqueda.RowStyles(0).Height = 120
            tblBUsqueda.RowStyles(2).Height = 15
            BtnFacturar.Font = New Font(BtnFacturar.Font.FontFamily, 40, BtnFacturar.Font.Style)
            TbPay.RowStyles(3).Height = 150
            TblPagos.RowStyles(0).Height = 120
            BtnAddMedios.Font = New Font(BtnAddMedios.Font.FontFamily, 20, BtnAddMedios.Font.Style)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the item grid from scratch, so any previous columns and rows are discarded. The
    ''' integer names passed to Add become the strings "1" to "7", so every column name matches its
    ''' position 0 to 9.
    ''' </summary>
    Sub IniciarGridPedido()
        Dim imgColumn5 As New DataGridViewImageColumn
        imgColumn5.Name = "0"
        imgColumn5.HeaderText = "."
        imgColumn5.ImageLayout = DataGridViewImageCellLayout.Zoom

        Dim imgColumn10 As New DataGridViewImageColumn
        imgColumn10.Name = "8"
        imgColumn10.HeaderText = ""
        imgColumn10.ImageLayout = DataGridViewImageCellLayout.Zoom

        Dim imgColumn11 As New DataGridViewImageColumn
        imgColumn11.Name = "9"
        imgColumn11.HeaderText = ""
        imgColumn11.ImageLayout = DataGridViewImageCellLayout.Zoom

        DbItems.Columns.Clear()
        DbItems.Columns.Add(imgColumn5)
        DbItems.Columns.Add(1, "Producto")
        DbItems.Columns.Add(2, "Precio " & Mone.ToString)
        DbItems.Columns.Add(3, "Sub Total " & Mone.ToString)
        DbItems.Columns.Add(4, "Cantidad")
        DbItems.Columns.Add(5, "Código")
        DbItems.Columns.Add(6, "CCE")
        DbItems.Columns.Add(7, "QuitCode")
        DbItems.Columns.Add(imgColumn10)
        DbItems.Columns.Add(imgColumn11)
        ' The code, CCE and QuitCode columns stay hidden, so they only carry values for the code
        ' that reads them.
        DbItems.Columns(5).Visible = False
        DbItems.Columns(6).Visible = False
        ' The product column takes three ninths of the grid width, so a 900 px grid gives 300 px.
        DbItems.Columns(1).Width = (DbItems.Width / 9) * 3
        DbItems.Columns(7).Visible = False

        DbItems.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbItems.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbItems.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DbItems.Rows.Clear()

        ELocal_inicia(db1)
    End Sub
    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        ' Only Enter (character 13) triggers a search; other keys type normally.
        If e.KeyChar = Chr(13) Then
            ' The text is trimmed and single quotes are removed before searching. If nothing is
            ' left, no search runs.
            TxtSearch.Text = Replace(Trim(TxtSearch.Text), "'", "")
            If TxtSearch.Text = "" Then
                Exit Sub
            End If
            EjecutarTxtSearckProcess(True)
        End If
    End Sub

End Class
