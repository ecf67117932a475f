<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmZcShowjt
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
        Me.pnl1 = New System.Windows.Forms.Panel()
        Me.lbZJQJ = New System.Windows.Forms.Label()
        Me.lbQJ = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lvData = New System.Windows.Forms.ListView()
        Me.col1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.col2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.pnl3 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnl1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl1
        '
        Me.pnl1.Controls.Add(Me.lbZJQJ)
        Me.pnl1.Controls.Add(Me.lbQJ)
        Me.pnl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl1.Location = New System.Drawing.Point(0, 0)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(319, 57)
        Me.pnl1.TabIndex = 0
        '
        'lbZJQJ
        '
        Me.lbZJQJ.AutoSize = True
        Me.lbZJQJ.Location = New System.Drawing.Point(116, 20)
        Me.lbZJQJ.Name = "lbZJQJ"
        Me.lbZJQJ.Size = New System.Drawing.Size(0, 14)
        Me.lbZJQJ.TabIndex = 1
        '
        'lbQJ
        '
        Me.lbQJ.AutoSize = True
        Me.lbQJ.Location = New System.Drawing.Point(12, 20)
        Me.lbQJ.Name = "lbQJ"
        Me.lbQJ.Size = New System.Drawing.Size(98, 14)
        Me.lbQJ.TabIndex = 0
        Me.lbQJ.Text = "计提折旧期间:"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.lvData)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(319, 178)
        Me.Panel2.TabIndex = 1
        '
        'lvData
        '
        Me.lvData.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col1, Me.col2})
        Me.lvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvData.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.lvData.ForeColor = System.Drawing.Color.Blue
        Me.lvData.FullRowSelect = True
        Me.lvData.GridLines = True
        Me.lvData.Location = New System.Drawing.Point(0, 0)
        Me.lvData.Name = "lvData"
        Me.lvData.Size = New System.Drawing.Size(315, 174)
        Me.lvData.TabIndex = 0
        Me.lvData.UseCompatibleStateImageBehavior = False
        Me.lvData.View = System.Windows.Forms.View.Details
        '
        'col1
        '
        Me.col1.Text = "计费方向"
        Me.col1.Width = 153
        '
        'col2
        '
        Me.col2.Text = "折旧额"
        Me.col2.Width = 142
        '
        'pnl3
        '
        Me.pnl3.Controls.Add(Me.btnCancel)
        Me.pnl3.Controls.Add(Me.btnOK)
        Me.pnl3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnl3.Location = New System.Drawing.Point(0, 192)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(319, 43)
        Me.pnl3.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(199, 10)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(116, 10)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 26)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "计提"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'ufrmZcShowjt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(319, 235)
        Me.Controls.Add(Me.pnl3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnl1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmZcShowjt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnl1.ResumeLayout(False)
        Me.pnl1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.pnl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents lbQJ As System.Windows.Forms.Label
    Friend WithEvents lvData As System.Windows.Forms.ListView
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lbZJQJ As System.Windows.Forms.Label
End Class
