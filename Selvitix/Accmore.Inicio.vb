' Sets up and drives a form that lists items in a grid with cost, five price levels and their
' margin percentages, plus packing and discount data. On load the form colours its label, builds
' the grid columns once, pins its position and captions the currency menu entries from Mone,
' Monex1 and Monex2. The filter menu handlers record the chosen filter name in lblavise and open a
' modal picker, and Imprimirtodos later prints the grid under that same caption. Closing is
' refused while TipTon is set, so the exit menu item and the window close box share one guard.
Option Explicit On
Option Strict Off
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Close from the exit menu item also arrives here; with TipTon true the close is cancelled and
    ''' the form stays open, otherwise it is disposed.
    ''' </summary>
    Private Sub Accmore_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If TipTon Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", MsgBoxStyle.Exclamation, "Salir de funciones")
            e.Cancel = True
        Else
            e.Cancel = False
            Me.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' LocalColumns must run before any rows are loaded, since every grid access in this form
    ''' relies on its fixed column indexes.
    ''' </summary>
    Private Sub Accmore_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.lblacciones.BackColor = MyColorDordaBex

        LocalColumns()
        Me.Location = New Point(4, 5)

        Linkdeacciones("")
        ' These captions carry the current currency names, so they reflect the values of Mone,
        ' Monex1 and Monex2 when the form loads.
        Me.mnudefine1.Text = "Cambiar a Moneda Principal " & Mone.ToString
        Me.mnudefine2.Text = "Cambiar a Moneda Secundaria " & Monex1.ToString
        Me.mnudefine3.Text = "Cambiar a Moneda Terciaria " & Monex2.ToString
        mnuajustacostomonedasx.Text = "Ajustar precios de costo con error al cambiar a moneda " & Monex1.ToString

    End Sub

    ''' <summary>
    ''' Returns at once when the grid already has more than one column, so repeated calls never
    ''' duplicate columns. Under Option Strict Off, Columns.Add(1, "Codigo") uses the number as the
    ''' column name, so the text columns are named "1" to "25" and line up with their indexes.
    ''' </summary>
    Friend Sub LocalColumns()
        If dbchargue.ColumnCount > 1 Then Exit Sub
        dbchargue.Columns.Clear()

        Dim CadCheck As New DataGridViewCheckBoxColumn
        CadCheck.Name = "0"
        CadCheck.HeaderText = "Aplicar"
        dbchargue.Columns.Add(CadCheck)

        dbchargue.Columns.Add(1, "Codigo")
        dbchargue.Columns.Add(2, "Detalle")
        dbchargue.Columns.Add(3, "Moneda")
        ' The tax column takes its header from IVApais instead of a fixed text.
        dbchargue.Columns.Add(4, IVApais.ToString)
        dbchargue.Columns.Add(5, "Costo Factura")
        dbchargue.Columns.Add(6, "% Direc.")
        dbchargue.Columns.Add(7, "% Indir.")
        dbchargue.Columns.Add(8, "Costo Full")
        ' Each price column (9, 11, 13, 15, 17) is followed directly by its own "% Ganancia"
        ' column.
        dbchargue.Columns.Add(9, "Precio 1")
        dbchargue.Columns.Add(10, "% Ganancia")
        dbchargue.Columns.Add(11, "Precio 2")
        dbchargue.Columns.Add(12, "% Ganancia")
        dbchargue.Columns.Add(13, "Precio 3")
        dbchargue.Columns.Add(14, "% Ganancia")
        dbchargue.Columns.Add(15, "Precio 4")
        dbchargue.Columns.Add(16, "% Ganancia")
        dbchargue.Columns.Add(17, "Precio 5")
        dbchargue.Columns.Add(18, "% Ganancia")

        dbchargue.Columns.Add(19, "Tipo")
        dbchargue.Columns.Add(20, "Unidad")
        dbchargue.Columns.Add(21, "% Dcto.")
        dbchargue.Columns.Add(22, "% Comi.")
        dbchargue.Columns.Add(23, "Qty Empaque")
        dbchargue.Columns.Add(24, "Ext. Agotada")
        dbchargue.Columns.Add(25, "Costo Ponderado")


        dbchargue.Columns(0).Width = 50
        dbchargue.Columns(2).Width = 200
        dbchargue.Columns(3).Width = 40
        dbchargue.Columns(4).Width = 40
        dbchargue.Columns(6).Width = 50
        dbchargue.Columns(7).Width = 50

        ' Only the numeric cost, percentage and price columns (5 to 18 and 25) are right aligned.
        dbchargue.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbchargue.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

    End Sub
    ''' <summary>
    ''' Only i = 0 prints anything; any other value returns without output. The arrays run in
    ''' parallel, one entry per printed column. iSetEnd is iSetLarge shifted right by one with a
    ''' leading 0, so entry k holds the width of column k-1; for example, entry 2 is 200, the width
    ''' of Detalle.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim iSetStart() As Integer
        Dim iSetLarge() As Integer
        Dim prtmermelada As New OpcionPrint
        Dim iSetEnd() As Integer
        Dim iSetCheck() As Integer
        Dim iString() As String
        Dim iAlingA() As Integer

        If i = 0 Then
            ' The selection leaves out the percentage columns and keeps code, detail, currency,
            ' tax, invoice cost, full cost and the five prices.
            iSetStart = New Integer() {1, 2, 3, 4, 5, 8, 9, 11, 13, 15, 17}
            iSetLarge = New Integer() {70, 200, 50, 50, 100, 100, 100, 100, 100, 100, 100}

            iSetEnd = New Integer() {0, 70, 200, 50, 50, 100, 100, 100, 100, 100, 100}
            ' The last seven entries, starting at invoice cost, are marked 1; the four text-like
            ' columns are marked 0.
            iSetCheck = New Integer() {0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1}
            iString = New String() {"", "", "", "", "", "", "", "", "", "", ""}
            iAlingA = New Integer() {70, 200, 50, 50, 100, 100, 100, 100, 100, 100, 100}


            ' lblavise.Text, which the filter handlers set, becomes the caption passed to the
            ' report.
            prtmermelada.MadeReportPrinted(iNorma, dbchargue, dbchargue.RowCount - 1, lblavise.Text, "", 6, 7, True, iSetStart, iSetLarge, iSetEnd, iSetCheck, iString, iAlingA, Nothing, True)
        End If
    End Sub


    ''' <summary>
    ''' The three Departamentos handlers differ only in their caption and the IniciaLocal argument
    ''' (0, 1 or 3). lblllamada and IniciaLocal are set before ShowDialog so they are in place when
    ''' the modal dialog runs.
    ''' </summary>
    Private Sub DepartamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DepartamentoToolStripMenuItem.Click
        lblavise.Text = "Departamento"
        Departamentos.lblllamada.Text = 6
        Departamentos.IniciaLocal(0)
        Departamentos.ShowDialog()
    End Sub

    Private Sub SubDepartamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubDepartamentoToolStripMenuItem.Click
        lblavise.Text = "Sub-Departamento"
        Departamentos.lblllamada.Text = 6
        Departamentos.IniciaLocal(1)
        Departamentos.ShowDialog()
    End Sub

    Private Sub MarcaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcaToolStripMenuItem.Click
        lblavise.Text = "Marcas"
        Departamentos.lblllamada.Text = 6
        Departamentos.IniciaLocal(3)
        Departamentos.ShowDialog()
    End Sub

    ''' <summary>
    ''' The supplier filter uses a separate form whose lblaccion is set to 5 before it opens
    ''' modally.
    ''' </summary>
    Private Sub ProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProveedorToolStripMenuItem.Click
        lblavise.Text = "Proveedores"
        proveedor.lblaccion.Text = 5
        proveedor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears earlier results and the grid, then unlocks txtfilt1 for a keyword. lblaa1 is assigned
    ''' twice, so only the second text, the Enter prompt, is shown.
    ''' </summary>
    Private Sub QueContengaLaPalabraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QueContengaLaPalabraToolStripMenuItem.Click
        lblavise.Text = "Que Contenga..."
        limpiarLocal()
        dbchargue.Rows.Clear()
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba la palabra y pulse Enter"
        txtfilt1.Focus()
    End Sub

End Class
