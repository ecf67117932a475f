Namespace Global.MicoLibrary
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ufrmSX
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
            Me.dgvData = New System.Windows.Forms.DataGridView
            Me.colKEY = New System.Windows.Forms.DataGridViewTextBoxColumn
            Me.colVALUE = New System.Windows.Forms.DataGridViewTextBoxColumn
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.btnSave = New System.Windows.Forms.Button
            Me.btnCancel = New System.Windows.Forms.Button
            CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'dgvData
            '
            Me.dgvData.AllowUserToAddRows = False
            Me.dgvData.AllowUserToDeleteRows = False
            Me.dgvData.BackgroundColor = System.Drawing.SystemColors.Window
            Me.dgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colKEY, Me.colVALUE})
            Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dgvData.Location = New System.Drawing.Point(0, 0)
            Me.dgvData.Name = "dgvData"
            Me.dgvData.RowTemplate.Height = 23
            Me.dgvData.Size = New System.Drawing.Size(584, 427)
            Me.dgvData.TabIndex = 0
            '
            'colKEY
            '
            Me.colKEY.HeaderText = "参数"
            Me.colKEY.Name = "colKEY"
            Me.colKEY.ReadOnly = True
            Me.colKEY.Width = 160
            '
            'colVALUE
            '
            Me.colVALUE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
            Me.colVALUE.HeaderText = "设置值"
            Me.colVALUE.Name = "colVALUE"
            '
            'Panel1
            '
            Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.Panel1.Controls.Add(Me.btnSave)
            Me.Panel1.Controls.Add(Me.btnCancel)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel1.Location = New System.Drawing.Point(0, 427)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(584, 34)
            Me.Panel1.TabIndex = 1
            '
            'btnSave
            '
            Me.btnSave.Location = New System.Drawing.Point(394, 2)
            Me.btnSave.Name = "btnSave"
            Me.btnSave.Size = New System.Drawing.Size(87, 27)
            Me.btnSave.TabIndex = 0
            Me.btnSave.Text = "存储 &S"
            Me.btnSave.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(487, 2)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(87, 27)
            Me.btnCancel.TabIndex = 1
            Me.btnCancel.Text = "取消 &Esc"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'ufrmSX
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(584, 461)
            Me.Controls.Add(Me.dgvData)
            Me.Controls.Add(Me.Panel1)
            Me.MinimizeBox = False
            Me.Name = "ufrmSX"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "模块设置"
            CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
        Friend WithEvents dgvData As System.Windows.Forms.DataGridView
        Friend WithEvents colKEY As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colVALUE As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents btnSave As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class
End Namespace
