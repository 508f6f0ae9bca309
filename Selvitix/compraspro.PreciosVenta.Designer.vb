Partial Class compraspro
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Me.Label239.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label239.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label239.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label239.ForeColor = System.Drawing.Color.Gray
        Me.Label239.Location = New System.Drawing.Point(241, 0)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(90, 31)
        Me.Label239.TabIndex = 507
        Me.Label239.Text = "Descuentos"
        Me.Label239.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label242
        '
        Me.Label242.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label242.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label242.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label242.ForeColor = System.Drawing.Color.Gray
        Me.Label242.Location = New System.Drawing.Point(3, 0)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(94, 31)
        Me.Label242.TabIndex = 408
        Me.Label242.Text = "Presentación"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbunidas
        '
        Me.cmbunidas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbunidas.FormattingEnabled = True
        Me.cmbunidas.Location = New System.Drawing.Point(103, 3)
        Me.cmbunidas.MaxLength = 5
        Me.cmbunidas.Name = "cmbunidas"
        Me.cmbunidas.Size = New System.Drawing.Size(132, 25)
        Me.cmbunidas.TabIndex = 222
        Me.cmbunidas.Text = "UNIDAD"
        '
        'btndescascade
        '
        Me.btndescascade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btndescascade.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btndescascade.Location = New System.Drawing.Point(337, 3)
        Me.btndescascade.Name = "btndescascade"
        Me.btndescascade.Size = New System.Drawing.Size(47, 25)
        Me.btndescascade.TabIndex = 501
        Me.btndescascade.Text = "... +"
        Me.btndescascade.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(390, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 31)
        Me.Label32.TabIndex = 425
        Me.Label32.Text = "%"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbivacompra
        '
        Me.cmbivacompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbivacompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbivacompra.Enabled = False
        Me.cmbivacompra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbivacompra.FormattingEnabled = True
        Me.cmbivacompra.Location = New System.Drawing.Point(496, 3)
        Me.cmbivacompra.MaxLength = 5
        Me.cmbivacompra.Name = "cmbivacompra"
        Me.cmbivacompra.Size = New System.Drawing.Size(77, 25)
        Me.cmbivacompra.TabIndex = 427
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 10
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 93.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.Label37, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label158, 1, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.txtcosto, 2, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.lblmoneor, 3, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.lblcostofacttrans, 4, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label42, 5, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.lblpcosto1, 6, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label35, 7, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.lblcostofact, 9, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label136, 8, 0)
        Me.TableLayoutPanel21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(3, 96)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 1
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(784, 31)
        Me.TableLayoutPanel21.TabIndex = 206
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(3, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(121, 31)
        Me.Label37.TabIndex = 428
        Me.Label37.Text = "Costo Factura real"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.Transparent
        Me.Label158.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label158.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label158.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label158.ForeColor = System.Drawing.Color.Black
        Me.Label158.Location = New System.Drawing.Point(130, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(52, 31)
        Me.Label158.TabIndex = 482
        Me.Label158.Text = "Bs.$$$"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcosto
        '
        Me.txtcosto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtcosto.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.txtcosto.Location = New System.Drawing.Point(188, 3)
        Me.txtcosto.MaxLength = 15
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Size = New System.Drawing.Size(102, 25)
        Me.txtcosto.TabIndex = 89
        Me.txtcosto.Tag = "."
        '
        'lblmoneor
        '
        Me.lblmoneor.BackColor = System.Drawing.Color.Transparent
        Me.lblmoneor.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmoneor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmoneor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblmoneor.ForeColor = System.Drawing.Color.Gray
        Me.lblmoneor.Location = New System.Drawing.Point(296, 0)
        Me.lblmoneor.Name = "lblmoneor"
        Me.lblmoneor.Size = New System.Drawing.Size(48, 31)
        Me.lblmoneor.TabIndex = 478
        Me.lblmoneor.Text = "Bs.$$$"
        Me.lblmoneor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostofacttrans
        '
        Me.lblcostofacttrans.BackColor = System.Drawing.Color.Transparent
        Me.lblcostofacttrans.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcostofacttrans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostofacttrans.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblcostofacttrans.ForeColor = System.Drawing.Color.Gray
        Me.lblcostofacttrans.Location = New System.Drawing.Point(350, 0)
        Me.lblcostofacttrans.Name = "lblcostofacttrans"
        Me.lblcostofacttrans.Size = New System.Drawing.Size(90, 31)
        Me.lblcostofacttrans.TabIndex = 479
        Me.lblcostofacttrans.Text = "0"
        Me.lblcostofacttrans.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label42.ForeColor = System.Drawing.Color.DimGray
        Me.Label42.Location = New System.Drawing.Point(446, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 31)
        Me.Label42.TabIndex = 483
        Me.Label42.Text = "USD$"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpcosto1
        '
        Me.lblpcosto1.BackColor = System.Drawing.Color.Transparent
        Me.lblpcosto1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpcosto1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpcosto1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpcosto1.ForeColor = System.Drawing.Color.DimGray
        Me.lblpcosto1.Location = New System.Drawing.Point(495, 0)
        Me.lblpcosto1.Name = "lblpcosto1"
        Me.lblpcosto1.Size = New System.Drawing.Size(84, 31)
        Me.lblpcosto1.TabIndex = 479
        Me.lblpcosto1.Text = "0"
        Me.lblpcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(585, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 31)
        Me.Label35.TabIndex = 428
        Me.Label35.Text = "Costo Factura Anterior"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostofact
        '
        Me.lblcostofact.BackColor = System.Drawing.Color.Transparent
        Me.lblcostofact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostofact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostofact.ForeColor = System.Drawing.Color.DimGray
        Me.lblcostofact.Location = New System.Drawing.Point(722, 0)
        Me.lblcostofact.Name = "lblcostofact"
        Me.lblcostofact.Size = New System.Drawing.Size(59, 31)
        Me.lblcostofact.TabIndex = 421
        Me.lblcostofact.Text = "0"
        Me.lblcostofact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label136
        '
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label136.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label136.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label136.ForeColor = System.Drawing.Color.DimGray
        Me.Label136.Location = New System.Drawing.Point(678, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(38, 31)
        Me.Label136.TabIndex = 482
        Me.Label136.Text = "USD$"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 10
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 127.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 57.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 96.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 116.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.Label41, 6, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label101, 8, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblcostob, 9, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label134, 5, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label71, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.Label123, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblcostoa, 7, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblCostoOtrMoney, 4, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblcostofullMain, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblmoneoficial, 3, 0)
        Me.TableLayoutPanel16.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(3, 133)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 1
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(784, 32)
        Me.TableLayoutPanel16.TabIndex = 207
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label41.ForeColor = System.Drawing.Color.DimGray
        Me.Label41.Location = New System.Drawing.Point(562, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(37, 32)
        Me.Label41.TabIndex = 483
        Me.Label41.Text = "USD$"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label101.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label101.ForeColor = System.Drawing.Color.DimGray
        Me.Label101.Location = New System.Drawing.Point(679, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(37, 32)
        Me.Label101.TabIndex = 484
        Me.Label101.Text = "USD$"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcostob
        '
        Me.lblcostob.BackColor = System.Drawing.Color.Transparent
        Me.lblcostob.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostob.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostob.ForeColor = System.Drawing.Color.DimGray
        Me.lblcostob.Location = New System.Drawing.Point(722, 0)
        Me.lblcostob.Name = "lblcostob"
        Me.lblcostob.Size = New System.Drawing.Size(59, 32)
        Me.lblcostob.TabIndex = 485
        Me.lblcostob.Text = "0"
        Me.lblcostob.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.Transparent
        Me.Label134.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label134.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label134.ForeColor = System.Drawing.Color.DimGray
        Me.Label134.Location = New System.Drawing.Point(446, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(110, 32)
        Me.Label134.TabIndex = 429
        Me.Label134.Text = "Costo Full Anterior"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(130, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(51, 32)
        Me.Label71.TabIndex = 481
        Me.Label71.Text = "Bs.$$$"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label123.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.Black
        Me.Label123.Location = New System.Drawing.Point(3, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(121, 32)
        Me.Label123.TabIndex = 480
        Me.Label123.Text = "Costo Full Actual"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoa
        '
        Me.lblcostoa.BackColor = System.Drawing.Color.Transparent
        Me.lblcostoa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostoa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoa.ForeColor = System.Drawing.Color.DimGray
        Me.lblcostoa.Location = New System.Drawing.Point(605, 0)
        Me.lblcostoa.Name = "lblcostoa"
        Me.lblcostoa.Size = New System.Drawing.Size(68, 32)
        Me.lblcostoa.TabIndex = 453
        Me.lblcostoa.Text = "0"
        Me.lblcostoa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCostoOtrMoney
        '
        Me.lblCostoOtrMoney.BackColor = System.Drawing.Color.Maroon
        Me.lblCostoOtrMoney.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCostoOtrMoney.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCostoOtrMoney.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCostoOtrMoney.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblCostoOtrMoney.Location = New System.Drawing.Point(350, 0)
        Me.lblCostoOtrMoney.Name = "lblCostoOtrMoney"
        Me.lblCostoOtrMoney.Size = New System.Drawing.Size(90, 32)
        Me.lblCostoOtrMoney.TabIndex = 466
        Me.lblCostoOtrMoney.Text = "0"
        Me.lblCostoOtrMoney.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcostofullMain
        '
        Me.lblcostofullMain.BackColor = System.Drawing.Color.Maroon
        Me.lblcostofullMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcostofullMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostofullMain.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostofullMain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblcostofullMain.Location = New System.Drawing.Point(187, 0)
        Me.lblcostofullMain.Name = "lblcostofullMain"
        Me.lblcostofullMain.Size = New System.Drawing.Size(104, 32)
        Me.lblcostofullMain.TabIndex = 431
        Me.lblcostofullMain.Text = "0"
        Me.lblcostofullMain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmoneoficial
        '
        Me.lblmoneoficial.BackColor = System.Drawing.Color.Transparent
        Me.lblmoneoficial.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmoneoficial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmoneoficial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblmoneoficial.ForeColor = System.Drawing.Color.Black
        Me.lblmoneoficial.Location = New System.Drawing.Point(297, 0)
        Me.lblmoneoficial.Name = "lblmoneoficial"
        Me.lblmoneoficial.Size = New System.Drawing.Size(47, 32)
        Me.lblmoneoficial.TabIndex = 479
        Me.lblmoneoficial.Text = "Bs.$$$"
        Me.lblmoneoficial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.TableLayoutPanel39, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.TableLayoutPanel25, 0, 1)
        Me.TableLayoutPanel20.Controls.Add(Me.TableLayoutPanel26, 0, 3)
        Me.TableLayoutPanel20.Controls.Add(Me.TableLayoutPanel27, 0, 2)
        Me.TableLayoutPanel20.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(3, 387)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 4
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 18.86792!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 81.13207!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(790, 271)
        Me.TableLayoutPanel20.TabIndex = 510
        '
        'TableLayoutPanel39
        '
        Me.TableLayoutPanel39.BackColor = System.Drawing.Color.Gray
        Me.TableLayoutPanel39.ColumnCount = 2
        Me.TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 549.0!))
        Me.TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel39.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel39.Controls.Add(Me.Label159, 1, 0)
        Me.TableLayoutPanel39.Controls.Add(Me.Label227, 0, 0)
        Me.TableLayoutPanel39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel39.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel39.Name = "TableLayoutPanel39"
        Me.TableLayoutPanel39.RowCount = 1
        Me.TableLayoutPanel39.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel39.Size = New System.Drawing.Size(784, 23)
        Me.TableLayoutPanel39.TabIndex = 209
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label159.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label159.ForeColor = System.Drawing.Color.Gold
        Me.Label159.Location = New System.Drawing.Point(552, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(229, 23)
        Me.Label159.TabIndex = 491
        Me.Label159.Text = "No Requerido"
        '
        'Label227
        '
        Me.Label227.BackColor = System.Drawing.Color.Transparent
        Me.Label227.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label227.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label227.ForeColor = System.Drawing.Color.Yellow
        Me.Label227.Location = New System.Drawing.Point(3, 0)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(543, 23)
        Me.Label227.TabIndex = 205
        Me.Label227.Text = "Precios de Venta"
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.ColumnCount = 6
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 175.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 221.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 197.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 170.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 74.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel25.Controls.Add(Me.Label226, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.cmbmelocambia, 1, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.txteiva1, 3, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Label176, 2, 0)
        Me.TableLayoutPanel25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(3, 32)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 1
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(784, 35)
        Me.TableLayoutPanel25.TabIndex = 1
        '
        'Label226
        '
        Me.Label226.BackColor = System.Drawing.Color.Maroon
        Me.Label226.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label226.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label226.ForeColor = System.Drawing.Color.White
        Me.Label226.Location = New System.Drawing.Point(3, 0)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(169, 35)
        Me.Label226.TabIndex = 415
        Me.Label226.Text = "Metodos de Cálculo"
        Me.Label226.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmelocambia
        '
        Me.cmbmelocambia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbmelocambia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmelocambia.Enabled = False
        Me.cmbmelocambia.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmbmelocambia.FormattingEnabled = True
        Me.cmbmelocambia.Location = New System.Drawing.Point(178, 3)
        Me.cmbmelocambia.MaxLength = 5
        Me.cmbmelocambia.Name = "cmbmelocambia"
        Me.cmbmelocambia.Size = New System.Drawing.Size(215, 29)
        Me.cmbmelocambia.TabIndex = 328
        '
        'txteiva1
        '
        Me.txteiva1.BackColor = System.Drawing.Color.Transparent
        Me.txteiva1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txteiva1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txteiva1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txteiva1.ForeColor = System.Drawing.Color.DimGray
        Me.txteiva1.Location = New System.Drawing.Point(596, 0)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Size = New System.Drawing.Size(164, 35)
        Me.txteiva1.TabIndex = 362
        Me.txteiva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label176
        '
        Me.Label176.BackColor = System.Drawing.Color.Transparent
        Me.Label176.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label176.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label176.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.ForeColor = System.Drawing.Color.DimGray
        Me.Label176.Location = New System.Drawing.Point(399, 0)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(191, 35)
        Me.Label176.TabIndex = 364
        Me.Label176.Text = "% Impuesto"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel26
        '
        Me.TableLayoutPanel26.ColumnCount = 9
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 131.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 133.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 94.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 104.0!))
        Me.TableLayoutPanel26.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel26.Controls.Add(Me.txtpr5, 5, 4)
        Me.TableLayoutPanel26.Controls.Add(Me.txtprecio5, 2, 4)
        Me.TableLayoutPanel26.Controls.Add(Me.lblpreciop5, 4, 4)
        Me.TableLayoutPanel26.Controls.Add(Me.txtprecio4, 2, 3)
        Me.TableLayoutPanel26.Controls.Add(Me.lblp5, 7, 4)
        Me.TableLayoutPanel26.Controls.Add(Me.lblcv5, 6, 4)
        Me.TableLayoutPanel26.Controls.Add(Me.Label139, 0, 4)
        Me.TableLayoutPanel26.Controls.Add(Me.lblp3, 7, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.lblp4, 7, 3)
        Me.TableLayoutPanel26.Controls.Add(Me.lblp2, 7, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.lblcv3, 6, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.lblcv4, 6, 3)
        Me.TableLayoutPanel26.Controls.Add(Me.lblcv2, 6, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.txtpr3, 5, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.txtpr4, 5, 3)
        Me.TableLayoutPanel26.Controls.Add(Me.txtpr2, 5, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.txtprecio3, 2, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.lblpreciop4, 4, 3)
        Me.TableLayoutPanel26.Controls.Add(Me.txtprecio2, 2, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Label27, 0, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.lblpreciop3, 4, 2)
        Me.TableLayoutPanel26.Controls.Add(Me.lblpreciop2, 4, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel26.Controls.Add(Me.Label228, 0, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.txtprecio1, 2, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.txtpr1, 5, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.lblcv1, 6, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.lblp1, 7, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Label179, 1, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Label181, 3, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.lblpreciop1, 4, 0)
        Me.TableLayoutPanel26.Controls.Add(Me.Label54, 0, 3)
        Me.TableLayoutPanel26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel26.Location = New System.Drawing.Point(3, 110)
        Me.TableLayoutPanel26.Name = "TableLayoutPanel26"
        Me.TableLayoutPanel26.RowCount = 5
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel26.Size = New System.Drawing.Size(784, 158)
        Me.TableLayoutPanel26.TabIndex = 206
        '
        'txtpr5
        '
        Me.txtpr5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr5.Location = New System.Drawing.Point(508, 127)
        Me.txtpr5.MaxLength = 8
        Me.txtpr5.Name = "txtpr5"
        Me.txtpr5.Size = New System.Drawing.Size(54, 25)
        Me.txtpr5.TabIndex = 396
        Me.txtpr5.Tag = "."
        Me.txtpr5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtprecio5
        '
        Me.txtprecio5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio5.Location = New System.Drawing.Point(190, 127)
        Me.txtprecio5.MaxLength = 20
        Me.txtprecio5.Name = "txtprecio5"
        Me.txtprecio5.ReadOnly = True
        Me.txtprecio5.Size = New System.Drawing.Size(125, 25)
        Me.txtprecio5.TabIndex = 381
        Me.txtprecio5.Tag = "."
        Me.txtprecio5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblpreciop5
        '
        Me.lblpreciop5.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpreciop5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop5.ForeColor = System.Drawing.Color.Maroon
        Me.lblpreciop5.Location = New System.Drawing.Point(375, 124)
        Me.lblpreciop5.Name = "lblpreciop5"
        Me.lblpreciop5.Size = New System.Drawing.Size(127, 34)
        Me.lblpreciop5.TabIndex = 391
        Me.lblpreciop5.Text = "0"
        Me.lblpreciop5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio4
        '
        Me.txtprecio4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio4.Location = New System.Drawing.Point(190, 96)
        Me.txtprecio4.MaxLength = 15
        Me.txtprecio4.Name = "txtprecio4"
        Me.txtprecio4.ReadOnly = True
        Me.txtprecio4.Size = New System.Drawing.Size(125, 25)
        Me.txtprecio4.TabIndex = 97
        Me.txtprecio4.Tag = "."
        Me.txtprecio4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblp5
        '
        Me.lblp5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp5.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp5.ForeColor = System.Drawing.Color.Maroon
        Me.lblp5.Location = New System.Drawing.Point(662, 124)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(98, 34)
        Me.lblp5.TabIndex = 404
        Me.lblp5.Text = "0"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcv5
        '
        Me.lblcv5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcv5.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv5.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv5.Location = New System.Drawing.Point(568, 124)
        Me.lblcv5.Name = "lblcv5"
        Me.lblcv5.Size = New System.Drawing.Size(88, 34)
        Me.lblcv5.TabIndex = 403
        Me.lblcv5.Text = "0"
        Me.lblcv5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label139.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.Black
        Me.Label139.Location = New System.Drawing.Point(3, 124)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(129, 34)
        Me.Label139.TabIndex = 428
        Me.Label139.Text = "Precio Venta 5"
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp3.ForeColor = System.Drawing.Color.Maroon
        Me.lblp3.Location = New System.Drawing.Point(662, 62)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(98, 31)
        Me.lblp3.TabIndex = 400
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp4
        '
        Me.lblp4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp4.ForeColor = System.Drawing.Color.Maroon
        Me.lblp4.Location = New System.Drawing.Point(662, 93)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(98, 31)
        Me.lblp4.TabIndex = 402
        Me.lblp4.Text = "0"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp2.ForeColor = System.Drawing.Color.Maroon
        Me.lblp2.Location = New System.Drawing.Point(662, 31)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(98, 31)
        Me.lblp2.TabIndex = 398
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcv3
        '
        Me.lblcv3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcv3.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv3.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv3.Location = New System.Drawing.Point(568, 62)
        Me.lblcv3.Name = "lblcv3"
        Me.lblcv3.Size = New System.Drawing.Size(88, 31)
        Me.lblcv3.TabIndex = 399
        Me.lblcv3.Text = "0"
        Me.lblcv3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcv4
        '
        Me.lblcv4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcv4.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv4.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv4.Location = New System.Drawing.Point(568, 93)
        Me.lblcv4.Name = "lblcv4"
        Me.lblcv4.Size = New System.Drawing.Size(88, 31)
        Me.lblcv4.TabIndex = 401
        Me.lblcv4.Text = "0"
        Me.lblcv4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcv2
        '
        Me.lblcv2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcv2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv2.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv2.Location = New System.Drawing.Point(568, 31)
        Me.lblcv2.Name = "lblcv2"
        Me.lblcv2.Size = New System.Drawing.Size(88, 31)
        Me.lblcv2.TabIndex = 397
        Me.lblcv2.Text = "0"
        Me.lblcv2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr3
        '
        Me.txtpr3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr3.Location = New System.Drawing.Point(508, 65)
        Me.txtpr3.MaxLength = 8
        Me.txtpr3.Name = "txtpr3"
        Me.txtpr3.Size = New System.Drawing.Size(54, 25)
        Me.txtpr3.TabIndex = 96
        Me.txtpr3.Tag = "."
        Me.txtpr3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpr4
        '
        Me.txtpr4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr4.Location = New System.Drawing.Point(508, 96)
        Me.txtpr4.MaxLength = 8
        Me.txtpr4.Name = "txtpr4"
        Me.txtpr4.Size = New System.Drawing.Size(54, 25)
        Me.txtpr4.TabIndex = 98
        Me.txtpr4.Tag = "."
        Me.txtpr4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpr2
        '
        Me.txtpr2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr2.Location = New System.Drawing.Point(508, 34)
        Me.txtpr2.MaxLength = 8
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.Size = New System.Drawing.Size(54, 25)
        Me.txtpr2.TabIndex = 93
        Me.txtpr2.Tag = "."
        Me.txtpr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtprecio3
        '
        Me.txtprecio3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio3.Location = New System.Drawing.Point(190, 65)
        Me.txtprecio3.MaxLength = 15
        Me.txtprecio3.Name = "txtprecio3"
        Me.txtprecio3.ReadOnly = True
        Me.txtprecio3.Size = New System.Drawing.Size(125, 25)
        Me.txtprecio3.TabIndex = 94
        Me.txtprecio3.Tag = "."
        Me.txtprecio3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblpreciop4
        '
        Me.lblpreciop4.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpreciop4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop4.ForeColor = System.Drawing.Color.Maroon
        Me.lblpreciop4.Location = New System.Drawing.Point(375, 93)
        Me.lblpreciop4.Name = "lblpreciop4"
        Me.lblpreciop4.Size = New System.Drawing.Size(127, 31)
        Me.lblpreciop4.TabIndex = 390
        Me.lblpreciop4.Text = "0"
        Me.lblpreciop4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio2
        '
        Me.txtprecio2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio2.Location = New System.Drawing.Point(190, 34)
        Me.txtprecio2.MaxLength = 15
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Size = New System.Drawing.Size(125, 25)
        Me.txtprecio2.TabIndex = 92
        Me.txtprecio2.Tag = "."
        Me.txtprecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(3, 62)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(129, 31)
        Me.Label27.TabIndex = 428
        Me.Label27.Text = "Precio Venta 3"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop3
        '
        Me.lblpreciop3.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpreciop3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop3.ForeColor = System.Drawing.Color.Maroon
        Me.lblpreciop3.Location = New System.Drawing.Point(375, 62)
        Me.lblpreciop3.Name = "lblpreciop3"
        Me.lblpreciop3.Size = New System.Drawing.Size(127, 31)
        Me.lblpreciop3.TabIndex = 389
        Me.lblpreciop3.Text = "0"
        Me.lblpreciop3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop2
        '
        Me.lblpreciop2.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpreciop2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop2.ForeColor = System.Drawing.Color.Maroon
        Me.lblpreciop2.Location = New System.Drawing.Point(375, 31)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Size = New System.Drawing.Size(127, 31)
        Me.lblpreciop2.TabIndex = 388
        Me.lblpreciop2.Text = "0"
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(129, 31)
        Me.Label1.TabIndex = 428
        Me.Label1.Text = "Precio Venta 2"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label228
        '
        Me.Label228.BackColor = System.Drawing.Color.Transparent
        Me.Label228.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label228.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label228.ForeColor = System.Drawing.Color.Black
        Me.Label228.Location = New System.Drawing.Point(3, 0)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(129, 31)
        Me.Label228.TabIndex = 428
        Me.Label228.Text = "Precio Venta 1"
        Me.Label228.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio1
        '
        Me.txtprecio1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtprecio1.Location = New System.Drawing.Point(190, 3)
        Me.txtprecio1.MaxLength = 15
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Size = New System.Drawing.Size(125, 25)
        Me.txtprecio1.TabIndex = 90
        Me.txtprecio1.Tag = "."
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpr1
        '
        Me.txtpr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtpr1.Location = New System.Drawing.Point(508, 3)
        Me.txtpr1.MaxLength = 8
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.Size = New System.Drawing.Size(54, 25)
        Me.txtpr1.TabIndex = 91
        Me.txtpr1.Tag = "."
        Me.txtpr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblcv1
        '
        Me.lblcv1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcv1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv1.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv1.Location = New System.Drawing.Point(568, 0)
        Me.lblcv1.Name = "lblcv1"
        Me.lblcv1.Size = New System.Drawing.Size(88, 31)
        Me.lblcv1.TabIndex = 368
        Me.lblcv1.Text = "0"
        Me.lblcv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp1
        '
        Me.lblp1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp1.ForeColor = System.Drawing.Color.Maroon
        Me.lblp1.Location = New System.Drawing.Point(662, 0)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(98, 31)
        Me.lblp1.TabIndex = 369
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label179
        '
        Me.Label179.BackColor = System.Drawing.Color.Gray
        Me.Label179.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label179.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label179.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label179.Location = New System.Drawing.Point(138, 0)
        Me.Label179.Name = "Label179"
        Me.TableLayoutPanel26.SetRowSpan(Me.Label179, 5)
        Me.Label179.Size = New System.Drawing.Size(46, 158)
        Me.Label179.TabIndex = 359
        Me.Label179.Text = "Bs.$$$"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.LightGray
        Me.Label181.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label181.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label181.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label181.Location = New System.Drawing.Point(321, 0)
        Me.Label181.Name = "Label181"
        Me.TableLayoutPanel26.SetRowSpan(Me.Label181, 5)
        Me.Label181.Size = New System.Drawing.Size(48, 158)
        Me.Label181.TabIndex = 361
        Me.Label181.Text = "Bs.$$$"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop1
        '
        Me.lblpreciop1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpreciop1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpreciop1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop1.ForeColor = System.Drawing.Color.Maroon
        Me.lblpreciop1.Location = New System.Drawing.Point(375, 0)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Size = New System.Drawing.Size(127, 31)
        Me.lblpreciop1.TabIndex = 360
        Me.lblpreciop1.Text = "0"
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(3, 93)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(129, 31)
        Me.Label54.TabIndex = 428
        Me.Label54.Text = "Precio Venta 4"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel27
        '
        Me.TableLayoutPanel27.ColumnCount = 6
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 135.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 183.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 182.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 201.0!))
        Me.TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel27.Controls.Add(Me.Label151, 1, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.Label175, 2, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.Label177, 3, 0)
        Me.TableLayoutPanel27.Controls.Add(Me.Label182, 4, 0)
        Me.TableLayoutPanel27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel27.Location = New System.Drawing.Point(3, 73)
        Me.TableLayoutPanel27.Name = "TableLayoutPanel27"
        Me.TableLayoutPanel27.RowCount = 1
        Me.TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel27.Size = New System.Drawing.Size(784, 31)
        Me.TableLayoutPanel27.TabIndex = 208
        '
        'Label151
        '
        Me.Label151.BackColor = System.Drawing.Color.DimGray
        Me.Label151.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label151.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label151.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label151.Location = New System.Drawing.Point(138, 0)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(177, 31)
        Me.Label151.TabIndex = 366
        Me.Label151.Text = "Precio definido como principal"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Me.Label175.BackColor = System.Drawing.Color.DimGray
        Me.Label175.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label175.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label175.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label175.Location = New System.Drawing.Point(321, 0)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(176, 31)
        Me.Label175.TabIndex = 365
        Me.Label175.Text = "Precio calculado al Cambio"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label177
        '
        Me.Label177.BackColor = System.Drawing.Color.DimGray
        Me.Label177.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label177.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label177.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label177.Location = New System.Drawing.Point(503, 0)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(57, 31)
        Me.Label177.TabIndex = 363
        Me.Label177.Text = "% Ganancia"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label182
        '
        Me.Label182.BackColor = System.Drawing.Color.DimGray
        Me.Label182.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label182.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label182.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label182.Location = New System.Drawing.Point(566, 0)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(195, 31)
        Me.Label182.TabIndex = 367
        Me.Label182.Text = "Precio Anterior"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(819, 401)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Paso 3 (Resultados y Aplicación)"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.DbProductos, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 71.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
    End Sub
End Class
