Namespace Global.MicoLibrary
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ufrmAdvance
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
            Me.dgvCond = New System.Windows.Forms.DataGridView
            Me.colFIELD = New System.Windows.Forms.DataGridViewComboBoxColumn
            Me.colOPER = New System.Windows.Forms.DataGridViewComboBoxColumn
            Me.colVALUE = New System.Windows.Forms.DataGridViewTextBoxColumn
            Me.Panel1 = New System.Windows.Forms.Panel
            Me.btnOK = New System.Windows.Forms.Button
            Me.btnClear = New System.Windows.Forms.Button
            Me.btnCancel = New System.Windows.Forms.Button
            CType(Me.dgvCond, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.Panel1.SuspendLayout()
            Me.SuspendLayout()
            '
            'dgvCond
            '
            Me.dgvCond.BackgroundColor = System.Drawing.SystemColors.Window
            Me.dgvCond.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colFIELD, Me.colOPER, Me.colVALUE})
            Me.dgvCond.Dock = System.Windows.Forms.DockStyle.Fill
            Me.dgvCond.Location = New System.Drawing.Point(0, 0)
            Me.dgvCond.Name = "dgvCond"
            Me.dgvCond.RowTemplate.Height = 23
            Me.dgvCond.Size = New System.Drawing.Size(484, 227)
            Me.dgvCond.TabIndex = 0
            '
            'colFIELD
            '
            Me.colFIELD.HeaderText = "栏位"
            Me.colFIELD.Name = "colFIELD"
            Me.colFIELD.Width = 150
            '
            'colOPER
            '
            Me.colOPER.HeaderText = "条件"
            Me.colOPER.Name = "colOPER"
            Me.colOPER.Width = 80
            '
            'colVALUE
            '
            Me.colVALUE.HeaderText = "值"
            Me.colVALUE.Name = "colVALUE"
            Me.colVALUE.Width = 200
            '
            'Panel1
            '
            Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            Me.Panel1.Controls.Add(Me.btnOK)
            Me.Panel1.Controls.Add(Me.btnClear)
            Me.Panel1.Controls.Add(Me.btnCancel)
            Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
            Me.Panel1.Location = New System.Drawing.Point(0, 227)
            Me.Panel1.Name = "Panel1"
            Me.Panel1.Size = New System.Drawing.Size(484, 34)
            Me.Panel1.TabIndex = 1
            '
            'btnOK
            '
            Me.btnOK.Location = New System.Drawing.Point(200, 2)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(87, 27)
            Me.btnOK.TabIndex = 0
            Me.btnOK.Text = "查询 &OK"
            Me.btnOK.UseVisualStyleBackColor = True
            '
            'btnClear
            '
            Me.btnClear.Location = New System.Drawing.Point(293, 2)
            Me.btnClear.Name = "btnClear"
            Me.btnClear.Size = New System.Drawing.Size(87, 27)
            Me.btnClear.TabIndex = 1
            Me.btnClear.Text = "清除"
            Me.btnClear.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(386, 2)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(87, 27)
            Me.btnCancel.TabIndex = 2
            Me.btnCancel.Text = "取消 &Esc"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'ufrmAdvance
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(484, 261)
            Me.Controls.Add(Me.dgvCond)
            Me.Controls.Add(Me.Panel1)
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ufrmAdvance"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "高级查询"
            CType(Me.dgvCond, System.ComponentModel.ISupportInitialize).EndInit()
            Me.Panel1.ResumeLayout(False)
            Me.ResumeLayout(False)
        End Sub
        Friend WithEvents dgvCond As System.Windows.Forms.DataGridView
        Friend WithEvents colFIELD As System.Windows.Forms.DataGridViewComboBoxColumn
        Friend WithEvents colOPER As System.Windows.Forms.DataGridViewComboBoxColumn
        Friend WithEvents colVALUE As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnClear As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class
End Namespace
