Namespace Global.MicoLibrary
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ufrmAuditDlg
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
            Me.grpAudit = New System.Windows.Forms.GroupBox
            Me.rbYes = New System.Windows.Forms.RadioButton
            Me.rbNo = New System.Windows.Forms.RadioButton
            Me.Label1 = New System.Windows.Forms.Label
            Me.txtAdvice = New System.Windows.Forms.TextBox
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.btnOK = New System.Windows.Forms.Button
            Me.btnCancel = New System.Windows.Forms.Button
            Me.grpAudit.SuspendLayout()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'grpAudit
            '
            Me.grpAudit.Controls.Add(Me.rbYes)
            Me.grpAudit.Controls.Add(Me.rbNo)
            Me.grpAudit.Controls.Add(Me.Label1)
            Me.grpAudit.Controls.Add(Me.txtAdvice)
            Me.grpAudit.Location = New System.Drawing.Point(12, 10)
            Me.grpAudit.Name = "grpAudit"
            Me.grpAudit.Size = New System.Drawing.Size(290, 160)
            Me.grpAudit.TabIndex = 0
            Me.grpAudit.TabStop = False
            Me.grpAudit.Text = "审核结果"
            '
            'rbYes
            '
            Me.rbYes.AutoSize = True
            Me.rbYes.Location = New System.Drawing.Point(20, 24)
            Me.rbYes.Name = "rbYes"
            Me.rbYes.Size = New System.Drawing.Size(71, 16)
            Me.rbYes.TabIndex = 0
            Me.rbYes.Text = "同意通过"
            '
            'rbNo
            '
            Me.rbNo.AutoSize = True
            Me.rbNo.Location = New System.Drawing.Point(150, 24)
            Me.rbNo.Name = "rbNo"
            Me.rbNo.Size = New System.Drawing.Size(71, 16)
            Me.rbNo.TabIndex = 1
            Me.rbNo.Text = "不同意"
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(18, 52)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(65, 12)
            Me.Label1.TabIndex = 2
            Me.Label1.Text = "处理意见："
            '
            'txtAdvice
            '
            Me.txtAdvice.Location = New System.Drawing.Point(20, 70)
            Me.txtAdvice.MaxLength = 500
            Me.txtAdvice.Multiline = True
            Me.txtAdvice.Name = "txtAdvice"
            Me.txtAdvice.Size = New System.Drawing.Size(250, 76)
            Me.txtAdvice.TabIndex = 3
            '
            'Panel1
            '
            Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.Panel1.Controls.Add(Me.btnOK)
            Me.Panel1.Controls.Add(Me.btnCancel)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel1.Location = New System.Drawing.Point(0, 179)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(314, 34)
            Me.Panel1.TabIndex = 1
            '
            'btnOK
            '
            Me.btnOK.Location = New System.Drawing.Point(85, 2)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(87, 27)
            Me.btnOK.TabIndex = 0
            Me.btnOK.Text = "确定 &OK"
            Me.btnOK.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(178, 2)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(87, 27)
            Me.btnCancel.TabIndex = 1
            Me.btnCancel.Text = "取消 &Esc"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'ufrmAuditDlg
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(314, 213)
            Me.Controls.Add(Me.grpAudit)
            Me.Controls.Add(Me.Panel1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ufrmAuditDlg"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "审核"
            Me.grpAudit.ResumeLayout(False)
            Me.grpAudit.PerformLayout()
            Me.Panel1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
        Friend WithEvents grpAudit As System.Windows.Forms.GroupBox
        Friend WithEvents rbYes As System.Windows.Forms.RadioButton
        Friend WithEvents rbNo As System.Windows.Forms.RadioButton
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents txtAdvice As System.Windows.Forms.TextBox
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class
End Namespace
