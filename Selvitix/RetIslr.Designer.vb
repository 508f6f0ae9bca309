<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetIslr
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnro = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.datefecha1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtserial = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtporcentaje = New System.Windows.Forms.TextBox()
        Me.btnprop = New System.Windows.Forms.Button()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtcomprobante = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dateretencion = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtretenido = New System.Windows.Forms.TextBox()
        Me.BtnGuardar = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.DateMes = New System.Windows.Forms.DateTimePicker()
        Me.Db1 = New System.Windows.Forms.DataGridView()
        Me.lblsuma = New System.Windows.Forms.Label()
        Me.BtnEliminar = New System.Windows.Forms.Button()
        Me.BtnSalir = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(820, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Nuevo"
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Tipo documento:"
        '
        'cmbtipo
        '
        Me.cmbtipo.Location = New System.Drawing.Point(125, 32)
        Me.cmbtipo.Size = New System.Drawing.Size(150, 22)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown
        Me.cmbtipo.Items.Add("01 Factura")
        Me.cmbtipo.Items.Add("02 Nota de Débito")
        Me.cmbtipo.Items.Add("03 Nota de Crédito")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(285, 34)
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Número:"
        '
        'txtnro
        '
        Me.txtnro.Location = New System.Drawing.Point(355, 32)
        Me.txtnro.Size = New System.Drawing.Size(120, 22)
        Me.txtnro.Name = "txtnro"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(485, 34)
        Me.Label3.Size = New System.Drawing.Size(50, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Fecha:"
        '
        'datefecha1
        '
        Me.datefecha1.Location = New System.Drawing.Point(535, 32)
        Me.datefecha1.Size = New System.Drawing.Size(110, 22)
        Me.datefecha1.Name = "datefecha1"
        Me.datefecha1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 62)
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Serial / Control:"
        '
        'txtserial
        '
        Me.txtserial.Location = New System.Drawing.Point(125, 60)
        Me.txtserial.Size = New System.Drawing.Size(150, 22)
        Me.txtserial.Name = "txtserial"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(285, 62)
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "% Ret.:"
        '
        'txtporcentaje
        '
        Me.txtporcentaje.Location = New System.Drawing.Point(355, 60)
        Me.txtporcentaje.Size = New System.Drawing.Size(60, 22)
        Me.txtporcentaje.Name = "txtporcentaje"
        '
        'btnprop
        '
        Me.btnprop.Location = New System.Drawing.Point(535, 58)
        Me.btnprop.Size = New System.Drawing.Size(110, 26)
        Me.btnprop.Name = "btnprop"
        Me.btnprop.Text = "Buscar"
        '
        'lblpedido
        '
        Me.lblpedido.Location = New System.Drawing.Point(660, 34)
        Me.lblpedido.Size = New System.Drawing.Size(60, 20)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Text = "0"
        Me.lblpedido.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 92)
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Cliente:"
        '
        'lblrif
        '
        Me.lblrif.Location = New System.Drawing.Point(125, 92)
        Me.lblrif.Size = New System.Drawing.Size(150, 20)
        Me.lblrif.Name = "lblrif"
        '
        'lblcliente
        '
        Me.lblcliente.Location = New System.Drawing.Point(285, 92)
        Me.lblcliente.Size = New System.Drawing.Size(360, 20)
        Me.lblcliente.Name = "lblcliente"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 116)
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Base imponible:"
        '
        'lblbase
        '
        Me.lblbase.Location = New System.Drawing.Point(125, 116)
        Me.lblbase.Size = New System.Drawing.Size(150, 20)
        Me.lblbase.Name = "lblbase"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(285, 116)
        Me.Label8.Size = New System.Drawing.Size(70, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Total:"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(355, 116)
        Me.lbltotal.Size = New System.Drawing.Size(150, 20)
        Me.lbltotal.Name = "lbltotal"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 146)
        Me.Label9.Size = New System.Drawing.Size(110, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Comprobante:"
        '
        'txtcomprobante
        '
        Me.txtcomprobante.Location = New System.Drawing.Point(125, 144)
        Me.txtcomprobante.Size = New System.Drawing.Size(150, 22)
        Me.txtcomprobante.Name = "txtcomprobante"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(285, 146)
        Me.Label10.Size = New System.Drawing.Size(70, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Fecha ret.:"
        '
        'dateretencion
        '
        Me.dateretencion.Location = New System.Drawing.Point(355, 144)
        Me.dateretencion.Size = New System.Drawing.Size(110, 22)
        Me.dateretencion.Name = "dateretencion"
        Me.dateretencion.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(475, 146)
        Me.Label11.Size = New System.Drawing.Size(60, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Retenido:"
        '
        'txtretenido
        '
        Me.txtretenido.Location = New System.Drawing.Point(535, 144)
        Me.txtretenido.Size = New System.Drawing.Size(110, 22)
        Me.txtretenido.Name = "txtretenido"
        '
        'BtnGuardar
        '
        Me.BtnGuardar.Location = New System.Drawing.Point(660, 142)
        Me.BtnGuardar.Size = New System.Drawing.Size(140, 28)
        Me.BtnGuardar.Name = "BtnGuardar"
        Me.BtnGuardar.Text = "Aplicar Retención"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 184)
        Me.Label12.Size = New System.Drawing.Size(110, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Mes:"
        '
        'DateMes
        '
        Me.DateMes.Location = New System.Drawing.Point(125, 182)
        Me.DateMes.Size = New System.Drawing.Size(110, 22)
        Me.DateMes.Name = "DateMes"
        Me.DateMes.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Db1
        '
        Me.Db1.Location = New System.Drawing.Point(12, 212)
        Me.Db1.Size = New System.Drawing.Size(796, 270)
        Me.Db1.Name = "Db1"
        Me.Db1.AllowUserToAddRows = False
        Me.Db1.ReadOnly = True
        Me.Db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Db1.RowHeadersVisible = False
        Me.Db1.Columns.Add("c0", "Nro.")
        Me.Db1.Columns.Add("c1", "Fecha")
        Me.Db1.Columns.Add("c2", "Comprobante")
        Me.Db1.Columns.Add("c3", "Tipo")
        Me.Db1.Columns.Add("c4", "Documento")
        Me.Db1.Columns.Add("c5", "RIF")
        Me.Db1.Columns.Add("c6", "Cliente")
        Me.Db1.Columns.Add("c7", "Base")
        Me.Db1.Columns.Add("c8", "Retenido")
        Me.Db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        '
        'lblsuma
        '
        Me.lblsuma.Location = New System.Drawing.Point(12, 490)
        Me.lblsuma.Size = New System.Drawing.Size(500, 20)
        Me.lblsuma.Name = "lblsuma"
        '
        'BtnEliminar
        '
        Me.BtnEliminar.Location = New System.Drawing.Point(12, 516)
        Me.BtnEliminar.Size = New System.Drawing.Size(110, 30)
        Me.BtnEliminar.Name = "BtnEliminar"
        Me.BtnEliminar.Text = "Eliminar"
        '
        'BtnSalir
        '
        Me.BtnSalir.Location = New System.Drawing.Point(698, 516)
        Me.BtnSalir.Size = New System.Drawing.Size(110, 30)
        Me.BtnSalir.Name = "BtnSalir"
        Me.BtnSalir.Text = "Salir"
        '
        'RetIslr
        '
        Me.ClientSize = New System.Drawing.Size(820, 560)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbtipo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtnro)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.datefecha1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtserial)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtporcentaje)
        Me.Controls.Add(Me.btnprop)
        Me.Controls.Add(Me.lblpedido)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblrif)
        Me.Controls.Add(Me.lblcliente)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblbase)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtcomprobante)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.dateretencion)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtretenido)
        Me.Controls.Add(Me.BtnGuardar)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DateMes)
        Me.Controls.Add(Me.Db1)
        Me.Controls.Add(Me.lblsuma)
        Me.Controls.Add(Me.BtnEliminar)
        Me.Controls.Add(Me.BtnSalir)
        Me.Name = "RetIslr"
        Me.Text = "Retenciones de ISLR Recibidas"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnro As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents datefecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtserial As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtporcentaje As System.Windows.Forms.TextBox
    Friend WithEvents btnprop As System.Windows.Forms.Button
    Friend WithEvents lblpedido As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents lblcliente As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtcomprobante As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents dateretencion As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtretenido As System.Windows.Forms.TextBox
    Friend WithEvents BtnGuardar As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateMes As System.Windows.Forms.DateTimePicker
    Friend WithEvents Db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblsuma As System.Windows.Forms.Label
    Friend WithEvents BtnEliminar As System.Windows.Forms.Button
    Friend WithEvents BtnSalir As System.Windows.Forms.Button
End Class
