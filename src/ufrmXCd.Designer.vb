<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmXCd
    Inherits MicoLibrary.ufrmCommon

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmXCd))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnInit = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.grpInit = New System.Windows.Forms.GroupBox
        Me.txtWGHSL = New System.Windows.Forms.TextBox
        Me.lbITEMID = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtGHSL = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtJYSL = New System.Windows.Forms.TextBox
        Me.txtZCMC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbZCID = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.grpInit.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnInit)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 179)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(314, 34)
        Me.Panel1.TabIndex = 0
        '
        'btnInit
        '
        Me.btnInit.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnInit.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.btnInit.ForeColor = System.Drawing.SystemColors.MenuText
        Me.btnInit.Location = New System.Drawing.Point(85, 2)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(87, 27)
        Me.btnInit.TabIndex = 2
        Me.btnInit.Text = "归还"
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.MenuText
        Me.btnCancel.Location = New System.Drawing.Point(178, 2)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 27)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "取消 &Esc"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'grpInit
        '
        Me.grpInit.Controls.Add(Me.lbZCID)
        Me.grpInit.Controls.Add(Me.txtWGHSL)
        Me.grpInit.Controls.Add(Me.lbITEMID)
        Me.grpInit.Controls.Add(Me.Label4)
        Me.grpInit.Controls.Add(Me.txtGHSL)
        Me.grpInit.Controls.Add(Me.Label3)
        Me.grpInit.Controls.Add(Me.txtJYSL)
        Me.grpInit.Controls.Add(Me.txtZCMC)
        Me.grpInit.Controls.Add(Me.Label2)
        Me.grpInit.Controls.Add(Me.Label1)
        Me.grpInit.Location = New System.Drawing.Point(12, 14)
        Me.grpInit.Name = "grpInit"
        Me.grpInit.Size = New System.Drawing.Size(290, 151)
        Me.grpInit.TabIndex = 143
        Me.grpInit.TabStop = False
        Me.grpInit.Text = "验证密码信息"
        '
        'txtWGHSL
        '
        Me.txtWGHSL.Location = New System.Drawing.Point(95, 118)
        Me.txtWGHSL.Name = "txtWGHSL"
        Me.txtWGHSL.Size = New System.Drawing.Size(166, 23)
        Me.txtWGHSL.TabIndex = 0
        Me.txtWGHSL.Tag = ""
        '
        'lbITEMID
        '
        Me.lbITEMID.AutoSize = True
        Me.lbITEMID.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbITEMID.Location = New System.Drawing.Point(9, 28)
        Me.lbITEMID.Name = "lbITEMID"
        Me.lbITEMID.Size = New System.Drawing.Size(14, 14)
        Me.lbITEMID.TabIndex = 147
        Me.lbITEMID.Text = "0"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label4.Location = New System.Drawing.Point(25, 122)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 14)
        Me.Label4.TabIndex = 142
        Me.Label4.Text = "本次归还: "
        '
        'txtGHSL
        '
        Me.txtGHSL.Location = New System.Drawing.Point(95, 77)
        Me.txtGHSL.Name = "txtGHSL"
        Me.txtGHSL.ReadOnly = True
        Me.txtGHSL.Size = New System.Drawing.Size(166, 23)
        Me.txtGHSL.TabIndex = 141
        Me.txtGHSL.Tag = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label3.Location = New System.Drawing.Point(24, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 14)
        Me.Label3.TabIndex = 140
        Me.Label3.Text = "已归还数: "
        '
        'txtJYSL
        '
        Me.txtJYSL.Location = New System.Drawing.Point(95, 51)
        Me.txtJYSL.Name = "txtJYSL"
        Me.txtJYSL.ReadOnly = True
        Me.txtJYSL.Size = New System.Drawing.Size(166, 23)
        Me.txtJYSL.TabIndex = 0
        Me.txtJYSL.Tag = ""
        '
        'txtZCMC
        '
        Me.txtZCMC.Location = New System.Drawing.Point(95, 25)
        Me.txtZCMC.Name = "txtZCMC"
        Me.txtZCMC.ReadOnly = True
        Me.txtZCMC.Size = New System.Drawing.Size(166, 23)
        Me.txtZCMC.TabIndex = 139
        Me.txtZCMC.Tag = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Location = New System.Drawing.Point(24, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 14)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "借用数量: "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "资产名称: "
        '
        'lbZCID
        '
        Me.lbZCID.AutoSize = True
        Me.lbZCID.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbZCID.Location = New System.Drawing.Point(9, 51)
        Me.lbZCID.Name = "lbZCID"
        Me.lbZCID.Size = New System.Drawing.Size(14, 14)
        Me.lbZCID.TabIndex = 148
        Me.lbZCID.Text = "0"
        '
        'ufrmXCd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(314, 213)
        Me.Controls.Add(Me.grpInit)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmXCd"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "资产归还对话框"
        Me.Panel1.ResumeLayout(False)
        Me.grpInit.ResumeLayout(False)
        Me.grpInit.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents grpInit As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtJYSL As System.Windows.Forms.TextBox
    Friend WithEvents txtZCMC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtGHSL As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbITEMID As System.Windows.Forms.Label
    Friend WithEvents txtWGHSL As System.Windows.Forms.TextBox
    Friend WithEvents lbZCID As System.Windows.Forms.Label
End Class
