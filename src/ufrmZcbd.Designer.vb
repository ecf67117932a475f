<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmZcbd
    Inherits RALBETRA.ufrmTabOne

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmZcbd))
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtZCMC = New System.Windows.Forms.TextBox
        Me.lbJC = New System.Windows.Forms.Label
        Me.txtBDBH = New System.Windows.Forms.TextBox
        Me.lbBH = New System.Windows.Forms.Label
        Me.DsMain = New RALBETRA.dsLibrary
        Me.adtMain = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand3 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand4 = New System.Data.OleDb.OleDbCommand
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtMEMO = New System.Windows.Forms.TextBox
        Me.pnlCheck = New System.Windows.Forms.Panel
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
        Me.txtBDRQ = New System.Windows.Forms.TextBox
        Me.txtZCBH = New System.Windows.Forms.TextBox
        Me.txtZCID = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbBDFS = New System.Windows.Forms.ComboBox
        Me.txtBDYY = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtYZ1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtZJ1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtCZL1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtYCZ1 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtSSCZ1 = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtGZL1 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtGZLALL1 = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtYZTZ1 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkJTZJ1 = New System.Windows.Forms.CheckBox
        Me.chkJTZJ2 = New System.Windows.Forms.CheckBox
        Me.txtSSCZ2 = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtGZL2 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtGZLALL2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtYZTZ2 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtYCZ2 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtCZL2 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtZJ2 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtYZ2 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkISCSZJE = New System.Windows.Forms.CheckBox
        Me.btnBDRQ = New System.Windows.Forms.Button
        Me.btnBDFS = New System.Windows.Forms.Button
        Me.txtBD1 = New System.Windows.Forms.TextBox
        Me.Lbbd1 = New System.Windows.Forms.Label
        Me.tcMain.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheck.SuspendLayout()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Size = New System.Drawing.Size(999, 550)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtBD1)
        Me.TabPage2.Controls.Add(Me.Lbbd1)
        Me.TabPage2.Controls.Add(Me.btnBDFS)
        Me.TabPage2.Controls.Add(Me.btnBDRQ)
        Me.TabPage2.Controls.Add(Me.chkISCSZJE)
        Me.TabPage2.Controls.Add(Me.chkJTZJ2)
        Me.TabPage2.Controls.Add(Me.txtSSCZ2)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtGZL2)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtGZLALL2)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.txtYZTZ2)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtYCZ2)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.txtCZL2)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.txtZJ2)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.txtYZ2)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.chkJTZJ1)
        Me.TabPage2.Controls.Add(Me.txtSSCZ1)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.txtGZL1)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.txtGZLALL1)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtYZTZ1)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtYCZ1)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.txtCZL1)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtZJ1)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtYZ1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtBDYY)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.cmbBDFS)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtZCID)
        Me.TabPage2.Controls.Add(Me.txtZCBH)
        Me.TabPage2.Controls.Add(Me.txtBDRQ)
        Me.TabPage2.Controls.Add(Me.pnlCheck)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtMEMO)
        Me.TabPage2.Controls.Add(Me.txtZCMC)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.lbJC)
        Me.TabPage2.Controls.Add(Me.txtBDBH)
        Me.TabPage2.Controls.Add(Me.lbBH)
        Me.TabPage2.Size = New System.Drawing.Size(991, 518)
        Me.TabPage2.Controls.SetChildIndex(Me.lbBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtBDBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbJC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label9, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZCMC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtMEMO, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label7, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbSysbh, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.pnlCheck, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtBDRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZCBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZCID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbBDFS, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtBDYY, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label3, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZ1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label4, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label5, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZJ1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label6, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtCZL1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label8, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYCZ1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label13, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZTZ1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label12, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGZLALL1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label11, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGZL1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label10, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtSSCZ1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.chkJTZJ1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label23, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZ2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label21, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label20, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZJ2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label19, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtCZL2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label18, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYCZ2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label17, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZTZ2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label16, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGZLALL2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label15, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGZL2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label14, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtSSCZ2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.chkJTZJ2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.chkISCSZJE, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnBDRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnBDFS, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Lbbd1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtBD1, 0)
        '
        'tabPage1
        '
        Me.tabPage1.Size = New System.Drawing.Size(991, 518)
        '
        'pnlBottom
        '
        Me.pnlBottom.Size = New System.Drawing.Size(985, 54)
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(556, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 108
        Me.Label7.Text = "异动日期:"
        '
        'txtZCMC
        '
        Me.txtZCMC.Location = New System.Drawing.Point(320, 71)
        Me.txtZCMC.Name = "txtZCMC"
        Me.txtZCMC.Size = New System.Drawing.Size(145, 23)
        Me.txtZCMC.TabIndex = 1
        Me.txtZCMC.Tag = "ZCMC"
        '
        'lbJC
        '
        Me.lbJC.AutoSize = True
        Me.lbJC.Location = New System.Drawing.Point(250, 75)
        Me.lbJC.Name = "lbJC"
        Me.lbJC.Size = New System.Drawing.Size(70, 14)
        Me.lbJC.TabIndex = 94
        Me.lbJC.Text = "资产名称*"
        '
        'txtBDBH
        '
        Me.txtBDBH.Location = New System.Drawing.Point(77, 71)
        Me.txtBDBH.Name = "txtBDBH"
        Me.txtBDBH.Size = New System.Drawing.Size(158, 23)
        Me.txtBDBH.TabIndex = 0
        Me.txtBDBH.Tag = "BDBH"
        '
        'lbBH
        '
        Me.lbBH.AutoSize = True
        Me.lbBH.Location = New System.Drawing.Point(8, 76)
        Me.lbBH.Name = "lbBH"
        Me.lbBH.Size = New System.Drawing.Size(70, 14)
        Me.lbBH.TabIndex = 91
        Me.lbBH.Text = "异动编号:"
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
        Me.OleDbCommand1.CommandText = "DELETE FROM TBZCUPDATE" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (SYSBH = ?)"
        Me.OleDbCommand1.CommandTimeout = 0
        Me.OleDbCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = resources.GetString("OleDbCommand2.CommandText")
        Me.OleDbCommand2.CommandTimeout = 0
        Me.OleDbCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("BDBH", System.Data.OleDb.OleDbType.VarChar, 20, "BDBH"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.VarChar, 20, "ZCBH"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.BigInt, 8, "ZCID"), New System.Data.OleDb.OleDbParameter("BDRQ", System.Data.OleDb.OleDbType.VarChar, 20, "BDRQ"), New System.Data.OleDb.OleDbParameter("BDFS", System.Data.OleDb.OleDbType.LongVarWChar, 30, "BDFS"), New System.Data.OleDb.OleDbParameter("BDYY", System.Data.OleDb.OleDbType.LongVarWChar, 50, "BDYY"), New System.Data.OleDb.OleDbParameter("YZ1", System.Data.OleDb.OleDbType.Currency, 8, "YZ1"), New System.Data.OleDb.OleDbParameter("ZJ1", System.Data.OleDb.OleDbType.Currency, 8, "ZJ1"), New System.Data.OleDb.OleDbParameter("CZL1", System.Data.OleDb.OleDbType.Currency, 8, "CZL1"), New System.Data.OleDb.OleDbParameter("YCZ1", System.Data.OleDb.OleDbType.Currency, 8, "YCZ1"), New System.Data.OleDb.OleDbParameter("YZTZ1", System.Data.OleDb.OleDbType.Currency, 8, "YZTZ1"), New System.Data.OleDb.OleDbParameter("GZLALL1", System.Data.OleDb.OleDbType.Currency, 8, "GZLALL1"), New System.Data.OleDb.OleDbParameter("GZL1", System.Data.OleDb.OleDbType.Currency, 8, "GZL1"), New System.Data.OleDb.OleDbParameter("JTZJ1", System.Data.OleDb.OleDbType.Boolean, 1, "JTZJ1"), New System.Data.OleDb.OleDbParameter("SSCZ1", System.Data.OleDb.OleDbType.Currency, 8, "SSCZ1"), New System.Data.OleDb.OleDbParameter("YZ2", System.Data.OleDb.OleDbType.Currency, 8, "YZ2"), New System.Data.OleDb.OleDbParameter("ZJ2", System.Data.OleDb.OleDbType.Currency, 8, "ZJ2"), New System.Data.OleDb.OleDbParameter("CZL2", System.Data.OleDb.OleDbType.Currency, 8, "CZL2"), New System.Data.OleDb.OleDbParameter("YCZ2", System.Data.OleDb.OleDbType.Currency, 8, "YCZ2"), New System.Data.OleDb.OleDbParameter("YZTZ2", System.Data.OleDb.OleDbType.Currency, 8, "YZTZ2"), New System.Data.OleDb.OleDbParameter("GZLALL2", System.Data.OleDb.OleDbType.Currency, 8, "GZLALL2"), New System.Data.OleDb.OleDbParameter("GZL2", System.Data.OleDb.OleDbType.Currency, 8, "GZL2"), New System.Data.OleDb.OleDbParameter("JTZJ2", System.Data.OleDb.OleDbType.Boolean, 1, "JTZJ2"), New System.Data.OleDb.OleDbParameter("SSCZ2", System.Data.OleDb.OleDbType.Currency, 8, "SSCZ2"), New System.Data.OleDb.OleDbParameter("ISCSZJE", System.Data.OleDb.OleDbType.Boolean, 1, "ISCSZJE"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 50, "MEMO"), New System.Data.OleDb.OleDbParameter("BD1", System.Data.OleDb.OleDbType.Char, 10, "BD1"), New System.Data.OleDb.OleDbParameter("BD2", System.Data.OleDb.OleDbType.Char, 10, "BD2"), New System.Data.OleDb.OleDbParameter("BD3", System.Data.OleDb.OleDbType.Char, 10, "BD3"), New System.Data.OleDb.OleDbParameter("BD4", System.Data.OleDb.OleDbType.Char, 10, "BD4"), New System.Data.OleDb.OleDbParameter("BD5", System.Data.OleDb.OleDbType.Char, 10, "BD5"), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.VarChar, 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.VarChar, 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.VarChar, 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "SHNAM"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.VarChar, 20, "SHDAT")})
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
        Me.OleDbCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("BDBH", System.Data.OleDb.OleDbType.VarChar, 20, "BDBH"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.VarChar, 20, "ZCBH"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.BigInt, 8, "ZCID"), New System.Data.OleDb.OleDbParameter("BDRQ", System.Data.OleDb.OleDbType.VarChar, 20, "BDRQ"), New System.Data.OleDb.OleDbParameter("BDFS", System.Data.OleDb.OleDbType.LongVarWChar, 30, "BDFS"), New System.Data.OleDb.OleDbParameter("BDYY", System.Data.OleDb.OleDbType.LongVarWChar, 50, "BDYY"), New System.Data.OleDb.OleDbParameter("YZ1", System.Data.OleDb.OleDbType.Currency, 8, "YZ1"), New System.Data.OleDb.OleDbParameter("ZJ1", System.Data.OleDb.OleDbType.Currency, 8, "ZJ1"), New System.Data.OleDb.OleDbParameter("CZL1", System.Data.OleDb.OleDbType.Currency, 8, "CZL1"), New System.Data.OleDb.OleDbParameter("YCZ1", System.Data.OleDb.OleDbType.Currency, 8, "YCZ1"), New System.Data.OleDb.OleDbParameter("YZTZ1", System.Data.OleDb.OleDbType.Currency, 8, "YZTZ1"), New System.Data.OleDb.OleDbParameter("GZLALL1", System.Data.OleDb.OleDbType.Currency, 8, "GZLALL1"), New System.Data.OleDb.OleDbParameter("GZL1", System.Data.OleDb.OleDbType.Currency, 8, "GZL1"), New System.Data.OleDb.OleDbParameter("JTZJ1", System.Data.OleDb.OleDbType.Boolean, 1, "JTZJ1"), New System.Data.OleDb.OleDbParameter("SSCZ1", System.Data.OleDb.OleDbType.Currency, 8, "SSCZ1"), New System.Data.OleDb.OleDbParameter("YZ2", System.Data.OleDb.OleDbType.Currency, 8, "YZ2"), New System.Data.OleDb.OleDbParameter("ZJ2", System.Data.OleDb.OleDbType.Currency, 8, "ZJ2"), New System.Data.OleDb.OleDbParameter("CZL2", System.Data.OleDb.OleDbType.Currency, 8, "CZL2"), New System.Data.OleDb.OleDbParameter("YCZ2", System.Data.OleDb.OleDbType.Currency, 8, "YCZ2"), New System.Data.OleDb.OleDbParameter("YZTZ2", System.Data.OleDb.OleDbType.Currency, 8, "YZTZ2"), New System.Data.OleDb.OleDbParameter("GZLALL2", System.Data.OleDb.OleDbType.Currency, 8, "GZLALL2"), New System.Data.OleDb.OleDbParameter("GZL2", System.Data.OleDb.OleDbType.Currency, 8, "GZL2"), New System.Data.OleDb.OleDbParameter("JTZJ2", System.Data.OleDb.OleDbType.Boolean, 1, "JTZJ2"), New System.Data.OleDb.OleDbParameter("SSCZ2", System.Data.OleDb.OleDbType.Currency, 8, "SSCZ2"), New System.Data.OleDb.OleDbParameter("ISCSZJE", System.Data.OleDb.OleDbType.Boolean, 1, "ISCSZJE"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 50, "MEMO"), New System.Data.OleDb.OleDbParameter("BD1", System.Data.OleDb.OleDbType.Char, 10, "BD1"), New System.Data.OleDb.OleDbParameter("BD2", System.Data.OleDb.OleDbType.Char, 10, "BD2"), New System.Data.OleDb.OleDbParameter("BD3", System.Data.OleDb.OleDbType.Char, 10, "BD3"), New System.Data.OleDb.OleDbParameter("BD4", System.Data.OleDb.OleDbType.Char, 10, "BD4"), New System.Data.OleDb.OleDbParameter("BD5", System.Data.OleDb.OleDbType.Char, 10, "BD5"), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.VarChar, 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.VarChar, 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.VarChar, 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "SHNAM"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.VarChar, 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("Original_SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(250, 304)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 112
        Me.Label9.Text = "备注说明:"
        '
        'txtMEMO
        '
        Me.txtMEMO.Location = New System.Drawing.Point(319, 299)
        Me.txtMEMO.Name = "txtMEMO"
        Me.txtMEMO.Size = New System.Drawing.Size(538, 23)
        Me.txtMEMO.TabIndex = 4
        Me.txtMEMO.Tag = "MEMO"
        '
        'pnlCheck
        '
        Me.pnlCheck.BackColor = System.Drawing.Color.White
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
        Me.pnlCheck.Location = New System.Drawing.Point(3, 413)
        Me.pnlCheck.Name = "pnlCheck"
        Me.pnlCheck.Size = New System.Drawing.Size(985, 102)
        Me.pnlCheck.TabIndex = 232
        '
        'picSH
        '
        Me.picSH.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picSH.Location = New System.Drawing.Point(363, 65)
        Me.picSH.Name = "picSH"
        Me.picSH.Size = New System.Drawing.Size(160, 24)
        Me.picSH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSH.TabIndex = 238
        Me.picSH.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(322, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(42, 14)
        Me.Label22.TabIndex = 237
        Me.Label22.Text = "签名:"
        '
        'txtSHZT
        '
        Me.txtSHZT.BackColor = System.Drawing.Color.White
        Me.txtSHZT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHZT.ForeColor = System.Drawing.Color.Blue
        Me.txtSHZT.Location = New System.Drawing.Point(367, 69)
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
        Me.txtSHDAT.ForeColor = System.Drawing.Color.Blue
        Me.txtSHDAT.Location = New System.Drawing.Point(363, 39)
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
        Me.txtSHNAM.ForeColor = System.Drawing.Color.Blue
        Me.txtSHNAM.Location = New System.Drawing.Point(438, 14)
        Me.txtSHNAM.Name = "txtSHNAM"
        Me.txtSHNAM.ReadOnly = True
        Me.txtSHNAM.Size = New System.Drawing.Size(85, 16)
        Me.txtSHNAM.TabIndex = 235
        Me.txtSHNAM.TabStop = False
        Me.txtSHNAM.Tag = "SHNAM"
        Me.txtSHNAM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSHGH
        '
        Me.txtSHGH.BackColor = System.Drawing.Color.White
        Me.txtSHGH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHGH.ForeColor = System.Drawing.Color.Blue
        Me.txtSHGH.Location = New System.Drawing.Point(363, 14)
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
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(296, 43)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 14)
        Me.Label38.TabIndex = 233
        Me.Label38.Text = "审核日期:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(296, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 14)
        Me.Label33.TabIndex = 232
        Me.Label33.Text = "审核用户:"
        '
        'TextBox38
        '
        Me.TextBox38.BackColor = System.Drawing.Color.White
        Me.TextBox38.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox38.Location = New System.Drawing.Point(90, 14)
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.Size = New System.Drawing.Size(75, 16)
        Me.TextBox38.TabIndex = 122
        Me.TextBox38.TabStop = False
        Me.TextBox38.Tag = "CJR"
        Me.TextBox38.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(20, 21)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 14)
        Me.Label26.TabIndex = 123
        Me.Label26.Text = "创建工号:"
        '
        'TextBox36
        '
        Me.TextBox36.BackColor = System.Drawing.Color.White
        Me.TextBox36.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox36.Location = New System.Drawing.Point(90, 40)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Size = New System.Drawing.Size(161, 16)
        Me.TextBox36.TabIndex = 121
        Me.TextBox36.TabStop = False
        Me.TextBox36.Tag = "CJRQ"
        Me.TextBox36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox37
        '
        Me.TextBox37.BackColor = System.Drawing.Color.White
        Me.TextBox37.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox37.Location = New System.Drawing.Point(166, 14)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Size = New System.Drawing.Size(85, 16)
        Me.TextBox37.TabIndex = 120
        Me.TextBox37.TabStop = False
        Me.TextBox37.Tag = "CJRNAM"
        Me.TextBox37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(21, 44)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 14)
        Me.Label37.TabIndex = 119
        Me.Label37.Text = "创建日期:"
        '
        'txtBDRQ
        '
        Me.txtBDRQ.Location = New System.Drawing.Point(626, 71)
        Me.txtBDRQ.Name = "txtBDRQ"
        Me.txtBDRQ.ReadOnly = True
        Me.txtBDRQ.Size = New System.Drawing.Size(206, 23)
        Me.txtBDRQ.TabIndex = 3
        Me.txtBDRQ.Tag = "BDRQ"
        '
        'txtZCBH
        '
        Me.txtZCBH.Location = New System.Drawing.Point(464, 71)
        Me.txtZCBH.Name = "txtZCBH"
        Me.txtZCBH.ReadOnly = True
        Me.txtZCBH.Size = New System.Drawing.Size(62, 23)
        Me.txtZCBH.TabIndex = 2
        Me.txtZCBH.Tag = "ZCBH"
        '
        'txtZCID
        '
        Me.txtZCID.Location = New System.Drawing.Point(525, 71)
        Me.txtZCID.Name = "txtZCID"
        Me.txtZCID.ReadOnly = True
        Me.txtZCID.Size = New System.Drawing.Size(16, 23)
        Me.txtZCID.TabIndex = 233
        Me.txtZCID.Tag = "ZCID"
        Me.txtZCID.Text = "0"
        Me.txtZCID.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 234
        Me.Label1.Text = "异动方式:"
        '
        'cmbBDFS
        '
        Me.cmbBDFS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBDFS.FormattingEnabled = True
        Me.cmbBDFS.Location = New System.Drawing.Point(77, 100)
        Me.cmbBDFS.Name = "cmbBDFS"
        Me.cmbBDFS.Size = New System.Drawing.Size(131, 22)
        Me.cmbBDFS.TabIndex = 235
        Me.cmbBDFS.Tag = "BDFS"
        '
        'txtBDYY
        '
        Me.txtBDYY.Location = New System.Drawing.Point(320, 100)
        Me.txtBDYY.Name = "txtBDYY"
        Me.txtBDYY.Size = New System.Drawing.Size(512, 23)
        Me.txtBDYY.TabIndex = 236
        Me.txtBDYY.Tag = "BDYY"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(250, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 237
        Me.Label2.Text = "异动原因:"
        '
        'txtYZ1
        '
        Me.txtYZ1.Location = New System.Drawing.Point(133, 148)
        Me.txtYZ1.Name = "txtYZ1"
        Me.txtYZ1.ReadOnly = True
        Me.txtYZ1.Size = New System.Drawing.Size(102, 23)
        Me.txtYZ1.TabIndex = 238
        Me.txtYZ1.Tag = "YZ1"
        Me.txtYZ1.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(64, 153)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 239
        Me.Label3.Text = "资产原值:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 240
        Me.Label4.Text = "异动前:"
        '
        'txtZJ1
        '
        Me.txtZJ1.Location = New System.Drawing.Point(320, 148)
        Me.txtZJ1.Name = "txtZJ1"
        Me.txtZJ1.ReadOnly = True
        Me.txtZJ1.Size = New System.Drawing.Size(102, 23)
        Me.txtZJ1.TabIndex = 241
        Me.txtZJ1.Tag = "ZJ1"
        Me.txtZJ1.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(251, 153)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 242
        Me.Label5.Text = "累计折旧:"
        '
        'txtCZL1
        '
        Me.txtCZL1.Location = New System.Drawing.Point(514, 148)
        Me.txtCZL1.Name = "txtCZL1"
        Me.txtCZL1.ReadOnly = True
        Me.txtCZL1.Size = New System.Drawing.Size(102, 23)
        Me.txtCZL1.TabIndex = 243
        Me.txtCZL1.Tag = "CZL1"
        Me.txtCZL1.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(445, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 244
        Me.Label6.Text = "残 值 率:"
        '
        'txtYCZ1
        '
        Me.txtYCZ1.Location = New System.Drawing.Point(703, 148)
        Me.txtYCZ1.Name = "txtYCZ1"
        Me.txtYCZ1.ReadOnly = True
        Me.txtYCZ1.Size = New System.Drawing.Size(102, 23)
        Me.txtYCZ1.TabIndex = 245
        Me.txtYCZ1.Tag = "YCZ1"
        Me.txtYCZ1.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(634, 153)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 14)
        Me.Label8.TabIndex = 246
        Me.Label8.Text = "残 值 额:"
        '
        'txtSSCZ1
        '
        Me.txtSSCZ1.Location = New System.Drawing.Point(703, 177)
        Me.txtSSCZ1.Name = "txtSSCZ1"
        Me.txtSSCZ1.ReadOnly = True
        Me.txtSSCZ1.Size = New System.Drawing.Size(102, 23)
        Me.txtSSCZ1.TabIndex = 253
        Me.txtSSCZ1.Tag = "SSCZ1"
        Me.txtSSCZ1.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(634, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 14)
        Me.Label10.TabIndex = 254
        Me.Label10.Text = "收回残值:"
        '
        'txtGZL1
        '
        Me.txtGZL1.Location = New System.Drawing.Point(514, 177)
        Me.txtGZL1.Name = "txtGZL1"
        Me.txtGZL1.ReadOnly = True
        Me.txtGZL1.Size = New System.Drawing.Size(102, 23)
        Me.txtGZL1.TabIndex = 251
        Me.txtGZL1.Tag = "GZL1"
        Me.txtGZL1.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(431, 182)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 14)
        Me.Label11.TabIndex = 252
        Me.Label11.Text = "已提工作量:"
        '
        'txtGZLALL1
        '
        Me.txtGZLALL1.Location = New System.Drawing.Point(320, 177)
        Me.txtGZLALL1.Name = "txtGZLALL1"
        Me.txtGZLALL1.ReadOnly = True
        Me.txtGZLALL1.Size = New System.Drawing.Size(102, 23)
        Me.txtGZLALL1.TabIndex = 249
        Me.txtGZLALL1.Tag = "GZLALL1"
        Me.txtGZLALL1.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(237, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 14)
        Me.Label12.TabIndex = 250
        Me.Label12.Text = "预计工作量:"
        '
        'txtYZTZ1
        '
        Me.txtYZTZ1.Location = New System.Drawing.Point(133, 177)
        Me.txtYZTZ1.Name = "txtYZTZ1"
        Me.txtYZTZ1.ReadOnly = True
        Me.txtYZTZ1.Size = New System.Drawing.Size(102, 23)
        Me.txtYZTZ1.TabIndex = 247
        Me.txtYZTZ1.Tag = "YZTZ1"
        Me.txtYZTZ1.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(64, 182)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 14)
        Me.Label13.TabIndex = 248
        Me.Label13.Text = "减值准备:"
        '
        'chkJTZJ1
        '
        Me.chkJTZJ1.AutoSize = True
        Me.chkJTZJ1.Enabled = False
        Me.chkJTZJ1.Location = New System.Drawing.Point(811, 181)
        Me.chkJTZJ1.Name = "chkJTZJ1"
        Me.chkJTZJ1.Size = New System.Drawing.Size(82, 18)
        Me.chkJTZJ1.TabIndex = 255
        Me.chkJTZJ1.Tag = "JTZJ1"
        Me.chkJTZJ1.Text = "计提折旧"
        Me.chkJTZJ1.UseVisualStyleBackColor = True
        '
        'chkJTZJ2
        '
        Me.chkJTZJ2.AutoSize = True
        Me.chkJTZJ2.Enabled = False
        Me.chkJTZJ2.Location = New System.Drawing.Point(810, 250)
        Me.chkJTZJ2.Name = "chkJTZJ2"
        Me.chkJTZJ2.Size = New System.Drawing.Size(82, 18)
        Me.chkJTZJ2.TabIndex = 273
        Me.chkJTZJ2.Tag = "JTZJ2"
        Me.chkJTZJ2.Text = "计提折旧"
        Me.chkJTZJ2.UseVisualStyleBackColor = True
        '
        'txtSSCZ2
        '
        Me.txtSSCZ2.Location = New System.Drawing.Point(702, 246)
        Me.txtSSCZ2.Name = "txtSSCZ2"
        Me.txtSSCZ2.Size = New System.Drawing.Size(102, 23)
        Me.txtSSCZ2.TabIndex = 271
        Me.txtSSCZ2.Tag = "SSCZ2"
        Me.txtSSCZ2.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(633, 251)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 14)
        Me.Label14.TabIndex = 272
        Me.Label14.Text = "收回残值:"
        '
        'txtGZL2
        '
        Me.txtGZL2.Location = New System.Drawing.Point(513, 246)
        Me.txtGZL2.Name = "txtGZL2"
        Me.txtGZL2.Size = New System.Drawing.Size(102, 23)
        Me.txtGZL2.TabIndex = 269
        Me.txtGZL2.Tag = "GZL2"
        Me.txtGZL2.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(430, 251)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 14)
        Me.Label15.TabIndex = 270
        Me.Label15.Text = "已提工作量:"
        '
        'txtGZLALL2
        '
        Me.txtGZLALL2.Location = New System.Drawing.Point(319, 246)
        Me.txtGZLALL2.Name = "txtGZLALL2"
        Me.txtGZLALL2.Size = New System.Drawing.Size(102, 23)
        Me.txtGZLALL2.TabIndex = 267
        Me.txtGZLALL2.Tag = "GZLALL2"
        Me.txtGZLALL2.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(236, 251)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 14)
        Me.Label16.TabIndex = 268
        Me.Label16.Text = "预计工作量:"
        '
        'txtYZTZ2
        '
        Me.txtYZTZ2.Location = New System.Drawing.Point(132, 246)
        Me.txtYZTZ2.Name = "txtYZTZ2"
        Me.txtYZTZ2.Size = New System.Drawing.Size(102, 23)
        Me.txtYZTZ2.TabIndex = 265
        Me.txtYZTZ2.Tag = "YZTZ2"
        Me.txtYZTZ2.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(63, 251)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 14)
        Me.Label17.TabIndex = 266
        Me.Label17.Text = "减值准备:"
        '
        'txtYCZ2
        '
        Me.txtYCZ2.Location = New System.Drawing.Point(702, 217)
        Me.txtYCZ2.Name = "txtYCZ2"
        Me.txtYCZ2.Size = New System.Drawing.Size(102, 23)
        Me.txtYCZ2.TabIndex = 263
        Me.txtYCZ2.Tag = "YCZ2"
        Me.txtYCZ2.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(633, 222)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 14)
        Me.Label18.TabIndex = 264
        Me.Label18.Text = "残 值 额:"
        '
        'txtCZL2
        '
        Me.txtCZL2.Location = New System.Drawing.Point(513, 217)
        Me.txtCZL2.Name = "txtCZL2"
        Me.txtCZL2.Size = New System.Drawing.Size(102, 23)
        Me.txtCZL2.TabIndex = 261
        Me.txtCZL2.Tag = "CZL2"
        Me.txtCZL2.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(444, 222)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 14)
        Me.Label19.TabIndex = 262
        Me.Label19.Text = "残 值 率:"
        '
        'txtZJ2
        '
        Me.txtZJ2.Location = New System.Drawing.Point(319, 217)
        Me.txtZJ2.Name = "txtZJ2"
        Me.txtZJ2.Size = New System.Drawing.Size(102, 23)
        Me.txtZJ2.TabIndex = 259
        Me.txtZJ2.Tag = "ZJ2"
        Me.txtZJ2.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(250, 222)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 14)
        Me.Label20.TabIndex = 260
        Me.Label20.Text = "累计折旧:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 221)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 14)
        Me.Label21.TabIndex = 258
        Me.Label21.Text = "异动后:"
        '
        'txtYZ2
        '
        Me.txtYZ2.Location = New System.Drawing.Point(132, 217)
        Me.txtYZ2.Name = "txtYZ2"
        Me.txtYZ2.Size = New System.Drawing.Size(102, 23)
        Me.txtYZ2.TabIndex = 256
        Me.txtYZ2.Tag = "YZ2"
        Me.txtYZ2.Text = "0"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(63, 222)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 14)
        Me.Label23.TabIndex = 257
        Me.Label23.Text = "资产原值:"
        '
        'chkISCSZJE
        '
        Me.chkISCSZJE.AutoSize = True
        Me.chkISCSZJE.Location = New System.Drawing.Point(321, 328)
        Me.chkISCSZJE.Name = "chkISCSZJE"
        Me.chkISCSZJE.Size = New System.Drawing.Size(194, 18)
        Me.chkISCSZJE.TabIndex = 274
        Me.chkISCSZJE.Tag = "ISCSZJE"
        Me.chkISCSZJE.Text = "审核异动时是否重算折旧额"
        Me.chkISCSZJE.UseVisualStyleBackColor = True
        '
        'btnBDRQ
        '
        Me.btnBDRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnBDRQ.Location = New System.Drawing.Point(813, 73)
        Me.btnBDRQ.Name = "btnBDRQ"
        Me.btnBDRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnBDRQ.TabIndex = 300
        Me.btnBDRQ.Text = "▼"
        Me.btnBDRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBDRQ.UseVisualStyleBackColor = True
        '
        'btnBDFS
        '
        Me.btnBDFS.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnBDFS.Location = New System.Drawing.Point(207, 101)
        Me.btnBDFS.Name = "btnBDFS"
        Me.btnBDFS.Size = New System.Drawing.Size(28, 20)
        Me.btnBDFS.TabIndex = 301
        Me.btnBDFS.Text = "..."
        Me.btnBDFS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBDFS.UseVisualStyleBackColor = True
        '
        'txtBD1
        '
        Me.txtBD1.Location = New System.Drawing.Point(132, 298)
        Me.txtBD1.Name = "txtBD1"
        Me.txtBD1.ReadOnly = True
        Me.txtBD1.Size = New System.Drawing.Size(102, 23)
        Me.txtBD1.TabIndex = 302
        Me.txtBD1.Tag = "BD1"
        '
        'Lbbd1
        '
        Me.Lbbd1.AutoSize = True
        Me.Lbbd1.Location = New System.Drawing.Point(63, 303)
        Me.Lbbd1.Name = "Lbbd1"
        Me.Lbbd1.Size = New System.Drawing.Size(70, 14)
        Me.Lbbd1.TabIndex = 303
        Me.Lbbd1.Tag = ""
        Me.Lbbd1.Text = "异动期间:"
        '
        'ufrmZcbd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(999, 550)
        Me.Name = "ufrmZcbd"
        Me.tcMain.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tabPage1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCheck.ResumeLayout(False)
        Me.pnlCheck.PerformLayout()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtZCMC As System.Windows.Forms.TextBox
    Friend WithEvents lbJC As System.Windows.Forms.Label
    Friend WithEvents txtBDBH As System.Windows.Forms.TextBox
    Friend WithEvents lbBH As System.Windows.Forms.Label
    Friend WithEvents DsMain As RALBETRA.dsLibrary
    Friend WithEvents adtMain As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents txtMEMO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents OleDbCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents txtBDRQ As System.Windows.Forms.TextBox
    Friend WithEvents pnlCheck As System.Windows.Forms.Panel
    Friend WithEvents picSH As System.Windows.Forms.PictureBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSHZT As System.Windows.Forms.TextBox
    Friend WithEvents txtSHDAT As System.Windows.Forms.TextBox
    Friend WithEvents txtSHNAM As System.Windows.Forms.TextBox
    Friend WithEvents txtSHGH As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtZCBH As System.Windows.Forms.TextBox
    Friend WithEvents txtZCID As System.Windows.Forms.TextBox
    Friend WithEvents txtBDYY As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbBDFS As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkISCSZJE As System.Windows.Forms.CheckBox
    Friend WithEvents chkJTZJ2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSSCZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtGZL2 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtGZLALL2 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtYZTZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtYCZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCZL2 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtZJ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtYZ2 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents chkJTZJ1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtSSCZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtGZL1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtGZLALL1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtYZTZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtYCZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCZL1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtZJ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtYZ1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBDRQ As System.Windows.Forms.Button
    Friend WithEvents btnBDFS As System.Windows.Forms.Button
    Friend WithEvents txtBD1 As System.Windows.Forms.TextBox
    Friend WithEvents Lbbd1 As System.Windows.Forms.Label

End Class
