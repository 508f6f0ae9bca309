<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SorteoLocal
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
        Me.components = New System.ComponentModel.Container()
        Me.btnIniciarSorteo = New System.Windows.Forms.Button()
        Me.btnIDetenerSorteo = New System.Windows.Forms.Button()
        Me.TimerSorteo = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbltotalfilas = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnIniciarSorteo
        '
        Me.btnIniciarSorteo.Image = Global.Selvitix.My.Resources.Resources.control_play_blue
        Me.btnIniciarSorteo.Location = New System.Drawing.Point(111, 50)
        Me.btnIniciarSorteo.Name = "btnIniciarSorteo"
        Me.btnIniciarSorteo.Size = New System.Drawing.Size(142, 48)
        Me.btnIniciarSorteo.TabIndex = 0
        Me.btnIniciarSorteo.Text = "Iniciar Sorteo"
        Me.btnIniciarSorteo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIniciarSorteo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIniciarSorteo.UseVisualStyleBackColor = True
        '
        'btnIDetenerSorteo
        '
        Me.btnIDetenerSorteo.Enabled = False
        Me.btnIDetenerSorteo.Image = Global.Selvitix.My.Resources.Resources.control_stop_blue
        Me.btnIDetenerSorteo.Location = New System.Drawing.Point(261, 50)
        Me.btnIDetenerSorteo.Name = "btnIDetenerSorteo"
        Me.btnIDetenerSorteo.Size = New System.Drawing.Size(163, 48)
        Me.btnIDetenerSorteo.TabIndex = 1
        Me.btnIDetenerSorteo.Text = "Detener Sorteo"
        Me.btnIDetenerSorteo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIDetenerSorteo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIDetenerSorteo.UseVisualStyleBackColor = True
        '
        'TimerSorteo
        '
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(108, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Registro Ganador"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(106, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Escogiendo un Ganador...."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Selvitix.My.Resources.Resources.report_user
        Me.PictureBox1.Location = New System.Drawing.Point(3, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(102, 78)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'lbltotalfilas
        '
        Me.lbltotalfilas.AutoSize = True
        Me.lbltotalfilas.Location = New System.Drawing.Point(411, 0)
        Me.lbltotalfilas.Name = "lbltotalfilas"
        Me.lbltotalfilas.Size = New System.Drawing.Size(13, 13)
        Me.lbltotalfilas.TabIndex = 5
        Me.lbltotalfilas.Text = "0"
        Me.lbltotalfilas.Visible = False
        '
        'SorteoLocal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 109)
        Me.Controls.Add(Me.lbltotalfilas)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnIDetenerSorteo)
        Me.Controls.Add(Me.btnIniciarSorteo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "SorteoLocal"
        Me.Text = "SorteoLocal"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnIniciarSorteo As Button
    Friend WithEvents btnIDetenerSorteo As Button
    Friend WithEvents TimerSorteo As Timer
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lbltotalfilas As Label
End Class
