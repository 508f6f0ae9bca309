<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AjustBaseImp
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.txtdescuentog5 = New System.Windows.Forms.Label()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.txtfixbase5 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.lblnewajust = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txtdescuentog1 = New System.Windows.Forms.Label()
        Me.txtdescuentog2 = New System.Windows.Forms.Label()
        Me.lblrp1 = New System.Windows.Forms.Label()
        Me.txtdescuentog3 = New System.Windows.Forms.Label()
        Me.lblrp2 = New System.Windows.Forms.Label()
        Me.txtdescuentog4 = New System.Windows.Forms.Label()
        Me.lblrp3 = New System.Windows.Forms.Label()
        Me.txtdescuentogex = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.lblrp4 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.txtfixexento = New System.Windows.Forms.TextBox()
        Me.txtfixbase4 = New System.Windows.Forms.TextBox()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.txtfixbase3 = New System.Windows.Forms.TextBox()
        Me.txtfixbase2 = New System.Windows.Forms.TextBox()
        Me.txtfixbase1 = New System.Windows.Forms.TextBox()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label63.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(0, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(654, 18)
        Me.Label63.TabIndex = 7
        Me.Label63.Text = "Ajustar Bases Imponibles (Sin Afectar costos de Productos)"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.txtdescuentog5)
        Me.Panel11.Controls.Add(Me.Label197)
        Me.Panel11.Controls.Add(Me.txtfixbase5)
        Me.Panel11.Controls.Add(Me.Label65)
        Me.Panel11.Controls.Add(Me.lblnewajust)
        Me.Panel11.Controls.Add(Me.Label68)
        Me.Panel11.Controls.Add(Me.txtdescuentog1)
        Me.Panel11.Controls.Add(Me.txtdescuentog2)
        Me.Panel11.Controls.Add(Me.lblrp1)
        Me.Panel11.Controls.Add(Me.txtdescuentog3)
        Me.Panel11.Controls.Add(Me.lblrp2)
        Me.Panel11.Controls.Add(Me.txtdescuentog4)
        Me.Panel11.Controls.Add(Me.lblrp3)
        Me.Panel11.Controls.Add(Me.txtdescuentogex)
        Me.Panel11.Controls.Add(Me.Label77)
        Me.Panel11.Controls.Add(Me.lblrp4)
        Me.Panel11.Controls.Add(Me.Label190)
        Me.Panel11.Controls.Add(Me.Label191)
        Me.Panel11.Controls.Add(Me.Label80)
        Me.Panel11.Controls.Add(Me.Label88)
        Me.Panel11.Controls.Add(Me.Label192)
        Me.Panel11.Controls.Add(Me.Label140)
        Me.Panel11.Controls.Add(Me.Label167)
        Me.Panel11.Controls.Add(Me.Label174)
        Me.Panel11.Controls.Add(Me.Label193)
        Me.Panel11.Controls.Add(Me.Label194)
        Me.Panel11.Controls.Add(Me.txtfixexento)
        Me.Panel11.Controls.Add(Me.txtfixbase4)
        Me.Panel11.Controls.Add(Me.Label195)
        Me.Panel11.Controls.Add(Me.txtfixbase3)
        Me.Panel11.Controls.Add(Me.txtfixbase2)
        Me.Panel11.Controls.Add(Me.txtfixbase1)
        Me.Panel11.Controls.Add(Me.Label196)
        Me.Panel11.Controls.Add(Me.Label161)
        Me.Panel11.Location = New System.Drawing.Point(12, 30)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(635, 153)
        Me.Panel11.TabIndex = 479
        '
        'txtdescuentog5
        '
        Me.txtdescuentog5.BackColor = System.Drawing.Color.Maroon
        Me.txtdescuentog5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentog5.Location = New System.Drawing.Point(511, 1)
        Me.txtdescuentog5.Name = "txtdescuentog5"
        Me.txtdescuentog5.Size = New System.Drawing.Size(23, 18)
        Me.txtdescuentog5.TabIndex = 481
        Me.txtdescuentog5.Text = "0"
        Me.txtdescuentog5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.txtdescuentog5.Visible = False
        '
        'Label197
        '
        Me.Label197.BackColor = System.Drawing.Color.Gainsboro
        Me.Label197.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.Location = New System.Drawing.Point(506, 1)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(125, 18)
        Me.Label197.TabIndex = 480
        Me.Label197.Text = "Base 5"
        Me.Label197.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfixbase5
        '
        Me.txtfixbase5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfixbase5.Location = New System.Drawing.Point(506, 21)
        Me.txtfixbase5.MaxLength = 100
        Me.txtfixbase5.Name = "txtfixbase5"
        Me.txtfixbase5.Size = New System.Drawing.Size(125, 23)
        Me.txtfixbase5.TabIndex = 479
        Me.txtfixbase5.Tag = "."
        Me.txtfixbase5.Text = "0"
        Me.txtfixbase5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.DimGray
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(390, 126)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(58, 20)
        Me.Label65.TabIndex = 478
        Me.Label65.Text = "Bs"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblnewajust
        '
        Me.lblnewajust.BackColor = System.Drawing.Color.DimGray
        Me.lblnewajust.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblnewajust.ForeColor = System.Drawing.Color.White
        Me.lblnewajust.Location = New System.Drawing.Point(449, 126)
        Me.lblnewajust.Name = "lblnewajust"
        Me.lblnewajust.Size = New System.Drawing.Size(182, 20)
        Me.lblnewajust.TabIndex = 477
        Me.lblnewajust.Text = "0"
        Me.lblnewajust.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Red
        Me.Label68.Location = New System.Drawing.Point(2, 123)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(382, 20)
        Me.Label68.TabIndex = 476
        Me.Label68.Text = "El monto Total debe coincidir con el Documento en fisico"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdescuentog1
        '
        Me.txtdescuentog1.BackColor = System.Drawing.Color.Gainsboro
        Me.txtdescuentog1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentog1.Location = New System.Drawing.Point(2, 105)
        Me.txtdescuentog1.Name = "txtdescuentog1"
        Me.txtdescuentog1.Size = New System.Drawing.Size(125, 18)
        Me.txtdescuentog1.TabIndex = 22
        Me.txtdescuentog1.Text = "0"
        Me.txtdescuentog1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentog2
        '
        Me.txtdescuentog2.BackColor = System.Drawing.Color.Gainsboro
        Me.txtdescuentog2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentog2.Location = New System.Drawing.Point(128, 105)
        Me.txtdescuentog2.Name = "txtdescuentog2"
        Me.txtdescuentog2.Size = New System.Drawing.Size(125, 18)
        Me.txtdescuentog2.TabIndex = 23
        Me.txtdescuentog2.Text = "0"
        Me.txtdescuentog2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrp1
        '
        Me.lblrp1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblrp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrp1.Location = New System.Drawing.Point(2, 66)
        Me.lblrp1.Name = "lblrp1"
        Me.lblrp1.Size = New System.Drawing.Size(125, 18)
        Me.lblrp1.TabIndex = 14
        Me.lblrp1.Text = "0"
        Me.lblrp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentog3
        '
        Me.txtdescuentog3.BackColor = System.Drawing.Color.Gainsboro
        Me.txtdescuentog3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentog3.Location = New System.Drawing.Point(254, 105)
        Me.txtdescuentog3.Name = "txtdescuentog3"
        Me.txtdescuentog3.Size = New System.Drawing.Size(125, 18)
        Me.txtdescuentog3.TabIndex = 24
        Me.txtdescuentog3.Text = "0"
        Me.txtdescuentog3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrp2
        '
        Me.lblrp2.BackColor = System.Drawing.Color.Gainsboro
        Me.lblrp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrp2.Location = New System.Drawing.Point(128, 66)
        Me.lblrp2.Name = "lblrp2"
        Me.lblrp2.Size = New System.Drawing.Size(125, 18)
        Me.lblrp2.TabIndex = 15
        Me.lblrp2.Text = "0"
        Me.lblrp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentog4
        '
        Me.txtdescuentog4.BackColor = System.Drawing.Color.Gainsboro
        Me.txtdescuentog4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentog4.Location = New System.Drawing.Point(380, 105)
        Me.txtdescuentog4.Name = "txtdescuentog4"
        Me.txtdescuentog4.Size = New System.Drawing.Size(125, 18)
        Me.txtdescuentog4.TabIndex = 25
        Me.txtdescuentog4.Text = "0"
        Me.txtdescuentog4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrp3
        '
        Me.lblrp3.BackColor = System.Drawing.Color.Gainsboro
        Me.lblrp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrp3.Location = New System.Drawing.Point(254, 66)
        Me.lblrp3.Name = "lblrp3"
        Me.lblrp3.Size = New System.Drawing.Size(125, 18)
        Me.lblrp3.TabIndex = 16
        Me.lblrp3.Text = "0"
        Me.lblrp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentogex
        '
        Me.txtdescuentogex.BackColor = System.Drawing.Color.Gainsboro
        Me.txtdescuentogex.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescuentogex.Location = New System.Drawing.Point(506, 105)
        Me.txtdescuentogex.Name = "txtdescuentogex"
        Me.txtdescuentogex.Size = New System.Drawing.Size(125, 18)
        Me.txtdescuentogex.TabIndex = 27
        Me.txtdescuentogex.Text = "0"
        Me.txtdescuentogex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.DimGray
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label77.ForeColor = System.Drawing.Color.White
        Me.Label77.Location = New System.Drawing.Point(380, 47)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(125, 18)
        Me.Label77.TabIndex = 31
        Me.Label77.Text = "iva x"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrp4
        '
        Me.lblrp4.BackColor = System.Drawing.Color.Gainsboro
        Me.lblrp4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrp4.Location = New System.Drawing.Point(380, 66)
        Me.lblrp4.Name = "lblrp4"
        Me.lblrp4.Size = New System.Drawing.Size(125, 18)
        Me.lblrp4.TabIndex = 17
        Me.lblrp4.Text = "0"
        Me.lblrp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label190
        '
        Me.Label190.BackColor = System.Drawing.Color.DimGray
        Me.Label190.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label190.ForeColor = System.Drawing.Color.White
        Me.Label190.Location = New System.Drawing.Point(254, 47)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(125, 18)
        Me.Label190.TabIndex = 30
        Me.Label190.Text = "iva x"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label191
        '
        Me.Label191.BackColor = System.Drawing.Color.DimGray
        Me.Label191.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label191.ForeColor = System.Drawing.Color.White
        Me.Label191.Location = New System.Drawing.Point(128, 47)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(125, 18)
        Me.Label191.TabIndex = 29
        Me.Label191.Text = "iva x"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.DimGray
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label80.ForeColor = System.Drawing.Color.White
        Me.Label80.Location = New System.Drawing.Point(2, 86)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(125, 18)
        Me.Label80.TabIndex = 18
        Me.Label80.Text = "Descuento sobre B.I."
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.DimGray
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label88.ForeColor = System.Drawing.Color.White
        Me.Label88.Location = New System.Drawing.Point(128, 86)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(125, 18)
        Me.Label88.TabIndex = 19
        Me.Label88.Text = "Descuento sobre B.I."
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label192
        '
        Me.Label192.BackColor = System.Drawing.Color.DimGray
        Me.Label192.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label192.ForeColor = System.Drawing.Color.White
        Me.Label192.Location = New System.Drawing.Point(2, 47)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(125, 18)
        Me.Label192.TabIndex = 28
        Me.Label192.Text = "iva x"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label140
        '
        Me.Label140.BackColor = System.Drawing.Color.DimGray
        Me.Label140.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label140.ForeColor = System.Drawing.Color.White
        Me.Label140.Location = New System.Drawing.Point(254, 86)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(125, 18)
        Me.Label140.TabIndex = 20
        Me.Label140.Text = "Descuento sobre B.I."
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label167
        '
        Me.Label167.BackColor = System.Drawing.Color.DimGray
        Me.Label167.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label167.ForeColor = System.Drawing.Color.White
        Me.Label167.Location = New System.Drawing.Point(380, 86)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(125, 18)
        Me.Label167.TabIndex = 21
        Me.Label167.Text = "Descuento sobre B.I."
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label174
        '
        Me.Label174.BackColor = System.Drawing.Color.Gainsboro
        Me.Label174.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.Location = New System.Drawing.Point(380, 1)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(125, 18)
        Me.Label174.TabIndex = 12
        Me.Label174.Text = "Base 4"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label193
        '
        Me.Label193.BackColor = System.Drawing.Color.Gainsboro
        Me.Label193.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.Location = New System.Drawing.Point(254, 1)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(125, 18)
        Me.Label193.TabIndex = 11
        Me.Label193.Text = "Base 3"
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label194
        '
        Me.Label194.BackColor = System.Drawing.Color.Gainsboro
        Me.Label194.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.Location = New System.Drawing.Point(128, 1)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(125, 18)
        Me.Label194.TabIndex = 10
        Me.Label194.Text = "Base 2"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfixexento
        '
        Me.txtfixexento.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.txtfixexento.Location = New System.Drawing.Point(506, 64)
        Me.txtfixexento.MaxLength = 100
        Me.txtfixexento.Name = "txtfixexento"
        Me.txtfixexento.Size = New System.Drawing.Size(125, 23)
        Me.txtfixexento.TabIndex = 5
        Me.txtfixexento.Tag = "."
        Me.txtfixexento.Text = "0"
        Me.txtfixexento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfixbase4
        '
        Me.txtfixbase4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfixbase4.Location = New System.Drawing.Point(380, 21)
        Me.txtfixbase4.MaxLength = 100
        Me.txtfixbase4.Name = "txtfixbase4"
        Me.txtfixbase4.Size = New System.Drawing.Size(125, 23)
        Me.txtfixbase4.TabIndex = 4
        Me.txtfixbase4.Tag = "."
        Me.txtfixbase4.Text = "0"
        Me.txtfixbase4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label195
        '
        Me.Label195.BackColor = System.Drawing.Color.DimGray
        Me.Label195.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label195.ForeColor = System.Drawing.Color.White
        Me.Label195.Location = New System.Drawing.Point(506, 86)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(125, 18)
        Me.Label195.TabIndex = 26
        Me.Label195.Text = "Dcto. sobre Exento"
        Me.Label195.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfixbase3
        '
        Me.txtfixbase3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfixbase3.Location = New System.Drawing.Point(254, 21)
        Me.txtfixbase3.MaxLength = 100
        Me.txtfixbase3.Name = "txtfixbase3"
        Me.txtfixbase3.Size = New System.Drawing.Size(125, 23)
        Me.txtfixbase3.TabIndex = 3
        Me.txtfixbase3.Tag = "."
        Me.txtfixbase3.Text = "0"
        Me.txtfixbase3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfixbase2
        '
        Me.txtfixbase2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfixbase2.Location = New System.Drawing.Point(128, 21)
        Me.txtfixbase2.MaxLength = 100
        Me.txtfixbase2.Name = "txtfixbase2"
        Me.txtfixbase2.Size = New System.Drawing.Size(125, 23)
        Me.txtfixbase2.TabIndex = 2
        Me.txtfixbase2.Tag = "."
        Me.txtfixbase2.Text = "0"
        Me.txtfixbase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfixbase1
        '
        Me.txtfixbase1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtfixbase1.Location = New System.Drawing.Point(2, 21)
        Me.txtfixbase1.MaxLength = 100
        Me.txtfixbase1.Name = "txtfixbase1"
        Me.txtfixbase1.Size = New System.Drawing.Size(125, 23)
        Me.txtfixbase1.TabIndex = 1
        Me.txtfixbase1.Tag = "."
        Me.txtfixbase1.Text = "0"
        Me.txtfixbase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label196
        '
        Me.Label196.BackColor = System.Drawing.Color.Gainsboro
        Me.Label196.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.Location = New System.Drawing.Point(2, 1)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(125, 18)
        Me.Label196.TabIndex = 0
        Me.Label196.Text = "Base 1"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label161
        '
        Me.Label161.BackColor = System.Drawing.Color.LightGray
        Me.Label161.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label161.Location = New System.Drawing.Point(506, 46)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(125, 16)
        Me.Label161.TabIndex = 13
        Me.Label161.Text = "T. Exento"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Button1.ForeColor = System.Drawing.Color.MediumBlue
        Me.Button1.Location = New System.Drawing.Point(12, 189)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(635, 43)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'AjustBaseImp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(654, 237)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Label63)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximumSize = New System.Drawing.Size(670, 276)
        Me.Name = "AjustBaseImp"
        Me.Text = "Ajuste de Totales"
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtdescuentog5 As System.Windows.Forms.Label
    Friend WithEvents Label197 As System.Windows.Forms.Label
    Friend WithEvents txtfixbase5 As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lblnewajust As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentog1 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentog2 As System.Windows.Forms.Label
    Friend WithEvents lblrp1 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentog3 As System.Windows.Forms.Label
    Friend WithEvents lblrp2 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentog4 As System.Windows.Forms.Label
    Friend WithEvents lblrp3 As System.Windows.Forms.Label
    Friend WithEvents txtdescuentogex As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents lblrp4 As System.Windows.Forms.Label
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label192 As System.Windows.Forms.Label
    Friend WithEvents Label140 As System.Windows.Forms.Label
    Friend WithEvents Label167 As System.Windows.Forms.Label
    Friend WithEvents Label174 As System.Windows.Forms.Label
    Friend WithEvents Label193 As System.Windows.Forms.Label
    Friend WithEvents Label194 As System.Windows.Forms.Label
    Friend WithEvents txtfixexento As System.Windows.Forms.TextBox
    Friend WithEvents txtfixbase4 As System.Windows.Forms.TextBox
    Friend WithEvents Label195 As System.Windows.Forms.Label
    Friend WithEvents txtfixbase3 As System.Windows.Forms.TextBox
    Friend WithEvents txtfixbase2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfixbase1 As System.Windows.Forms.TextBox
    Friend WithEvents Label196 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
