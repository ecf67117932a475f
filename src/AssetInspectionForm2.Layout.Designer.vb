Partial Class AssetInspectionForm2
    Inherits RALBETRA.ufrmTabOne

    'NOTE: 以下为 Windows 窗体设计器所必需的
    'Windows 窗体设计器可修改此过程。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssetInspectionForm2))
        Me.Label7 = New System.Windows.Forms.Label
        Me.AssetNameBox = New System.Windows.Forms.TextBox
        Me.lbJC = New System.Windows.Forms.Label
        Me.txtJHBH = New System.Windows.Forms.TextBox
        Me.lbBH = New System.Windows.Forms.Label
        Me.DsMain = New RALBETRA.dsLibrary
        Me.adtMain = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand3 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand4 = New System.Data.OleDb.OleDbCommand
        Me.pnlCheck = New System.Windows.Forms.Panel
        Me.Label87 = New System.Windows.Forms.Label
        Me.picSH = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtSHZT = New System.Windows.Forms.TextBox
        Me.txtSHDAT = New System.Windows.Forms.TextBox
        Me.txtSHNAM = New System.Windows.Forms.TextBox
        Me.txtSHGH = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.TextBox38 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextBox36 = New System.Windows.Forms.TextBox
        Me.TextBox37 = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.txtDW = New System.Windows.Forms.TextBox
        Me.txtGGXH = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.chkView = New System.Windows.Forms.CheckBox
        Me.BorrowedCountBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtJYRQ = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbYT = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.DeptNameBox = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtSJRQ = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtGHRQ = New System.Windows.Forms.TextBox
        Me.btnJYRQ = New System.Windows.Forms.Button
        Me.btnGHRQ = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.tvData = New System.Windows.Forms.TreeView
        Me.txtTYPID = New System.Windows.Forms.TextBox
        Me.txtTYPBH = New System.Windows.Forms.TextBox
        Me.txtEMPMC = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDJ = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtJE = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.txtMEMO = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txt2YZ = New System.Windows.Forms.TextBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.txt2ZJ = New System.Windows.Forms.TextBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.txt2CZ = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.txt2JZ = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.picPhoto = New System.Windows.Forms.PictureBox
        Me.ofdForm = New System.Windows.Forms.OpenFileDialog
        Me.DepartmentComboBox = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.QuantityComboBox = New System.Windows.Forms.ComboBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.AmountComboBox = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.UnitPriceComboBox = New System.Windows.Forms.ComboBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.txt1SL = New System.Windows.Forms.TextBox
        Me.txt1JE = New System.Windows.Forms.TextBox
        Me.txt1DJ = New System.Windows.Forms.TextBox
        Me.btn1BFQL = New System.Windows.Forms.Button
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.btnLJBX = New System.Windows.Forms.Button
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.AssetCodeBox = New System.Windows.Forms.TextBox
        Me.Label86 = New System.Windows.Forms.Label
        Me.btnXcg = New System.Windows.Forms.Button
        Me.txtZCID = New System.Windows.Forms.TextBox
        Me.txtEMPID = New System.Windows.Forms.TextBox
        Me.txtEMPBH = New System.Windows.Forms.TextBox
        Me.DepartmentCodeBox = New System.Windows.Forms.TextBox
        Me.txtBMID = New System.Windows.Forms.TextBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ReturnQuantityBox = New System.Windows.Forms.TextBox
        Me.tcMain.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBottomts.SuspendLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheck.SuspendLayout()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Size = New System.Drawing.Size(999, 687)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ReturnQuantityBox)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.picPhoto)
        Me.TabPage2.Controls.Add(Me.txtMEMO)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.cmbYT)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.BorrowedCountBox)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.btnXcg)
        Me.TabPage2.Controls.Add(Me.txtDJ)
        Me.TabPage2.Controls.Add(Me.DepartmentCodeBox)
        Me.TabPage2.Controls.Add(Me.txtBMID)
        Me.TabPage2.Controls.Add(Me.txtEMPBH)
        Me.TabPage2.Controls.Add(Me.txtEMPID)
        Me.TabPage2.Controls.Add(Me.txtZCID)
        Me.TabPage2.Controls.Add(Me.AssetCodeBox)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.txtJE)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.txtTYPID)
        Me.TabPage2.Controls.Add(Me.txtTYPBH)
        Me.TabPage2.Controls.Add(Me.txtEMPMC)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.btnGHRQ)
        Me.TabPage2.Controls.Add(Me.btnJYRQ)
        Me.TabPage2.Controls.Add(Me.txtGHRQ)
        Me.TabPage2.Controls.Add(Me.btnCopy)
        Me.TabPage2.Controls.Add(Me.txtSJRQ)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.DeptNameBox)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtJYRQ)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtGGXH)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtDW)
        Me.TabPage2.Controls.Add(Me.pnlCheck)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.AssetNameBox)
        Me.TabPage2.Controls.Add(Me.lbJC)
        Me.TabPage2.Controls.Add(Me.txtJHBH)
        Me.TabPage2.Controls.Add(Me.lbBH)
        Me.TabPage2.Size = New System.Drawing.Size(991, 655)
        Me.TabPage2.Text = "編輯面板"
        Me.TabPage2.Controls.SetChildIndex(Me.lbBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJHBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbJC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.AssetNameBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label7, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.pnlCheck, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtDW, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGGXH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label5, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJYRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label11, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label12, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.DeptNameBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label13, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtSJRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGHRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnJYRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnGHRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtEMPMC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label70, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJE, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label86, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.AssetCodeBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbSysbh, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZCID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtEMPID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtEMPBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtBMID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.DepartmentCodeBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtDJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnXcg, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label4, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.BorrowedCountBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label69, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label6, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbYT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label9, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtMEMO, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.picPhoto, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label3, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.ReturnQuantityBox, 0)
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.tvData)
        Me.tabPage1.Size = New System.Drawing.Size(991, 655)
        Me.tabPage1.Text = "瀏覽面板"
        Me.tabPage1.Controls.SetChildIndex(Me.pnlBottomts, 0)
        Me.tabPage1.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.tabPage1.Controls.SetChildIndex(Me.tvData, 0)
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.txt1DJ)
        Me.pnlBottom.Controls.Add(Me.txt1JE)
        Me.pnlBottom.Controls.Add(Me.txt1SL)
        Me.pnlBottom.Controls.Add(Me.UnitPriceComboBox)
        Me.pnlBottom.Controls.Add(Me.Label75)
        Me.pnlBottom.Controls.Add(Me.QuantityComboBox)
        Me.pnlBottom.Controls.Add(Me.Label61)
        Me.pnlBottom.Controls.Add(Me.AmountComboBox)
        Me.pnlBottom.Controls.Add(Me.Label74)
        Me.pnlBottom.Controls.Add(Me.DepartmentComboBox)
        Me.pnlBottom.Controls.Add(Me.Label60)
        Me.pnlBottom.Controls.Add(Me.chkView)
        Me.pnlBottom.Size = New System.Drawing.Size(985, 54)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkFormat, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkDat, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.dat1, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbTo, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.dat2, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbKey, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnFind, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnAdvance, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkView, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label60, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.DepartmentComboBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label74, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.AmountComboBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label61, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.QuantityComboBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label75, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.UnitPriceComboBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1SL, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1JE, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1DJ, 0)
        '
        'lbKey
        '
        Me.lbKey.Text = "查詢字:"
        '
        'pnlBottomts
        '
        Me.pnlBottomts.Controls.Add(Me.Button3)
        Me.pnlBottomts.Controls.Add(Me.Label84)
        Me.pnlBottomts.Controls.Add(Me.Label85)
        Me.pnlBottomts.Controls.Add(Me.Label82)
        Me.pnlBottomts.Controls.Add(Me.Label83)
        Me.pnlBottomts.Controls.Add(Me.btnLJBX)
        Me.pnlBottomts.Controls.Add(Me.Label78)
        Me.pnlBottomts.Controls.Add(Me.Label77)
        Me.pnlBottomts.Controls.Add(Me.btn1BFQL)
        Me.pnlBottomts.Controls.Add(Me.txt2CZ)
        Me.pnlBottomts.Controls.Add(Me.Label67)
        Me.pnlBottomts.Controls.Add(Me.txt2JZ)
        Me.pnlBottomts.Controls.Add(Me.Label65)
        Me.pnlBottomts.Controls.Add(Me.txt2ZJ)
        Me.pnlBottomts.Controls.Add(Me.Label68)
        Me.pnlBottomts.Controls.Add(Me.txt2YZ)
        Me.pnlBottomts.Controls.Add(Me.Label66)
        Me.pnlBottomts.Location = New System.Drawing.Point(3, 610)
        Me.pnlBottomts.Size = New System.Drawing.Size(985, 42)
        Me.pnlBottomts.Visible = True
        '
        'chkFormat
        '
        Me.chkFormat.Text = "自適應行高列寬"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "计量单位:"
        '
        'AssetNameBox
        '
        Me.AssetNameBox.Location = New System.Drawing.Point(562, 70)
        Me.AssetNameBox.Name = "txtZCMC"
        Me.AssetNameBox.Size = New System.Drawing.Size(158, 23)
        Me.AssetNameBox.TabIndex = 1
        Me.AssetNameBox.Tag = "ZCMC"
        '
        'lbJC
        '
        Me.lbJC.AutoSize = True
        Me.lbJC.ForeColor = System.Drawing.Color.Crimson
        Me.lbJC.Location = New System.Drawing.Point(492, 74)
        Me.lbJC.Name = "lbJC"
        Me.lbJC.Size = New System.Drawing.Size(70, 14)
        Me.lbJC.TabIndex = 94
        Me.lbJC.Text = "资产名称:"
        '
        'txtJHBH
        '
        Me.txtJHBH.Location = New System.Drawing.Point(91, 70)
        Me.txtJHBH.Name = "txtJHBH"
        Me.txtJHBH.ReadOnly = True
        Me.txtJHBH.Size = New System.Drawing.Size(151, 23)
        Me.txtJHBH.TabIndex = 0
        Me.txtJHBH.Tag = "JHBH"
        '
        'lbBH
        '
        Me.lbBH.AutoSize = True
        Me.lbBH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbBH.Location = New System.Drawing.Point(21, 75)
        Me.lbBH.Name = "lbBH"
        Me.lbBH.Size = New System.Drawing.Size(70, 14)
        Me.lbBH.TabIndex = 91
        Me.lbBH.Text = "流水序号:"
        '
        'DsMain
        '
        Me.DsMain.DataSetName = "dsMain"
        Me.DsMain.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'adtMain
        '
        Me.adtMain.DeleteCommand = Me.OleDbCommand1
        Me.adtMain.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.adtMain.InsertCommand = Me.OleDbCommand2
        Me.adtMain.SelectCommand = Me.OleDbCommand3
        Me.adtMain.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.adtMain.UpdateCommand = Me.OleDbCommand4
        '
        'OleDbCommand1
        '
        Me.OleDbCommand1.CommandText = "DELETE FROM TBZCJC" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE (SYSBH = ?)"
        Me.OleDbCommand1.CommandTimeout = 0
        Me.OleDbCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = resources.GetString("OleDbCommand2.CommandText")
        Me.OleDbCommand2.CommandTimeout = 0
        Me.OleDbCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("JHBH", System.Data.OleDb.OleDbType.VarChar, 20, "JHBH"), New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("BMID", System.Data.OleDb.OleDbType.BigInt, 8, "BMID"), New System.Data.OleDb.OleDbParameter("BMBH", System.Data.OleDb.OleDbType.VarChar, 32, "BMBH"), New System.Data.OleDb.OleDbParameter("BMMC", System.Data.OleDb.OleDbType.LongVarWChar, 32, "BMMC"), New System.Data.OleDb.OleDbParameter("EMPID", System.Data.OleDb.OleDbType.BigInt, 8, "EMPID"), New System.Data.OleDb.OleDbParameter("EMPBH", System.Data.OleDb.OleDbType.VarChar, 32, "EMPBH"), New System.Data.OleDb.OleDbParameter("EMPMC", System.Data.OleDb.OleDbType.LongVarWChar, 32, "EMPMC"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.BigInt, 8, "ZCID"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.VarChar, 32, "ZCBH"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("GGXH", System.Data.OleDb.OleDbType.LongVarWChar, 150, "GGXH"), New System.Data.OleDb.OleDbParameter("DJ", System.Data.OleDb.OleDbType.Currency, 8, "DJ"), New System.Data.OleDb.OleDbParameter("JYRQ", System.Data.OleDb.OleDbType.VarChar, 20, "JYRQ"), New System.Data.OleDb.OleDbParameter("GHRQ", System.Data.OleDb.OleDbType.VarChar, 20, "GHRQ"), New System.Data.OleDb.OleDbParameter("SJRQ", System.Data.OleDb.OleDbType.Currency, 8, "SJRQ"), New System.Data.OleDb.OleDbParameter("JYSL", System.Data.OleDb.OleDbType.Currency, 8, "JYSL"), New System.Data.OleDb.OleDbParameter("YT", System.Data.OleDb.OleDbType.LongVarWChar, 32, "YT"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 100, "MEMO"), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.VarChar, 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 32, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.VarChar, 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.VarChar, 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAN", System.Data.OleDb.OleDbType.LongVarWChar, 32, "SHNAN"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.VarChar, 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("DW", System.Data.OleDb.OleDbType.LongVarWChar, 10, "DW")})
        '
        'OleDbCommand3
        '
        Me.OleDbCommand3.CommandText = resources.GetString("OleDbCommand3.CommandText")
        Me.OleDbCommand3.CommandTimeout = 0
        '
        'OleDbCommand4
        '
        Me.OleDbCommand4.CommandText = resources.GetString("OleDbCommand4.CommandText")
        Me.OleDbCommand4.CommandTimeout = 0
        Me.OleDbCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("JHBH", System.Data.OleDb.OleDbType.VarChar, 20, "JHBH"), New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("BMID", System.Data.OleDb.OleDbType.BigInt, 8, "BMID"), New System.Data.OleDb.OleDbParameter("BMBH", System.Data.OleDb.OleDbType.VarChar, 32, "BMBH"), New System.Data.OleDb.OleDbParameter("BMMC", System.Data.OleDb.OleDbType.LongVarWChar, 32, "BMMC"), New System.Data.OleDb.OleDbParameter("EMPID", System.Data.OleDb.OleDbType.BigInt, 8, "EMPID"), New System.Data.OleDb.OleDbParameter("EMPBH", System.Data.OleDb.OleDbType.VarChar, 32, "EMPBH"), New System.Data.OleDb.OleDbParameter("EMPMC", System.Data.OleDb.OleDbType.LongVarWChar, 32, "EMPMC"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.BigInt, 8, "ZCID"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.VarChar, 32, "ZCBH"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("GGXH", System.Data.OleDb.OleDbType.LongVarWChar, 150, "GGXH"), New System.Data.OleDb.OleDbParameter("DJ", System.Data.OleDb.OleDbType.Currency, 8, "DJ"), New System.Data.OleDb.OleDbParameter("JYRQ", System.Data.OleDb.OleDbType.VarChar, 20, "JYRQ"), New System.Data.OleDb.OleDbParameter("SJRQ", System.Data.OleDb.OleDbType.Currency, 8, "SJRQ"), New System.Data.OleDb.OleDbParameter("GHRQ", System.Data.OleDb.OleDbType.VarChar, 20, "GHRQ"), New System.Data.OleDb.OleDbParameter("JYSL", System.Data.OleDb.OleDbType.Currency, 8, "JYSL"), New System.Data.OleDb.OleDbParameter("GHSL", System.Data.OleDb.OleDbType.Currency, 8, "GHSL"), New System.Data.OleDb.OleDbParameter("YT", System.Data.OleDb.OleDbType.LongVarWChar, 32, "YT"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 100, "MEMO"), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.VarChar, 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 32, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.VarChar, 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.VarChar, 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAN", System.Data.OleDb.OleDbType.LongVarWChar, 32, "SHNAN"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.VarChar, 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("DW", System.Data.OleDb.OleDbType.LongVarWChar, 10, "DW"), New System.Data.OleDb.OleDbParameter("Original_SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'pnlCheck
        '
        Me.pnlCheck.BackColor = System.Drawing.Color.White
        Me.pnlCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCheck.Controls.Add(Me.Label87)
        Me.pnlCheck.Controls.Add(Me.picSH)
        Me.pnlCheck.Controls.Add(Me.Label22)
        Me.pnlCheck.Controls.Add(Me.txtSHZT)
        Me.pnlCheck.Controls.Add(Me.txtSHDAT)
        Me.pnlCheck.Controls.Add(Me.txtSHNAM)
        Me.pnlCheck.Controls.Add(Me.txtSHGH)
        Me.pnlCheck.Controls.Add(Me.Label38)
        Me.pnlCheck.Controls.Add(Me.Label33)
        Me.pnlCheck.Controls.Add(Me.TextBox38)
        Me.pnlCheck.Controls.Add(Me.Label26)
        Me.pnlCheck.Controls.Add(Me.TextBox36)
        Me.pnlCheck.Controls.Add(Me.TextBox37)
        Me.pnlCheck.Controls.Add(Me.Label37)
        Me.pnlCheck.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlCheck.Location = New System.Drawing.Point(3, 565)
        Me.pnlCheck.Name = "pnlCheck"
        Me.pnlCheck.Size = New System.Drawing.Size(985, 87)
        Me.pnlCheck.TabIndex = 232
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label87.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label87.Location = New System.Drawing.Point(580, 33)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(378, 14)
        Me.Label87.TabIndex = 539
        Me.Label87.Text = "提醒:经过审核以后将不许修改,或需先反审核方可修改保存."
        '
        'picSH
        '
        Me.picSH.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picSH.Location = New System.Drawing.Point(367, 56)
        Me.picSH.Name = "picSH"
        Me.picSH.Size = New System.Drawing.Size(156, 25)
        Me.picSH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSH.TabIndex = 238
        Me.picSH.TabStop = False
        Me.picSH.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(296, 58)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 14)
        Me.Label22.TabIndex = 237
        Me.Label22.Text = "审核状态:"
        '
        'txtSHZT
        '
        Me.txtSHZT.BackColor = System.Drawing.Color.White
        Me.txtSHZT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHZT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHZT.Location = New System.Drawing.Point(367, 59)
        Me.txtSHZT.Name = "txtSHZT"
        Me.txtSHZT.ReadOnly = True
        Me.txtSHZT.Size = New System.Drawing.Size(152, 16)
        Me.txtSHZT.TabIndex = 239
        Me.txtSHZT.TabStop = False
        Me.txtSHZT.Tag = "SHZT"
        Me.txtSHZT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSHDAT
        '
        Me.txtSHDAT.BackColor = System.Drawing.Color.White
        Me.txtSHDAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHDAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHDAT.Location = New System.Drawing.Point(363, 31)
        Me.txtSHDAT.Name = "txtSHDAT"
        Me.txtSHDAT.ReadOnly = True
        Me.txtSHDAT.Size = New System.Drawing.Size(160, 16)
        Me.txtSHDAT.TabIndex = 236
        Me.txtSHDAT.TabStop = False
        Me.txtSHDAT.Tag = "SHDAT"
        Me.txtSHDAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSHNAM
        '
        Me.txtSHNAM.BackColor = System.Drawing.Color.White
        Me.txtSHNAM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHNAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHNAM.Location = New System.Drawing.Point(438, 8)
        Me.txtSHNAM.Name = "txtSHNAM"
        Me.txtSHNAM.ReadOnly = True
        Me.txtSHNAM.Size = New System.Drawing.Size(85, 16)
        Me.txtSHNAM.TabIndex = 235
        Me.txtSHNAM.TabStop = False
        Me.txtSHNAM.Tag = "SHNAN"
        Me.txtSHNAM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSHGH
        '
        Me.txtSHGH.BackColor = System.Drawing.Color.White
        Me.txtSHGH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHGH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHGH.Location = New System.Drawing.Point(363, 8)
        Me.txtSHGH.Name = "txtSHGH"
        Me.txtSHGH.ReadOnly = True
        Me.txtSHGH.Size = New System.Drawing.Size(74, 16)
        Me.txtSHGH.TabIndex = 234
        Me.txtSHGH.TabStop = False
        Me.txtSHGH.Tag = "SHGH"
        Me.txtSHGH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(296, 35)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 14)
        Me.Label38.TabIndex = 233
        Me.Label38.Text = "审核日期:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(296, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 14)
        Me.Label33.TabIndex = 232
        Me.Label33.Text = "审核用户:"
        '
        'TextBox38
        '
        Me.TextBox38.BackColor = System.Drawing.Color.White
        Me.TextBox38.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox38.Location = New System.Drawing.Point(90, 8)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New System.Drawing.Size(75, 16)
        Me.TextBox38.TabIndex = 122
        Me.TextBox38.TabStop = False
        Me.TextBox38.Tag = "CRTGH"
        Me.TextBox38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(20, 10)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 14)
        Me.Label26.TabIndex = 123
        Me.Label26.Text = "借用登记:"
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.Color.White
        Me.TextBox36.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox36.Location = New System.Drawing.Point(90, 34)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(161, 16)
        Me.TextBox36.TabIndex = 121
        Me.TextBox36.TabStop = False
        Me.TextBox36.Tag = "CRTDAT"
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.Color.White
        Me.TextBox37.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox37.Location = New System.Drawing.Point(166, 8)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(85, 16)
        Me.TextBox37.TabIndex = 120
        Me.TextBox37.TabStop = False
        Me.TextBox37.Tag = "CRTNAM"
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(21, 33)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 14)
        Me.Label37.TabIndex = 119
        Me.Label37.Text = "登记时间:"
        '
        'txtDW
        '
        Me.txtDW.Location = New System.Drawing.Point(91, 151)
        Me.txtDW.MaxLength = 12
        Me.txtDW.Name = "txtDW"
        Me.txtDW.Size = New System.Drawing.Size(151, 23)
        Me.txtDW.TabIndex = 3
        Me.txtDW.Tag = "DW"
        '
        'txtGGXH
        '
        Me.txtGGXH.Location = New System.Drawing.Point(798, 70)
        Me.txtGGXH.MaxLength = 100
        Me.txtGGXH.Name = "txtGGXH"
        Me.txtGGXH.Size = New System.Drawing.Size(157, 23)
        Me.txtGGXH.TabIndex = 2
        Me.txtGGXH.Tag = "GGXH"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(729, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 234
        Me.Label1.Text = "资产配置:"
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
        'chkView
        '
        Me.chkView.AutoSize = True
        Me.chkView.Checked = True
        Me.chkView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkView.Location = New System.Drawing.Point(6, 9)
        Me.chkView.Name = "chkView"
        Me.chkView.Size = New System.Drawing.Size(54, 18)
        Me.chkView.TabIndex = 77
        Me.chkView.Text = "视图"
        Me.chkView.UseVisualStyleBackColor = True
        '
        'BorrowedCountBox
        '
        Me.BorrowedCountBox.Location = New System.Drawing.Point(329, 124)
        Me.BorrowedCountBox.Name = "txtJYSL"
        Me.BorrowedCountBox.Size = New System.Drawing.Size(151, 23)
        Me.BorrowedCountBox.TabIndex = 4
        Me.BorrowedCountBox.Tag = "JYSL"
        Me.BorrowedCountBox.Text = "0"
        Me.BorrowedCountBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Crimson
        Me.Label4.Location = New System.Drawing.Point(259, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 242
        Me.Label4.Text = "借用数量:"
        '
        'txtJYRQ
        '
        Me.txtJYRQ.Location = New System.Drawing.Point(562, 97)
        Me.txtJYRQ.Name = "txtJYRQ"
        Me.txtJYRQ.Size = New System.Drawing.Size(158, 23)
        Me.txtJYRQ.TabIndex = 500
        Me.txtJYRQ.TabStop = False
        Me.txtJYRQ.Tag = "JYRQ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(492, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 244
        Me.Label5.Text = "借用日期:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(259, 154)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 246
        Me.Label6.Text = "借用用途:"
        '
        'cmbYT
        '
        Me.cmbYT.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbYT.FormattingEnabled = True
        Me.cmbYT.Items.AddRange(New Object() {"办公", "出差"})
        Me.cmbYT.Location = New System.Drawing.Point(329, 151)
        Me.cmbYT.Name = "cmbYT"
        Me.cmbYT.Size = New System.Drawing.Size(151, 23)
        Me.cmbYT.TabIndex = 8
        Me.cmbYT.Tag = "YT"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(729, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 14)
        Me.Label11.TabIndex = 254
        Me.Label11.Text = "拟归还日:"
        '
        'DeptNameBox
        '
        Me.DeptNameBox.Location = New System.Drawing.Point(329, 97)
        Me.DeptNameBox.Name = "txtBMMC"
        Me.DeptNameBox.ReadOnly = True
        Me.DeptNameBox.Size = New System.Drawing.Size(151, 23)
        Me.DeptNameBox.TabIndex = 13
        Me.DeptNameBox.Tag = "BMMC"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(259, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 14)
        Me.Label12.TabIndex = 256
        Me.Label12.Text = "借用部门:"
        '
        'txtSJRQ
        '
        Me.txtSJRQ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtSJRQ.Location = New System.Drawing.Point(91, 124)
        Me.txtSJRQ.MaxLength = 150
        Me.txtSJRQ.Name = "txtSJRQ"
        Me.txtSJRQ.ReadOnly = True
        Me.txtSJRQ.Size = New System.Drawing.Size(151, 23)
        Me.txtSJRQ.TabIndex = 14
        Me.txtSJRQ.Tag = "SJRQ"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 128)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 14)
        Me.Label13.TabIndex = 258
        Me.Label13.Text = "借用前库存:"
        '
        'txtGHRQ
        '
        Me.txtGHRQ.Location = New System.Drawing.Point(798, 97)
        Me.txtGHRQ.Name = "txtGHRQ"
        Me.txtGHRQ.Size = New System.Drawing.Size(158, 23)
        Me.txtGHRQ.TabIndex = 261
        Me.txtGHRQ.TabStop = False
        Me.txtGHRQ.Tag = "GHRQ"
        '
        'btnJYRQ
        '
        Me.btnJYRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJYRQ.Location = New System.Drawing.Point(700, 99)
        Me.btnJYRQ.Name = "btnJYRQ"
        Me.btnJYRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnJYRQ.TabIndex = 5
        Me.btnJYRQ.Text = "▼"
        Me.btnJYRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnJYRQ.UseVisualStyleBackColor = True
        '
        'btnGHRQ
        '
        Me.btnGHRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnGHRQ.Location = New System.Drawing.Point(936, 99)
        Me.btnGHRQ.Name = "btnGHRQ"
        Me.btnGHRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnGHRQ.TabIndex = 6
        Me.btnGHRQ.Text = "▼"
        Me.btnGHRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGHRQ.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopy.Location = New System.Drawing.Point(408, 69)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(87, 25)
        Me.btnCopy.TabIndex = 332
        Me.btnCopy.Text = "选择固定资产"
        Me.btnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'tvData
        '
        Me.tvData.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvData.Font = New System.Drawing.Font("宋体", 11.5!)
        Me.tvData.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tvData.FullRowSelect = True
        Me.tvData.HideSelection = False
        Me.tvData.ImageIndex = 0
        Me.tvData.ImageList = Me.img
        Me.tvData.Indent = 30
        Me.tvData.ItemHeight = 30
        Me.tvData.Location = New System.Drawing.Point(3, 57)
        Me.tvData.Name = "tvData"
        Me.tvData.SelectedImageIndex = 0
        Me.tvData.ShowRootLines = False
        Me.tvData.Size = New System.Drawing.Size(201, 553)
        Me.tvData.TabIndex = 5
        '
        'txtTYPID
        '
        Me.txtTYPID.Location = New System.Drawing.Point(942, 70)
        Me.txtTYPID.Name = "txtTYPID"
        Me.txtTYPID.Size = New System.Drawing.Size(10, 23)
        Me.txtTYPID.TabIndex = 505
        Me.txtTYPID.Tag = "TYPID"
        Me.txtTYPID.Text = "0"
        Me.txtTYPID.Visible = False
        '
        'txtTYPBH
        '
        Me.txtTYPBH.Location = New System.Drawing.Point(933, 70)
        Me.txtTYPBH.Name = "txtTYPBH"
        Me.txtTYPBH.Size = New System.Drawing.Size(10, 23)
        Me.txtTYPBH.TabIndex = 504
        Me.txtTYPBH.Tag = "TYPBH"
        Me.txtTYPBH.Visible = False
        '
        'txtEMPMC
        '
        Me.txtEMPMC.Location = New System.Drawing.Point(91, 97)
        Me.txtEMPMC.Name = "txtEMPMC"
        Me.txtEMPMC.ReadOnly = True
        Me.txtEMPMC.Size = New System.Drawing.Size(78, 23)
        Me.txtEMPMC.TabIndex = 502
        Me.txtEMPMC.Tag = "EMPMC"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(20, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 503
        Me.Label2.Text = "借 用 人*"
        '
        'txtDJ
        '
        Me.txtDJ.Location = New System.Drawing.Point(562, 124)
        Me.txtDJ.Name = "txtDJ"
        Me.txtDJ.Size = New System.Drawing.Size(158, 23)
        Me.txtDJ.TabIndex = 508
        Me.txtDJ.Tag = "DJ"
        Me.txtDJ.Text = "0"
        Me.txtDJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(492, 128)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(70, 14)
        Me.Label69.TabIndex = 509
        Me.Label69.Text = "资产单价:"
        '
        'txtJE
        '
        Me.txtJE.Location = New System.Drawing.Point(798, 124)
        Me.txtJE.Name = "txtJE"
        Me.txtJE.ReadOnly = True
        Me.txtJE.Size = New System.Drawing.Size(158, 23)
        Me.txtJE.TabIndex = 510
        Me.txtJE.Tag = "JE"
        Me.txtJE.Text = "0"
        Me.txtJE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(729, 128)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(70, 14)
        Me.Label70.TabIndex = 511
        Me.Label70.Text = "金    额:"
        '
        'txtMEMO
        '
        Me.txtMEMO.Location = New System.Drawing.Point(562, 151)
        Me.txtMEMO.Name = "txtMEMO"
        Me.txtMEMO.Size = New System.Drawing.Size(394, 23)
        Me.txtMEMO.TabIndex = 520
        Me.txtMEMO.Tag = "MEMO"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(492, 156)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 521
        Me.Label9.Text = "备    注:"
        '
        'txt2YZ
        '
        Me.txt2YZ.Location = New System.Drawing.Point(324, 4)
        Me.txt2YZ.Name = "txt2YZ"
        Me.txt2YZ.ReadOnly = True
        Me.txt2YZ.Size = New System.Drawing.Size(77, 23)
        Me.txt2YZ.TabIndex = 86
        Me.txt2YZ.Text = "0"
        Me.txt2YZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt2YZ.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(255, 10)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(70, 14)
        Me.Label66.TabIndex = 85
        Me.Label66.Text = "资产原值:"
        Me.Label66.Visible = False
        '
        'txt2ZJ
        '
        Me.txt2ZJ.Location = New System.Drawing.Point(484, 4)
        Me.txt2ZJ.Name = "txt2ZJ"
        Me.txt2ZJ.ReadOnly = True
        Me.txt2ZJ.Size = New System.Drawing.Size(76, 23)
        Me.txt2ZJ.TabIndex = 90
        Me.txt2ZJ.Text = "0"
        Me.txt2ZJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt2ZJ.Visible = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(415, 10)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(70, 14)
        Me.Label68.TabIndex = 89
        Me.Label68.Text = "累计折旧:"
        Me.Label68.Visible = False
        '
        'txt2CZ
        '
        Me.txt2CZ.Location = New System.Drawing.Point(811, 4)
        Me.txt2CZ.Name = "txt2CZ"
        Me.txt2CZ.ReadOnly = True
        Me.txt2CZ.Size = New System.Drawing.Size(76, 23)
        Me.txt2CZ.TabIndex = 94
        Me.txt2CZ.Text = "0"
        Me.txt2CZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt2CZ.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(742, 10)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(70, 14)
        Me.Label67.TabIndex = 93
        Me.Label67.Text = "残值合计:"
        Me.Label67.Visible = False
        '
        'txt2JZ
        '
        Me.txt2JZ.Location = New System.Drawing.Point(644, 4)
        Me.txt2JZ.Name = "txt2JZ"
        Me.txt2JZ.ReadOnly = True
        Me.txt2JZ.Size = New System.Drawing.Size(77, 23)
        Me.txt2JZ.TabIndex = 92
        Me.txt2JZ.Text = "0"
        Me.txt2JZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt2JZ.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(575, 10)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 14)
        Me.Label65.TabIndex = 91
        Me.Label65.Text = "资产净值:"
        Me.Label65.Visible = False
        '
        'picPhoto
        '
        Me.picPhoto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPhoto.Location = New System.Drawing.Point(391, 190)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(184, 180)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPhoto.TabIndex = 554
        Me.picPhoto.TabStop = False
        '
        'ofdForm
        '
        Me.ofdForm.FileName = "OpenFileDialog1"
        Me.ofdForm.Filter = "jpg文件|*.jpg|gif文件|*.gif|所有文件|*.*"
        Me.ofdForm.Title = "请选择上传的图片"
        '
        'DepartmentComboBox
        '
        Me.DepartmentComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DepartmentComboBox.FormattingEnabled = True
        Me.DepartmentComboBox.Location = New System.Drawing.Point(128, 7)
        Me.DepartmentComboBox.Name = "cmb1BM"
        Me.DepartmentComboBox.Size = New System.Drawing.Size(93, 22)
        Me.DepartmentComboBox.TabIndex = 85
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(58, 11)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 14)
        Me.Label60.TabIndex = 84
        Me.Label60.Text = "借用部门:"
        '
        'QuantityComboBox
        '
        Me.QuantityComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.QuantityComboBox.FormattingEnabled = True
        Me.QuantityComboBox.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.QuantityComboBox.Location = New System.Drawing.Point(297, 7)
        Me.QuantityComboBox.Name = "cmb1FHSL"
        Me.QuantityComboBox.Size = New System.Drawing.Size(36, 22)
        Me.QuantityComboBox.TabIndex = 89
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(227, 11)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(70, 14)
        Me.Label61.TabIndex = 88
        Me.Label61.Text = "借用数量:"
        '
        'AmountComboBox
        '
        Me.AmountComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AmountComboBox.FormattingEnabled = True
        Me.AmountComboBox.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.AmountComboBox.Location = New System.Drawing.Point(536, 7)
        Me.AmountComboBox.Name = "cmb1FHJE"
        Me.AmountComboBox.Size = New System.Drawing.Size(36, 22)
        Me.AmountComboBox.TabIndex = 87
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(495, 11)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(42, 14)
        Me.Label74.TabIndex = 86
        Me.Label74.Text = "金额:"
        '
        'UnitPriceComboBox
        '
        Me.UnitPriceComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UnitPriceComboBox.FormattingEnabled = True
        Me.UnitPriceComboBox.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.UnitPriceComboBox.Location = New System.Drawing.Point(415, 7)
        Me.UnitPriceComboBox.Name = "cmb1FHDJ"
        Me.UnitPriceComboBox.Size = New System.Drawing.Size(36, 22)
        Me.UnitPriceComboBox.TabIndex = 93
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(374, 11)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(42, 14)
        Me.Label75.TabIndex = 92
        Me.Label75.Text = "单价:"
        '
        'txt1SL
        '
        Me.txt1SL.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1SL.Location = New System.Drawing.Point(331, 7)
        Me.txt1SL.Name = "txt1SL"
        Me.txt1SL.ReadOnly = True
        Me.txt1SL.Size = New System.Drawing.Size(39, 22)
        Me.txt1SL.TabIndex = 94
        Me.txt1SL.Tag = ""
        '
        'txt1JE
        '
        Me.txt1JE.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1JE.Location = New System.Drawing.Point(570, 7)
        Me.txt1JE.Name = "txt1JE"
        Me.txt1JE.ReadOnly = True
        Me.txt1JE.Size = New System.Drawing.Size(39, 22)
        Me.txt1JE.TabIndex = 95
        Me.txt1JE.Tag = ""
        '
        'txt1DJ
        '
        Me.txt1DJ.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1DJ.Location = New System.Drawing.Point(449, 7)
        Me.txt1DJ.Name = "txt1DJ"
        Me.txt1DJ.ReadOnly = True
        Me.txt1DJ.Size = New System.Drawing.Size(39, 22)
        Me.txt1DJ.TabIndex = 96
        Me.txt1DJ.Tag = ""
        '
        'btn1BFQL
        '
        Me.btn1BFQL.Location = New System.Drawing.Point(6, 5)
        Me.btn1BFQL.Name = "btn1BFQL"
        Me.btn1BFQL.Size = New System.Drawing.Size(153, 30)
        Me.btn1BFQL.TabIndex = 95
        Me.btn1BFQL.Text = "查看所有未归还资产"
        Me.btn1BFQL.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.Location = New System.Drawing.Point(662, 13)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(23, 16)
        Me.Label77.TabIndex = 96
        Me.Label77.Text = "  "
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(770, 13)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(63, 14)
        Me.Label78.TabIndex = 97
        Me.Label78.Text = "逾期未还"
        '
        'btnLJBX
        '
        Me.btnLJBX.Location = New System.Drawing.Point(160, 5)
        Me.btnLJBX.Name = "btnLJBX"
        Me.btnLJBX.Size = New System.Drawing.Size(221, 31)
        Me.btnLJBX.TabIndex = 100
        Me.btnLJBX.Text = "查看即将离职员工借用未还资产"
        Me.btnLJBX.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(857, 12)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(63, 14)
        Me.Label82.TabIndex = 102
        Me.Label82.Text = "已归还完"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Khaki
        Me.Label83.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label83.Location = New System.Drawing.Point(834, 12)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(23, 16)
        Me.Label83.TabIndex = 101
        Me.Label83.Text = "  "
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(685, 13)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(63, 14)
        Me.Label84.TabIndex = 104
        Me.Label84.Text = "尚未逾期"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Pink
        Me.Label85.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label85.Location = New System.Drawing.Point(749, 13)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(23, 16)
        Me.Label85.TabIndex = 103
        Me.Label85.Text = "  "
        '
        'AssetCodeBox
        '
        Me.AssetCodeBox.Location = New System.Drawing.Point(329, 70)
        Me.AssetCodeBox.Name = "txtZCBH"
        Me.AssetCodeBox.ReadOnly = True
        Me.AssetCodeBox.Size = New System.Drawing.Size(78, 23)
        Me.AssetCodeBox.TabIndex = 557
        Me.AssetCodeBox.Tag = "ZCBH"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.ForeColor = System.Drawing.Color.Crimson
        Me.Label86.Location = New System.Drawing.Point(259, 75)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 14)
        Me.Label86.TabIndex = 558
        Me.Label86.Text = "资产编号:"
        '
        'btnXcg
        '
        Me.btnXcg.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnXcg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnXcg.Location = New System.Drawing.Point(170, 96)
        Me.btnXcg.Name = "btnXcg"
        Me.btnXcg.Size = New System.Drawing.Size(87, 25)
        Me.btnXcg.TabIndex = 559
        Me.btnXcg.Text = "选择借用人"
        Me.btnXcg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnXcg.UseVisualStyleBackColor = True
        '
        'txtZCID
        '
        Me.txtZCID.Location = New System.Drawing.Point(247, 70)
        Me.txtZCID.Name = "txtZCID"
        Me.txtZCID.ReadOnly = True
        Me.txtZCID.Size = New System.Drawing.Size(13, 23)
        Me.txtZCID.TabIndex = 560
        Me.txtZCID.Tag = "ZCID"
        Me.txtZCID.Text = "0"
        Me.txtZCID.Visible = False
        '
        'txtEMPID
        '
        Me.txtEMPID.Location = New System.Drawing.Point(8, 97)
        Me.txtEMPID.Name = "txtEMPID"
        Me.txtEMPID.ReadOnly = True
        Me.txtEMPID.Size = New System.Drawing.Size(13, 23)
        Me.txtEMPID.TabIndex = 561
        Me.txtEMPID.Tag = "EMPID"
        Me.txtEMPID.Text = "0"
        Me.txtEMPID.Visible = False
        '
        'txtEMPBH
        '
        Me.txtEMPBH.Location = New System.Drawing.Point(8, 122)
        Me.txtEMPBH.Name = "txtEMPBH"
        Me.txtEMPBH.ReadOnly = True
        Me.txtEMPBH.Size = New System.Drawing.Size(13, 23)
        Me.txtEMPBH.TabIndex = 562
        Me.txtEMPBH.Tag = "EMPBH"
        Me.txtEMPBH.Visible = False
        '
        'DepartmentCodeBox
        '
        Me.DepartmentCodeBox.Location = New System.Drawing.Point(247, 117)
        Me.DepartmentCodeBox.Name = "txtBMBH"
        Me.DepartmentCodeBox.ReadOnly = True
        Me.DepartmentCodeBox.Size = New System.Drawing.Size(19, 23)
        Me.DepartmentCodeBox.TabIndex = 564
        Me.DepartmentCodeBox.Tag = "BMBH"
        Me.DepartmentCodeBox.Visible = False
        '
        'txtBMID
        '
        Me.txtBMID.Location = New System.Drawing.Point(252, 92)
        Me.txtBMID.Name = "txtBMID"
        Me.txtBMID.ReadOnly = True
        Me.txtBMID.Size = New System.Drawing.Size(13, 23)
        Me.txtBMID.TabIndex = 563
        Me.txtBMID.Tag = "BMID"
        Me.txtBMID.Text = "0"
        Me.txtBMID.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(411, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(149, 31)
        Me.Button3.TabIndex = 105
        Me.Button3.Text = "归还资产"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(454, 373)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 14)
        Me.Label3.TabIndex = 565
        Me.Label3.Text = "资产图片"
        '
        'ReturnQuantityBox
        '
        Me.ReturnQuantityBox.Location = New System.Drawing.Point(54, 301)
        Me.ReturnQuantityBox.Name = "txtGHSL"
        Me.ReturnQuantityBox.ReadOnly = True
        Me.ReturnQuantityBox.Size = New System.Drawing.Size(151, 23)
        Me.ReturnQuantityBox.TabIndex = 566
        Me.ReturnQuantityBox.Tag = "GHSL"
        Me.ReturnQuantityBox.Text = "0"
        Me.ReturnQuantityBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ReturnQuantityBox.Visible = False
        '
        'AssetInspectionForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(999, 687)
        Me.Name = "ufrmZcjc"
        Me.tcMain.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tabPage1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlBottomts.ResumeLayout(False)
        Me.pnlBottomts.PerformLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCheck.ResumeLayout(False)
        Me.pnlCheck.PerformLayout()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
