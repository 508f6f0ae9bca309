Partial Class invent
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(invent))
        Me.LbltrasladosdesdeSuc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbltrasladosdesdeSuc.ForeColor = System.Drawing.Color.Gold
        Me.LbltrasladosdesdeSuc.Location = New System.Drawing.Point(21, 26)
        Me.LbltrasladosdesdeSuc.Name = "LbltrasladosdesdeSuc"
        Me.LbltrasladosdesdeSuc.Size = New System.Drawing.Size(15, 17)
        Me.LbltrasladosdesdeSuc.TabIndex = 298
        Me.LbltrasladosdesdeSuc.Text = "0"
        Me.LbltrasladosdesdeSuc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcostocopy.AutoSize = True
        Me.lblcostocopy.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcostocopy.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostocopy.ForeColor = System.Drawing.Color.Blue
        Me.lblcostocopy.Location = New System.Drawing.Point(84, 0)
        Me.lblcostocopy.Name = "lblcostocopy"
        Me.lblcostocopy.Size = New System.Drawing.Size(15, 17)
        Me.lblcostocopy.TabIndex = 123
        Me.lblcostocopy.Text = "0"
        Me.lblcostocopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostoponderado.AutoSize = True
        Me.lblcostoponderado.BackColor = System.Drawing.Color.Silver
        Me.lblcostoponderado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoponderado.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoponderado.Location = New System.Drawing.Point(104, 0)
        Me.lblcostoponderado.Name = "lblcostoponderado"
        Me.lblcostoponderado.Size = New System.Drawing.Size(15, 17)
        Me.lblcostoponderado.TabIndex = 131
        Me.lblcostoponderado.Text = "0"
        Me.lblcostoponderado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblinventinicial.AutoSize = True
        Me.lblinventinicial.BackColor = System.Drawing.Color.Gray
        Me.lblinventinicial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinventinicial.ForeColor = System.Drawing.Color.Gold
        Me.lblinventinicial.Location = New System.Drawing.Point(210, 26)
        Me.lblinventinicial.Name = "lblinventinicial"
        Me.lblinventinicial.Size = New System.Drawing.Size(15, 17)
        Me.lblinventinicial.TabIndex = 124
        Me.lblinventinicial.Text = "0"
        Me.lblinventinicial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpromingproduce.AutoSize = True
        Me.lblpromingproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblpromingproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromingproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblpromingproduce.Location = New System.Drawing.Point(84, 49)
        Me.lblpromingproduce.Name = "lblpromingproduce"
        Me.lblpromingproduce.Size = New System.Drawing.Size(15, 17)
        Me.lblpromingproduce.TabIndex = 287
        Me.lblpromingproduce.Text = "0"
        Me.lblpromingproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostoinicial.AutoSize = True
        Me.lblcostoinicial.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoinicial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoinicial.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoinicial.Location = New System.Drawing.Point(168, 0)
        Me.lblcostoinicial.Name = "lblcostoinicial"
        Me.lblcostoinicial.Size = New System.Drawing.Size(15, 17)
        Me.lblcostoinicial.TabIndex = 125
        Me.lblcostoinicial.Text = "0"
        Me.lblcostoinicial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpromcostcomp.AutoSize = True
        Me.lblpromcostcomp.BackColor = System.Drawing.Color.LightGray
        Me.lblpromcostcomp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromcostcomp.ForeColor = System.Drawing.Color.Blue
        Me.lblpromcostcomp.Location = New System.Drawing.Point(147, 49)
        Me.lblpromcostcomp.Name = "lblpromcostcomp"
        Me.lblpromcostcomp.Size = New System.Drawing.Size(15, 17)
        Me.lblpromcostcomp.TabIndex = 280
        Me.lblpromcostcomp.Text = "0"
        Me.lblpromcostcomp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprominvinicia.AutoSize = True
        Me.lblprominvinicia.BackColor = System.Drawing.Color.LightGray
        Me.lblprominvinicia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprominvinicia.ForeColor = System.Drawing.Color.Blue
        Me.lblprominvinicia.Location = New System.Drawing.Point(189, 0)
        Me.lblprominvinicia.Name = "lblprominvinicia"
        Me.lblprominvinicia.Size = New System.Drawing.Size(15, 17)
        Me.lblprominvinicia.TabIndex = 126
        Me.lblprominvinicia.Text = "0"
        Me.lblprominvinicia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostcomp.AutoSize = True
        Me.lblcostcomp.BackColor = System.Drawing.Color.LightGray
        Me.lblcostcomp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostcomp.ForeColor = System.Drawing.Color.Blue
        Me.lblcostcomp.Location = New System.Drawing.Point(147, 26)
        Me.lblcostcomp.Name = "lblcostcomp"
        Me.lblcostcomp.Size = New System.Drawing.Size(15, 17)
        Me.lblcostcomp.TabIndex = 271
        Me.lblcostcomp.Text = "0"
        Me.lblcostcomp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblentradas.AutoSize = True
        Me.lblentradas.BackColor = System.Drawing.Color.Gray
        Me.lblentradas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblentradas.ForeColor = System.Drawing.Color.Gold
        Me.lblentradas.Location = New System.Drawing.Point(63, 0)
        Me.lblentradas.Name = "lblentradas"
        Me.lblentradas.Size = New System.Drawing.Size(15, 17)
        Me.lblentradas.TabIndex = 127
        Me.lblentradas.Text = "0"
        Me.lblentradas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcantcomp.AutoSize = True
        Me.lblcantcomp.BackColor = System.Drawing.Color.Gray
        Me.lblcantcomp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcantcomp.ForeColor = System.Drawing.Color.Gold
        Me.lblcantcomp.Location = New System.Drawing.Point(189, 26)
        Me.lblcantcomp.Name = "lblcantcomp"
        Me.lblcantcomp.Size = New System.Drawing.Size(15, 17)
        Me.lblcantcomp.TabIndex = 270
        Me.lblcantcomp.Text = "0"
        Me.lblcantcomp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcostoentradas.AutoSize = True
        Me.lblcostoentradas.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoentradas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoentradas.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoentradas.Location = New System.Drawing.Point(105, 26)
        Me.lblcostoentradas.Name = "lblcostoentradas"
        Me.lblcostoentradas.Size = New System.Drawing.Size(15, 17)
        Me.lblcostoentradas.TabIndex = 128
        Me.lblcostoentradas.Text = "0"
        Me.lblcostoentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostoingproduce.AutoSize = True
        Me.lblcostoingproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoingproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoingproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoingproduce.Location = New System.Drawing.Point(84, 26)
        Me.lblcostoingproduce.Name = "lblcostoingproduce"
        Me.lblcostoingproduce.Size = New System.Drawing.Size(15, 17)
        Me.lblcostoingproduce.TabIndex = 268
        Me.lblcostoingproduce.Text = "0"
        Me.lblcostoingproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpromentradas.AutoSize = True
        Me.lblpromentradas.BackColor = System.Drawing.Color.Silver
        Me.lblpromentradas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromentradas.ForeColor = System.Drawing.Color.White
        Me.lblpromentradas.Location = New System.Drawing.Point(105, 49)
        Me.lblpromentradas.Name = "lblpromentradas"
        Me.lblpromentradas.Size = New System.Drawing.Size(15, 17)
        Me.lblpromentradas.TabIndex = 129
        Me.lblpromentradas.Text = "0"
        Me.lblpromentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcantingproduce.AutoSize = True
        Me.lblcantingproduce.BackColor = System.Drawing.Color.Gray
        Me.lblcantingproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcantingproduce.ForeColor = System.Drawing.Color.Gold
        Me.lblcantingproduce.Location = New System.Drawing.Point(147, 0)
        Me.lblcantingproduce.Name = "lblcantingproduce"
        Me.lblcantingproduce.Size = New System.Drawing.Size(15, 17)
        Me.lblcantingproduce.TabIndex = 267
        Me.lblcantingproduce.Text = "0"
        Me.lblcantingproduce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblsalidas.AutoSize = True
        Me.lblsalidas.BackColor = System.Drawing.Color.Gray
        Me.lblsalidas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsalidas.ForeColor = System.Drawing.Color.Gold
        Me.lblsalidas.Location = New System.Drawing.Point(210, 0)
        Me.lblsalidas.Name = "lblsalidas"
        Me.lblsalidas.Size = New System.Drawing.Size(15, 17)
        Me.lblsalidas.TabIndex = 130
        Me.lblsalidas.Text = "0"
        Me.lblsalidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblpromproduce.AutoSize = True
        Me.lblpromproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblpromproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblpromproduce.Location = New System.Drawing.Point(63, 49)
        Me.lblpromproduce.Name = "lblpromproduce"
        Me.lblpromproduce.Size = New System.Drawing.Size(15, 17)
        Me.lblpromproduce.TabIndex = 265
        Me.lblpromproduce.Text = "0"
        Me.lblpromproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprosalida.AutoSize = True
        Me.lblprosalida.BackColor = System.Drawing.Color.LightGray
        Me.lblprosalida.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprosalida.ForeColor = System.Drawing.Color.Blue
        Me.lblprosalida.Location = New System.Drawing.Point(168, 49)
        Me.lblprosalida.Name = "lblprosalida"
        Me.lblprosalida.Size = New System.Drawing.Size(15, 17)
        Me.lblprosalida.TabIndex = 132
        Me.lblprosalida.Text = "0"
        Me.lblprosalida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostoproduce.AutoSize = True
        Me.lblcostoproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoproduce.Location = New System.Drawing.Point(63, 26)
        Me.lblcostoproduce.Name = "lblcostoproduce"
        Me.lblcostoproduce.Size = New System.Drawing.Size(15, 17)
        Me.lblcostoproduce.TabIndex = 264
        Me.lblcostoproduce.Text = "0"
        Me.lblcostoproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblajustado.AutoSize = True
        Me.lblajustado.BackColor = System.Drawing.Color.Gray
        Me.lblajustado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblajustado.ForeColor = System.Drawing.Color.Gold
        Me.lblajustado.Location = New System.Drawing.Point(42, 0)
        Me.lblajustado.Name = "lblajustado"
        Me.lblajustado.Size = New System.Drawing.Size(15, 17)
        Me.lblajustado.TabIndex = 133
        Me.lblajustado.Text = "0"
        Me.lblajustado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcantproduce.AutoSize = True
        Me.lblcantproduce.BackColor = System.Drawing.Color.Gray
        Me.lblcantproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcantproduce.ForeColor = System.Drawing.Color.Gold
        Me.lblcantproduce.Location = New System.Drawing.Point(42, 26)
        Me.lblcantproduce.Name = "lblcantproduce"
        Me.lblcantproduce.Size = New System.Drawing.Size(15, 17)
        Me.lblcantproduce.TabIndex = 263
        Me.lblcantproduce.Text = "0"
        Me.lblcantproduce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcostoajustado.AutoSize = True
        Me.lblcostoajustado.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoajustado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoajustado.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoajustado.Location = New System.Drawing.Point(126, 26)
        Me.lblcostoajustado.Name = "lblcostoajustado"
        Me.lblcostoajustado.Size = New System.Drawing.Size(15, 17)
        Me.lblcostoajustado.TabIndex = 134
        Me.lblcostoajustado.Text = "0"
        Me.lblcostoajustado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhoyentratotal.AutoSize = True
        Me.lblhoyentratotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblhoyentratotal.ForeColor = System.Drawing.Color.Blue
        Me.lblhoyentratotal.Location = New System.Drawing.Point(125, 0)
        Me.lblhoyentratotal.Name = "lblhoyentratotal"
        Me.lblhoyentratotal.Size = New System.Drawing.Size(15, 17)
        Me.lblhoyentratotal.TabIndex = 260
        Me.lblhoyentratotal.Text = "0"
        Me.lblhoyentratotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblproajusta.AutoSize = True
        Me.lblproajusta.BackColor = System.Drawing.Color.LightGray
        Me.lblproajusta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproajusta.ForeColor = System.Drawing.Color.Blue
        Me.lblproajusta.Location = New System.Drawing.Point(126, 49)
        Me.lblproajusta.Name = "lblproajusta"
        Me.lblproajusta.Size = New System.Drawing.Size(15, 17)
        Me.lblproajusta.TabIndex = 135
        Me.lblproajusta.Text = "0"
        Me.lblproajusta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhoyentra.AutoSize = True
        Me.lblhoyentra.BackColor = System.Drawing.Color.Gray
        Me.lblhoyentra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhoyentra.ForeColor = System.Drawing.Color.Yellow
        Me.lblhoyentra.Location = New System.Drawing.Point(21, 49)
        Me.lblhoyentra.Name = "lblhoyentra"
        Me.lblhoyentra.Size = New System.Drawing.Size(15, 17)
        Me.lblhoyentra.TabIndex = 259
        Me.lblhoyentra.Text = "0"
        Me.lblhoyentra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblcostosalidas.AutoSize = True
        Me.lblcostosalidas.BackColor = System.Drawing.Color.LightGray
        Me.lblcostosalidas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostosalidas.ForeColor = System.Drawing.Color.Blue
        Me.lblcostosalidas.Location = New System.Drawing.Point(168, 26)
        Me.lblcostosalidas.Name = "lblcostosalidas"
        Me.lblcostosalidas.Size = New System.Drawing.Size(15, 17)
        Me.lblcostosalidas.TabIndex = 136
        Me.lblcostosalidas.Text = "0"
        Me.lblcostosalidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcostorealvendido.AutoSize = True
        Me.lblcostorealvendido.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcostorealvendido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostorealvendido.ForeColor = System.Drawing.Color.Lavender
        Me.lblcostorealvendido.Location = New System.Drawing.Point(42, 49)
        Me.lblcostorealvendido.Name = "lblcostorealvendido"
        Me.lblcostorealvendido.Size = New System.Drawing.Size(15, 17)
        Me.lblcostorealvendido.TabIndex = 137
        Me.lblcostorealvendido.Text = "0"
        Me.lblcostorealvendido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LbltrasladosaSuc.AutoSize = True
        Me.LbltrasladosaSuc.BackColor = System.Drawing.Color.Gray
        Me.LbltrasladosaSuc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbltrasladosaSuc.ForeColor = System.Drawing.Color.Gold
        Me.LbltrasladosaSuc.Location = New System.Drawing.Point(0, 49)
        Me.LbltrasladosaSuc.Name = "LbltrasladosaSuc"
        Me.LbltrasladosaSuc.Size = New System.Drawing.Size(15, 17)
        Me.LbltrasladosaSuc.TabIndex = 138
        Me.LbltrasladosaSuc.Text = "0"
        Me.LbltrasladosaSuc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblhoytotal.AutoSize = True
        Me.lblhoytotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblhoytotal.ForeColor = System.Drawing.Color.Blue
        Me.lblhoytotal.Location = New System.Drawing.Point(189, 49)
        Me.lblhoytotal.Name = "lblhoytotal"
        Me.lblhoytotal.Size = New System.Drawing.Size(15, 17)
        Me.lblhoytotal.TabIndex = 141
        Me.lblhoytotal.Text = "0"
        Me.lblhoytotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblhoysale.AutoSize = True
        Me.lblhoysale.BackColor = System.Drawing.Color.Gray
        Me.lblhoysale.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhoysale.ForeColor = System.Drawing.Color.Yellow
        Me.lblhoysale.Location = New System.Drawing.Point(0, 26)
        Me.lblhoysale.Name = "lblhoysale"
        Me.lblhoysale.Size = New System.Drawing.Size(15, 17)
        Me.lblhoysale.TabIndex = 140
        Me.lblhoysale.Text = "0"
        Me.lblhoysale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DbEstadistics
        '
        Me.DbEstadistics.AllowUserToAddRows = False
        Me.DbEstadistics.AllowUserToDeleteRows = False
        Me.DbEstadistics.AllowUserToResizeColumns = False
        Me.DbEstadistics.AllowUserToResizeRows = False
        Me.DbEstadistics.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.DbEstadistics.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DbEstadistics.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DbEstadistics.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DbEstadistics.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DbEstadistics.Location = New System.Drawing.Point(3, 42)
        Me.DbEstadistics.MultiSelect = False
        Me.DbEstadistics.Name = "DbEstadistics"
        Me.DbEstadistics.ReadOnly = True
        Me.DbEstadistics.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DbEstadistics.Size = New System.Drawing.Size(753, 514)
        Me.DbEstadistics.TabIndex = 44
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripLabel4, Me.ToolStripSeparator11, Me.ToolStripLabel3, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripSeparator12})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(753, 39)
        Me.ToolStrip2.TabIndex = 43
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripLabel2.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(163, 36)
        Me.ToolStripLabel2.Text = "Metodo de Valoración de Inventario"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripLabel4.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(57, 36)
        Me.ToolStripLabel4.Text = "PROMEDIO"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripLabel3.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(98, 36)
        Me.ToolStripLabel3.Text = "Movimiento Mensual"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Enabled = False
        Me.ToolStripButton10.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(89, 36)
        Me.ToolStripButton10.Text = "Imprimir"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Enabled = False
        Me.ToolStripButton11.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(86, 36)
        Me.ToolStripButton11.Text = "Exportar"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(358, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(39, 25)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtcode
        '
        Me.txtcode.BackColor = System.Drawing.Color.SteelBlue
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcode.Font = New System.Drawing.Font("Segoe UI Semilight", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtcode.Location = New System.Drawing.Point(437, 2)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(251, 26)
        Me.txtcode.TabIndex = 3
        Me.txtcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtsearch
        '
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(162, 3)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(196, 25)
        Me.txtsearch.TabIndex = 0
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Location = New System.Drawing.Point(715, 66)
        Me.pbpicture.Name = "pbpicture"
        Me.pbpicture.Size = New System.Drawing.Size(67, 62)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 293
        Me.pbpicture.TabStop = False
        Me.tpl1.SetToolTip(Me.pbpicture, "Ver Imagen de Producto")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.ToolStripButton8, Me.ToolStripSeparator6, Me.btnrevisar, Me.ToolStripButton9, Me.ToolStripSeparator2, Me.cmdcancel, Me.cmdsalvar, Me.ToolStripSeparator3, Me.ToolStripButton4, Me.btninicia, Me.ToolStripButton3, Me.tlentradas, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.tllote, Me.tlcolor, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(787, 39)
        Me.ToolStrip1.TabIndex = 210
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'button2
        '
        Me.button2.Image = My.Resources.Resources.page_white
        Me.button2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(36, 36)
        Me.button2.ToolTipText = "Crear Nuevo Producto"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.control_repeat
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Actualiza el producto Actual"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnrevisar
        '
        Me.btnrevisar.Image = My.Resources.Resources.style_edit
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(36, 36)
        Me.btnrevisar.ToolTipText = "Editar Datos del Producto Seleccionado"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.cross
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.ToolTipText = "Eliminar producto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(94, 36)
        Me.cmdcancel.Text = "&Cancelar"
        Me.cmdcancel.ToolTipText = "Cancelar Creación e Edición"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(92, 36)
        Me.cmdsalvar.Text = "&Guardar"
        Me.cmdsalvar.ToolTipText = "Guardar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.basket_go
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Codigos asociados"
        '
        'btninicia
        '
        Me.btninicia.Image = My.Resources.Resources.duplicar1
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(36, 36)
        Me.btninicia.ToolTipText = "Duplicar Datos del Producto"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.editcom
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.ToolTipText = "Editar Composición de Producto Compuesto"
        '
        'tlentradas
        '
        Me.tlentradas.Image = My.Resources.Resources.addinv
        Me.tlentradas.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlentradas.Name = "tlentradas"
        Me.tlentradas.Size = New System.Drawing.Size(36, 36)
        Me.tlentradas.ToolTipText = "Entrada de Existencias Manuales"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.spellcheck
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Cambiar Codigo de Producto"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.table
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Agregar/ Editar Seriales a Producto"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.imagec
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Agregar/ Cambiar Imagen a Producto"
        '
        'tllote
        '
        Me.tllote.Image = My.Resources.Resources.lotesi
        Me.tllote.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tllote.Name = "tllote"
        Me.tllote.Size = New System.Drawing.Size(36, 36)
        Me.tllote.ToolTipText = "Información de Lotes"
        '
        'tlcolor
        '
        Me.tlcolor.Image = My.Resources.Resources.tallasyc
        Me.tlcolor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcolor.Name = "tlcolor"
        Me.tlcolor.Size = New System.Drawing.Size(36, 36)
        Me.tlcolor.ToolTipText = "Información de Tallas y Colores"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(787, 709)
        Me.TableLayoutPanel2.TabIndex = 211
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txtcode)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(781, 31)
        Me.Panel2.TabIndex = 211
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 25)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Buscar Codigo"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Maroon
        Me.Label37.Location = New System.Drawing.Point(188, 106)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(504, 19)
        Me.Label37.TabIndex = 294
        Me.Label37.Text = "¡ Descripción de producto"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'invent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(787, 733)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.pbpicture)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(785, 590)
        Me.Name = "invent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inventario (productos)"
        Me.TopMost = True
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DbEstadistics, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
