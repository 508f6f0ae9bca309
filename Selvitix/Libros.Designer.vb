<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Libros
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbmodo = New System.Windows.Forms.ComboBox()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.BtnExportar = New System.Windows.Forms.Button()
        Me.lbldondeE = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dbventas = New System.Windows.Forms.DataGridView()
        Me.dbcompras = New System.Windows.Forms.DataGridView()
        Me.dbresumen = New System.Windows.Forms.DataGridView()
        Me.FlowVentas = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowCompras = New System.Windows.Forms.FlowLayoutPanel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lblp13 = New System.Windows.Forms.Label()
        Me.lblp14 = New System.Windows.Forms.Label()
        Me.lblp20 = New System.Windows.Forms.Label()
        Me.elblp1 = New System.Windows.Forms.Label()
        Me.elblp2 = New System.Windows.Forms.Label()
        Me.elblp3 = New System.Windows.Forms.Label()
        Me.elblp4 = New System.Windows.Forms.Label()
        Me.elblp5 = New System.Windows.Forms.Label()
        Me.elblp6 = New System.Windows.Forms.Label()
        Me.elblp7 = New System.Windows.Forms.Label()
        Me.elblp8 = New System.Windows.Forms.Label()
        Me.elblp9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.cmbmoving, Me.date1, Me.date2, Me.Label2, Me.cmbmodo, Me.btnshow, Me.BtnExportar, Me.lbldondeE})
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 40)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 23)
        Me.Label1.Text = "Periodo:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(65, 9)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(80, 23)
        Me.cmbmoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoving.Items.AddRange(New Object() {"Mes", "Rango"})
        '
        'date1
        '
        Me.date1.Location = New System.Drawing.Point(150, 9)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 23)
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'date2
        '
        Me.date2.Location = New System.Drawing.Point(265, 9)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(110, 23)
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Enabled = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(380, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 23)
        Me.Label2.Text = "Modo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbmodo
        '
        Me.cmbmodo.Location = New System.Drawing.Point(425, 9)
        Me.cmbmodo.Name = "cmbmodo"
        Me.cmbmodo.Size = New System.Drawing.Size(100, 23)
        Me.cmbmodo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodo.Items.AddRange(New Object() {"Completo", "Resumido"})
        '
        'btnshow
        '
        Me.btnshow.Location = New System.Drawing.Point(530, 9)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(80, 23)
        Me.btnshow.Text = "Mostrar"
        '
        'BtnExportar
        '
        Me.BtnExportar.Location = New System.Drawing.Point(615, 9)
        Me.BtnExportar.Name = "BtnExportar"
        Me.BtnExportar.Size = New System.Drawing.Size(80, 23)
        Me.BtnExportar.Text = "Exportar"
        '
        'lbldondeE
        '
        Me.lbldondeE.Location = New System.Drawing.Point(700, 9)
        Me.lbldondeE.Name = "lbldondeE"
        Me.lbldondeE.Size = New System.Drawing.Size(270, 23)
        Me.lbldondeE.Text = ""
        Me.lbldondeE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldondeE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.TabPage1, Me.TabPage2, Me.TabPage3})
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.dbventas, Me.FlowVentas})
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Libro de Ventas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dbventas
        '
        Me.dbventas.AllowUserToAddRows = False
        Me.dbventas.AllowUserToDeleteRows = False
        Me.dbventas.ReadOnly = True
        Me.dbventas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbventas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbventas.Name = "dbventas"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.dbcompras, Me.FlowCompras})
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Libro de Compras"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dbcompras
        '
        Me.dbcompras.AllowUserToAddRows = False
        Me.dbcompras.AllowUserToDeleteRows = False
        Me.dbcompras.ReadOnly = True
        Me.dbcompras.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcompras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcompras.Name = "dbcompras"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dbresumen)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Resumen"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dbresumen
        '
        Me.dbresumen.AllowUserToAddRows = False
        Me.dbresumen.AllowUserToDeleteRows = False
        Me.dbresumen.ReadOnly = True
        Me.dbresumen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbresumen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbresumen.Name = "dbresumen"
        '
        'FlowVentas
        '
        Me.FlowVentas.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblp1, Me.lblp2, Me.lblp3, Me.lblp4, Me.lblp5, Me.lblp6, Me.lblp7, Me.lblp8, Me.lblp9, Me.lblp13, Me.lblp14, Me.lblp20})
        Me.FlowVentas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowVentas.Name = "FlowVentas"
        Me.FlowVentas.Size = New System.Drawing.Size(976, 96)
        '
        'FlowCompras
        '
        Me.FlowCompras.Controls.AddRange(New System.Windows.Forms.Control() {Me.elblp1, Me.elblp2, Me.elblp3, Me.elblp4, Me.elblp5, Me.elblp6, Me.elblp7, Me.elblp8, Me.elblp9})
        Me.FlowCompras.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.FlowCompras.Name = "FlowCompras"
        Me.FlowCompras.Size = New System.Drawing.Size(976, 96)
        '
        'lblp1
        '
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(110, 20)
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(110, 20)
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(110, 20)
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp4
        '
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(110, 20)
        Me.lblp4.Text = "0"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp5
        '
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(110, 20)
        Me.lblp5.Text = "0"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp6
        '
        Me.lblp6.Name = "lblp6"
        Me.lblp6.Size = New System.Drawing.Size(110, 20)
        Me.lblp6.Text = "0"
        Me.lblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp7
        '
        Me.lblp7.Name = "lblp7"
        Me.lblp7.Size = New System.Drawing.Size(110, 20)
        Me.lblp7.Text = "0"
        Me.lblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp8
        '
        Me.lblp8.Name = "lblp8"
        Me.lblp8.Size = New System.Drawing.Size(110, 20)
        Me.lblp8.Text = "0"
        Me.lblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp9
        '
        Me.lblp9.Name = "lblp9"
        Me.lblp9.Size = New System.Drawing.Size(110, 20)
        Me.lblp9.Text = "0"
        Me.lblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp13
        '
        Me.lblp13.Name = "lblp13"
        Me.lblp13.Size = New System.Drawing.Size(110, 20)
        Me.lblp13.Text = "0"
        Me.lblp13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp14
        '
        Me.lblp14.Name = "lblp14"
        Me.lblp14.Size = New System.Drawing.Size(110, 20)
        Me.lblp14.Text = "0"
        Me.lblp14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp20
        '
        Me.lblp20.Name = "lblp20"
        Me.lblp20.Size = New System.Drawing.Size(110, 20)
        Me.lblp20.Text = "0"
        Me.lblp20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp1
        '
        Me.elblp1.Name = "elblp1"
        Me.elblp1.Size = New System.Drawing.Size(110, 20)
        Me.elblp1.Text = "0"
        Me.elblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp2
        '
        Me.elblp2.Name = "elblp2"
        Me.elblp2.Size = New System.Drawing.Size(110, 20)
        Me.elblp2.Text = "0"
        Me.elblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp3
        '
        Me.elblp3.Name = "elblp3"
        Me.elblp3.Size = New System.Drawing.Size(110, 20)
        Me.elblp3.Text = "0"
        Me.elblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp4
        '
        Me.elblp4.Name = "elblp4"
        Me.elblp4.Size = New System.Drawing.Size(110, 20)
        Me.elblp4.Text = "0"
        Me.elblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp5
        '
        Me.elblp5.Name = "elblp5"
        Me.elblp5.Size = New System.Drawing.Size(110, 20)
        Me.elblp5.Text = "0"
        Me.elblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp6
        '
        Me.elblp6.Name = "elblp6"
        Me.elblp6.Size = New System.Drawing.Size(110, 20)
        Me.elblp6.Text = "0"
        Me.elblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp7
        '
        Me.elblp7.Name = "elblp7"
        Me.elblp7.Size = New System.Drawing.Size(110, 20)
        Me.elblp7.Text = "0"
        Me.elblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp8
        '
        Me.elblp8.Name = "elblp8"
        Me.elblp8.Size = New System.Drawing.Size(110, 20)
        Me.elblp8.Text = "0"
        Me.elblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp9
        '
        Me.elblp9.Name = "elblp9"
        Me.elblp9.Size = New System.Drawing.Size(110, 20)
        Me.elblp9.Text = "0"
        Me.elblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Libros
        '
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Libros"
        Me.Text = "Libros de Venta, Compras y Resumen"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents date2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbmodo As System.Windows.Forms.ComboBox
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents BtnExportar As System.Windows.Forms.Button
    Friend WithEvents lbldondeE As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents dbventas As System.Windows.Forms.DataGridView
    Friend WithEvents dbcompras As System.Windows.Forms.DataGridView
    Friend WithEvents dbresumen As System.Windows.Forms.DataGridView
    Friend WithEvents FlowVentas As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents FlowCompras As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents lblp4 As System.Windows.Forms.Label
    Friend WithEvents lblp5 As System.Windows.Forms.Label
    Friend WithEvents lblp6 As System.Windows.Forms.Label
    Friend WithEvents lblp7 As System.Windows.Forms.Label
    Friend WithEvents lblp8 As System.Windows.Forms.Label
    Friend WithEvents lblp9 As System.Windows.Forms.Label
    Friend WithEvents lblp13 As System.Windows.Forms.Label
    Friend WithEvents lblp14 As System.Windows.Forms.Label
    Friend WithEvents lblp20 As System.Windows.Forms.Label
    Friend WithEvents elblp1 As System.Windows.Forms.Label
    Friend WithEvents elblp2 As System.Windows.Forms.Label
    Friend WithEvents elblp3 As System.Windows.Forms.Label
    Friend WithEvents elblp4 As System.Windows.Forms.Label
    Friend WithEvents elblp5 As System.Windows.Forms.Label
    Friend WithEvents elblp6 As System.Windows.Forms.Label
    Friend WithEvents elblp7 As System.Windows.Forms.Label
    Friend WithEvents elblp8 As System.Windows.Forms.Label
    Friend WithEvents elblp9 As System.Windows.Forms.Label
End Class
