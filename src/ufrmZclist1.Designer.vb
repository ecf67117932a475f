Partial Class ufrmZclist1
    Inherits RALBETRA.ufrmTabOne

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmZclist1))
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtZCMC = New System.Windows.Forms.TextBox
        Me.lbJC = New System.Windows.Forms.Label
        Me.AssetCodeBox = New System.Windows.Forms.TextBox
        Me.lbBH = New System.Windows.Forms.Label
        Me.DsMain = New RALBETRA.dsLibrary
        Me.adtMain = New System.Data.OleDb.OleDbDataAdapter
        Me.OleDbCommand1 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand2 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand3 = New System.Data.OleDb.OleDbCommand
        Me.OleDbCommand4 = New System.Data.OleDb.OleDbCommand
        Me.pnlCheck = New System.Windows.Forms.Panel
        Me.ApprovalPicture = New System.Windows.Forms.PictureBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ApprovalStatusBox = New System.Windows.Forms.TextBox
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
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSL = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtRZRQ = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbCFDD = New System.Windows.Forms.ComboBox
        Me.cmbJJYT = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCD = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtGYSMC = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtZZSMC = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtSYRQ = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnRZRQ = New System.Windows.Forms.Button
        Me.btnSYRQ = New System.Windows.Forms.Button
        Me.btnCFDD = New System.Windows.Forms.Button
        Me.btnJJYT = New System.Windows.Forms.Button
        Me.btnBDFS = New System.Windows.Forms.Button
        Me.btnSYZT = New System.Windows.Forms.Button
        Me.btnCopy = New System.Windows.Forms.Button
        Me.tvData = New System.Windows.Forms.TreeView
        Me.Label63 = New System.Windows.Forms.Label
        Me.cmb1JTZJ = New System.Windows.Forms.ComboBox
        Me.DepreciationMethodBox = New System.Windows.Forms.ComboBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.btnXlb = New System.Windows.Forms.Button
        Me.txtTYPID = New System.Windows.Forms.TextBox
        Me.txtTYPBH = New System.Windows.Forms.TextBox
        Me.txtTYPNAM = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.tcDet = New System.Windows.Forms.TabControl
        Me.tabD1 = New System.Windows.Forms.TabPage
        Me.DepreciationGrid = New System.Windows.Forms.DataGridView
        Me.tabD2 = New System.Windows.Forms.TabPage
        Me.ChangeGrid = New System.Windows.Forms.DataGridView
        Me.tabD3 = New System.Windows.Forms.TabPage
        Me.GridJh = New System.Windows.Forms.DataGridView
        Me.tabD4 = New System.Windows.Forms.TabPage
        Me.GridWx = New System.Windows.Forms.DataGridView
        Me.tabD5 = New System.Windows.Forms.TabPage
        Me.DisposalGrid = New System.Windows.Forms.DataGridView
        Me.tabDJ = New System.Windows.Forms.TabPage
        Me.CardGrid = New System.Windows.Forms.DataGridView
        Me.chkJTZJ = New System.Windows.Forms.CheckBox
        Me.AssetAmountTextBox = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtYZTZ = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbEXP3 = New System.Windows.Forms.ComboBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.txtEXP2 = New System.Windows.Forms.TextBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.btnJFFX = New System.Windows.Forms.Button
        Me.cmbJFLB = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.MastExp1 = New System.Windows.Forms.MaskedTextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.PeriodMaskedBox = New System.Windows.Forms.MaskedTextBox
        Me.txtJGQJ = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtZJQJS = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.cmbZJFF1 = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.WorkloadTextBox = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbZJFF = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.txtZJ = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtYJTQJ = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.UnitPriceTextBox = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.txtJE = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.StockQuantityTextBox = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.txtJCSL = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.ScrapQuantityTextBox = New System.Windows.Forms.TextBox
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
        Me.UsageStatusComboBox = New System.Windows.Forms.ComboBox
        Me.ChangeModeComboBox = New System.Windows.Forms.ComboBox
        Me.picPhoto = New System.Windows.Forms.PictureBox
        Me.btnPic = New System.Windows.Forms.Button
        Me.lbZCID = New System.Windows.Forms.Label
        Me.ofdForm = New System.Windows.Forms.OpenFileDialog
        Me.Button3 = New System.Windows.Forms.Button
        Me.ChangeMethodBox = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.UsageStatusBox = New System.Windows.Forms.ComboBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.ItemCountCombo = New System.Windows.Forms.ComboBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.AmountOperatorBox = New System.Windows.Forms.ComboBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.cmb1FHDJ = New System.Windows.Forms.ComboBox
        Me.Label75 = New System.Windows.Forms.Label
        Me.NetValueOperatorBox = New System.Windows.Forms.ComboBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.txt1SL = New System.Windows.Forms.TextBox
        Me.txt1JE = New System.Windows.Forms.TextBox
        Me.txt1JZ = New System.Windows.Forms.TextBox
        Me.txt1DJ = New System.Windows.Forms.TextBox
        Me.btn1BFQL = New System.Windows.Forms.Button
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.btnLJBX = New System.Windows.Forms.Button
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label85 = New System.Windows.Forms.Label
        Me.txtGZLALL = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtYCZ = New System.Windows.Forms.TextBox
        Me.txtCZL = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.DepreciationPeriodText = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.AssetNetValueText = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtYZ = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.tcMain.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBottomts.SuspendLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheck.SuspendLayout()
        CType(Me.ApprovalPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tcDet.SuspendLayout()
        Me.tabD1.SuspendLayout()
        CType(Me.DepreciationGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabD2.SuspendLayout()
        CType(Me.ChangeGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabD3.SuspendLayout()
        CType(Me.GridJh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabD4.SuspendLayout()
        CType(Me.GridWx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabD5.SuspendLayout()
        CType(Me.DisposalGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDJ.SuspendLayout()
        CType(Me.CardGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Size = New System.Drawing.Size(999, 687)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tcDet)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.btnPic)
        Me.TabPage2.Controls.Add(Me.ChangeModeComboBox)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.UsageStatusComboBox)
        Me.TabPage2.Controls.Add(Me.AssetAmountTextBox)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.AssetNetValueText)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.btnJFFX)
        Me.TabPage2.Controls.Add(Me.txtYZTZ)
        Me.TabPage2.Controls.Add(Me.txtJGQJ)
        Me.TabPage2.Controls.Add(Me.txtYZ)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.txtEXP2)
        Me.TabPage2.Controls.Add(Me.PeriodMaskedBox)
        Me.TabPage2.Controls.Add(Me.MastExp1)
        Me.TabPage2.Controls.Add(Me.Label56)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.txtGZLALL)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtYCZ)
        Me.TabPage2.Controls.Add(Me.txtCZL)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtZJQJS)
        Me.TabPage2.Controls.Add(Me.DepreciationPeriodText)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.WorkloadTextBox)
        Me.TabPage2.Controls.Add(Me.chkJTZJ)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.txtYJTQJ)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.lbZCID)
        Me.TabPage2.Controls.Add(Me.picPhoto)
        Me.TabPage2.Controls.Add(Me.cmbEXP3)
        Me.TabPage2.Controls.Add(Me.txtZJ)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label58)
        Me.TabPage2.Controls.Add(Me.txtMEMO)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.cmbJFLB)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.ScrapQuantityTextBox)
        Me.TabPage2.Controls.Add(Me.Label72)
        Me.TabPage2.Controls.Add(Me.txtJCSL)
        Me.TabPage2.Controls.Add(Me.StockQuantityTextBox)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.btnBDFS)
        Me.TabPage2.Controls.Add(Me.txtJE)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.UnitPriceTextBox)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.btnXlb)
        Me.TabPage2.Controls.Add(Me.txtTYPID)
        Me.TabPage2.Controls.Add(Me.cmbZJFF1)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.txtTYPBH)
        Me.TabPage2.Controls.Add(Me.txtTYPNAM)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.btnCopy)
        Me.TabPage2.Controls.Add(Me.btnSYZT)
        Me.TabPage2.Controls.Add(Me.btnJJYT)
        Me.TabPage2.Controls.Add(Me.cmbZJFF)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.btnCFDD)
        Me.TabPage2.Controls.Add(Me.btnSYRQ)
        Me.TabPage2.Controls.Add(Me.btnRZRQ)
        Me.TabPage2.Controls.Add(Me.txtSYRQ)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.txtZZSMC)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.txtGYSMC)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtCD)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.cmbJJYT)
        Me.TabPage2.Controls.Add(Me.cmbCFDD)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtRZRQ)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtSL)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtGGXH)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.txtDW)
        Me.TabPage2.Controls.Add(Me.pnlCheck)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtZCMC)
        Me.TabPage2.Controls.Add(Me.lbJC)
        Me.TabPage2.Controls.Add(Me.AssetCodeBox)
        Me.TabPage2.Controls.Add(Me.lbBH)
        Me.TabPage2.Size = New System.Drawing.Size(991, 655)
        Me.TabPage2.Text = "編輯面板"
        Me.TabPage2.Controls.SetChildIndex(Me.lbBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.AssetCodeBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbJC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZCMC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label7, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.pnlCheck, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtDW, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGGXH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label3, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label4, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtSL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label5, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtRZRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label6, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbCFDD, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbJJYT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label8, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label11, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtCD, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label12, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGYSMC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label13, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZZSMC, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label15, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtSYRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbSysbh, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnRZRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnSYRQ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnCFDD, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label27, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbZJFF, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnJJYT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnSYZT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPNAM, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label32, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbZJFF1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnXlb, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label69, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.UnitPriceTextBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label70, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJE, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnBDFS, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label71, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.StockQuantityTextBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJCSL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label72, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.ScrapQuantityTextBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label14, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbJFLB, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label73, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label9, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtMEMO, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label58, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label19, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbEXP3, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.picPhoto, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbZCID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label18, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYJTQJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label28, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.chkJTZJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.WorkloadTextBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label17, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label21, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.DepreciationPeriodText, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZJQJS, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label20, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtCZL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYCZ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label29, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtGZLALL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label34, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label30, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label56, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.MastExp1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.PeriodMaskedBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtEXP2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label16, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label23, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label31, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJGQJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZTZ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnJFFX, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label24, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.AssetNetValueText, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label25, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.AssetAmountTextBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.UsageStatusComboBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label10, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.ChangeModeComboBox, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnPic, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Button3, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.tcDet, 0)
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
        Me.pnlBottom.Controls.Add(Me.txt1JZ)
        Me.pnlBottom.Controls.Add(Me.txt1DJ)
        Me.pnlBottom.Controls.Add(Me.txt1JE)
        Me.pnlBottom.Controls.Add(Me.txt1SL)
        Me.pnlBottom.Controls.Add(Me.cmb1FHDJ)
        Me.pnlBottom.Controls.Add(Me.Label75)
        Me.pnlBottom.Controls.Add(Me.NetValueOperatorBox)
        Me.pnlBottom.Controls.Add(Me.Label76)
        Me.pnlBottom.Controls.Add(Me.ItemCountCombo)
        Me.pnlBottom.Controls.Add(Me.Label61)
        Me.pnlBottom.Controls.Add(Me.AmountOperatorBox)
        Me.pnlBottom.Controls.Add(Me.Label74)
        Me.pnlBottom.Controls.Add(Me.UsageStatusBox)
        Me.pnlBottom.Controls.Add(Me.Label60)
        Me.pnlBottom.Controls.Add(Me.ChangeMethodBox)
        Me.pnlBottom.Controls.Add(Me.Label40)
        Me.pnlBottom.Controls.Add(Me.DepreciationMethodBox)
        Me.pnlBottom.Controls.Add(Me.Label64)
        Me.pnlBottom.Controls.Add(Me.cmb1JTZJ)
        Me.pnlBottom.Controls.Add(Me.Label63)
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
        Me.pnlBottom.Controls.SetChildIndex(Me.Label63, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1JTZJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label64, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.DepreciationMethodBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label40, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.ChangeMethodBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label60, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.UsageStatusBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label74, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.AmountOperatorBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label61, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.ItemCountCombo, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label76, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.NetValueOperatorBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label75, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1FHDJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1SL, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1JE, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1DJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1JZ, 0)
        Me.lbKey.Text = "查詢字:"
        '
        'pnlBottomts
        '
        Me.pnlBottomts.Controls.Add(Me.Label84)
        Me.pnlBottomts.Controls.Add(Me.Label85)
        Me.pnlBottomts.Controls.Add(Me.Label82)
        Me.pnlBottomts.Controls.Add(Me.Label83)
        Me.pnlBottomts.Controls.Add(Me.btnLJBX)
        Me.pnlBottomts.Controls.Add(Me.Label80)
        Me.pnlBottomts.Controls.Add(Me.Label81)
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
        'txtZCMC
        '
        Me.txtZCMC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtZCMC.Location = New System.Drawing.Point(329, 70)
        Me.txtZCMC.Name = "txtZCMC"
        Me.txtZCMC.ReadOnly = True
        Me.txtZCMC.Size = New System.Drawing.Size(151, 23)
        Me.txtZCMC.TabIndex = 1
        Me.txtZCMC.Tag = "ZCMC"
        '
        'lbJC
        '
        Me.lbJC.AutoSize = True
        Me.lbJC.ForeColor = System.Drawing.Color.Crimson
        Me.lbJC.Location = New System.Drawing.Point(259, 74)
        Me.lbJC.Name = "lbJC"
        Me.lbJC.Size = New System.Drawing.Size(70, 14)
        Me.lbJC.TabIndex = 94
        Me.lbJC.Text = "资产名称:"
        '
        'AssetCodeBox
        '
        Me.AssetCodeBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.AssetCodeBox.Location = New System.Drawing.Point(91, 70)
        Me.AssetCodeBox.Name = "AssetCodeBox"
        Me.AssetCodeBox.ReadOnly = True
        Me.AssetCodeBox.Size = New System.Drawing.Size(78, 23)
        Me.AssetCodeBox.TabIndex = 0
        Me.AssetCodeBox.Tag = "ZCBH"
        '
        'lbBH
        '
        Me.lbBH.AutoSize = True
        Me.lbBH.ForeColor = System.Drawing.Color.Crimson
        Me.lbBH.Location = New System.Drawing.Point(22, 75)
        Me.lbBH.Name = "lbBH"
        Me.lbBH.Size = New System.Drawing.Size(70, 14)
        Me.lbBH.TabIndex = 91
        Me.lbBH.Text = "资产编号:"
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
        Me.OleDbCommand1.CommandText = "DELETE FROM TBZCLIST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (SYSBH = ?)"
        Me.OleDbCommand1.CommandTimeout = 0
        Me.OleDbCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = resources.GetString("OleDbCommand2.CommandText")
        Me.OleDbCommand2.CommandTimeout = 0
        Me.OleDbCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.VarChar, 20, "ZCBH"), New System.Data.OleDb.OleDbParameter("TYPID", System.Data.OleDb.OleDbType.BigInt, 8, "TYPID"), New System.Data.OleDb.OleDbParameter("TYPBH", System.Data.OleDb.OleDbType.VarChar, 20, "TYPBH"), New System.Data.OleDb.OleDbParameter("TYPNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "TYPNAM"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("GGXH", System.Data.OleDb.OleDbType.LongVarWChar, 150, "GGXH"), New System.Data.OleDb.OleDbParameter("GYSMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "GYSMC"), New System.Data.OleDb.OleDbParameter("ZZSMC", System.Data.OleDb.OleDbType.LongVarWChar, 150, "ZZSMC"), New System.Data.OleDb.OleDbParameter("JFLB", System.Data.OleDb.OleDbType.LongVarWChar, 50, "JFLB"), New System.Data.OleDb.OleDbParameter("BDFS", System.Data.OleDb.OleDbType.LongVarWChar, 50, "BDFS"), New System.Data.OleDb.OleDbParameter("DW", System.Data.OleDb.OleDbType.LongVarWChar, 5, "DW"), New System.Data.OleDb.OleDbParameter("SL", System.Data.OleDb.OleDbType.[Double], 8, "SL"), New System.Data.OleDb.OleDbParameter("RZRQ", System.Data.OleDb.OleDbType.VarChar, 20, "RZRQ"), New System.Data.OleDb.OleDbParameter("SYRQ", System.Data.OleDb.OleDbType.VarChar, 32, "SYRQ"), New System.Data.OleDb.OleDbParameter("CFDD", System.Data.OleDb.OleDbType.LongVarWChar, 30, "CFDD"), New System.Data.OleDb.OleDbParameter("JJYT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "JJYT"), New System.Data.OleDb.OleDbParameter("SYZT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "SYZT"), New System.Data.OleDb.OleDbParameter("JTZJ", System.Data.OleDb.OleDbType.[Boolean], 1, "JTZJ"), New System.Data.OleDb.OleDbParameter("CD", System.Data.OleDb.OleDbType.LongVarWChar, 50, "CD"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 60, "MEMO"), New System.Data.OleDb.OleDbParameter("YZ", System.Data.OleDb.OleDbType.Currency, 8, "YZ"), New System.Data.OleDb.OleDbParameter("ZJ", System.Data.OleDb.OleDbType.Currency, 8, "ZJ"), New System.Data.OleDb.OleDbParameter("YZTZ", System.Data.OleDb.OleDbType.Currency, 8, "YZTZ"), New System.Data.OleDb.OleDbParameter("ZJQJ", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJ"), New System.Data.OleDb.OleDbParameter("ZJFF", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF"), New System.Data.OleDb.OleDbParameter("CZL", System.Data.OleDb.OleDbType.[Double], 8, "CZL"), New System.Data.OleDb.OleDbParameter("YCZ", System.Data.OleDb.OleDbType.[Double], 8, "YCZ"), New System.Data.OleDb.OleDbParameter("YJTQJ", System.Data.OleDb.OleDbType.[Integer], 4, "YJTQJ"), New System.Data.OleDb.OleDbParameter("GZLALL", System.Data.OleDb.OleDbType.Currency, 8, "GZLALL"), New System.Data.OleDb.OleDbParameter("GZL", System.Data.OleDb.OleDbType.Currency, 8, "GZL"), New System.Data.OleDb.OleDbParameter("JTQJ", System.Data.OleDb.OleDbType.VarChar, 6, "JTQJ"), New System.Data.OleDb.OleDbParameter("JGQJ", System.Data.OleDb.OleDbType.[Integer], 4, "JGQJ"), New System.Data.OleDb.OleDbParameter("ZJFF1", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF1"), New System.Data.OleDb.OleDbParameter("ZJQJS", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJS"), New System.Data.OleDb.OleDbParameter("EXP1", System.Data.OleDb.OleDbType.VarChar, 6, "EXP1"), New System.Data.OleDb.OleDbParameter("EXP2", System.Data.OleDb.OleDbType.[Double], 8, "EXP2"), New System.Data.OleDb.OleDbParameter("EXP3", System.Data.OleDb.OleDbType.LongVarWChar, 50, "EXP3"), New System.Data.OleDb.OleDbParameter("EXP4", System.Data.OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP4", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("EXP5", System.Data.OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP5", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.VarChar, 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.VarChar, 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.VarChar, 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "SHNAM"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.VarChar, 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("DB", System.Data.OleDb.OleDbType.[Integer], 4, "DB"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.BigInt, 8, "ZCID"), New System.Data.OleDb.OleDbParameter("DJ", System.Data.OleDb.OleDbType.[Double], 8, "DJ"), New System.Data.OleDb.OleDbParameter("JE", System.Data.OleDb.OleDbType.[Double], 8, "JE"), New System.Data.OleDb.OleDbParameter("ZJYL", System.Data.OleDb.OleDbType.LongVarWChar, 80, "ZJYL"), New System.Data.OleDb.OleDbParameter("EXP6", System.Data.OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP6", System.Data.DataRowVersion.Current, Nothing)})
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
        Me.OleDbCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.VarChar, 20, "ZCBH"), New System.Data.OleDb.OleDbParameter("TYPID", System.Data.OleDb.OleDbType.BigInt, 8, "TYPID"), New System.Data.OleDb.OleDbParameter("TYPBH", System.Data.OleDb.OleDbType.VarChar, 20, "TYPBH"), New System.Data.OleDb.OleDbParameter("TYPNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "TYPNAM"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("GGXH", System.Data.OleDb.OleDbType.LongVarWChar, 150, "GGXH"), New System.Data.OleDb.OleDbParameter("GYSMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "GYSMC"), New System.Data.OleDb.OleDbParameter("ZZSMC", System.Data.OleDb.OleDbType.LongVarWChar, 150, "ZZSMC"), New System.Data.OleDb.OleDbParameter("JFLB", System.Data.OleDb.OleDbType.LongVarWChar, 50, "JFLB"), New System.Data.OleDb.OleDbParameter("BDFS", System.Data.OleDb.OleDbType.LongVarWChar, 50, "BDFS"), New System.Data.OleDb.OleDbParameter("DW", System.Data.OleDb.OleDbType.LongVarWChar, 5, "DW"), New System.Data.OleDb.OleDbParameter("SL", System.Data.OleDb.OleDbType.[Double], 8, "SL"), New System.Data.OleDb.OleDbParameter("RZRQ", System.Data.OleDb.OleDbType.VarChar, 20, "RZRQ"), New System.Data.OleDb.OleDbParameter("SYRQ", System.Data.OleDb.OleDbType.VarChar, 32, "SYRQ"), New System.Data.OleDb.OleDbParameter("CFDD", System.Data.OleDb.OleDbType.LongVarWChar, 30, "CFDD"), New System.Data.OleDb.OleDbParameter("JJYT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "JJYT"), New System.Data.OleDb.OleDbParameter("SYZT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "SYZT"), New System.Data.OleDb.OleDbParameter("JTZJ", System.Data.OleDb.OleDbType.[Boolean], 1, "JTZJ"), New System.Data.OleDb.OleDbParameter("CD", System.Data.OleDb.OleDbType.LongVarWChar, 50, "CD"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 60, "MEMO"), New System.Data.OleDb.OleDbParameter("YZ", System.Data.OleDb.OleDbType.Currency, 8, "YZ"), New System.Data.OleDb.OleDbParameter("ZJ", System.Data.OleDb.OleDbType.Currency, 8, "ZJ"), New System.Data.OleDb.OleDbParameter("YZTZ", System.Data.OleDb.OleDbType.Currency, 8, "YZTZ"), New System.Data.OleDb.OleDbParameter("ZJQJ", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJ"), New System.Data.OleDb.OleDbParameter("ZJFF", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF"), New System.Data.OleDb.OleDbParameter("CZL", System.Data.OleDb.OleDbType.[Double], 8, "CZL"), New System.Data.OleDb.OleDbParameter("YCZ", System.Data.OleDb.OleDbType.[Double], 8, "YCZ"), New System.Data.OleDb.OleDbParameter("YJTQJ", System.Data.OleDb.OleDbType.[Integer], 4, "YJTQJ"), New System.Data.OleDb.OleDbParameter("GZLALL", System.Data.OleDb.OleDbType.Currency, 8, "GZLALL"), New System.Data.OleDb.OleDbParameter("GZL", System.Data.OleDb.OleDbType.Currency, 8, "GZL"), New System.Data.OleDb.OleDbParameter("JTQJ", System.Data.OleDb.OleDbType.VarChar, 6, "JTQJ"), New System.Data.OleDb.OleDbParameter("JGQJ", System.Data.OleDb.OleDbType.[Integer], 4, "JGQJ"), New System.Data.OleDb.OleDbParameter("ZJFF1", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF1"), New System.Data.OleDb.OleDbParameter("ZJQJS", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJS"), New System.Data.OleDb.OleDbParameter("EXP1", System.Data.OleDb.OleDbType.VarChar, 6, "EXP1"), New System.Data.OleDb.OleDbParameter("EXP2", System.Data.OleDb.OleDbType.[Double], 8, "EXP2"), New System.Data.OleDb.OleDbParameter("EXP3", System.Data.OleDb.OleDbType.LongVarWChar, 50, "EXP3"), New System.Data.OleDb.OleDbParameter("EXP4", System.Data.OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP4", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("EXP5", System.Data.OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP5", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.VarChar, 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.VarChar, 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.VarChar, 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "SHNAM"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.VarChar, 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("DB", System.Data.OleDb.OleDbType.[Integer], 4, "DB"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.BigInt, 8, "ZCID"), New System.Data.OleDb.OleDbParameter("DJ", System.Data.OleDb.OleDbType.[Double], 8, "DJ"), New System.Data.OleDb.OleDbParameter("JE", System.Data.OleDb.OleDbType.[Double], 8, "JE"), New System.Data.OleDb.OleDbParameter("ZJYL", System.Data.OleDb.OleDbType.LongVarWChar, 80, "ZJYL"), New System.Data.OleDb.OleDbParameter("EXP6", System.Data.OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP6", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("Original_SYSBH", System.Data.OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'pnlCheck
        '
        Me.pnlCheck.BackColor = System.Drawing.Color.White
        Me.pnlCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCheck.Controls.Add(Me.ApprovalPicture)
        Me.pnlCheck.Controls.Add(Me.Label22)
        Me.pnlCheck.Controls.Add(Me.ApprovalStatusBox)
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
        'ApprovalPicture
        '
        Me.ApprovalPicture.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ApprovalPicture.Location = New System.Drawing.Point(363, 55)
        Me.ApprovalPicture.Name = "ApprovalPicture"
        Me.ApprovalPicture.Size = New System.Drawing.Size(160, 24)
        Me.ApprovalPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.ApprovalPicture.TabIndex = 238
        Me.ApprovalPicture.TabStop = False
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
        'ApprovalStatusBox
        '
        Me.ApprovalStatusBox.BackColor = System.Drawing.Color.White
        Me.ApprovalStatusBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ApprovalStatusBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ApprovalStatusBox.Location = New System.Drawing.Point(367, 59)
        Me.ApprovalStatusBox.Name = "ApprovalStatusBox"
        Me.ApprovalStatusBox.ReadOnly = True
        Me.ApprovalStatusBox.Size = New System.Drawing.Size(152, 16)
        Me.ApprovalStatusBox.TabIndex = 239
        Me.ApprovalStatusBox.TabStop = False
        Me.ApprovalStatusBox.Tag = "SHZT"
        Me.ApprovalStatusBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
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
        Me.txtSHNAM.Tag = "SHNAM"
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
        Me.Label26.Text = "创建工号:"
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
        Me.Label37.Text = "创建日期:"
        '
        'txtDW
        '
        Me.txtDW.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtDW.Location = New System.Drawing.Point(91, 151)
        Me.txtDW.MaxLength = 12
        Me.txtDW.Name = "txtDW"
        Me.txtDW.ReadOnly = True
        Me.txtDW.Size = New System.Drawing.Size(151, 23)
        Me.txtDW.TabIndex = 3
        Me.txtDW.Tag = "DW"
        '
        'txtGGXH
        '
        Me.txtGGXH.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtGGXH.Location = New System.Drawing.Point(562, 70)
        Me.txtGGXH.MaxLength = 100
        Me.txtGGXH.Name = "txtGGXH"
        Me.txtGGXH.ReadOnly = True
        Me.txtGGXH.Size = New System.Drawing.Size(393, 23)
        Me.txtGGXH.TabIndex = 2
        Me.txtGGXH.Tag = "GGXH"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(493, 74)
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
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(286, 336)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 240
        Me.Label3.Text = "存放地点:"
        Me.Label3.Visible = False
        '
        'txtSL
        '
        Me.txtSL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtSL.ForeColor = System.Drawing.Color.Crimson
        Me.txtSL.Location = New System.Drawing.Point(91, 124)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.ReadOnly = True
        Me.txtSL.Size = New System.Drawing.Size(151, 23)
        Me.txtSL.TabIndex = 4
        Me.txtSL.Tag = "SL"
        Me.txtSL.Text = "0"
        Me.txtSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(21, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 242
        Me.Label4.Text = "入账数量:"
        '
        'txtRZRQ
        '
        Me.txtRZRQ.Location = New System.Drawing.Point(130, 331)
        Me.txtRZRQ.Name = "txtRZRQ"
        Me.txtRZRQ.Size = New System.Drawing.Size(151, 23)
        Me.txtRZRQ.TabIndex = 500
        Me.txtRZRQ.TabStop = False
        Me.txtRZRQ.Tag = "RZRQ"
        Me.txtRZRQ.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(60, 335)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 244
        Me.Label5.Text = "入账日期:"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(259, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 246
        Me.Label6.Text = "资产用途:"
        '
        'cmbCFDD
        '
        Me.cmbCFDD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmbCFDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCFDD.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbCFDD.FormattingEnabled = True
        Me.cmbCFDD.Location = New System.Drawing.Point(355, 332)
        Me.cmbCFDD.Name = "cmbCFDD"
        Me.cmbCFDD.Size = New System.Drawing.Size(88, 23)
        Me.cmbCFDD.TabIndex = 7
        Me.cmbCFDD.Tag = "CFDD"
        Me.cmbCFDD.Visible = False
        '
        'cmbJJYT
        '
        Me.cmbJJYT.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmbJJYT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJJYT.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbJJYT.FormattingEnabled = True
        Me.cmbJJYT.Location = New System.Drawing.Point(329, 205)
        Me.cmbJJYT.Name = "cmbJJYT"
        Me.cmbJJYT.Size = New System.Drawing.Size(78, 23)
        Me.cmbJJYT.TabIndex = 8
        Me.cmbJJYT.Tag = "JJYT"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Crimson
        Me.Label8.Location = New System.Drawing.Point(259, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 14)
        Me.Label8.TabIndex = 249
        Me.Label8.Text = "资产状态:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Crimson
        Me.Label10.Location = New System.Drawing.Point(492, 155)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 14)
        Me.Label10.TabIndex = 251
        Me.Label10.Text = "借用状态:"
        '
        'txtCD
        '
        Me.txtCD.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtCD.Location = New System.Drawing.Point(562, 205)
        Me.txtCD.MaxLength = 50
        Me.txtCD.Name = "txtCD"
        Me.txtCD.ReadOnly = True
        Me.txtCD.Size = New System.Drawing.Size(158, 23)
        Me.txtCD.TabIndex = 253
        Me.txtCD.Tag = "CD"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(478, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 14)
        Me.Label11.TabIndex = 254
        Me.Label11.Text = "保修截止日:"
        '
        'txtGYSMC
        '
        Me.txtGYSMC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtGYSMC.Location = New System.Drawing.Point(329, 97)
        Me.txtGYSMC.Name = "txtGYSMC"
        Me.txtGYSMC.ReadOnly = True
        Me.txtGYSMC.Size = New System.Drawing.Size(151, 23)
        Me.txtGYSMC.TabIndex = 13
        Me.txtGYSMC.Tag = "GYSMC"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(259, 101)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 14)
        Me.Label12.TabIndex = 256
        Me.Label12.Text = "供 应 商:"
        '
        'txtZZSMC
        '
        Me.txtZZSMC.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtZZSMC.Location = New System.Drawing.Point(826, 97)
        Me.txtZZSMC.MaxLength = 150
        Me.txtZZSMC.Name = "txtZZSMC"
        Me.txtZZSMC.ReadOnly = True
        Me.txtZZSMC.Size = New System.Drawing.Size(129, 23)
        Me.txtZZSMC.TabIndex = 14
        Me.txtZZSMC.Tag = "ZZSMC"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(729, 101)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 14)
        Me.Label13.TabIndex = 258
        Me.Label13.Text = "售后联系方式:"
        '
        'txtSYRQ
        '
        Me.txtSYRQ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtSYRQ.Location = New System.Drawing.Point(562, 97)
        Me.txtSYRQ.Name = "txtSYRQ"
        Me.txtSYRQ.ReadOnly = True
        Me.txtSYRQ.Size = New System.Drawing.Size(158, 23)
        Me.txtSYRQ.TabIndex = 261
        Me.txtSYRQ.TabStop = False
        Me.txtSYRQ.Tag = "SYRQ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(492, 209)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.TabIndex = 262
        Me.Label15.Text = "序 列 号:"
        '
        'btnRZRQ
        '
        Me.btnRZRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnRZRQ.Location = New System.Drawing.Point(261, 333)
        Me.btnRZRQ.Name = "btnRZRQ"
        Me.btnRZRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnRZRQ.TabIndex = 5
        Me.btnRZRQ.Text = "▼"
        Me.btnRZRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRZRQ.UseVisualStyleBackColor = True
        Me.btnRZRQ.Visible = False
        '
        'btnSYRQ
        '
        Me.btnSYRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnSYRQ.Location = New System.Drawing.Point(700, 99)
        Me.btnSYRQ.Name = "btnSYRQ"
        Me.btnSYRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnSYRQ.TabIndex = 6
        Me.btnSYRQ.Text = "▼"
        Me.btnSYRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSYRQ.UseVisualStyleBackColor = True
        '
        'btnCFDD
        '
        Me.btnCFDD.Enabled = False
        Me.btnCFDD.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnCFDD.Location = New System.Drawing.Point(444, 331)
        Me.btnCFDD.Name = "btnCFDD"
        Me.btnCFDD.Size = New System.Drawing.Size(85, 25)
        Me.btnCFDD.TabIndex = 301
        Me.btnCFDD.Text = "设置地点"
        Me.btnCFDD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCFDD.UseVisualStyleBackColor = True
        Me.btnCFDD.Visible = False
        '
        'btnJJYT
        '
        Me.btnJJYT.Enabled = False
        Me.btnJJYT.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJJYT.Location = New System.Drawing.Point(408, 204)
        Me.btnJJYT.Name = "btnJJYT"
        Me.btnJJYT.Size = New System.Drawing.Size(87, 25)
        Me.btnJJYT.TabIndex = 303
        Me.btnJJYT.Text = "设置资产用途"
        Me.btnJJYT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnJJYT.UseVisualStyleBackColor = True
        '
        'btnBDFS
        '
        Me.btnBDFS.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnBDFS.Location = New System.Drawing.Point(710, 151)
        Me.btnBDFS.Name = "btnBDFS"
        Me.btnBDFS.Size = New System.Drawing.Size(24, 24)
        Me.btnBDFS.TabIndex = 304
        Me.btnBDFS.Text = "..."
        Me.btnBDFS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBDFS.UseVisualStyleBackColor = True
        Me.btnBDFS.Visible = False
        '
        'btnSYZT
        '
        Me.btnSYZT.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnSYZT.Location = New System.Drawing.Point(476, 150)
        Me.btnSYZT.Name = "btnSYZT"
        Me.btnSYZT.Size = New System.Drawing.Size(26, 24)
        Me.btnSYZT.TabIndex = 305
        Me.btnSYZT.Text = "..."
        Me.btnSYZT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSYZT.UseVisualStyleBackColor = True
        Me.btnSYZT.Visible = False
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopy.Location = New System.Drawing.Point(170, 69)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(87, 25)
        Me.btnCopy.TabIndex = 332
        Me.btnCopy.Text = "获取最新编号"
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
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(210, 9)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(70, 14)
        Me.Label63.TabIndex = 78
        Me.Label63.Text = "是否折旧:"
        '
        'cmb1JTZJ
        '
        Me.cmb1JTZJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1JTZJ.FormattingEnabled = True
        Me.cmb1JTZJ.Items.AddRange(New Object() {"全部", "计提", "不计提"})
        Me.cmb1JTZJ.Location = New System.Drawing.Point(280, 4)
        Me.cmb1JTZJ.Name = "cmb1JTZJ"
        Me.cmb1JTZJ.Size = New System.Drawing.Size(94, 22)
        Me.cmb1JTZJ.TabIndex = 79
        '
        'DepreciationMethodBox
        '
        Me.DepreciationMethodBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DepreciationMethodBox.FormattingEnabled = True
        Me.DepreciationMethodBox.Location = New System.Drawing.Point(280, 28)
        Me.DepreciationMethodBox.Name = "DepreciationMethodBox"
        Me.DepreciationMethodBox.Size = New System.Drawing.Size(94, 22)
        Me.DepreciationMethodBox.TabIndex = 81
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(210, 33)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(70, 14)
        Me.Label64.TabIndex = 80
        Me.Label64.Text = "折旧方法:"
        '
        'btnXlb
        '
        Me.btnXlb.Enabled = False
        Me.btnXlb.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnXlb.Location = New System.Drawing.Point(170, 96)
        Me.btnXlb.Name = "btnXlb"
        Me.btnXlb.Size = New System.Drawing.Size(87, 25)
        Me.btnXlb.TabIndex = 506
        Me.btnXlb.Text = "选择资产类型"
        Me.btnXlb.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnXlb.UseVisualStyleBackColor = True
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
        'txtTYPNAM
        '
        Me.txtTYPNAM.Location = New System.Drawing.Point(91, 97)
        Me.txtTYPNAM.Name = "txtTYPNAM"
        Me.txtTYPNAM.ReadOnly = True
        Me.txtTYPNAM.Size = New System.Drawing.Size(78, 23)
        Me.txtTYPNAM.TabIndex = 502
        Me.txtTYPNAM.Tag = "TYPNAM"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(22, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 503
        Me.Label2.Text = "资产类型*"
        '
        'tcDet
        '
        Me.tcDet.Controls.Add(Me.tabD1)
        Me.tcDet.Controls.Add(Me.tabD2)
        Me.tcDet.Controls.Add(Me.tabD3)
        Me.tcDet.Controls.Add(Me.tabD4)
        Me.tcDet.Controls.Add(Me.tabD5)
        Me.tcDet.Controls.Add(Me.tabDJ)
        Me.tcDet.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tcDet.Location = New System.Drawing.Point(3, 290)
        Me.tcDet.Name = "tcDet"
        Me.tcDet.SelectedIndex = 0
        Me.tcDet.Size = New System.Drawing.Size(985, 275)
        Me.tcDet.TabIndex = 507
        '
        'tabD1
        '
        Me.tabD1.Controls.Add(Me.DepreciationGrid)
        Me.tabD1.Location = New System.Drawing.Point(4, 23)
        Me.tabD1.Name = "tabD1"
        Me.tabD1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD1.Size = New System.Drawing.Size(977, 248)
        Me.tabD1.TabIndex = 0
        Me.tabD1.Text = "资产折旧记录"
        Me.tabD1.UseVisualStyleBackColor = True
        '
        'DepreciationGrid
        '
        Me.DepreciationGrid.AllowUserToAddRows = False
        Me.DepreciationGrid.AllowUserToDeleteRows = False
        Me.DepreciationGrid.AllowUserToOrderColumns = True
        Me.DepreciationGrid.AutoGenerateColumns = False
        Me.DepreciationGrid.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DepreciationGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DepreciationGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DepreciationGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DepreciationGrid.DataSource = Me.DsMain
        Me.DepreciationGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DepreciationGrid.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.DepreciationGrid.Location = New System.Drawing.Point(3, 3)
        Me.DepreciationGrid.Name = "DepreciationGrid"
        Me.DepreciationGrid.ReadOnly = True
        Me.DepreciationGrid.RowTemplate.Height = 23
        Me.DepreciationGrid.Size = New System.Drawing.Size(971, 242)
        Me.DepreciationGrid.TabIndex = 4
        '
        'tabD2
        '
        Me.tabD2.Controls.Add(Me.ChangeGrid)
        Me.tabD2.Location = New System.Drawing.Point(4, 23)
        Me.tabD2.Name = "tabD2"
        Me.tabD2.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD2.Size = New System.Drawing.Size(977, 248)
        Me.tabD2.TabIndex = 1
        Me.tabD2.Text = "资产采购记录"
        Me.tabD2.UseVisualStyleBackColor = True
        '
        'ChangeGrid
        '
        Me.ChangeGrid.AllowUserToAddRows = False
        Me.ChangeGrid.AllowUserToDeleteRows = False
        Me.ChangeGrid.AllowUserToOrderColumns = True
        Me.ChangeGrid.AutoGenerateColumns = False
        Me.ChangeGrid.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ChangeGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChangeGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.ChangeGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ChangeGrid.DataSource = Me.DsMain
        Me.ChangeGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChangeGrid.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.ChangeGrid.Location = New System.Drawing.Point(3, 3)
        Me.ChangeGrid.Name = "ChangeGrid"
        Me.ChangeGrid.ReadOnly = True
        Me.ChangeGrid.RowTemplate.Height = 23
        Me.ChangeGrid.Size = New System.Drawing.Size(971, 139)
        Me.ChangeGrid.TabIndex = 3
        '
        'tabD3
        '
        Me.tabD3.Controls.Add(Me.GridJh)
        Me.tabD3.Location = New System.Drawing.Point(4, 23)
        Me.tabD3.Name = "tabD3"
        Me.tabD3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD3.Size = New System.Drawing.Size(977, 248)
        Me.tabD3.TabIndex = 2
        Me.tabD3.Text = "资产借用与归还记录"
        Me.tabD3.UseVisualStyleBackColor = True
        '
        'GridJh
        '
        Me.GridJh.AllowUserToAddRows = False
        Me.GridJh.AllowUserToDeleteRows = False
        Me.GridJh.AllowUserToOrderColumns = True
        Me.GridJh.AutoGenerateColumns = False
        Me.GridJh.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GridJh.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridJh.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.GridJh.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridJh.DataSource = Me.DsMain
        Me.GridJh.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridJh.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.GridJh.Location = New System.Drawing.Point(3, 3)
        Me.GridJh.Name = "GridJh"
        Me.GridJh.ReadOnly = True
        Me.GridJh.RowTemplate.Height = 23
        Me.GridJh.Size = New System.Drawing.Size(971, 139)
        Me.GridJh.TabIndex = 4
        '
        'tabD4
        '
        Me.tabD4.Controls.Add(Me.GridWx)
        Me.tabD4.Location = New System.Drawing.Point(4, 23)
        Me.tabD4.Name = "tabD4"
        Me.tabD4.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD4.Size = New System.Drawing.Size(977, 248)
        Me.tabD4.TabIndex = 3
        Me.tabD4.Text = "资产维修记录"
        Me.tabD4.UseVisualStyleBackColor = True
        '
        'GridWx
        '
        Me.GridWx.AllowUserToAddRows = False
        Me.GridWx.AllowUserToDeleteRows = False
        Me.GridWx.AllowUserToOrderColumns = True
        Me.GridWx.AutoGenerateColumns = False
        Me.GridWx.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GridWx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GridWx.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.GridWx.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridWx.DataSource = Me.DsMain
        Me.GridWx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridWx.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.GridWx.Location = New System.Drawing.Point(3, 3)
        Me.GridWx.Name = "GridWx"
        Me.GridWx.ReadOnly = True
        Me.GridWx.RowTemplate.Height = 23
        Me.GridWx.Size = New System.Drawing.Size(971, 139)
        Me.GridWx.TabIndex = 4
        '
        'tabD5
        '
        Me.tabD5.Controls.Add(Me.DisposalGrid)
        Me.tabD5.Location = New System.Drawing.Point(4, 23)
        Me.tabD5.Name = "tabD5"
        Me.tabD5.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD5.Size = New System.Drawing.Size(977, 248)
        Me.tabD5.TabIndex = 4
        Me.tabD5.Text = "资产报废记录"
        Me.tabD5.UseVisualStyleBackColor = True
        '
        'DisposalGrid
        '
        Me.DisposalGrid.AllowUserToAddRows = False
        Me.DisposalGrid.AllowUserToDeleteRows = False
        Me.DisposalGrid.AllowUserToOrderColumns = True
        Me.DisposalGrid.AutoGenerateColumns = False
        Me.DisposalGrid.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DisposalGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DisposalGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.DisposalGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DisposalGrid.DataSource = Me.DsMain
        Me.DisposalGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DisposalGrid.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.DisposalGrid.Location = New System.Drawing.Point(3, 3)
        Me.DisposalGrid.Name = "DisposalGrid"
        Me.DisposalGrid.ReadOnly = True
        Me.DisposalGrid.RowTemplate.Height = 23
        Me.DisposalGrid.Size = New System.Drawing.Size(971, 139)
        Me.DisposalGrid.TabIndex = 4
        '
        'tabDJ
        '
        Me.tabDJ.Controls.Add(Me.CardGrid)
        Me.tabDJ.Location = New System.Drawing.Point(4, 23)
        Me.tabDJ.Name = "tabDJ"
        Me.tabDJ.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDJ.Size = New System.Drawing.Size(977, 248)
        Me.tabDJ.TabIndex = 5
        Me.tabDJ.Text = "定期检查记录"
        Me.tabDJ.UseVisualStyleBackColor = True
        '
        'CardGrid
        '
        Me.CardGrid.AllowUserToAddRows = False
        Me.CardGrid.AllowUserToDeleteRows = False
        Me.CardGrid.AllowUserToOrderColumns = True
        Me.CardGrid.AutoGenerateColumns = False
        Me.CardGrid.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CardGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CardGrid.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.CardGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CardGrid.DataSource = Me.DsMain
        Me.CardGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CardGrid.GridColor = System.Drawing.SystemColors.ActiveBorder
        Me.CardGrid.Location = New System.Drawing.Point(3, 3)
        Me.CardGrid.Name = "CardGrid"
        Me.CardGrid.ReadOnly = True
        Me.CardGrid.RowTemplate.Height = 23
        Me.CardGrid.Size = New System.Drawing.Size(971, 139)
        Me.CardGrid.TabIndex = 5
        '
        'chkJTZJ
        '
        Me.chkJTZJ.AutoSize = True
        Me.chkJTZJ.Enabled = False
        Me.chkJTZJ.ForeColor = System.Drawing.Color.Crimson
        Me.chkJTZJ.Location = New System.Drawing.Point(8, 209)
        Me.chkJTZJ.Name = "chkJTZJ"
        Me.chkJTZJ.Size = New System.Drawing.Size(15, 14)
        Me.chkJTZJ.TabIndex = 546
        Me.chkJTZJ.Tag = "JTZJ"
        Me.chkJTZJ.UseVisualStyleBackColor = True
        '
        'AssetAmountTextBox
        '
        Me.AssetAmountTextBox.Location = New System.Drawing.Point(591, 309)
        Me.AssetAmountTextBox.Name = "AssetAmountTextBox"
        Me.AssetAmountTextBox.ReadOnly = True
        Me.AssetAmountTextBox.Size = New System.Drawing.Size(35, 23)
        Me.AssetAmountTextBox.TabIndex = 408
        Me.AssetAmountTextBox.Tag = "ZCJE"
        Me.AssetAmountTextBox.Text = "0"
        Me.AssetAmountTextBox.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(522, 314)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 14)
        Me.Label25.TabIndex = 409
        Me.Label25.Text = "资产净额:"
        Me.Label25.Visible = False
        '
        'txtYZTZ
        '
        Me.txtYZTZ.Location = New System.Drawing.Point(589, 261)
        Me.txtYZTZ.Name = "txtYZTZ"
        Me.txtYZTZ.Size = New System.Drawing.Size(67, 23)
        Me.txtYZTZ.TabIndex = 398
        Me.txtYZTZ.Tag = "YZTZ"
        Me.txtYZTZ.Text = "0"
        Me.txtYZTZ.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(476, 265)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 14)
        Me.Label23.TabIndex = 405
        Me.Label23.Text = "更换后月摊销额:"
        Me.Label23.Visible = False
        '
        'cmbEXP3
        '
        Me.cmbEXP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEXP3.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbEXP3.FormattingEnabled = True
        Me.cmbEXP3.Location = New System.Drawing.Point(686, 373)
        Me.cmbEXP3.Name = "cmbEXP3"
        Me.cmbEXP3.Size = New System.Drawing.Size(40, 23)
        Me.cmbEXP3.TabIndex = 541
        Me.cmbEXP3.Tag = "EXP3"
        Me.cmbEXP3.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(614, 377)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 14)
        Me.Label58.TabIndex = 542
        Me.Label58.Text = "计提方向2"
        Me.Label58.Visible = False
        '
        'txtEXP2
        '
        Me.txtEXP2.Location = New System.Drawing.Point(128, 307)
        Me.txtEXP2.Name = "txtEXP2"
        Me.txtEXP2.ReadOnly = True
        Me.txtEXP2.Size = New System.Drawing.Size(29, 23)
        Me.txtEXP2.TabIndex = 537
        Me.txtEXP2.Tag = "EXP2"
        Me.txtEXP2.Text = "1"
        Me.txtEXP2.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(51, 311)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(77, 14)
        Me.Label56.TabIndex = 540
        Me.Label56.Text = "计入比例1:"
        Me.Label56.Visible = False
        '
        'btnJFFX
        '
        Me.btnJFFX.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJFFX.Location = New System.Drawing.Point(629, 283)
        Me.btnJFFX.Name = "btnJFFX"
        Me.btnJFFX.Size = New System.Drawing.Size(25, 22)
        Me.btnJFFX.TabIndex = 539
        Me.btnJFFX.Text = "..."
        Me.btnJFFX.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnJFFX.UseVisualStyleBackColor = True
        Me.btnJFFX.Visible = False
        '
        'cmbJFLB
        '
        Me.cmbJFLB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJFLB.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbJFLB.FormattingEnabled = True
        Me.cmbJFLB.Location = New System.Drawing.Point(209, 369)
        Me.cmbJFLB.Name = "cmbJFLB"
        Me.cmbJFLB.Size = New System.Drawing.Size(62, 23)
        Me.cmbJFLB.TabIndex = 536
        Me.cmbJFLB.Tag = "JFLB"
        Me.cmbJFLB.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(140, 373)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 14)
        Me.Label14.TabIndex = 538
        Me.Label14.Text = "计提方向:"
        Me.Label14.Visible = False
        '
        'MastExp1
        '
        Me.MastExp1.Location = New System.Drawing.Point(443, 257)
        Me.MastExp1.Mask = "000000"
        Me.MastExp1.Name = "MastExp1"
        Me.MastExp1.ReadOnly = True
        Me.MastExp1.Size = New System.Drawing.Size(19, 23)
        Me.MastExp1.TabIndex = 427
        Me.MastExp1.Tag = "EXP1"
        Me.MastExp1.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(345, 263)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 14)
        Me.Label34.TabIndex = 432
        Me.Label34.Text = "开始计提月份:"
        Me.Label34.Visible = False
        '
        'PeriodMaskedBox
        '
        Me.PeriodMaskedBox.Location = New System.Drawing.Point(532, 370)
        Me.PeriodMaskedBox.Mask = "000000"
        Me.PeriodMaskedBox.Name = "PeriodMaskedBox"
        Me.PeriodMaskedBox.Size = New System.Drawing.Size(67, 23)
        Me.PeriodMaskedBox.TabIndex = 428
        Me.PeriodMaskedBox.Tag = "JTQJ"
        Me.PeriodMaskedBox.Visible = False
        '
        'txtJGQJ
        '
        Me.txtJGQJ.Location = New System.Drawing.Point(591, 285)
        Me.txtJGQJ.Name = "txtJGQJ"
        Me.txtJGQJ.Size = New System.Drawing.Size(22, 23)
        Me.txtJGQJ.TabIndex = 429
        Me.txtJGQJ.Tag = "JGQJ"
        Me.txtJGQJ.Text = "12"
        Me.txtJGQJ.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(550, 289)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(84, 14)
        Me.Label31.TabIndex = 431
        Me.Label31.Text = "间隔:    月"
        Me.Label31.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(419, 374)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(112, 14)
        Me.Label30.TabIndex = 430
        Me.Label30.Text = "更新折旧费月份:"
        Me.Label30.Visible = False
        '
        'txtZJQJS
        '
        Me.txtZJQJS.Enabled = False
        Me.txtZJQJS.Location = New System.Drawing.Point(443, 301)
        Me.txtZJQJS.Name = "txtZJQJS"
        Me.txtZJQJS.Size = New System.Drawing.Size(19, 23)
        Me.txtZJQJS.TabIndex = 417
        Me.txtZJQJS.Tag = "ZJQJS"
        Me.txtZJQJS.Text = "0"
        Me.txtZJQJS.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(331, 305)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 14)
        Me.Label21.TabIndex = 418
        Me.Label21.Text = "更换后摊销月数:"
        Me.Label21.Visible = False
        '
        'cmbZJFF1
        '
        Me.cmbZJFF1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZJFF1.Enabled = False
        Me.cmbZJFF1.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbZJFF1.FormattingEnabled = True
        Me.cmbZJFF1.Location = New System.Drawing.Point(128, 283)
        Me.cmbZJFF1.Name = "cmbZJFF1"
        Me.cmbZJFF1.Size = New System.Drawing.Size(29, 23)
        Me.cmbZJFF1.TabIndex = 416
        Me.cmbZJFF1.Tag = "ZJFF1"
        Me.cmbZJFF1.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(30, 287)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(98, 14)
        Me.Label32.TabIndex = 415
        Me.Label32.Text = "更换折旧方法:"
        Me.Label32.Visible = False
        '
        'WorkloadTextBox
        '
        Me.WorkloadTextBox.Enabled = False
        Me.WorkloadTextBox.Location = New System.Drawing.Point(443, 279)
        Me.WorkloadTextBox.Name = "WorkloadTextBox"
        Me.WorkloadTextBox.Size = New System.Drawing.Size(19, 23)
        Me.WorkloadTextBox.TabIndex = 413
        Me.WorkloadTextBox.Tag = "GZL"
        Me.WorkloadTextBox.Text = "0"
        Me.WorkloadTextBox.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(346, 283)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(98, 14)
        Me.Label28.TabIndex = 414
        Me.Label28.Text = "已计提工作量:"
        Me.Label28.Visible = False
        '
        'cmbZJFF
        '
        Me.cmbZJFF.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.cmbZJFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZJFF.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbZJFF.FormattingEnabled = True
        Me.cmbZJFF.Location = New System.Drawing.Point(91, 205)
        Me.cmbZJFF.Name = "cmbZJFF"
        Me.cmbZJFF.Size = New System.Drawing.Size(152, 23)
        Me.cmbZJFF.TabIndex = 399
        Me.cmbZJFF.Tag = "ZJFF"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(21, 209)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 14)
        Me.Label27.TabIndex = 410
        Me.Label27.Text = "是否折旧:"
        '
        'txtZJ
        '
        Me.txtZJ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtZJ.ForeColor = System.Drawing.Color.Crimson
        Me.txtZJ.Location = New System.Drawing.Point(328, 178)
        Me.txtZJ.Name = "txtZJ"
        Me.txtZJ.ReadOnly = True
        Me.txtZJ.Size = New System.Drawing.Size(152, 23)
        Me.txtZJ.TabIndex = 395
        Me.txtZJ.Tag = "ZJ"
        Me.txtZJ.Text = "0"
        Me.txtZJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(245, 182)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 14)
        Me.Label19.TabIndex = 403
        Me.Label19.Text = "已累计折旧:"
        '
        'txtYJTQJ
        '
        Me.txtYJTQJ.Location = New System.Drawing.Point(386, 368)
        Me.txtYJTQJ.Name = "txtYJTQJ"
        Me.txtYJTQJ.Size = New System.Drawing.Size(19, 23)
        Me.txtYJTQJ.TabIndex = 394
        Me.txtYJTQJ.Tag = "YJTQJ"
        Me.txtYJTQJ.Text = "0"
        Me.txtYJTQJ.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(302, 372)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 14)
        Me.Label18.TabIndex = 402
        Me.Label18.Text = "已计提月数:"
        Me.Label18.Visible = False
        '
        'UnitPriceTextBox
        '
        Me.UnitPriceTextBox.Location = New System.Drawing.Point(592, 333)
        Me.UnitPriceTextBox.Name = "UnitPriceTextBox"
        Me.UnitPriceTextBox.Size = New System.Drawing.Size(65, 23)
        Me.UnitPriceTextBox.TabIndex = 508
        Me.UnitPriceTextBox.Tag = "DJ"
        Me.UnitPriceTextBox.Text = "0"
        Me.UnitPriceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.UnitPriceTextBox.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(522, 337)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(70, 14)
        Me.Label69.TabIndex = 509
        Me.Label69.Text = "入账单价:"
        Me.Label69.Visible = False
        '
        'txtJE
        '
        Me.txtJE.Location = New System.Drawing.Point(689, 261)
        Me.txtJE.Name = "txtJE"
        Me.txtJE.Size = New System.Drawing.Size(31, 23)
        Me.txtJE.TabIndex = 510
        Me.txtJE.Tag = "JE"
        Me.txtJE.Text = "0"
        Me.txtJE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtJE.Visible = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(620, 265)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(70, 14)
        Me.Label70.TabIndex = 511
        Me.Label70.Text = "入账金额:"
        Me.Label70.Visible = False
        '
        'StockQuantityTextBox
        '
        Me.StockQuantityTextBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StockQuantityTextBox.ForeColor = System.Drawing.Color.Crimson
        Me.StockQuantityTextBox.Location = New System.Drawing.Point(329, 124)
        Me.StockQuantityTextBox.MaxLength = 150
        Me.StockQuantityTextBox.Name = "StockQuantityTextBox"
        Me.StockQuantityTextBox.ReadOnly = True
        Me.StockQuantityTextBox.Size = New System.Drawing.Size(150, 23)
        Me.StockQuantityTextBox.TabIndex = 515
        Me.StockQuantityTextBox.Tag = "KCSL"
        Me.StockQuantityTextBox.Text = "0"
        Me.StockQuantityTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(259, 129)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(70, 14)
        Me.Label71.TabIndex = 514
        Me.Label71.Text = "库存数量:"
        '
        'txtJCSL
        '
        Me.txtJCSL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtJCSL.ForeColor = System.Drawing.Color.Crimson
        Me.txtJCSL.Location = New System.Drawing.Point(562, 124)
        Me.txtJCSL.MaxLength = 150
        Me.txtJCSL.Name = "txtJCSL"
        Me.txtJCSL.ReadOnly = True
        Me.txtJCSL.Size = New System.Drawing.Size(158, 23)
        Me.txtJCSL.TabIndex = 516
        Me.txtJCSL.Tag = "JCSL"
        Me.txtJCSL.Text = "0"
        Me.txtJCSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(492, 128)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 14)
        Me.Label72.TabIndex = 517
        Me.Label72.Text = "借出数量:"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(728, 130)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(70, 14)
        Me.Label73.TabIndex = 519
        Me.Label73.Text = "报废数量:"
        '
        'ScrapQuantityTextBox
        '
        Me.ScrapQuantityTextBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ScrapQuantityTextBox.ForeColor = System.Drawing.Color.Crimson
        Me.ScrapQuantityTextBox.Location = New System.Drawing.Point(798, 124)
        Me.ScrapQuantityTextBox.MaxLength = 150
        Me.ScrapQuantityTextBox.Name = "ScrapQuantityTextBox"
        Me.ScrapQuantityTextBox.ReadOnly = True
        Me.ScrapQuantityTextBox.Size = New System.Drawing.Size(158, 23)
        Me.ScrapQuantityTextBox.TabIndex = 518
        Me.ScrapQuantityTextBox.Tag = "BFSL"
        Me.ScrapQuantityTextBox.Text = "0"
        Me.ScrapQuantityTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMEMO
        '
        Me.txtMEMO.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtMEMO.Location = New System.Drawing.Point(91, 232)
        Me.txtMEMO.Name = "txtMEMO"
        Me.txtMEMO.ReadOnly = True
        Me.txtMEMO.Size = New System.Drawing.Size(629, 23)
        Me.txtMEMO.TabIndex = 520
        Me.txtMEMO.Tag = "MEMO"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 237)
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
        'UsageStatusComboBox
        '
        Me.UsageStatusComboBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UsageStatusComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UsageStatusComboBox.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.UsageStatusComboBox.FormattingEnabled = True
        Me.UsageStatusComboBox.Items.AddRange(New Object() {"可用状态", "部分报废", "报废完毕"})
        Me.UsageStatusComboBox.Location = New System.Drawing.Point(329, 151)
        Me.UsageStatusComboBox.Name = "UsageStatusComboBox"
        Me.UsageStatusComboBox.Size = New System.Drawing.Size(151, 23)
        Me.UsageStatusComboBox.TabIndex = 528
        Me.UsageStatusComboBox.Tag = "SYZT"
        '
        'ChangeModeComboBox
        '
        Me.ChangeModeComboBox.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ChangeModeComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChangeModeComboBox.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.ChangeModeComboBox.FormattingEnabled = True
        Me.ChangeModeComboBox.Items.AddRange(New Object() {"未借出", "部分借出", "借出完毕"})
        Me.ChangeModeComboBox.Location = New System.Drawing.Point(561, 151)
        Me.ChangeModeComboBox.Name = "ChangeModeComboBox"
        Me.ChangeModeComboBox.Size = New System.Drawing.Size(159, 23)
        Me.ChangeModeComboBox.TabIndex = 529
        Me.ChangeModeComboBox.Tag = "BDFS"
        '
        'picPhoto
        '
        Me.picPhoto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPhoto.Location = New System.Drawing.Point(726, 152)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(226, 119)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPhoto.TabIndex = 554
        Me.picPhoto.TabStop = False
        '
        'btnPic
        '
        Me.btnPic.Enabled = False
        Me.btnPic.Location = New System.Drawing.Point(598, 287)
        Me.btnPic.Name = "btnPic"
        Me.btnPic.Size = New System.Drawing.Size(100, 35)
        Me.btnPic.TabIndex = 553
        Me.btnPic.Text = "载入资产照片"
        Me.btnPic.UseVisualStyleBackColor = True
        Me.btnPic.Visible = False
        '
        'lbZCID
        '
        Me.lbZCID.AutoSize = True
        Me.lbZCID.Location = New System.Drawing.Point(8, 61)
        Me.lbZCID.Name = "lbZCID"
        Me.lbZCID.Size = New System.Drawing.Size(14, 14)
        Me.lbZCID.TabIndex = 555
        Me.lbZCID.Tag = "ZCID"
        Me.lbZCID.Text = "0"
        Me.lbZCID.Visible = False
        '
        'ofdForm
        '
        Me.ofdForm.FileName = "OpenFileDialog1"
        Me.ofdForm.Filter = "jpg文件|*.jpg|gif文件|*.gif|所有文件|*.*"
        Me.ofdForm.Title = "请选择上传的图片"
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.Location = New System.Drawing.Point(598, 322)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(100, 33)
        Me.Button3.TabIndex = 556
        Me.Button3.Text = "清除照片"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'ChangeMethodBox
        '
        Me.ChangeMethodBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ChangeMethodBox.FormattingEnabled = True
        Me.ChangeMethodBox.Items.AddRange(New Object() {"未借出", "部分借出", "借出完毕", "全部"})
        Me.ChangeMethodBox.Location = New System.Drawing.Point(128, 28)
        Me.ChangeMethodBox.Name = "ChangeMethodBox"
        Me.ChangeMethodBox.Size = New System.Drawing.Size(77, 22)
        Me.ChangeMethodBox.TabIndex = 83
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(58, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(70, 14)
        Me.Label40.TabIndex = 82
        Me.Label40.Text = "借用状态:"
        '
        'UsageStatusBox
        '
        Me.UsageStatusBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.UsageStatusBox.FormattingEnabled = True
        Me.UsageStatusBox.Items.AddRange(New Object() {"可用状态", "部分报废", "报废完毕", "全部"})
        Me.UsageStatusBox.Location = New System.Drawing.Point(128, 4)
        Me.UsageStatusBox.Name = "UsageStatusBox"
        Me.UsageStatusBox.Size = New System.Drawing.Size(77, 22)
        Me.UsageStatusBox.TabIndex = 85
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(58, 8)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 14)
        Me.Label60.TabIndex = 84
        Me.Label60.Text = "资产状态:"
        '
        'ItemCountCombo
        '
        Me.ItemCountCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ItemCountCombo.FormattingEnabled = True
        Me.ItemCountCombo.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.ItemCountCombo.Location = New System.Drawing.Point(418, 4)
        Me.ItemCountCombo.Name = "ItemCountCombo"
        Me.ItemCountCombo.Size = New System.Drawing.Size(36, 22)
        Me.ItemCountCombo.TabIndex = 89
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(377, 8)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(42, 14)
        Me.Label61.TabIndex = 88
        Me.Label61.Text = "库存:"
        '
        'AmountOperatorBox
        '
        Me.AmountOperatorBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AmountOperatorBox.FormattingEnabled = True
        Me.AmountOperatorBox.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.AmountOperatorBox.Location = New System.Drawing.Point(418, 28)
        Me.AmountOperatorBox.Name = "AmountOperatorBox"
        Me.AmountOperatorBox.Size = New System.Drawing.Size(36, 22)
        Me.AmountOperatorBox.TabIndex = 87
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(377, 32)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(42, 14)
        Me.Label74.TabIndex = 86
        Me.Label74.Text = "报废:"
        '
        'cmb1FHDJ
        '
        Me.cmb1FHDJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1FHDJ.FormattingEnabled = True
        Me.cmb1FHDJ.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.cmb1FHDJ.Location = New System.Drawing.Point(532, 4)
        Me.cmb1FHDJ.Name = "cmb1FHDJ"
        Me.cmb1FHDJ.Size = New System.Drawing.Size(36, 22)
        Me.cmb1FHDJ.TabIndex = 93
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(491, 8)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(42, 14)
        Me.Label75.TabIndex = 92
        Me.Label75.Text = "借出:"
        '
        'NetValueOperatorBox
        '
        Me.NetValueOperatorBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.NetValueOperatorBox.FormattingEnabled = True
        Me.NetValueOperatorBox.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.NetValueOperatorBox.Location = New System.Drawing.Point(532, 28)
        Me.NetValueOperatorBox.Name = "NetValueOperatorBox"
        Me.NetValueOperatorBox.Size = New System.Drawing.Size(36, 22)
        Me.NetValueOperatorBox.TabIndex = 91
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(491, 32)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(42, 14)
        Me.Label76.TabIndex = 90
        Me.Label76.Text = "净值:"
        '
        'txt1SL
        '
        Me.txt1SL.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1SL.Location = New System.Drawing.Point(452, 4)
        Me.txt1SL.Name = "txt1SL"
        Me.txt1SL.ReadOnly = True
        Me.txt1SL.Size = New System.Drawing.Size(39, 22)
        Me.txt1SL.TabIndex = 94
        Me.txt1SL.Tag = ""
        '
        'txt1JE
        '
        Me.txt1JE.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1JE.Location = New System.Drawing.Point(452, 28)
        Me.txt1JE.Name = "txt1JE"
        Me.txt1JE.ReadOnly = True
        Me.txt1JE.Size = New System.Drawing.Size(39, 22)
        Me.txt1JE.TabIndex = 95
        Me.txt1JE.Tag = ""
        '
        'txt1JZ
        '
        Me.txt1JZ.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1JZ.Location = New System.Drawing.Point(566, 28)
        Me.txt1JZ.Name = "txt1JZ"
        Me.txt1JZ.ReadOnly = True
        Me.txt1JZ.Size = New System.Drawing.Size(39, 22)
        Me.txt1JZ.TabIndex = 97
        Me.txt1JZ.Tag = ""
        '
        'txt1DJ
        '
        Me.txt1DJ.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.txt1DJ.Location = New System.Drawing.Point(566, 4)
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
        Me.btn1BFQL.Size = New System.Drawing.Size(222, 30)
        Me.btn1BFQL.TabIndex = 95
        Me.btn1BFQL.Text = "查看3个月内需清理或报废的资产"
        Me.btn1BFQL.UseVisualStyleBackColor = True
        Me.btn1BFQL.Visible = False
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Crimson
        Me.Label77.Location = New System.Drawing.Point(749, 13)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(21, 14)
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
        Me.Label78.Text = "已折旧完"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(568, 13)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 14)
        Me.Label80.TabIndex = 99
        Me.Label80.Text = "安全保修期"
        Me.Label80.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label81.Location = New System.Drawing.Point(547, 13)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(21, 14)
        Me.Label81.TabIndex = 98
        Me.Label81.Text = "  "
        Me.Label81.Visible = False
        '
        'btnLJBX
        '
        Me.btnLJBX.Location = New System.Drawing.Point(229, 5)
        Me.btnLJBX.Name = "btnLJBX"
        Me.btnLJBX.Size = New System.Drawing.Size(185, 31)
        Me.btnLJBX.TabIndex = 100
        Me.btnLJBX.Text = "查看20天内保修到期的资产"
        Me.btnLJBX.UseVisualStyleBackColor = True
        Me.btnLJBX.Visible = False
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(857, 12)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(63, 14)
        Me.Label82.TabIndex = 102
        Me.Label82.Text = "已报废完"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.Khaki
        Me.Label83.Location = New System.Drawing.Point(836, 12)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(21, 14)
        Me.Label83.TabIndex = 101
        Me.Label83.Text = "  "
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(669, 13)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(77, 14)
        Me.Label84.TabIndex = 104
        Me.Label84.Text = "接近保修期"
        Me.Label84.Visible = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Pink
        Me.Label85.Location = New System.Drawing.Point(648, 13)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(21, 14)
        Me.Label85.TabIndex = 103
        Me.Label85.Text = "  "
        Me.Label85.Visible = False
        '
        'txtGZLALL
        '
        Me.txtGZLALL.Enabled = False
        Me.txtGZLALL.Location = New System.Drawing.Point(305, 308)
        Me.txtGZLALL.Name = "txtGZLALL"
        Me.txtGZLALL.Size = New System.Drawing.Size(17, 23)
        Me.txtGZLALL.TabIndex = 562
        Me.txtGZLALL.Tag = "GZLALL"
        Me.txtGZLALL.Text = "0"
        Me.txtGZLALL.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(207, 313)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(98, 14)
        Me.Label29.TabIndex = 563
        Me.Label29.Text = "计划总工作量:"
        Me.Label29.Visible = False
        '
        'txtYCZ
        '
        Me.txtYCZ.Location = New System.Drawing.Point(316, 284)
        Me.txtYCZ.Name = "txtYCZ"
        Me.txtYCZ.Size = New System.Drawing.Size(12, 23)
        Me.txtYCZ.TabIndex = 559
        Me.txtYCZ.Tag = "YCZ"
        Me.txtYCZ.Text = "0"
        Me.txtYCZ.Visible = False
        '
        'txtCZL
        '
        Me.txtCZL.Location = New System.Drawing.Point(305, 284)
        Me.txtCZL.Name = "txtCZL"
        Me.txtCZL.Size = New System.Drawing.Size(12, 23)
        Me.txtCZL.TabIndex = 558
        Me.txtCZL.Tag = "CZL"
        Me.txtCZL.Text = "0"
        Me.txtCZL.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(200, 288)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 14)
        Me.Label20.TabIndex = 561
        Me.Label20.Text = "残值率|残值额:"
        Me.Label20.Visible = False
        '
        'DepreciationPeriodText
        '
        Me.DepreciationPeriodText.Location = New System.Drawing.Point(305, 260)
        Me.DepreciationPeriodText.Name = "DepreciationPeriodText"
        Me.DepreciationPeriodText.Size = New System.Drawing.Size(17, 23)
        Me.DepreciationPeriodText.TabIndex = 557
        Me.DepreciationPeriodText.Tag = "ZJQJ"
        Me.DepreciationPeriodText.Text = "0"
        Me.DepreciationPeriodText.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(193, 265)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 14)
        Me.Label17.TabIndex = 560
        Me.Label17.Text = "计划计提总月数:"
        Me.Label17.Visible = False
        '
        'AssetNetValueText
        '
        Me.AssetNetValueText.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.AssetNetValueText.ForeColor = System.Drawing.Color.Crimson
        Me.AssetNetValueText.Location = New System.Drawing.Point(562, 178)
        Me.AssetNetValueText.Name = "AssetNetValueText"
        Me.AssetNetValueText.ReadOnly = True
        Me.AssetNetValueText.Size = New System.Drawing.Size(158, 23)
        Me.AssetNetValueText.TabIndex = 566
        Me.AssetNetValueText.Tag = "ZCJZ"
        Me.AssetNetValueText.Text = "0"
        Me.AssetNetValueText.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(492, 183)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 14)
        Me.Label24.TabIndex = 567
        Me.Label24.Text = "资产净值:"
        '
        'txtYZ
        '
        Me.txtYZ.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtYZ.ForeColor = System.Drawing.Color.Crimson
        Me.txtYZ.Location = New System.Drawing.Point(91, 178)
        Me.txtYZ.Name = "txtYZ"
        Me.txtYZ.ReadOnly = True
        Me.txtYZ.Size = New System.Drawing.Size(151, 23)
        Me.txtYZ.TabIndex = 564
        Me.txtYZ.Tag = "YZ"
        Me.txtYZ.Text = "0"
        Me.txtYZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(21, 182)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 14)
        Me.Label16.TabIndex = 565
        Me.Label16.Text = "资产原值:"
        '
        'ufrmZclist1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(999, 687)
        Me.Name = "ufrmZclist1"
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
        CType(Me.ApprovalPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tcDet.ResumeLayout(False)
        Me.tabD1.ResumeLayout(False)
        CType(Me.DepreciationGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabD2.ResumeLayout(False)
        CType(Me.ChangeGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabD3.ResumeLayout(False)
        CType(Me.GridJh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabD4.ResumeLayout(False)
        CType(Me.GridWx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabD5.ResumeLayout(False)
        CType(Me.DisposalGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDJ.ResumeLayout(False)
        CType(Me.CardGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
