Namespace Global.MicoLibrary
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ufrmShowtip
        Inherits System.Windows.Forms.Form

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

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.pnlTop = New System.Windows.Forms.Panel
            Me.Label1 = New System.Windows.Forms.Label
            Me.txtFind = New System.Windows.Forms.TextBox
            Me.pnlBottom = New System.Windows.Forms.Panel
            Me.lbCount = New System.Windows.Forms.Label
            Me.btnOK = New System.Windows.Forms.Button
            Me.btnCancel = New System.Windows.Forms.Button
            Me.tvData = New System.Windows.Forms.TreeView
            Me.dgvData = New System.Windows.Forms.DataGridView
            Me.pnlTop.SuspendLayout()
            Me.pnlBottom.SuspendLayout()
            CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'pnlTop
            '
            Me.pnlTop.Controls.Add(Me.Label1)
            Me.pnlTop.Controls.Add(Me.txtFind)
            Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
            Me.pnlTop.Location = New System.Drawing.Point(0, 0)
            Me.pnlTop.Name = "pnlTop"
            Me.pnlTop.Size = New System.Drawing.Size(784, 32)
            Me.pnlTop.TabIndex = 0
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(8, 9)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(41, 12)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "查找："
            '
            'txtFind
            '
            Me.txtFind.Location = New System.Drawing.Point(55, 5)
            Me.txtFind.Name = "txtFind"
            Me.txtFind.Size = New System.Drawing.Size(240, 21)
            Me.txtFind.TabIndex = 1
            '
            'pnlBottom
            '
            Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.pnlBottom.Controls.Add(Me.lbCount)
            Me.pnlBottom.Controls.Add(Me.btnOK)
            Me.pnlBottom.Controls.Add(Me.btnCancel)
            Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.pnlBottom.Location = New System.Drawing.Point(0, 427)
            Me.pnlBottom.Name = "pnlBottom"
            Me.pnlBottom.Size = New System.Drawing.Size(784, 34)
            Me.pnlBottom.TabIndex = 3
            '
            'lbCount
            '
            Me.lbCount.AutoSize = True
            Me.lbCount.Location = New System.Drawing.Point(8, 10)
            Me.lbCount.Name = "lbCount"
            Me.lbCount.Size = New System.Drawing.Size(0, 12)
            Me.lbCount.TabIndex = 2
            '
            'btnOK
            '
            Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnOK.Location = New System.Drawing.Point(594, 2)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(87, 27)
            Me.btnOK.TabIndex = 0
            Me.btnOK.Text = "引入 &OK"
            Me.btnOK.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(687, 2)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(87, 27)
            Me.btnCancel.TabIndex = 1
            Me.btnCancel.Text = "关闭 &Esc"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'tvData
            '
            Me.tvData.Dock = System.Windows.Forms.DockStyle.Left
            Me.tvData.HideSelection = False
            Me.tvData.Location = New System.Drawing.Point(0, 32)
            Me.tvData.Name = "tvData"
            Me.tvData.Size = New System.Drawing.Size(200, 395)
            Me.tvData.TabIndex = 1
            '
            'dgvData
            '
            Me.dgvData.AllowUserToAddRows = False
            Me.dgvData.AllowUserToDeleteRows = False
            Me.dgvData.BackgroundColor = System.Drawing.SystemColors.Window
            Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dgvData.Location = New System.Drawing.Point(200, 32)
            Me.dgvData.Name = "dgvData"
            Me.dgvData.ReadOnly = True
            Me.dgvData.RowTemplate.Height = 23
            Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
            Me.dgvData.Size = New System.Drawing.Size(584, 395)
            Me.dgvData.TabIndex = 2
            '
            'ufrmShowtip
            '
            Me.AcceptButton = Me.btnOK
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(784, 461)
            Me.Controls.Add(Me.dgvData)
            Me.Controls.Add(Me.tvData)
            Me.Controls.Add(Me.pnlBottom)
            Me.Controls.Add(Me.pnlTop)
            Me.MinimizeBox = False
            Me.Name = "ufrmShowtip"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "选择资料"
            Me.pnlTop.ResumeLayout(False)
            Me.pnlTop.PerformLayout()
            Me.pnlBottom.ResumeLayout(False)
            Me.pnlBottom.PerformLayout()
            CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
        End Sub
        Friend WithEvents pnlTop As System.Windows.Forms.Panel
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents txtFind As System.Windows.Forms.TextBox
        Friend WithEvents pnlBottom As System.Windows.Forms.Panel
        Friend WithEvents lbCount As System.Windows.Forms.Label
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
        Friend WithEvents tvData As System.Windows.Forms.TreeView
        Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    End Class
End Namespace
