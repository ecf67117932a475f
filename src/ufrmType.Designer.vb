<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmType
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
        Me.colBH = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colVAL = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colMEMO = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.grpEdit = New System.Windows.Forms.GroupBox
        Me.lbVAL = New System.Windows.Forms.Label
        Me.txtVAL = New System.Windows.Forms.TextBox
        Me.lbMEMO = New System.Windows.Forms.Label
        Me.txtMEMO = New System.Windows.Forms.TextBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnMod = New System.Windows.Forms.Button
        Me.btnDel = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEdit.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvData
        '
        Me.dgvData.AllowUserToAddRows = False
        Me.dgvData.AllowUserToDeleteRows = False
        Me.dgvData.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvData.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBH, Me.colVAL, Me.colMEMO})
        Me.dgvData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvData.Location = New System.Drawing.Point(0, 0)
        Me.dgvData.MultiSelect = False
        Me.dgvData.Name = "dgvData"
        Me.dgvData.ReadOnly = True
        Me.dgvData.RowTemplate.Height = 23
        Me.dgvData.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvData.Size = New System.Drawing.Size(434, 233)
        Me.dgvData.TabIndex = 0
        '
        'colBH
        '
        Me.colBH.DataPropertyName = "bh"
        Me.colBH.Name = "colBH"
        Me.colBH.Visible = False
        '
        'colVAL
        '
        Me.colVAL.DataPropertyName = "val"
        Me.colVAL.HeaderText = "名称"
        Me.colVAL.Name = "colVAL"
        Me.colVAL.Width = 180
        '
        'colMEMO
        '
        Me.colMEMO.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colMEMO.DataPropertyName = "memo"
        Me.colMEMO.HeaderText = "备注"
        Me.colMEMO.Name = "colMEMO"
        '
        'grpEdit
        '
        Me.grpEdit.Controls.Add(Me.lbVAL)
        Me.grpEdit.Controls.Add(Me.txtVAL)
        Me.grpEdit.Controls.Add(Me.lbMEMO)
        Me.grpEdit.Controls.Add(Me.txtMEMO)
        Me.grpEdit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpEdit.Location = New System.Drawing.Point(0, 233)
        Me.grpEdit.Name = "grpEdit"
        Me.grpEdit.Size = New System.Drawing.Size(434, 74)
        Me.grpEdit.TabIndex = 1
        Me.grpEdit.TabStop = False
        '
        'lbVAL
        '
        Me.lbVAL.Location = New System.Drawing.Point(8, 20)
        Me.lbVAL.Name = "lbVAL"
        Me.lbVAL.Size = New System.Drawing.Size(80, 14)
        Me.lbVAL.TabIndex = 0
        Me.lbVAL.Text = "名称:"
        Me.lbVAL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVAL
        '
        Me.txtVAL.Location = New System.Drawing.Point(92, 17)
        Me.txtVAL.MaxLength = 100
        Me.txtVAL.Name = "txtVAL"
        Me.txtVAL.Size = New System.Drawing.Size(320, 21)
        Me.txtVAL.TabIndex = 1
        '
        'lbMEMO
        '
        Me.lbMEMO.Location = New System.Drawing.Point(8, 47)
        Me.lbMEMO.Name = "lbMEMO"
        Me.lbMEMO.Size = New System.Drawing.Size(80, 14)
        Me.lbMEMO.TabIndex = 2
        Me.lbMEMO.Text = "备注:"
        Me.lbMEMO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMEMO
        '
        Me.txtMEMO.Location = New System.Drawing.Point(92, 44)
        Me.txtMEMO.MaxLength = 200
        Me.txtMEMO.Name = "txtMEMO"
        Me.txtMEMO.Size = New System.Drawing.Size(320, 21)
        Me.txtMEMO.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnAdd)
        Me.Panel1.Controls.Add(Me.btnMod)
        Me.Panel1.Controls.Add(Me.btnDel)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 307)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(434, 34)
        Me.Panel1.TabIndex = 2
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(60, 2)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(87, 27)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "新增 &A"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnMod
        '
        Me.btnMod.Location = New System.Drawing.Point(153, 2)
        Me.btnMod.Name = "btnMod"
        Me.btnMod.Size = New System.Drawing.Size(87, 27)
        Me.btnMod.TabIndex = 1
        Me.btnMod.Text = "修改 &M"
        Me.btnMod.UseVisualStyleBackColor = True
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(246, 2)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(87, 27)
        Me.btnDel.TabIndex = 2
        Me.btnDel.Text = "删除 &D"
        Me.btnDel.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(339, 2)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 27)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "关闭 &Esc"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ufrmType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(434, 341)
        Me.Controls.Add(Me.dgvData)
        Me.Controls.Add(Me.grpEdit)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "设置"
        CType(Me.dgvData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEdit.ResumeLayout(False)
        Me.grpEdit.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents dgvData As System.Windows.Forms.DataGridView
    Friend WithEvents colBH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMEMO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpEdit As System.Windows.Forms.GroupBox
    Friend WithEvents lbVAL As System.Windows.Forms.Label
    Friend WithEvents txtVAL As System.Windows.Forms.TextBox
    Friend WithEvents lbMEMO As System.Windows.Forms.Label
    Friend WithEvents txtMEMO As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnMod As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
