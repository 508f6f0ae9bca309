<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeyboardNew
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KeyboardNew))
        Me.btArroba = New System.Windows.Forms.Button()
        Me.btCom = New System.Windows.Forms.Button()
        Me.Btk = New System.Windows.Forms.Button()
        Me.BtSpace = New System.Windows.Forms.Button()
        Me.Dtunderscore = New System.Windows.Forms.Button()
        Me.Btj = New System.Windows.Forms.Button()
        Me.BtDotL = New System.Windows.Forms.Button()
        Me.Bth = New System.Windows.Forms.Button()
        Me.Btm = New System.Windows.Forms.Button()
        Me.Btg = New System.Windows.Forms.Button()
        Me.Btf = New System.Windows.Forms.Button()
        Me.Btn = New System.Windows.Forms.Button()
        Me.Btd = New System.Windows.Forms.Button()
        Me.Btb = New System.Windows.Forms.Button()
        Me.Bts = New System.Windows.Forms.Button()
        Me.Btv = New System.Windows.Forms.Button()
        Me.Bta = New System.Windows.Forms.Button()
        Me.Btc = New System.Windows.Forms.Button()
        Me.BtMayus = New System.Windows.Forms.Button()
        Me.Btx = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Btz = New System.Windows.Forms.Button()
        Me.BtShifLeft = New System.Windows.Forms.Button()
        Me.Btl_barra = New System.Windows.Forms.Button()
        Me.Btp = New System.Windows.Forms.Button()
        Me.Bto = New System.Windows.Forms.Button()
        Me.Bti = New System.Windows.Forms.Button()
        Me.Btu = New System.Windows.Forms.Button()
        Me.Bty = New System.Windows.Forms.Button()
        Me.Btt = New System.Windows.Forms.Button()
        Me.Btr = New System.Windows.Forms.Button()
        Me.Bte = New System.Windows.Forms.Button()
        Me.Btw = New System.Windows.Forms.Button()
        Me.Btq = New System.Windows.Forms.Button()
        Me.Btl = New System.Windows.Forms.Button()
        Me.BtEnter = New System.Windows.Forms.Button()
        Me.BtComa = New System.Windows.Forms.Button()
        Me.ToolHead = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LblTextos = New System.Windows.Forms.ToolStripLabel()
        Me.TfullKeyAll = New System.Windows.Forms.TableLayoutPanel()
        Me.TlNUmPad = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.BtIntroNUm = New System.Windows.Forms.Button()
        Me.BtDot = New System.Windows.Forms.Button()
        Me.Bt0 = New System.Windows.Forms.Button()
        Me.BtDel = New System.Windows.Forms.Button()
        Me.Bt3 = New System.Windows.Forms.Button()
        Me.Bt2 = New System.Windows.Forms.Button()
        Me.Bt1 = New System.Windows.Forms.Button()
        Me.Bt6 = New System.Windows.Forms.Button()
        Me.Bt5 = New System.Windows.Forms.Button()
        Me.Bt4 = New System.Windows.Forms.Button()
        Me.Bt9 = New System.Windows.Forms.Button()
        Me.Bt8 = New System.Windows.Forms.Button()
        Me.Bt7 = New System.Windows.Forms.Button()
        Me.TlKeyboard = New System.Windows.Forms.TableLayoutPanel()
        Me.TlKeypad = New System.Windows.Forms.TableLayoutPanel()
        Me.BtEsc = New System.Windows.Forms.Button()
        Me.ToolHead.SuspendLayout()
        Me.TfullKeyAll.SuspendLayout()
        Me.TlNUmPad.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TlKeyboard.SuspendLayout()
        Me.TlKeypad.SuspendLayout()
        Me.SuspendLayout()
        '
        'btArroba
        '
        Me.TlKeypad.SetColumnSpan(Me.btArroba, 2)
        Me.btArroba.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btArroba.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btArroba.Location = New System.Drawing.Point(459, 201)
        Me.btArroba.Name = "btArroba"
        Me.btArroba.Size = New System.Drawing.Size(71, 60)
        Me.btArroba.TabIndex = 18
        Me.btArroba.Text = "@"
        Me.btArroba.UseVisualStyleBackColor = True
        '
        'btCom
        '
        Me.TlKeypad.SetColumnSpan(Me.btCom, 2)
        Me.btCom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btCom.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btCom.Location = New System.Drawing.Point(3, 201)
        Me.btCom.Name = "btCom"
        Me.btCom.Size = New System.Drawing.Size(70, 60)
        Me.btCom.TabIndex = 17
        Me.btCom.Text = ".com"
        Me.btCom.UseVisualStyleBackColor = True
        '
        'Btk
        '
        Me.Btk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btk.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btk.Location = New System.Drawing.Point(345, 69)
        Me.Btk.Name = "Btk"
        Me.Btk.Size = New System.Drawing.Size(32, 60)
        Me.Btk.TabIndex = 8
        Me.Btk.Text = "k"
        Me.Btk.UseVisualStyleBackColor = True
        '
        'BtSpace
        '
        Me.TlKeypad.SetColumnSpan(Me.BtSpace, 10)
        Me.BtSpace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtSpace.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtSpace.Location = New System.Drawing.Point(79, 201)
        Me.BtSpace.Name = "BtSpace"
        Me.BtSpace.Size = New System.Drawing.Size(374, 60)
        Me.BtSpace.TabIndex = 16
        Me.BtSpace.Text = "Espacio"
        Me.BtSpace.UseVisualStyleBackColor = True
        '
        'Dtunderscore
        '
        Me.Dtunderscore.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dtunderscore.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dtunderscore.Location = New System.Drawing.Point(459, 135)
        Me.Dtunderscore.Name = "Dtunderscore"
        Me.Dtunderscore.Size = New System.Drawing.Size(32, 60)
        Me.Dtunderscore.TabIndex = 12
        Me.Dtunderscore.Text = "_"
        Me.Dtunderscore.UseVisualStyleBackColor = True
        '
        'Btj
        '
        Me.Btj.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btj.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btj.Location = New System.Drawing.Point(307, 69)
        Me.Btj.Name = "Btj"
        Me.Btj.Size = New System.Drawing.Size(32, 60)
        Me.Btj.TabIndex = 7
        Me.Btj.Text = "j"
        Me.Btj.UseVisualStyleBackColor = True
        '
        'BtDotL
        '
        Me.BtDotL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtDotL.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDotL.Location = New System.Drawing.Point(421, 135)
        Me.BtDotL.Name = "BtDotL"
        Me.BtDotL.Size = New System.Drawing.Size(32, 60)
        Me.BtDotL.TabIndex = 11
        Me.BtDotL.Text = "."
        Me.BtDotL.UseVisualStyleBackColor = True
        '
        'Bth
        '
        Me.Bth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bth.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bth.Location = New System.Drawing.Point(269, 69)
        Me.Bth.Name = "Bth"
        Me.Bth.Size = New System.Drawing.Size(32, 60)
        Me.Bth.TabIndex = 6
        Me.Bth.Text = "h"
        Me.Bth.UseVisualStyleBackColor = True
        '
        'Btm
        '
        Me.Btm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btm.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btm.Location = New System.Drawing.Point(345, 135)
        Me.Btm.Name = "Btm"
        Me.Btm.Size = New System.Drawing.Size(32, 60)
        Me.Btm.TabIndex = 9
        Me.Btm.Text = "m"
        Me.Btm.UseVisualStyleBackColor = True
        '
        'Btg
        '
        Me.Btg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btg.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btg.Location = New System.Drawing.Point(231, 69)
        Me.Btg.Name = "Btg"
        Me.Btg.Size = New System.Drawing.Size(32, 60)
        Me.Btg.TabIndex = 5
        Me.Btg.Text = "g"
        Me.Btg.UseVisualStyleBackColor = True
        '
        'Btf
        '
        Me.Btf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btf.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btf.Location = New System.Drawing.Point(193, 69)
        Me.Btf.Name = "Btf"
        Me.Btf.Size = New System.Drawing.Size(32, 60)
        Me.Btf.TabIndex = 4
        Me.Btf.Text = "f"
        Me.Btf.UseVisualStyleBackColor = True
        '
        'Btn
        '
        Me.Btn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn.Location = New System.Drawing.Point(307, 135)
        Me.Btn.Name = "Btn"
        Me.Btn.Size = New System.Drawing.Size(32, 60)
        Me.Btn.TabIndex = 8
        Me.Btn.Text = "n"
        Me.Btn.UseVisualStyleBackColor = True
        '
        'Btd
        '
        Me.Btd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btd.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btd.Location = New System.Drawing.Point(155, 69)
        Me.Btd.Name = "Btd"
        Me.Btd.Size = New System.Drawing.Size(32, 60)
        Me.Btd.TabIndex = 3
        Me.Btd.Text = "d"
        Me.Btd.UseVisualStyleBackColor = True
        '
        'Btb
        '
        Me.Btb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btb.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btb.Location = New System.Drawing.Point(269, 135)
        Me.Btb.Name = "Btb"
        Me.Btb.Size = New System.Drawing.Size(32, 60)
        Me.Btb.TabIndex = 7
        Me.Btb.Text = "b"
        Me.Btb.UseVisualStyleBackColor = True
        '
        'Bts
        '
        Me.Bts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bts.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bts.Location = New System.Drawing.Point(117, 69)
        Me.Bts.Name = "Bts"
        Me.Bts.Size = New System.Drawing.Size(32, 60)
        Me.Bts.TabIndex = 2
        Me.Bts.Text = "s"
        Me.Bts.UseVisualStyleBackColor = True
        '
        'Btv
        '
        Me.Btv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btv.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btv.Location = New System.Drawing.Point(231, 135)
        Me.Btv.Name = "Btv"
        Me.Btv.Size = New System.Drawing.Size(32, 60)
        Me.Btv.TabIndex = 6
        Me.Btv.Text = "v"
        Me.Btv.UseVisualStyleBackColor = True
        '
        'Bta
        '
        Me.Bta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bta.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bta.Location = New System.Drawing.Point(79, 69)
        Me.Bta.Name = "Bta"
        Me.Bta.Size = New System.Drawing.Size(32, 60)
        Me.Bta.TabIndex = 1
        Me.Bta.Text = "a"
        Me.Bta.UseVisualStyleBackColor = True
        '
        'Btc
        '
        Me.Btc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btc.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btc.Location = New System.Drawing.Point(193, 135)
        Me.Btc.Name = "Btc"
        Me.Btc.Size = New System.Drawing.Size(32, 60)
        Me.Btc.TabIndex = 5
        Me.Btc.Text = "c"
        Me.Btc.UseVisualStyleBackColor = True
        '
        'BtMayus
        '
        Me.TlKeypad.SetColumnSpan(Me.BtMayus, 2)
        Me.BtMayus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtMayus.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BtMayus.Location = New System.Drawing.Point(3, 69)
        Me.BtMayus.Name = "BtMayus"
        Me.BtMayus.Size = New System.Drawing.Size(70, 60)
        Me.BtMayus.TabIndex = 10
        Me.BtMayus.Text = "MAYU"
        Me.BtMayus.UseVisualStyleBackColor = True
        '
        'Btx
        '
        Me.Btx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btx.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btx.Location = New System.Drawing.Point(155, 135)
        Me.Btx.Name = "Btx"
        Me.Btx.Size = New System.Drawing.Size(32, 60)
        Me.Btx.TabIndex = 4
        Me.Btx.Text = "x"
        Me.Btx.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.TlKeypad.SetColumnSpan(Me.Button30, 2)
        Me.Button30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button30.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Button30.Location = New System.Drawing.Point(459, 3)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(71, 60)
        Me.Button30.TabIndex = 15
        Me.Button30.Text = "Back"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Btz
        '
        Me.Btz.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btz.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btz.Location = New System.Drawing.Point(117, 135)
        Me.Btz.Name = "Btz"
        Me.Btz.Size = New System.Drawing.Size(32, 60)
        Me.Btz.TabIndex = 2
        Me.Btz.Text = "z"
        Me.Btz.UseVisualStyleBackColor = True
        '
        'BtShifLeft
        '
        Me.TlKeypad.SetColumnSpan(Me.BtShifLeft, 3)
        Me.BtShifLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtShifLeft.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BtShifLeft.Location = New System.Drawing.Point(3, 135)
        Me.BtShifLeft.Name = "BtShifLeft"
        Me.BtShifLeft.Size = New System.Drawing.Size(108, 60)
        Me.BtShifLeft.TabIndex = 3
        Me.BtShifLeft.Text = "Shift"
        Me.BtShifLeft.UseVisualStyleBackColor = True
        '
        'Btl_barra
        '
        Me.Btl_barra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btl_barra.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btl_barra.Location = New System.Drawing.Point(497, 135)
        Me.Btl_barra.Name = "Btl_barra"
        Me.Btl_barra.Size = New System.Drawing.Size(33, 60)
        Me.Btl_barra.TabIndex = 13
        Me.Btl_barra.Text = "-"
        Me.Btl_barra.UseVisualStyleBackColor = True
        '
        'Btp
        '
        Me.Btp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btp.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btp.Location = New System.Drawing.Point(421, 3)
        Me.Btp.Name = "Btp"
        Me.Btp.Size = New System.Drawing.Size(32, 60)
        Me.Btp.TabIndex = 12
        Me.Btp.Text = "p"
        Me.Btp.UseVisualStyleBackColor = True
        '
        'Bto
        '
        Me.Bto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bto.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bto.Location = New System.Drawing.Point(383, 3)
        Me.Bto.Name = "Bto"
        Me.Bto.Size = New System.Drawing.Size(32, 60)
        Me.Bto.TabIndex = 11
        Me.Bto.Text = "o"
        Me.Bto.UseVisualStyleBackColor = True
        '
        'Bti
        '
        Me.Bti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bti.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bti.Location = New System.Drawing.Point(345, 3)
        Me.Bti.Name = "Bti"
        Me.Bti.Size = New System.Drawing.Size(32, 60)
        Me.Bti.TabIndex = 10
        Me.Bti.Text = "i"
        Me.Bti.UseVisualStyleBackColor = True
        '
        'Btu
        '
        Me.Btu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btu.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btu.Location = New System.Drawing.Point(307, 3)
        Me.Btu.Name = "Btu"
        Me.Btu.Size = New System.Drawing.Size(32, 60)
        Me.Btu.TabIndex = 9
        Me.Btu.Text = "u"
        Me.Btu.UseVisualStyleBackColor = True
        '
        'Bty
        '
        Me.Bty.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bty.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bty.Location = New System.Drawing.Point(269, 3)
        Me.Bty.Name = "Bty"
        Me.Bty.Size = New System.Drawing.Size(32, 60)
        Me.Bty.TabIndex = 8
        Me.Bty.Text = "y"
        Me.Bty.UseVisualStyleBackColor = True
        '
        'Btt
        '
        Me.Btt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btt.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btt.Location = New System.Drawing.Point(231, 3)
        Me.Btt.Name = "Btt"
        Me.Btt.Size = New System.Drawing.Size(32, 60)
        Me.Btt.TabIndex = 7
        Me.Btt.Text = "t"
        Me.Btt.UseVisualStyleBackColor = True
        '
        'Btr
        '
        Me.Btr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btr.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btr.Location = New System.Drawing.Point(193, 3)
        Me.Btr.Name = "Btr"
        Me.Btr.Size = New System.Drawing.Size(32, 60)
        Me.Btr.TabIndex = 6
        Me.Btr.Text = "r"
        Me.Btr.UseVisualStyleBackColor = True
        '
        'Bte
        '
        Me.Bte.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bte.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bte.Location = New System.Drawing.Point(155, 3)
        Me.Bte.Name = "Bte"
        Me.Bte.Size = New System.Drawing.Size(32, 60)
        Me.Bte.TabIndex = 5
        Me.Bte.Text = "e"
        Me.Bte.UseVisualStyleBackColor = True
        '
        'Btw
        '
        Me.Btw.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btw.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btw.Location = New System.Drawing.Point(117, 3)
        Me.Btw.Name = "Btw"
        Me.Btw.Size = New System.Drawing.Size(32, 60)
        Me.Btw.TabIndex = 4
        Me.Btw.Text = "w"
        Me.Btw.UseVisualStyleBackColor = True
        '
        'Btq
        '
        Me.Btq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btq.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btq.Location = New System.Drawing.Point(79, 3)
        Me.Btq.Name = "Btq"
        Me.Btq.Size = New System.Drawing.Size(32, 60)
        Me.Btq.TabIndex = 3
        Me.Btq.Text = "q"
        Me.Btq.UseVisualStyleBackColor = True
        '
        'Btl
        '
        Me.Btl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btl.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btl.Location = New System.Drawing.Point(383, 69)
        Me.Btl.Name = "Btl"
        Me.Btl.Size = New System.Drawing.Size(32, 60)
        Me.Btl.TabIndex = 9
        Me.Btl.Text = "l"
        Me.Btl.UseVisualStyleBackColor = True
        '
        'BtEnter
        '
        Me.TlKeypad.SetColumnSpan(Me.BtEnter, 3)
        Me.BtEnter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtEnter.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BtEnter.Location = New System.Drawing.Point(421, 69)
        Me.BtEnter.Name = "BtEnter"
        Me.BtEnter.Size = New System.Drawing.Size(109, 60)
        Me.BtEnter.TabIndex = 0
        Me.BtEnter.Text = "Enter"
        Me.BtEnter.UseVisualStyleBackColor = True
        '
        'BtComa
        '
        Me.BtComa.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtComa.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtComa.Location = New System.Drawing.Point(383, 135)
        Me.BtComa.Name = "BtComa"
        Me.BtComa.Size = New System.Drawing.Size(32, 60)
        Me.BtComa.TabIndex = 10
        Me.BtComa.Text = ","
        Me.BtComa.UseVisualStyleBackColor = True
        '
        'ToolHead
        '
        Me.ToolHead.BackColor = System.Drawing.Color.SlateGray
        Me.ToolHead.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolHead.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolHead.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolHead.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmodif, Me.ToolStripSeparator2, Me.LblTextos})
        Me.ToolHead.Location = New System.Drawing.Point(0, 0)
        Me.ToolHead.Name = "ToolHead"
        Me.ToolHead.Size = New System.Drawing.Size(811, 39)
        Me.ToolHead.TabIndex = 289
        '
        'tlmodif
        '
        Me.tlmodif.Image = Global.Selvitix.My.Resources.Resources.keyboard
        Me.tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodif.Name = "tlmodif"
        Me.tlmodif.Size = New System.Drawing.Size(36, 36)
        Me.tlmodif.ToolTipText = "Modificar Tasa de Cambio"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'LblTextos
        '
        Me.LblTextos.ForeColor = System.Drawing.Color.White
        Me.LblTextos.Name = "LblTextos"
        Me.LblTextos.Size = New System.Drawing.Size(89, 36)
        Me.LblTextos.Text = "Teclado full"
        '
        'TfullKeyAll
        '
        Me.TfullKeyAll.ColumnCount = 2
        Me.TfullKeyAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.23224!))
        Me.TfullKeyAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.76776!))
        Me.TfullKeyAll.Controls.Add(Me.TlNUmPad, 0, 0)
        Me.TfullKeyAll.Controls.Add(Me.TlKeyboard, 0, 0)
        Me.TfullKeyAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TfullKeyAll.Location = New System.Drawing.Point(0, 39)
        Me.TfullKeyAll.Name = "TfullKeyAll"
        Me.TfullKeyAll.RowCount = 1
        Me.TfullKeyAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TfullKeyAll.Size = New System.Drawing.Size(811, 276)
        Me.TfullKeyAll.TabIndex = 290
        '
        'TlNUmPad
        '
        Me.TlNUmPad.ColumnCount = 1
        Me.TlNUmPad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.26733!))
        Me.TlNUmPad.Controls.Add(Me.TableLayoutPanel9, 0, 0)
        Me.TlNUmPad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlNUmPad.Location = New System.Drawing.Point(548, 3)
        Me.TlNUmPad.Name = "TlNUmPad"
        Me.TlNUmPad.RowCount = 1
        Me.TlNUmPad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlNUmPad.Size = New System.Drawing.Size(260, 270)
        Me.TlNUmPad.TabIndex = 2
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 4
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.BtIntroNUm, 3, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.BtDot, 2, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt0, 0, 3)
        Me.TableLayoutPanel9.Controls.Add(Me.BtDel, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt3, 2, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt2, 1, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt1, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt6, 2, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt5, 1, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt4, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt9, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt8, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Bt7, 0, 0)
        Me.TableLayoutPanel9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 4
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(254, 264)
        Me.TableLayoutPanel9.TabIndex = 1
        '
        'BtIntroNUm
        '
        Me.BtIntroNUm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtIntroNUm.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.BtIntroNUm.Location = New System.Drawing.Point(192, 135)
        Me.BtIntroNUm.Name = "BtIntroNUm"
        Me.TableLayoutPanel9.SetRowSpan(Me.BtIntroNUm, 2)
        Me.BtIntroNUm.Size = New System.Drawing.Size(59, 126)
        Me.BtIntroNUm.TabIndex = 5
        Me.BtIntroNUm.Text = "Intro"
        Me.BtIntroNUm.UseVisualStyleBackColor = True
        '
        'BtDot
        '
        Me.BtDot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtDot.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtDot.Location = New System.Drawing.Point(129, 201)
        Me.BtDot.Name = "BtDot"
        Me.BtDot.Size = New System.Drawing.Size(57, 60)
        Me.BtDot.TabIndex = 14
        Me.BtDot.Text = "."
        Me.BtDot.UseVisualStyleBackColor = True
        '
        'Bt0
        '
        Me.TableLayoutPanel9.SetColumnSpan(Me.Bt0, 2)
        Me.Bt0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt0.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt0.Location = New System.Drawing.Point(3, 201)
        Me.Bt0.Name = "Bt0"
        Me.Bt0.Size = New System.Drawing.Size(120, 60)
        Me.Bt0.TabIndex = 12
        Me.Bt0.Text = "0"
        Me.Bt0.UseVisualStyleBackColor = True
        '
        'BtDel
        '
        Me.BtDel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtDel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.BtDel.Location = New System.Drawing.Point(192, 3)
        Me.BtDel.Name = "BtDel"
        Me.TableLayoutPanel9.SetRowSpan(Me.BtDel, 2)
        Me.BtDel.Size = New System.Drawing.Size(59, 126)
        Me.BtDel.TabIndex = 4
        Me.BtDel.Text = "Borrar"
        Me.BtDel.UseVisualStyleBackColor = True
        '
        'Bt3
        '
        Me.Bt3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt3.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt3.Location = New System.Drawing.Point(129, 135)
        Me.Bt3.Name = "Bt3"
        Me.Bt3.Size = New System.Drawing.Size(57, 60)
        Me.Bt3.TabIndex = 11
        Me.Bt3.Text = "3"
        Me.Bt3.UseVisualStyleBackColor = True
        '
        'Bt2
        '
        Me.Bt2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt2.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt2.Location = New System.Drawing.Point(66, 135)
        Me.Bt2.Name = "Bt2"
        Me.Bt2.Size = New System.Drawing.Size(57, 60)
        Me.Bt2.TabIndex = 10
        Me.Bt2.Text = "2"
        Me.Bt2.UseVisualStyleBackColor = True
        '
        'Bt1
        '
        Me.Bt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt1.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt1.Location = New System.Drawing.Point(3, 135)
        Me.Bt1.Name = "Bt1"
        Me.Bt1.Size = New System.Drawing.Size(57, 60)
        Me.Bt1.TabIndex = 9
        Me.Bt1.Text = "1"
        Me.Bt1.UseVisualStyleBackColor = True
        '
        'Bt6
        '
        Me.Bt6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt6.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt6.Location = New System.Drawing.Point(129, 69)
        Me.Bt6.Name = "Bt6"
        Me.Bt6.Size = New System.Drawing.Size(57, 60)
        Me.Bt6.TabIndex = 8
        Me.Bt6.Text = "6"
        Me.Bt6.UseVisualStyleBackColor = True
        '
        'Bt5
        '
        Me.Bt5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt5.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt5.Location = New System.Drawing.Point(66, 69)
        Me.Bt5.Name = "Bt5"
        Me.Bt5.Size = New System.Drawing.Size(57, 60)
        Me.Bt5.TabIndex = 7
        Me.Bt5.Text = "5"
        Me.Bt5.UseVisualStyleBackColor = True
        '
        'Bt4
        '
        Me.Bt4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt4.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt4.Location = New System.Drawing.Point(3, 69)
        Me.Bt4.Name = "Bt4"
        Me.Bt4.Size = New System.Drawing.Size(57, 60)
        Me.Bt4.TabIndex = 6
        Me.Bt4.Text = "4"
        Me.Bt4.UseVisualStyleBackColor = True
        '
        'Bt9
        '
        Me.Bt9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt9.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt9.Location = New System.Drawing.Point(129, 3)
        Me.Bt9.Name = "Bt9"
        Me.Bt9.Size = New System.Drawing.Size(57, 60)
        Me.Bt9.TabIndex = 5
        Me.Bt9.Text = "9"
        Me.Bt9.UseVisualStyleBackColor = True
        '
        'Bt8
        '
        Me.Bt8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt8.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt8.Location = New System.Drawing.Point(66, 3)
        Me.Bt8.Name = "Bt8"
        Me.Bt8.Size = New System.Drawing.Size(57, 60)
        Me.Bt8.TabIndex = 4
        Me.Bt8.Text = "8"
        Me.Bt8.UseVisualStyleBackColor = True
        '
        'Bt7
        '
        Me.Bt7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Bt7.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bt7.Location = New System.Drawing.Point(3, 3)
        Me.Bt7.Name = "Bt7"
        Me.Bt7.Size = New System.Drawing.Size(57, 60)
        Me.Bt7.TabIndex = 3
        Me.Bt7.Text = "7"
        Me.Bt7.UseVisualStyleBackColor = True
        '
        'TlKeyboard
        '
        Me.TlKeyboard.ColumnCount = 1
        Me.TlKeyboard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TlKeyboard.Controls.Add(Me.TlKeypad, 0, 0)
        Me.TlKeyboard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlKeyboard.Location = New System.Drawing.Point(3, 3)
        Me.TlKeyboard.Name = "TlKeyboard"
        Me.TlKeyboard.RowCount = 1
        Me.TlKeyboard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 43.08943!))
        Me.TlKeyboard.Size = New System.Drawing.Size(539, 270)
        Me.TlKeyboard.TabIndex = 1
        '
        'TlKeypad
        '
        Me.TlKeypad.ColumnCount = 14
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 7.142856!))
        Me.TlKeypad.Controls.Add(Me.BtEsc, 0, 0)
        Me.TlKeypad.Controls.Add(Me.btArroba, 12, 3)
        Me.TlKeypad.Controls.Add(Me.btCom, 0, 3)
        Me.TlKeypad.Controls.Add(Me.Btk, 9, 1)
        Me.TlKeypad.Controls.Add(Me.BtSpace, 2, 3)
        Me.TlKeypad.Controls.Add(Me.Dtunderscore, 11, 2)
        Me.TlKeypad.Controls.Add(Me.Btj, 8, 1)
        Me.TlKeypad.Controls.Add(Me.BtDotL, 10, 2)
        Me.TlKeypad.Controls.Add(Me.Bth, 7, 1)
        Me.TlKeypad.Controls.Add(Me.Btm, 8, 2)
        Me.TlKeypad.Controls.Add(Me.Btg, 6, 1)
        Me.TlKeypad.Controls.Add(Me.Btf, 5, 1)
        Me.TlKeypad.Controls.Add(Me.Btn, 7, 2)
        Me.TlKeypad.Controls.Add(Me.Btd, 4, 1)
        Me.TlKeypad.Controls.Add(Me.Btb, 6, 2)
        Me.TlKeypad.Controls.Add(Me.Bts, 3, 1)
        Me.TlKeypad.Controls.Add(Me.Btv, 5, 2)
        Me.TlKeypad.Controls.Add(Me.Bta, 2, 1)
        Me.TlKeypad.Controls.Add(Me.Btc, 4, 2)
        Me.TlKeypad.Controls.Add(Me.BtMayus, 0, 1)
        Me.TlKeypad.Controls.Add(Me.Btx, 3, 2)
        Me.TlKeypad.Controls.Add(Me.Button30, 12, 0)
        Me.TlKeypad.Controls.Add(Me.Btz, 2, 2)
        Me.TlKeypad.Controls.Add(Me.BtShifLeft, 0, 2)
        Me.TlKeypad.Controls.Add(Me.Btl, 10, 1)
        Me.TlKeypad.Controls.Add(Me.BtEnter, 11, 1)
        Me.TlKeypad.Controls.Add(Me.BtComa, 9, 2)
        Me.TlKeypad.Controls.Add(Me.Btl_barra, 13, 2)
        Me.TlKeypad.Controls.Add(Me.Btp, 11, 0)
        Me.TlKeypad.Controls.Add(Me.Bto, 10, 0)
        Me.TlKeypad.Controls.Add(Me.Bti, 9, 0)
        Me.TlKeypad.Controls.Add(Me.Btu, 8, 0)
        Me.TlKeypad.Controls.Add(Me.Bty, 7, 0)
        Me.TlKeypad.Controls.Add(Me.Btt, 6, 0)
        Me.TlKeypad.Controls.Add(Me.Btr, 5, 0)
        Me.TlKeypad.Controls.Add(Me.Bte, 4, 0)
        Me.TlKeypad.Controls.Add(Me.Btw, 3, 0)
        Me.TlKeypad.Controls.Add(Me.Btq, 2, 0)
        Me.TlKeypad.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TlKeypad.Location = New System.Drawing.Point(3, 3)
        Me.TlKeypad.Name = "TlKeypad"
        Me.TlKeypad.RowCount = 4
        Me.TlKeypad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlKeypad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlKeypad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlKeypad.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TlKeypad.Size = New System.Drawing.Size(533, 264)
        Me.TlKeypad.TabIndex = 0
        '
        'BtEsc
        '
        Me.TlKeypad.SetColumnSpan(Me.BtEsc, 2)
        Me.BtEsc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BtEsc.Font = New System.Drawing.Font("Segoe UI", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtEsc.Location = New System.Drawing.Point(3, 3)
        Me.BtEsc.Name = "BtEsc"
        Me.BtEsc.Size = New System.Drawing.Size(70, 60)
        Me.BtEsc.TabIndex = 291
        Me.BtEsc.Text = "Esc"
        Me.BtEsc.UseVisualStyleBackColor = True
        '
        'KeyboardNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 315)
        Me.Controls.Add(Me.TfullKeyAll)
        Me.Controls.Add(Me.ToolHead)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "KeyboardNew"
        Me.Text = "Teclado"
        Me.TopMost = True
        Me.ToolHead.ResumeLayout(False)
        Me.ToolHead.PerformLayout()
        Me.TfullKeyAll.ResumeLayout(False)
        Me.TlNUmPad.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TlKeyboard.ResumeLayout(False)
        Me.TlKeypad.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btArroba As Button
    Friend WithEvents TlKeypad As TableLayoutPanel
    Friend WithEvents btCom As Button
    Friend WithEvents Btk As Button
    Friend WithEvents BtSpace As Button
    Friend WithEvents Dtunderscore As Button
    Friend WithEvents Btj As Button
    Friend WithEvents BtDotL As Button
    Friend WithEvents Bth As Button
    Friend WithEvents Btm As Button
    Friend WithEvents Btg As Button
    Friend WithEvents Btf As Button
    Friend WithEvents Btn As Button
    Friend WithEvents Btd As Button
    Friend WithEvents Btb As Button
    Friend WithEvents Bts As Button
    Friend WithEvents Btv As Button
    Friend WithEvents Bta As Button
    Friend WithEvents Btc As Button
    Friend WithEvents BtMayus As Button
    Friend WithEvents Btx As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents Btz As Button
    Friend WithEvents BtShifLeft As Button
    Friend WithEvents Btl_barra As Button
    Friend WithEvents Btp As Button
    Friend WithEvents Bto As Button
    Friend WithEvents Bti As Button
    Friend WithEvents Btu As Button
    Friend WithEvents Bty As Button
    Friend WithEvents Btt As Button
    Friend WithEvents Btr As Button
    Friend WithEvents Bte As Button
    Friend WithEvents Btw As Button
    Friend WithEvents Btq As Button
    Friend WithEvents Btl As Button
    Friend WithEvents BtEnter As Button
    Friend WithEvents BtComa As Button
    Friend WithEvents ToolHead As ToolStrip
    Friend WithEvents tlmodif As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents LblTextos As ToolStripLabel
    Friend WithEvents TfullKeyAll As TableLayoutPanel
    Friend WithEvents TlNUmPad As TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents BtIntroNUm As Button
    Friend WithEvents BtDot As Button
    Friend WithEvents Bt0 As Button
    Friend WithEvents BtDel As Button
    Friend WithEvents Bt3 As Button
    Friend WithEvents Bt2 As Button
    Friend WithEvents Bt1 As Button
    Friend WithEvents Bt6 As Button
    Friend WithEvents Bt5 As Button
    Friend WithEvents Bt4 As Button
    Friend WithEvents Bt9 As Button
    Friend WithEvents Bt8 As Button
    Friend WithEvents Bt7 As Button
    Friend WithEvents TlKeyboard As TableLayoutPanel
    Friend WithEvents BtEsc As Button
End Class
