<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfRut
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtserver = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdbase = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtuser = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtruta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtbackup = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtmysql = New System.Windows.Forms.TextBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(140, 20)
        Me.Label1.Text = "Nombre de la Empresa"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(158, 15)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(300, 23)
        Me.txtnombre.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 20)
        Me.Label2.Text = "Servidor MySQL"
        '
        'txtserver
        '
        Me.txtserver.Location = New System.Drawing.Point(158, 47)
        Me.txtserver.Name = "txtserver"
        Me.txtserver.Size = New System.Drawing.Size(300, 23)
        Me.txtserver.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 20)
        Me.Label3.Text = "Base de Datos"
        '
        'txtdbase
        '
        Me.txtdbase.Location = New System.Drawing.Point(158, 79)
        Me.txtdbase.Name = "txtdbase"
        Me.txtdbase.Size = New System.Drawing.Size(300, 23)
        Me.txtdbase.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 20)
        Me.Label4.Text = "Usuario MySQL"
        '
        'txtuser
        '
        Me.txtuser.Location = New System.Drawing.Point(158, 111)
        Me.txtuser.Name = "txtuser"
        Me.txtuser.Size = New System.Drawing.Size(300, 23)
        Me.txtuser.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 20)
        Me.Label5.Text = "Contraseña MySQL"
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(158, 143)
        Me.txtpass.Name = "txtpass"
        Me.txtpass.Size = New System.Drawing.Size(300, 23)
        Me.txtpass.TabIndex = 4
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 20)
        Me.Label6.Text = "Ruta de Datos"
        '
        'txtruta
        '
        Me.txtruta.Location = New System.Drawing.Point(158, 175)
        Me.txtruta.Name = "txtruta"
        Me.txtruta.Size = New System.Drawing.Size(300, 23)
        Me.txtruta.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 210)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 20)
        Me.Label7.Text = "Ruta de Respaldos"
        '
        'txtbackup
        '
        Me.txtbackup.Location = New System.Drawing.Point(158, 207)
        Me.txtbackup.Name = "txtbackup"
        Me.txtbackup.Size = New System.Drawing.Size(300, 23)
        Me.txtbackup.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 242)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 20)
        Me.Label8.Text = "Ruta de MySQL"
        '
        'txtmysql
        '
        Me.txtmysql.Location = New System.Drawing.Point(158, 239)
        Me.txtmysql.Name = "txtmysql"
        Me.txtmysql.Size = New System.Drawing.Size(300, 23)
        Me.txtmysql.TabIndex = 7
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(158, 279)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(140, 36)
        Me.btnsave.TabIndex = 8
        Me.btnsave.Text = "Guardar"
        '
        'btnexit
        '
        Me.btnexit.Location = New System.Drawing.Point(318, 279)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(140, 36)
        Me.btnexit.TabIndex = 9
        Me.btnexit.Text = "Cancelar"
        '
        'ConfRut
        '
        Me.AcceptButton = Me.btnsave
        Me.ClientSize = New System.Drawing.Size(474, 327)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtnombre)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtserver)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtdbase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtuser)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtpass)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtruta)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtbackup)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtmysql)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.btnexit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfRut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Servidor de Datos Global"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtserver As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdbase As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtuser As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtpass As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtruta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtbackup As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtmysql As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
End Class
