<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmZcgetzj
    Inherits ufrmRepOne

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmZcgetzj))
        Me.adtMain = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.selCommand = New System.Data.OleDb.OleDbCommand()
        Me.updCommand = New System.Data.OleDb.OleDbCommand()
        Me.DsMain = New RALBETRA.dsLibrary()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.chkHide = New System.Windows.Forms.CheckBox()
        Me.tvData = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtJFHJ = New System.Windows.Forms.TextBox()
        Me.txtDFHJ = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbQJ = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbCX_SFJT = New System.Windows.Forms.ComboBox()
        Me.cmbCX_ZJFF = New System.Windows.Forms.ComboBox()
        Me.cmbJFFX = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tcMain.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.pnlShowClient.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Size = New System.Drawing.Size(972, 428)
        '
        'tabPage1
        '
        Me.tabPage1.Size = New System.Drawing.Size(964, 396)
        Me.tabPage1.Text = "查詢視圖"
        '
        'pnlShowClient
        '
        Me.pnlShowClient.Controls.Add(Me.tvData)
        Me.pnlShowClient.Size = New System.Drawing.Size(958, 359)
        Me.pnlShowClient.Controls.SetChildIndex(Me.tvData, 0)
        '
        'pnlBottomts
        '
        Me.pnlBottomts.Location = New System.Drawing.Point(3, 362)
        Me.pnlBottomts.Size = New System.Drawing.Size(958, 31)
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.cmbJFFX)
        Me.pnlBottom.Controls.Add(Me.Label9)
        Me.pnlBottom.Controls.Add(Me.cmbCX_ZJFF)
        Me.pnlBottom.Controls.Add(Me.cmbCX_SFJT)
        Me.pnlBottom.Controls.Add(Me.Label7)
        Me.pnlBottom.Controls.Add(Me.Label8)
        Me.pnlBottom.Controls.Add(Me.lbQJ)
        Me.pnlBottom.Controls.Add(Me.Label5)
        Me.pnlBottom.Controls.Add(Me.Label6)
        Me.pnlBottom.Controls.Add(Me.Label3)
        Me.pnlBottom.Controls.Add(Me.txtDFHJ)
        Me.pnlBottom.Controls.Add(Me.txtJFHJ)
        Me.pnlBottom.Controls.Add(Me.Label2)
        Me.pnlBottom.Controls.Add(Me.Label1)
        Me.pnlBottom.Controls.Add(Me.chkHide)
        Me.pnlBottom.Controls.Add(Me.Label4)
        Me.pnlBottom.Size = New System.Drawing.Size(958, 54)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label4, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkDat, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.StartDatePicker, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbTo, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.EndDatePicker, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbKey, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnFind, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnAdvance, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkHide, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label1, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label2, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txtJFHJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txtDFHJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label3, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label6, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label5, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbQJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label8, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label7, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmbCX_SFJT, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmbCX_ZJFF, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label9, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmbJFFX, 0)
        '
        'lbKey
        '
        Me.lbKey.Text = "查詢字:"
        '
        'chkDat
        '
        Me.chkDat.Text = "月份:"
        '
        'Button8
        '
        Me.Button8.Text = "模塊&X"
        '
        'btnClose
        '
        Me.btnClose.Text = "關閉&Esc"
        '
        'Button6
        '
        Me.Button6.Text = "反计提&W"
        '
        'Button5
        '
        Me.Button5.Text = "计提本期"
        '
        'Button2
        '
        Me.Button2.Text = "计算折旧"
        '
        'Button1
        '
        Me.Button1.Text = "存儲&S"
        '
        'adtMain
        '
        Me.adtMain.DeleteCommand = Me.OleDbCommand2
        Me.adtMain.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.adtMain.InsertCommand = Me.OleDbCommand1
        Me.adtMain.SelectCommand = Me.selCommand
        Me.adtMain.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.adtMain.UpdateCommand = Me.updCommand
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = "SELECT a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM TB"
        Me.OleDbCommand2.CommandTimeout = 0
        '
        'OleDbCommand1
        '
        Me.OleDbCommand1.CommandText = "SELECT a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " FROM TB"
        Me.OleDbCommand1.CommandTimeout = 0
        '
        'selCommand
        '
        Me.selCommand.CommandText = resources.GetString("selCommand.CommandText")
        Me.selCommand.CommandTimeout = 0
        '
        'updCommand
        '
        Me.updCommand.CommandText = "UPDATE    TBZCLIST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET              EXP6 = ?, EXP4 = ?" & Global.Microsoft.VisualBasic.ChrW(13) &
            Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (SYSBH = ?)"
        Me.updCommand.CommandTimeout = 0
        Me.updCommand.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("EXP6", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP6", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("EXP4", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP4", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("Original_SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'DsMain
        '
        Me.DsMain.DataSetName = "dsMain"
        Me.DsMain.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Black
        Me.img.Images.SetKeyName(0, "one.ico")
        Me.img.Images.SetKeyName(1, "second.ico")
        Me.img.Images.SetKeyName(2, "third.ico")
        Me.img.Images.SetKeyName(3, "four.ico")
        '
        'chkHide
        '
        Me.chkHide.AutoSize = True
        Me.chkHide.Checked = True
        Me.chkHide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHide.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHide.Location = New System.Drawing.Point(5, 6)
        Me.chkHide.Name = "chkHide"
        Me.chkHide.Size = New System.Drawing.Size(54, 18)
        Me.chkHide.TabIndex = 103
        Me.chkHide.Text = "视图"
        Me.chkHide.UseVisualStyleBackColor = True
        '
        'tvData
        '
        Me.tvData.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvData.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.tvData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tvData.FullRowSelect = True
        Me.tvData.HideSelection = False
        Me.tvData.ImageIndex = 0
        Me.tvData.ImageList = Me.img
        Me.tvData.Indent = 30
        Me.tvData.ItemHeight = 30
        Me.tvData.Location = New System.Drawing.Point(0, 0)
        Me.tvData.Name = "tvData"
        Me.tvData.SelectedImageIndex = 0
        Me.tvData.ShowRootLines = False
        Me.tvData.Size = New System.Drawing.Size(195, 359)
        Me.tvData.TabIndex = 6
        Me.tvData.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label1.Location = New System.Drawing.Point(194, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 14)
        Me.Label1.TabIndex = 104
        Me.Label1.Text = "上期折旧额:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label2.Location = New System.Drawing.Point(194, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 14)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "本期折旧额:"
        '
        'txtJFHJ
        '
        Me.txtJFHJ.Location = New System.Drawing.Point(278, 29)
        Me.txtJFHJ.Name = "txtJFHJ"
        Me.txtJFHJ.Size = New System.Drawing.Size(69, 23)
        Me.txtJFHJ.TabIndex = 106
        Me.txtJFHJ.Text = "0"
        Me.txtJFHJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDFHJ
        '
        Me.txtDFHJ.Location = New System.Drawing.Point(278, 4)
        Me.txtDFHJ.Name = "txtDFHJ"
        Me.txtDFHJ.Size = New System.Drawing.Size(69, 23)
        Me.txtDFHJ.TabIndex = 107
        Me.txtDFHJ.Text = "0"
        Me.txtDFHJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.SkyBlue
        Me.Label3.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(126, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 16)
        Me.Label3.TabIndex = 108
        Me.Label3.Text = " "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label4.Location = New System.Drawing.Point(142, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 14)
        Me.Label4.TabIndex = 109
        Me.Label4.Text = "零折旧"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Khaki
        Me.Label5.Font = New System.Drawing.Font("宋体", 12.0!)
        Me.Label5.Location = New System.Drawing.Point(57, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 16)
        Me.Label5.TabIndex = 110
        Me.Label5.Text = " "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label6.Location = New System.Drawing.Point(73, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 14)
        Me.Label6.TabIndex = 111
        Me.Label6.Text = "不计提"
        '
        'lbQJ
        '
        Me.lbQJ.AutoSize = True
        Me.lbQJ.ForeColor = System.Drawing.Color.Red
        Me.lbQJ.Location = New System.Drawing.Point(5, 32)
        Me.lbQJ.Name = "lbQJ"
        Me.lbQJ.Size = New System.Drawing.Size(49, 14)
        Me.lbQJ.TabIndex = 112
        Me.lbQJ.Text = "200001"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label7.Location = New System.Drawing.Point(446, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "折旧方法:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label8.Location = New System.Drawing.Point(350, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 14)
        Me.Label8.TabIndex = 113
        Me.Label8.Text = "需折旧:"
        '
        'cmbCX_SFJT
        '
        Me.cmbCX_SFJT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCX_SFJT.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbCX_SFJT.FormattingEnabled = True
        Me.cmbCX_SFJT.Location = New System.Drawing.Point(406, 4)
        Me.cmbCX_SFJT.Name = "cmbCX_SFJT"
        Me.cmbCX_SFJT.Size = New System.Drawing.Size(37, 23)
        Me.cmbCX_SFJT.TabIndex = 115
        '
        'cmbCX_ZJFF
        '
        Me.cmbCX_ZJFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCX_ZJFF.FormattingEnabled = True
        Me.cmbCX_ZJFF.Location = New System.Drawing.Point(514, 28)
        Me.cmbCX_ZJFF.Name = "cmbCX_ZJFF"
        Me.cmbCX_ZJFF.Size = New System.Drawing.Size(100, 22)
        Me.cmbCX_ZJFF.TabIndex = 116
        '
        'cmbJFFX
        '
        Me.cmbJFFX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJFFX.FormattingEnabled = True
        Me.cmbJFFX.Location = New System.Drawing.Point(514, 5)
        Me.cmbJFFX.Name = "cmbJFFX"
        Me.cmbJFFX.Size = New System.Drawing.Size(100, 22)
        Me.cmbJFFX.TabIndex = 118
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.SystemColors.InfoText
        Me.Label9.Location = New System.Drawing.Point(446, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 117
        Me.Label9.Text = "计费方向:"
        '
        'ufrmZcgetzj
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(972, 428)
        Me.Name = "ufrmZcgetzj"
        Me.tcMain.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.pnlShowClient.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents adtMain As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents selCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents updCommand As System.Data.OleDb.OleDbCommand
    Friend WithEvents DsMain As RALBETRA.dsLibrary
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents chkHide As System.Windows.Forms.CheckBox
    Friend WithEvents tvData As System.Windows.Forms.TreeView
    Friend WithEvents txtDFHJ As System.Windows.Forms.TextBox
    Friend WithEvents txtJFHJ As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbQJ As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbCX_ZJFF As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCX_SFJT As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbJFFX As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
