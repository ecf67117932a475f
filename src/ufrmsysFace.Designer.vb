<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmsysFace
    Inherits ufrmBlank

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的

    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmsysFace))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pnlFlow = New System.Windows.Forms.Panel()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.tabXT = New System.Windows.Forms.TabPage()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnParam = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.tab6YW = New System.Windows.Forms.TabPage()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btn52_KMZB = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btn22_RY = New System.Windows.Forms.Button()
        Me.btn21_BM = New System.Windows.Forms.Button()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.btnHelp4 = New System.Windows.Forms.Button()
        Me.btnHelp1 = New System.Windows.Forms.Button()
        Me.btnHelp3 = New System.Windows.Forms.Button()
        Me.btnHelp2 = New System.Windows.Forms.Button()
        Me.btnModPWD = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.pnlFlow.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabXT.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab6YW.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.BackgroundImage = CType(resources.GetObject("pnlMain.BackgroundImage"), System.Drawing.Image)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.pnlFlow)
        Me.pnlMain.Controls.Add(Me.btnHelp4)
        Me.pnlMain.Controls.Add(Me.btnHelp1)
        Me.pnlMain.Controls.Add(Me.btnHelp3)
        Me.pnlMain.Controls.Add(Me.btnHelp2)
        Me.pnlMain.Controls.Add(Me.btnModPWD)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1011, 591)
        Me.pnlMain.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(21, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(292, 27)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "通用固定资产管理软件"
        '
        'pnlFlow
        '
        Me.pnlFlow.Controls.Add(Me.tabMain)
        Me.pnlFlow.Location = New System.Drawing.Point(3, 98)
        Me.pnlFlow.Name = "pnlFlow"
        Me.pnlFlow.Size = New System.Drawing.Size(742, 487)
        Me.pnlFlow.TabIndex = 23
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabXT)
        Me.tabMain.Controls.Add(Me.tab6YW)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.ItemSize = New System.Drawing.Size(220, 24)
        Me.tabMain.Location = New System.Drawing.Point(0, 0)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(742, 487)
        Me.tabMain.TabIndex = 0
        '
        'tabXT
        '
        Me.tabXT.BackColor = System.Drawing.Color.White
        Me.tabXT.Controls.Add(Me.PictureBox5)
        Me.tabXT.Controls.Add(Me.Button46)
        Me.tabXT.Controls.Add(Me.Button44)
        Me.tabXT.Controls.Add(Me.PictureBox4)
        Me.tabXT.Controls.Add(Me.PictureBox2)
        Me.tabXT.Controls.Add(Me.btnParam)
        Me.tabXT.Controls.Add(Me.Button57)
        Me.tabXT.Controls.Add(Me.Button58)
        Me.tabXT.Controls.Add(Me.PictureBox33)
        Me.tabXT.Controls.Add(Me.Button54)
        Me.tabXT.Controls.Add(Me.Button55)
        Me.tabXT.Controls.Add(Me.PictureBox32)
        Me.tabXT.Controls.Add(Me.Button51)
        Me.tabXT.Controls.Add(Me.Button52)
        Me.tabXT.Location = New System.Drawing.Point(4, 28)
        Me.tabXT.Name = "tabXT"
        Me.tabXT.Padding = New System.Windows.Forms.Padding(3)
        Me.tabXT.Size = New System.Drawing.Size(734, 455)
        Me.tabXT.TabIndex = 7
        Me.tabXT.Text = "第一步、系统设置及人员资料    "
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.InitialImage = Nothing
        Me.PictureBox5.Location = New System.Drawing.Point(386, 178)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 75
        Me.PictureBox5.TabStop = False
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.Transparent
        Me.Button46.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button46.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button46.FlatAppearance.BorderSize = 0
        Me.Button46.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button46.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button46.ForeColor = System.Drawing.Color.Blue
        Me.Button46.Image = CType(resources.GetObject("Button46.Image"), System.Drawing.Image)
        Me.Button46.Location = New System.Drawing.Point(444, 160)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(96, 65)
        Me.Button46.TabIndex = 74
        Me.Button46.TabStop = False
        Me.Button46.Tag = "170101"
        Me.Button46.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button46.UseVisualStyleBackColor = False
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.Transparent
        Me.Button44.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button44.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button44.FlatAppearance.BorderSize = 0
        Me.Button44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button44.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button44.ForeColor = System.Drawing.Color.Blue
        Me.Button44.Image = CType(resources.GetObject("Button44.Image"), System.Drawing.Image)
        Me.Button44.Location = New System.Drawing.Point(273, 160)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(96, 65)
        Me.Button44.TabIndex = 73
        Me.Button44.TabStop = False
        Me.Button44.Tag = "170100"
        Me.Button44.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button44.UseVisualStyleBackColor = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(386, 55)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 72
        Me.PictureBox4.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(217, 55)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 71
        Me.PictureBox2.TabStop = False
        '
        'btnParam
        '
        Me.btnParam.BackColor = System.Drawing.Color.Transparent
        Me.btnParam.BackgroundImage = CType(resources.GetObject("btnParam.BackgroundImage"), System.Drawing.Image)
        Me.btnParam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnParam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnParam.FlatAppearance.BorderSize = 0
        Me.btnParam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnParam.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnParam.ForeColor = System.Drawing.Color.Blue
        Me.btnParam.Location = New System.Drawing.Point(273, 37)
        Me.btnParam.Name = "btnParam"
        Me.btnParam.Size = New System.Drawing.Size(96, 65)
        Me.btnParam.TabIndex = 70
        Me.btnParam.TabStop = False
        Me.btnParam.Tag = "220009"
        Me.btnParam.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnParam.UseVisualStyleBackColor = False
        '
        'Button57
        '
        Me.Button57.BackColor = System.Drawing.Color.Transparent
        Me.Button57.BackgroundImage = CType(resources.GetObject("Button57.BackgroundImage"), System.Drawing.Image)
        Me.Button57.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button57.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button57.FlatAppearance.BorderSize = 0
        Me.Button57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button57.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button57.ForeColor = System.Drawing.Color.Blue
        Me.Button57.Location = New System.Drawing.Point(104, 37)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(96, 65)
        Me.Button57.TabIndex = 69
        Me.Button57.TabStop = False
        Me.Button57.Tag = "100141"
        Me.Button57.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button57.UseVisualStyleBackColor = False
        '
        'Button58
        '
        Me.Button58.BackColor = System.Drawing.Color.Transparent
        Me.Button58.BackgroundImage = CType(resources.GetObject("Button58.BackgroundImage"), System.Drawing.Image)
        Me.Button58.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button58.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button58.FlatAppearance.BorderSize = 0
        Me.Button58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button58.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button58.ForeColor = System.Drawing.Color.Blue
        Me.Button58.Location = New System.Drawing.Point(273, 283)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(96, 65)
        Me.Button58.TabIndex = 68
        Me.Button58.TabStop = False
        Me.Button58.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button58.UseVisualStyleBackColor = False
        Me.Button58.Visible = False
        '
        'PictureBox33
        '
        Me.PictureBox33.Image = CType(resources.GetObject("PictureBox33.Image"), System.Drawing.Image)
        Me.PictureBox33.InitialImage = Nothing
        Me.PictureBox33.Location = New System.Drawing.Point(33, 244)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(576, 8)
        Me.PictureBox33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox33.TabIndex = 67
        Me.PictureBox33.TabStop = False
        Me.PictureBox33.Visible = False
        '
        'Button54
        '
        Me.Button54.BackColor = System.Drawing.Color.Transparent
        Me.Button54.BackgroundImage = CType(resources.GetObject("Button54.BackgroundImage"), System.Drawing.Image)
        Me.Button54.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button54.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button54.FlatAppearance.BorderSize = 0
        Me.Button54.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button54.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button54.ForeColor = System.Drawing.Color.Blue
        Me.Button54.Location = New System.Drawing.Point(444, 283)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(96, 65)
        Me.Button54.TabIndex = 66
        Me.Button54.TabStop = False
        Me.Button54.Tag = "100230"
        Me.Button54.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button54.UseVisualStyleBackColor = False
        Me.Button54.Visible = False
        '
        'Button55
        '
        Me.Button55.BackColor = System.Drawing.Color.Transparent
        Me.Button55.BackgroundImage = CType(resources.GetObject("Button55.BackgroundImage"), System.Drawing.Image)
        Me.Button55.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button55.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button55.FlatAppearance.BorderSize = 0
        Me.Button55.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button55.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button55.ForeColor = System.Drawing.Color.Blue
        Me.Button55.Location = New System.Drawing.Point(444, 37)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(96, 65)
        Me.Button55.TabIndex = 65
        Me.Button55.TabStop = False
        Me.Button55.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button55.UseVisualStyleBackColor = False
        '
        'PictureBox32
        '
        Me.PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), System.Drawing.Image)
        Me.PictureBox32.InitialImage = Nothing
        Me.PictureBox32.Location = New System.Drawing.Point(35, 117)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(576, 8)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox32.TabIndex = 62
        Me.PictureBox32.TabStop = False
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.Transparent
        Me.Button51.BackgroundImage = CType(resources.GetObject("Button51.BackgroundImage"), System.Drawing.Image)
        Me.Button51.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button51.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button51.FlatAppearance.BorderSize = 0
        Me.Button51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button51.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button51.ForeColor = System.Drawing.Color.Blue
        Me.Button51.Location = New System.Drawing.Point(446, 361)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(96, 65)
        Me.Button51.TabIndex = 61
        Me.Button51.TabStop = False
        Me.Button51.Tag = "100140"
        Me.Button51.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button51.UseVisualStyleBackColor = False
        Me.Button51.Visible = False
        '
        'Button52
        '
        Me.Button52.BackColor = System.Drawing.Color.Transparent
        Me.Button52.BackgroundImage = CType(resources.GetObject("Button52.BackgroundImage"), System.Drawing.Image)
        Me.Button52.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button52.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button52.FlatAppearance.BorderSize = 0
        Me.Button52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button52.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button52.ForeColor = System.Drawing.Color.Blue
        Me.Button52.Location = New System.Drawing.Point(273, 361)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(96, 65)
        Me.Button52.TabIndex = 60
        Me.Button52.TabStop = False
        Me.Button52.Tag = "100141"
        Me.Button52.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button52.UseVisualStyleBackColor = False
        Me.Button52.Visible = False
        '
        'tab6YW
        '
        Me.tab6YW.BackColor = System.Drawing.Color.White
        Me.tab6YW.Controls.Add(Me.Button10)
        Me.tab6YW.Controls.Add(Me.Button9)
        Me.tab6YW.Controls.Add(Me.Button7)
        Me.tab6YW.Controls.Add(Me.PictureBox3)
        Me.tab6YW.Controls.Add(Me.PictureBox1)
        Me.tab6YW.Controls.Add(Me.Button6)
        Me.tab6YW.Controls.Add(Me.Button5)
        Me.tab6YW.Controls.Add(Me.Button4)
        Me.tab6YW.Controls.Add(Me.btn52_KMZB)
        Me.tab6YW.Controls.Add(Me.Button1)
        Me.tab6YW.Controls.Add(Me.Button3)
        Me.tab6YW.Controls.Add(Me.btn22_RY)
        Me.tab6YW.Controls.Add(Me.btn21_BM)
        Me.tab6YW.Controls.Add(Me.PictureBox8)
        Me.tab6YW.Location = New System.Drawing.Point(4, 28)
        Me.tab6YW.Name = "tab6YW"
        Me.tab6YW.Padding = New System.Windows.Forms.Padding(3)
        Me.tab6YW.Size = New System.Drawing.Size(734, 455)
        Me.tab6YW.TabIndex = 0
        Me.tab6YW.Text = "第二步、固定资产登记与管理    "
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.White
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button10.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Blue
        Me.Button10.Image = CType(resources.GetObject("Button10.Image"), System.Drawing.Image)
        Me.Button10.Location = New System.Drawing.Point(462, 140)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(96, 64)
        Me.Button10.TabIndex = 47
        Me.Button10.TabStop = False
        Me.Button10.Tag = "210026"
        Me.Button10.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button9.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Blue
        Me.Button9.Image = CType(resources.GetObject("Button9.Image"), System.Drawing.Image)
        Me.Button9.Location = New System.Drawing.Point(187, 250)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(96, 64)
        Me.Button9.TabIndex = 46
        Me.Button9.TabStop = False
        Me.Button9.Tag = "210025"
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Blue
        Me.Button7.Image = CType(resources.GetObject("Button7.Image"), System.Drawing.Image)
        Me.Button7.Location = New System.Drawing.Point(325, 140)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 64)
        Me.Button7.TabIndex = 45
        Me.Button7.TabStop = False
        Me.Button7.Tag = "210024"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button7.UseVisualStyleBackColor = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(32, 221)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(576, 8)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 44
        Me.PictureBox3.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(36, 104)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(576, 8)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 43
        Me.PictureBox1.TabStop = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Blue
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(462, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 64)
        Me.Button6.TabIndex = 42
        Me.Button6.TabStop = False
        Me.Button6.Tag = "210022"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Blue
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(187, 140)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 64)
        Me.Button5.TabIndex = 41
        Me.Button5.TabStop = False
        Me.Button5.Tag = "210023"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.White
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Blue
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(325, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(96, 64)
        Me.Button4.TabIndex = 40
        Me.Button4.TabStop = False
        Me.Button4.Tag = "210021"
        Me.Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button4.UseVisualStyleBackColor = False
        '
        'btn52_KMZB
        '
        Me.btn52_KMZB.BackColor = System.Drawing.Color.White
        Me.btn52_KMZB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn52_KMZB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn52_KMZB.FlatAppearance.BorderSize = 0
        Me.btn52_KMZB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn52_KMZB.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn52_KMZB.ForeColor = System.Drawing.Color.Blue
        Me.btn52_KMZB.Image = CType(resources.GetObject("btn52_KMZB.Image"), System.Drawing.Image)
        Me.btn52_KMZB.Location = New System.Drawing.Point(325, 360)
        Me.btn52_KMZB.Name = "btn52_KMZB"
        Me.btn52_KMZB.Size = New System.Drawing.Size(96, 64)
        Me.btn52_KMZB.TabIndex = 39
        Me.btn52_KMZB.TabStop = False
        Me.btn52_KMZB.Tag = "210050"
        Me.btn52_KMZB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn52_KMZB.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(462, 360)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(96, 64)
        Me.Button1.TabIndex = 38
        Me.Button1.TabStop = False
        Me.Button1.Tag = "210060"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(187, 360)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 64)
        Me.Button3.TabIndex = 37
        Me.Button3.TabStop = False
        Me.Button3.Tag = "210040"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button3.UseVisualStyleBackColor = False
        '
        'btn22_RY
        '
        Me.btn22_RY.BackColor = System.Drawing.Color.White
        Me.btn22_RY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn22_RY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn22_RY.FlatAppearance.BorderSize = 0
        Me.btn22_RY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn22_RY.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn22_RY.ForeColor = System.Drawing.Color.Blue
        Me.btn22_RY.Image = CType(resources.GetObject("btn22_RY.Image"), System.Drawing.Image)
        Me.btn22_RY.Location = New System.Drawing.Point(187, 23)
        Me.btn22_RY.Name = "btn22_RY"
        Me.btn22_RY.Size = New System.Drawing.Size(96, 64)
        Me.btn22_RY.TabIndex = 36
        Me.btn22_RY.TabStop = False
        Me.btn22_RY.Tag = "210020"
        Me.btn22_RY.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn22_RY.UseVisualStyleBackColor = False
        '
        'btn21_BM
        '
        Me.btn21_BM.BackColor = System.Drawing.Color.White
        Me.btn21_BM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn21_BM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn21_BM.FlatAppearance.BorderSize = 0
        Me.btn21_BM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn21_BM.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn21_BM.ForeColor = System.Drawing.Color.Blue
        Me.btn21_BM.Image = CType(resources.GetObject("btn21_BM.Image"), System.Drawing.Image)
        Me.btn21_BM.Location = New System.Drawing.Point(36, 23)
        Me.btn21_BM.Name = "btn21_BM"
        Me.btn21_BM.Size = New System.Drawing.Size(96, 64)
        Me.btn21_BM.TabIndex = 35
        Me.btn21_BM.TabStop = False
        Me.btn21_BM.Tag = "210010"
        Me.btn21_BM.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn21_BM.UseVisualStyleBackColor = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.InitialImage = Nothing
        Me.PictureBox8.Location = New System.Drawing.Point(32, 331)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(576, 8)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 34
        Me.PictureBox8.TabStop = False
        '
        'btnHelp4
        '
        Me.btnHelp4.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp4.FlatAppearance.BorderSize = 0
        Me.btnHelp4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp4.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnHelp4.ForeColor = System.Drawing.Color.White
        Me.btnHelp4.Location = New System.Drawing.Point(857, 9)
        Me.btnHelp4.Name = "btnHelp4"
        Me.btnHelp4.Size = New System.Drawing.Size(140, 38)
        Me.btnHelp4.TabIndex = 17
        Me.btnHelp4.TabStop = False
        Me.btnHelp4.Text = "技术支持"
        Me.btnHelp4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp4.UseVisualStyleBackColor = False
        '
        'btnHelp1
        '
        Me.btnHelp1.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp1.FlatAppearance.BorderSize = 0
        Me.btnHelp1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp1.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnHelp1.ForeColor = System.Drawing.Color.White
        Me.btnHelp1.Location = New System.Drawing.Point(736, 10)
        Me.btnHelp1.Name = "btnHelp1"
        Me.btnHelp1.Size = New System.Drawing.Size(133, 36)
        Me.btnHelp1.TabIndex = 15
        Me.btnHelp1.TabStop = False
        Me.btnHelp1.Text = "教程下载"
        Me.btnHelp1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp1.UseVisualStyleBackColor = False
        '
        'btnHelp3
        '
        Me.btnHelp3.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp3.FlatAppearance.BorderSize = 0
        Me.btnHelp3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp3.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnHelp3.ForeColor = System.Drawing.Color.White
        Me.btnHelp3.Location = New System.Drawing.Point(614, 10)
        Me.btnHelp3.Name = "btnHelp3"
        Me.btnHelp3.Size = New System.Drawing.Size(132, 37)
        Me.btnHelp3.TabIndex = 26
        Me.btnHelp3.TabStop = False
        Me.btnHelp3.Text = "锁定屏幕"
        Me.btnHelp3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp3.UseVisualStyleBackColor = False
        '
        'btnHelp2
        '
        Me.btnHelp2.BackColor = System.Drawing.Color.Transparent
        Me.btnHelp2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnHelp2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHelp2.FlatAppearance.BorderSize = 0
        Me.btnHelp2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHelp2.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnHelp2.ForeColor = System.Drawing.Color.White
        Me.btnHelp2.Location = New System.Drawing.Point(489, 11)
        Me.btnHelp2.Name = "btnHelp2"
        Me.btnHelp2.Size = New System.Drawing.Size(135, 36)
        Me.btnHelp2.TabIndex = 25
        Me.btnHelp2.TabStop = False
        Me.btnHelp2.Text = "重新登陆"
        Me.btnHelp2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp2.UseVisualStyleBackColor = False
        '
        'btnModPWD
        '
        Me.btnModPWD.BackColor = System.Drawing.Color.Transparent
        Me.btnModPWD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnModPWD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModPWD.FlatAppearance.BorderSize = 0
        Me.btnModPWD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModPWD.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnModPWD.ForeColor = System.Drawing.Color.White
        Me.btnModPWD.Location = New System.Drawing.Point(362, 11)
        Me.btnModPWD.Name = "btnModPWD"
        Me.btnModPWD.Size = New System.Drawing.Size(132, 37)
        Me.btnModPWD.TabIndex = 28
        Me.btnModPWD.TabStop = False
        Me.btnModPWD.Text = "修改密码"
        Me.btnModPWD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnModPWD.UseVisualStyleBackColor = False
        '
        'ufrmsysFace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(1011, 591)
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "ufrmsysFace"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        Me.pnlFlow.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.tabXT.ResumeLayout(False)
        Me.tabXT.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab6YW.ResumeLayout(False)
        Me.tab6YW.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnHelp1 As System.Windows.Forms.Button
    Friend WithEvents btnHelp4 As System.Windows.Forms.Button
    Friend WithEvents pnlFlow As System.Windows.Forms.Panel
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabXT As System.Windows.Forms.TabPage
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents btnParam As System.Windows.Forms.Button
    Friend WithEvents tab6YW As System.Windows.Forms.TabPage
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btn52_KMZB As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btn22_RY As System.Windows.Forms.Button
    Friend WithEvents btn21_BM As System.Windows.Forms.Button
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents btnHelp3 As System.Windows.Forms.Button
    Friend WithEvents btnHelp2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnModPWD As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
End Class
