Partial Class compraspro
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(compraspro))
        '
        'txtdescuentogex
        '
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
        Me.Button1.Location = New System.Drawing.Point(3, 180)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(635, 37)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Aceptar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.Location = New System.Drawing.Point(3, 223)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(200, 100)
        Me.Panel12.TabIndex = 480
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pb1, Me.tl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(847, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pb1
        '
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(100, 16)
        '
        'tl1
        '
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(0, 17)
        '
        'compraspro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(847, 561)
        Me.Controls.Add(Me.flp)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 590)
        Me.Name = "compraspro"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compras de Productos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabC2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.dbocitems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.grpshow1.ResumeLayout(False)
        Me.grpshow1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpbase.ResumeLayout(False)
        Me.grpbase.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grppro.ResumeLayout(False)
        Me.grppro.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel31.ResumeLayout(False)
        Me.TableLayoutPanel33.ResumeLayout(False)
        Me.GrpLote.ResumeLayout(False)
        Me.GrpLote.PerformLayout()
        Me.GrpTyC.ResumeLayout(False)
        Me.TableLayoutPanel35.ResumeLayout(False)
        Me.TableLayoutPanel38.ResumeLayout(False)
        Me.TableLayoutPanel32.ResumeLayout(False)
        Me.TableLayoutPanel36.ResumeLayout(False)
        Me.TableLayoutPanel36.PerformLayout()
        Me.TableLayoutPanel37.ResumeLayout(False)
        Me.TableLayoutPanel37.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel34.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        Me.TableLayoutPanel23.ResumeLayout(False)
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.TableLayoutPanel21.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.TableLayoutPanel39.ResumeLayout(False)
        Me.TableLayoutPanel39.PerformLayout()
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TableLayoutPanel26.ResumeLayout(False)
        Me.TableLayoutPanel26.PerformLayout()
        Me.TableLayoutPanel27.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.DbProductos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.flp.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
