Partial Class ufrmZclist2
    Inherits RALBETRA.ufrmTabOne

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmZclist2))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtZCMC = New System.Windows.Forms.TextBox()
        Me.lbJC = New System.Windows.Forms.Label()
        Me.txtZCBH = New System.Windows.Forms.TextBox()
        Me.lbBH = New System.Windows.Forms.Label()
        Me.DsMain = New RALBETRA.dsLibrary()
        Me.adtMain = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbCommand1 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand2 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand3 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand4 = New System.Data.OleDb.OleDbCommand()
        Me.pnlCheck = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.picSH = New System.Windows.Forms.PictureBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtSHZT = New System.Windows.Forms.TextBox()
        Me.txtSHDAT = New System.Windows.Forms.TextBox()
        Me.txtSHNAM = New System.Windows.Forms.TextBox()
        Me.txtSHGH = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtDW = New System.Windows.Forms.TextBox()
        Me.txtGGXH = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.IconList = New System.Windows.Forms.ImageList(Me.components)
        Me.chkView = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSL = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRZRQ = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbCFDD = New System.Windows.Forms.ComboBox()
        Me.cmbJJYT = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtGYSMC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtZZSMC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtSYRQ = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnRZRQ = New System.Windows.Forms.Button()
        Me.btnSYRQ = New System.Windows.Forms.Button()
        Me.btnCFDD = New System.Windows.Forms.Button()
        Me.btnJJYT = New System.Windows.Forms.Button()
        Me.btnBDFS = New System.Windows.Forms.Button()
        Me.btnSYZT = New System.Windows.Forms.Button()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.tvData = New System.Windows.Forms.TreeView()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.cmb1JTZJ = New System.Windows.Forms.ComboBox()
        Me.DepreciationComboBox = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.btnXlb = New System.Windows.Forms.Button()
        Me.txtTYPID = New System.Windows.Forms.TextBox()
        Me.txtTYPBH = New System.Windows.Forms.TextBox()
        Me.txtTYPNAM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabD1 = New System.Windows.Forms.TabPage()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.btnRecount = New System.Windows.Forms.Button()
        Me.DsDataGrid = New System.Windows.Forms.DataGridView()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvLXR = New System.Windows.Forms.DataGridView()
        Me.chkJTZJ = New System.Windows.Forms.CheckBox()
        Me.cmbEXP3 = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtEXP2 = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.btnJFFX = New System.Windows.Forms.Button()
        Me.cmbJFLB = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MastExp1 = New System.Windows.Forms.MaskedTextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtJGQJ = New System.Windows.Forms.TextBox()
        Me.txtZJQJS = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbZJFF1 = New System.Windows.Forms.ComboBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtGZL = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtGZLALL = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cmbZJFF = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtZCJZ = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtYCZ = New System.Windows.Forms.TextBox()
        Me.txtCZL = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtZJ = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtYJTQJ = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtZJQJ = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtYZ = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tabHelp = New System.Windows.Forms.TabPage()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtYZTZ = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtDJ = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtJE = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.txtKCSL = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.txtJCSL = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtBFSL = New System.Windows.Forms.TextBox()
        Me.txtMEMO = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txt2YZ = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txt2ZJ = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.txt2CZ = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txt2JZ = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.cmbSYZT = New System.Windows.Forms.ComboBox()
        Me.cmbBDFS = New System.Windows.Forms.ComboBox()
        Me.picPhoto = New System.Windows.Forms.PictureBox()
        Me.btnPic = New System.Windows.Forms.Button()
        Me.lbZCID = New System.Windows.Forms.Label()
        Me.ofdForm = New System.Windows.Forms.OpenFileDialog()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmb1ZCYT = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.cmb1CFDD = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cmb1FHSL = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.cmb1FHJE = New System.Windows.Forms.ComboBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.cmb1FHDJ = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.cmb1FHJZ = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txt1SL = New System.Windows.Forms.TextBox()
        Me.txt1JE = New System.Windows.Forms.TextBox()
        Me.txt1JZ = New System.Windows.Forms.TextBox()
        Me.txt1DJ = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtSSCZ = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.btnXcg = New System.Windows.Forms.Button()
        Me.btnJTQJ = New System.Windows.Forms.Button()
        Me.txtJTQJ = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btnAllBY = New System.Windows.Forms.Button()
        Me.btn3BY = New System.Windows.Forms.Button()
        Me.btnLJBX = New System.Windows.Forms.Button()
        Me.btn1BFQL = New System.Windows.Forms.Button()
        Me.DetailDataAdapter = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbCommand5 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand6 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand7 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand8 = New System.Data.OleDb.OleDbCommand()
        Me.adtDetn = New System.Data.OleDb.OleDbDataAdapter()
        Me.OleDbCommand9 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand10 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand11 = New System.Data.OleDb.OleDbCommand()
        Me.OleDbCommand12 = New System.Data.OleDb.OleDbCommand()
        Me.tcMain.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlBottomts.SuspendLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCheck.SuspendLayout()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.tabD1.SuspendLayout()
        CType(Me.DsDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLXR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHelp.SuspendLayout()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Size = New System.Drawing.Size(999, 687)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.picPhoto)
        Me.TabPage2.Controls.Add(Me.btnJTQJ)
        Me.TabPage2.Controls.Add(Me.txtJTQJ)
        Me.TabPage2.Controls.Add(Me.Label46)
        Me.TabPage2.Controls.Add(Me.btnXcg)
        Me.TabPage2.Controls.Add(Me.txtSSCZ)
        Me.TabPage2.Controls.Add(Me.Label86)
        Me.TabPage2.Controls.Add(Me.Label73)
        Me.TabPage2.Controls.Add(Me.txtYZTZ)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.txtBFSL)
        Me.TabPage2.Controls.Add(Me.Label72)
        Me.TabPage2.Controls.Add(Me.txtJCSL)
        Me.TabPage2.Controls.Add(Me.txtKCSL)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Controls.Add(Me.Button3)
        Me.TabPage2.Controls.Add(Me.lbZCID)
        Me.TabPage2.Controls.Add(Me.btnPic)
        Me.TabPage2.Controls.Add(Me.cmbBDFS)
        Me.TabPage2.Controls.Add(Me.cmbSYZT)
        Me.TabPage2.Controls.Add(Me.txtMEMO)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.btnBDFS)
        Me.TabPage2.Controls.Add(Me.txtJE)
        Me.TabPage2.Controls.Add(Me.Label70)
        Me.TabPage2.Controls.Add(Me.txtDJ)
        Me.TabPage2.Controls.Add(Me.Label69)
        Me.TabPage2.Controls.Add(Me.TabControl1)
        Me.TabPage2.Controls.Add(Me.btnXlb)
        Me.TabPage2.Controls.Add(Me.txtTYPID)
        Me.TabPage2.Controls.Add(Me.txtTYPBH)
        Me.TabPage2.Controls.Add(Me.txtTYPNAM)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.btnCopy)
        Me.TabPage2.Controls.Add(Me.btnSYZT)
        Me.TabPage2.Controls.Add(Me.btnJJYT)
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
        Me.TabPage2.Controls.Add(Me.Label10)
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
        Me.TabPage2.Controls.Add(Me.txtZCBH)
        Me.TabPage2.Controls.Add(Me.lbBH)
        Me.TabPage2.Size = New System.Drawing.Size(991, 655)
        Me.TabPage2.Text = "編輯面板"
        Me.TabPage2.Controls.SetChildIndex(Me.lbBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtZCBH, 0)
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
        Me.TabPage2.Controls.SetChildIndex(Me.Label10, 0)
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
        Me.TabPage2.Controls.SetChildIndex(Me.btnJJYT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnSYZT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnCopy, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label2, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPNAM, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPBH, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtTYPID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnXlb, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.TabControl1, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label69, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtDJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label70, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJE, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnBDFS, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label9, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtMEMO, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbSYZT, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.cmbBDFS, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnPic, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.lbZCID, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Button3, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label71, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtKCSL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJCSL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label72, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtBFSL, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label23, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtYZTZ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label73, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label86, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtSSCZ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnXcg, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.Label46, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.txtJTQJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.btnJTQJ, 0)
        Me.TabPage2.Controls.SetChildIndex(Me.picPhoto, 0)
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
        Me.pnlBottom.Controls.Add(Me.cmb1FHJZ)
        Me.pnlBottom.Controls.Add(Me.Label76)
        Me.pnlBottom.Controls.Add(Me.cmb1FHSL)
        Me.pnlBottom.Controls.Add(Me.Label61)
        Me.pnlBottom.Controls.Add(Me.cmb1FHJE)
        Me.pnlBottom.Controls.Add(Me.Label74)
        Me.pnlBottom.Controls.Add(Me.cmb1CFDD)
        Me.pnlBottom.Controls.Add(Me.Label60)
        Me.pnlBottom.Controls.Add(Me.cmb1ZCYT)
        Me.pnlBottom.Controls.Add(Me.Label40)
        Me.pnlBottom.Controls.Add(Me.DepreciationComboBox)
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
        Me.pnlBottom.Controls.SetChildIndex(Me.DepreciationComboBox, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label40, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1ZCYT, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label60, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1CFDD, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label74, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1FHJE, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label61, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1FHSL, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label76, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1FHJZ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label75, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.cmb1FHDJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1SL, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1JE, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1DJ, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.txt1JZ, 0)
        '
        'lbKey
        '
        Me.lbKey.Text = "查詢字:"
        '
        'pnlBottomts
        '
        Me.pnlBottomts.Controls.Add(Me.Label25)
        Me.pnlBottomts.Controls.Add(Me.Label30)
        Me.pnlBottomts.Controls.Add(Me.btnAllBY)
        Me.pnlBottomts.Controls.Add(Me.btn3BY)
        Me.pnlBottomts.Controls.Add(Me.btnLJBX)
        Me.pnlBottomts.Controls.Add(Me.btn1BFQL)
        Me.pnlBottomts.Controls.Add(Me.Label84)
        Me.pnlBottomts.Controls.Add(Me.Label85)
        Me.pnlBottomts.Controls.Add(Me.Label82)
        Me.pnlBottomts.Controls.Add(Me.Label83)
        Me.pnlBottomts.Controls.Add(Me.Label80)
        Me.pnlBottomts.Controls.Add(Me.Label81)
        Me.pnlBottomts.Controls.Add(Me.Label78)
        Me.pnlBottomts.Controls.Add(Me.Label77)
        Me.pnlBottomts.Controls.Add(Me.txt2CZ)
        Me.pnlBottomts.Controls.Add(Me.Label67)
        Me.pnlBottomts.Controls.Add(Me.txt2JZ)
        Me.pnlBottomts.Controls.Add(Me.Label65)
        Me.pnlBottomts.Controls.Add(Me.txt2ZJ)
        Me.pnlBottomts.Controls.Add(Me.Label68)
        Me.pnlBottomts.Controls.Add(Me.txt2YZ)
        Me.pnlBottomts.Controls.Add(Me.Label66)
        Me.pnlBottomts.Location = New System.Drawing.Point(3, 588)
        Me.pnlBottomts.Size = New System.Drawing.Size(985, 64)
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
        Me.txtZCMC.Location = New System.Drawing.Point(562, 70)
        Me.txtZCMC.Name = "txtZCMC"
        Me.txtZCMC.Size = New System.Drawing.Size(158, 23)
        Me.txtZCMC.TabIndex = 1
        Me.txtZCMC.Tag = "ZCMC"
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
        'txtZCBH
        '
        Me.txtZCBH.Location = New System.Drawing.Point(329, 70)
        Me.txtZCBH.Name = "txtZCBH"
        Me.txtZCBH.ReadOnly = True
        Me.txtZCBH.Size = New System.Drawing.Size(151, 23)
        Me.txtZCBH.TabIndex = 0
        Me.txtZCBH.Tag = "ZCBH"
        '
        'lbBH
        '
        Me.lbBH.AutoSize = True
        Me.lbBH.ForeColor = System.Drawing.Color.Crimson
        Me.lbBH.Location = New System.Drawing.Point(259, 75)
        Me.lbBH.Name = "lbBH"
        Me.lbBH.Size = New System.Drawing.Size(70, 14)
        Me.lbBH.TabIndex = 91
        Me.lbBH.Text = "采购批号:"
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
        Me.OleDbCommand1.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.[BigInt], 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = resources.GetString("OleDbCommand2.CommandText")
        Me.OleDbCommand2.CommandTimeout = 0
        Me.OleDbCommand2.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.[BigInt], 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.[VarChar], 20, "ZCBH"), New System.Data.OleDb.OleDbParameter("TYPID", System.Data.OleDb.OleDbType.[BigInt], 8, "TYPID"), New System.Data.OleDb.OleDbParameter("TYPBH", System.Data.OleDb.OleDbType.[VarChar], 20, "TYPBH"), New System.Data.OleDb.OleDbParameter("TYPNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "TYPNAM"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("GGXH", System.Data.OleDb.OleDbType.LongVarWChar, 150, "GGXH"), New System.Data.OleDb.OleDbParameter("GYSMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "GYSMC"), New System.Data.OleDb.OleDbParameter("ZZSMC", System.Data.OleDb.OleDbType.LongVarWChar, 150, "ZZSMC"), New System.Data.OleDb.OleDbParameter("JFLB", System.Data.OleDb.OleDbType.LongVarWChar, 50, "JFLB"), New System.Data.OleDb.OleDbParameter("BDFS", System.Data.OleDb.OleDbType.LongVarWChar, 50, "BDFS"), New System.Data.OleDb.OleDbParameter("DW", System.Data.OleDb.OleDbType.LongVarWChar, 5, "DW"), New System.Data.OleDb.OleDbParameter("SL", System.Data.OleDb.OleDbType.[Double], 8, "SL"), New System.Data.OleDb.OleDbParameter("RZRQ", System.Data.OleDb.OleDbType.[VarChar], 20, "RZRQ"), New System.Data.OleDb.OleDbParameter("SYRQ", System.Data.OleDb.OleDbType.[VarChar], 32, "SYRQ"), New System.Data.OleDb.OleDbParameter("CFDD", System.Data.OleDb.OleDbType.LongVarWChar, 30, "CFDD"), New System.Data.OleDb.OleDbParameter("JJYT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "JJYT"), New System.Data.OleDb.OleDbParameter("SYZT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "SYZT"), New System.Data.OleDb.OleDbParameter("JTZJ", System.Data.OleDb.OleDbType.[Boolean], 1, "JTZJ"), New System.Data.OleDb.OleDbParameter("CD", System.Data.OleDb.OleDbType.LongVarWChar, 50, "CD"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 60, "MEMO"), New System.Data.OleDb.OleDbParameter("YZ", System.Data.OleDb.OleDbType.[Currency], 8, "YZ"), New System.Data.OleDb.OleDbParameter("ZJ", System.Data.OleDb.OleDbType.[Currency], 8, "ZJ"), New System.Data.OleDb.OleDbParameter("YZTZ", System.Data.OleDb.OleDbType.[Currency], 8, "YZTZ"), New System.Data.OleDb.OleDbParameter("ZJQJ", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJ"), New System.Data.OleDb.OleDbParameter("ZJFF", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF"), New System.Data.OleDb.OleDbParameter("CZL", System.Data.OleDb.OleDbType.[Double], 8, "CZL"), New System.Data.OleDb.OleDbParameter("YCZ", System.Data.OleDb.OleDbType.[Double], 8, "YCZ"), New System.Data.OleDb.OleDbParameter("YJTQJ", System.Data.OleDb.OleDbType.[Integer], 4, "YJTQJ"), New System.Data.OleDb.OleDbParameter("GZLALL", System.Data.OleDb.OleDbType.[Currency], 8, "GZLALL"), New System.Data.OleDb.OleDbParameter("GZL", System.Data.OleDb.OleDbType.[Currency], 8, "GZL"), New System.Data.OleDb.OleDbParameter("JTQJ", System.Data.OleDb.OleDbType.[VarChar], 20, "JTQJ"), New System.Data.OleDb.OleDbParameter("JGQJ", System.Data.OleDb.OleDbType.[Integer], 4, "JGQJ"), New System.Data.OleDb.OleDbParameter("ZJFF1", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF1"), New System.Data.OleDb.OleDbParameter("ZJQJS", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJS"), New System.Data.OleDb.OleDbParameter("EXP1", System.Data.OleDb.OleDbType.[VarChar], 6, "EXP1"), New System.Data.OleDb.OleDbParameter("EXP2", System.Data.OleDb.OleDbType.[Double], 8, "EXP2"), New System.Data.OleDb.OleDbParameter("EXP3", System.Data.OleDb.OleDbType.LongVarWChar, 50, "EXP3"), New System.Data.OleDb.OleDbParameter("EXP4", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP4", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("EXP5", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP5", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.[VarChar], 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.[VarChar], 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.[VarChar], 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "SHNAM"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.[VarChar], 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("DB", System.Data.OleDb.OleDbType.[Integer], 4, "DB"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.[BigInt], 8, "ZCID"), New System.Data.OleDb.OleDbParameter("DJ", System.Data.OleDb.OleDbType.[Double], 8, "DJ"), New System.Data.OleDb.OleDbParameter("JE", System.Data.OleDb.OleDbType.[Double], 8, "JE"), New System.Data.OleDb.OleDbParameter("ZJYL", System.Data.OleDb.OleDbType.LongVarWChar, 80, "ZJYL"), New System.Data.OleDb.OleDbParameter("EXP6", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP6", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("SSCZ", System.Data.OleDb.OleDbType.[VarChar], 32, "SSCZ")})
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
        Me.OleDbCommand4.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("SYSBH", System.Data.OleDb.OleDbType.[BigInt], 8, "SYSBH"), New System.Data.OleDb.OleDbParameter("ZCBH", System.Data.OleDb.OleDbType.[VarChar], 20, "ZCBH"), New System.Data.OleDb.OleDbParameter("TYPID", System.Data.OleDb.OleDbType.[BigInt], 8, "TYPID"), New System.Data.OleDb.OleDbParameter("TYPBH", System.Data.OleDb.OleDbType.[VarChar], 20, "TYPBH"), New System.Data.OleDb.OleDbParameter("TYPNAM", System.Data.OleDb.OleDbType.LongVarWChar, 30, "TYPNAM"), New System.Data.OleDb.OleDbParameter("ZCMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "ZCMC"), New System.Data.OleDb.OleDbParameter("GGXH", System.Data.OleDb.OleDbType.LongVarWChar, 150, "GGXH"), New System.Data.OleDb.OleDbParameter("GYSMC", System.Data.OleDb.OleDbType.LongVarWChar, 50, "GYSMC"), New System.Data.OleDb.OleDbParameter("ZZSMC", System.Data.OleDb.OleDbType.LongVarWChar, 150, "ZZSMC"), New System.Data.OleDb.OleDbParameter("JFLB", System.Data.OleDb.OleDbType.LongVarWChar, 50, "JFLB"), New System.Data.OleDb.OleDbParameter("BDFS", System.Data.OleDb.OleDbType.LongVarWChar, 50, "BDFS"), New System.Data.OleDb.OleDbParameter("DW", System.Data.OleDb.OleDbType.LongVarWChar, 5, "DW"), New System.Data.OleDb.OleDbParameter("SL", System.Data.OleDb.OleDbType.[Double], 8, "SL"), New System.Data.OleDb.OleDbParameter("RZRQ", System.Data.OleDb.OleDbType.[VarChar], 20, "RZRQ"), New System.Data.OleDb.OleDbParameter("SYRQ", System.Data.OleDb.OleDbType.[VarChar], 32, "SYRQ"), New System.Data.OleDb.OleDbParameter("CFDD", System.Data.OleDb.OleDbType.LongVarWChar, 30, "CFDD"), New System.Data.OleDb.OleDbParameter("JJYT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "JJYT"), New System.Data.OleDb.OleDbParameter("SYZT", System.Data.OleDb.OleDbType.LongVarWChar, 30, "SYZT"), New System.Data.OleDb.OleDbParameter("JTZJ", System.Data.OleDb.OleDbType.[Boolean], 1, "JTZJ"), New System.Data.OleDb.OleDbParameter("CD", System.Data.OleDb.OleDbType.LongVarWChar, 50, "CD"), New System.Data.OleDb.OleDbParameter("MEMO", System.Data.OleDb.OleDbType.LongVarWChar, 60, "MEMO"), New System.Data.OleDb.OleDbParameter("YZ", System.Data.OleDb.OleDbType.[Currency], 8, "YZ"), New System.Data.OleDb.OleDbParameter("ZJ", System.Data.OleDb.OleDbType.[Currency], 8, "ZJ"), New System.Data.OleDb.OleDbParameter("YZTZ", System.Data.OleDb.OleDbType.[Currency], 8, "YZTZ"), New System.Data.OleDb.OleDbParameter("ZJQJ", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJ"), New System.Data.OleDb.OleDbParameter("ZJFF", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF"), New System.Data.OleDb.OleDbParameter("CZL", System.Data.OleDb.OleDbType.[Double], 8, "CZL"), New System.Data.OleDb.OleDbParameter("YCZ", System.Data.OleDb.OleDbType.[Double], 8, "YCZ"), New System.Data.OleDb.OleDbParameter("YJTQJ", System.Data.OleDb.OleDbType.[Integer], 4, "YJTQJ"), New System.Data.OleDb.OleDbParameter("GZLALL", System.Data.OleDb.OleDbType.[Currency], 8, "GZLALL"), New System.Data.OleDb.OleDbParameter("GZL", System.Data.OleDb.OleDbType.[Currency], 8, "GZL"), New System.Data.OleDb.OleDbParameter("JTQJ", System.Data.OleDb.OleDbType.[VarChar], 20, "JTQJ"), New System.Data.OleDb.OleDbParameter("JGQJ", System.Data.OleDb.OleDbType.[Integer], 4, "JGQJ"), New System.Data.OleDb.OleDbParameter("ZJFF1", System.Data.OleDb.OleDbType.LongVarWChar, 30, "ZJFF1"), New System.Data.OleDb.OleDbParameter("ZJQJS", System.Data.OleDb.OleDbType.[Integer], 4, "ZJQJS"), New System.Data.OleDb.OleDbParameter("EXP1", System.Data.OleDb.OleDbType.[VarChar], 6, "EXP1"), New System.Data.OleDb.OleDbParameter("EXP2", System.Data.OleDb.OleDbType.[Double], 8, "EXP2"), New System.Data.OleDb.OleDbParameter("EXP3", System.Data.OleDb.OleDbType.LongVarWChar, 50, "EXP3"), New System.Data.OleDb.OleDbParameter("EXP4", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP4", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("EXP5", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP5", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("CRTGH", System.Data.OleDb.OleDbType.[VarChar], 20, "CRTGH"), New System.Data.OleDb.OleDbParameter("CRTNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "CRTNAM"), New System.Data.OleDb.OleDbParameter("CRTDAT", System.Data.OleDb.OleDbType.[VarChar], 20, "CRTDAT"), New System.Data.OleDb.OleDbParameter("SHGH", System.Data.OleDb.OleDbType.[VarChar], 20, "SHGH"), New System.Data.OleDb.OleDbParameter("SHNAM", System.Data.OleDb.OleDbType.LongVarWChar, 20, "SHNAM"), New System.Data.OleDb.OleDbParameter("SHDAT", System.Data.OleDb.OleDbType.[VarChar], 20, "SHDAT"), New System.Data.OleDb.OleDbParameter("DB", System.Data.OleDb.OleDbType.[Integer], 4, "DB"), New System.Data.OleDb.OleDbParameter("ZCID", System.Data.OleDb.OleDbType.[BigInt], 8, "ZCID"), New System.Data.OleDb.OleDbParameter("DJ", System.Data.OleDb.OleDbType.[Double], 8, "DJ"), New System.Data.OleDb.OleDbParameter("JE", System.Data.OleDb.OleDbType.[Double], 8, "JE"), New System.Data.OleDb.OleDbParameter("ZJYL", System.Data.OleDb.OleDbType.LongVarWChar, 80, "ZJYL"), New System.Data.OleDb.OleDbParameter("EXP6", System.Data.OleDb.OleDbType.[Numeric], 9, System.Data.ParameterDirection.Input, False, CType(10, Byte), CType(2, Byte), "EXP6", System.Data.DataRowVersion.Current, Nothing), New System.Data.OleDb.OleDbParameter("SSCZ", System.Data.OleDb.OleDbType.[VarChar], 32, "SSCZ"), New System.Data.OleDb.OleDbParameter("Original_SYSBH", System.Data.OleDb.OleDbType.[BigInt], 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'pnlCheck
        '
        Me.pnlCheck.BackColor = System.Drawing.Color.White
        Me.pnlCheck.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlCheck.Controls.Add(Me.Label31)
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
        Me.pnlCheck.Location = New System.Drawing.Point(3, 571)
        Me.pnlCheck.Name = "pnlCheck"
        Me.pnlCheck.Size = New System.Drawing.Size(985, 81)
        Me.pnlCheck.TabIndex = 232
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label31.Location = New System.Drawing.Point(615, 46)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(308, 14)
        Me.Label31.TabIndex = 551
        Me.Label31.Text = "资料修改后需要点击工具栏中的[存储]按钮保存!"
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label87.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label87.Location = New System.Drawing.Point(580, 26)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(343, 14)
        Me.Label87.TabIndex = 539
        Me.Label87.Text = "提醒:审核以后将不许修改，或需要先反审核才可修改!"
        '
        'picSH
        '
        Me.picSH.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picSH.Location = New System.Drawing.Point(363, 51)
        Me.picSH.Name = "picSH"
        Me.picSH.Size = New System.Drawing.Size(160, 24)
        Me.picSH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSH.TabIndex = 238
        Me.picSH.TabStop = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(296, 54)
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
        Me.txtSHZT.Location = New System.Drawing.Point(367, 55)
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
        Me.txtSHDAT.Location = New System.Drawing.Point(363, 27)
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
        Me.txtSHNAM.Location = New System.Drawing.Point(438, 4)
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
        Me.txtSHGH.Location = New System.Drawing.Point(363, 4)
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
        Me.Label38.Location = New System.Drawing.Point(296, 31)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(70, 14)
        Me.Label38.TabIndex = 233
        Me.Label38.Text = "审核日期:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(296, 8)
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
        Me.TextBox38.Location = New System.Drawing.Point(90, 4)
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
        Me.Label26.Location = New System.Drawing.Point(20, 6)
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
        Me.TextBox36.Location = New System.Drawing.Point(90, 30)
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
        Me.TextBox37.Location = New System.Drawing.Point(166, 4)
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
        Me.Label37.Location = New System.Drawing.Point(21, 29)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 14)
        Me.Label37.TabIndex = 119
        Me.Label37.Text = "创建日期:"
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
        'IconList
        '
        Me.IconList.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IconList.TransparentColor = System.Drawing.Color.Black
        Me.IconList.Images.SetKeyName(0, "one.ico")
        Me.IconList.Images.SetKeyName(1, "second.ico")
        Me.IconList.Images.SetKeyName(2, "third.ico")
        Me.IconList.Images.SetKeyName(3, "four.ico")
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
        Me.Label3.Location = New System.Drawing.Point(21, 209)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 240
        Me.Label3.Text = "存放地点:"
        '
        'txtSL
        '
        Me.txtSL.Location = New System.Drawing.Point(329, 124)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.Size = New System.Drawing.Size(151, 23)
        Me.txtSL.TabIndex = 4
        Me.txtSL.Tag = "SL"
        Me.txtSL.Text = "0"
        Me.txtSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Crimson
        Me.Label4.Location = New System.Drawing.Point(259, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 242
        Me.Label4.Text = "入账数量:"
        '
        'txtRZRQ
        '
        Me.txtRZRQ.Location = New System.Drawing.Point(91, 124)
        Me.txtRZRQ.Name = "txtRZRQ"
        Me.txtRZRQ.Size = New System.Drawing.Size(151, 23)
        Me.txtRZRQ.TabIndex = 500
        Me.txtRZRQ.TabStop = False
        Me.txtRZRQ.Tag = "RZRQ"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 244
        Me.Label5.Text = "入账日期:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 181)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 246
        Me.Label6.Text = "资产用途:"
        '
        'cmbCFDD
        '
        Me.cmbCFDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCFDD.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbCFDD.FormattingEnabled = True
        Me.cmbCFDD.Location = New System.Drawing.Point(91, 205)
        Me.cmbCFDD.Name = "cmbCFDD"
        Me.cmbCFDD.Size = New System.Drawing.Size(78, 23)
        Me.cmbCFDD.TabIndex = 7
        Me.cmbCFDD.Tag = "CFDD"
        '
        'cmbJJYT
        '
        Me.cmbJJYT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJJYT.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbJJYT.FormattingEnabled = True
        Me.cmbJJYT.Location = New System.Drawing.Point(91, 178)
        Me.cmbJJYT.Name = "cmbJJYT"
        Me.cmbJJYT.Size = New System.Drawing.Size(78, 23)
        Me.cmbJJYT.TabIndex = 8
        Me.cmbJJYT.Tag = "JJYT"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(492, 156)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 14)
        Me.Label8.TabIndex = 249
        Me.Label8.Text = "资产状态:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(259, 184)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 14)
        Me.Label10.TabIndex = 251
        Me.Label10.Text = "资产来源:"
        '
        'txtCD
        '
        Me.txtCD.Location = New System.Drawing.Point(562, 178)
        Me.txtCD.MaxLength = 50
        Me.txtCD.Name = "txtCD"
        Me.txtCD.ReadOnly = True
        Me.txtCD.Size = New System.Drawing.Size(75, 23)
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
        Me.txtGYSMC.Location = New System.Drawing.Point(329, 97)
        Me.txtGYSMC.Name = "txtGYSMC"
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
        Me.txtZZSMC.Location = New System.Drawing.Point(826, 97)
        Me.txtZZSMC.MaxLength = 150
        Me.txtZZSMC.Name = "txtZZSMC"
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
        Me.txtSYRQ.Location = New System.Drawing.Point(562, 97)
        Me.txtSYRQ.Name = "txtSYRQ"
        Me.txtSYRQ.Size = New System.Drawing.Size(158, 23)
        Me.txtSYRQ.TabIndex = 261
        Me.txtSYRQ.TabStop = False
        Me.txtSYRQ.Tag = "SYRQ"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Crimson
        Me.Label15.Location = New System.Drawing.Point(492, 182)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.TabIndex = 262
        Me.Label15.Text = "采 购 人:"
        '
        'btnRZRQ
        '
        Me.btnRZRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnRZRQ.Location = New System.Drawing.Point(222, 126)
        Me.btnRZRQ.Name = "btnRZRQ"
        Me.btnRZRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnRZRQ.TabIndex = 5
        Me.btnRZRQ.Text = "▼"
        Me.btnRZRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRZRQ.UseVisualStyleBackColor = True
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
        Me.btnCFDD.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnCFDD.Location = New System.Drawing.Point(170, 204)
        Me.btnCFDD.Name = "btnCFDD"
        Me.btnCFDD.Size = New System.Drawing.Size(86, 25)
        Me.btnCFDD.TabIndex = 301
        Me.btnCFDD.Text = "设置地点"
        Me.btnCFDD.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCFDD.UseVisualStyleBackColor = True
        '
        'btnJJYT
        '
        Me.btnJJYT.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJJYT.Location = New System.Drawing.Point(170, 177)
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
        Me.btnBDFS.Location = New System.Drawing.Point(481, 152)
        Me.btnBDFS.Name = "btnBDFS"
        Me.btnBDFS.Size = New System.Drawing.Size(26, 22)
        Me.btnBDFS.TabIndex = 304
        Me.btnBDFS.Text = "..."
        Me.btnBDFS.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnBDFS.UseVisualStyleBackColor = True
        Me.btnBDFS.Visible = False
        '
        'btnSYZT
        '
        Me.btnSYZT.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnSYZT.Location = New System.Drawing.Point(720, 151)
        Me.btnSYZT.Name = "btnSYZT"
        Me.btnSYZT.Size = New System.Drawing.Size(25, 22)
        Me.btnSYZT.TabIndex = 305
        Me.btnSYZT.Text = "..."
        Me.btnSYZT.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSYZT.UseVisualStyleBackColor = True
        Me.btnSYZT.Visible = False
        '
        'btnCopy
        '
        Me.btnCopy.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCopy.Location = New System.Drawing.Point(170, 69)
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
        Me.tvData.ImageList = Me.IconList
        Me.tvData.Indent = 30
        Me.tvData.ItemHeight = 30
        Me.tvData.Location = New System.Drawing.Point(3, 57)
        Me.tvData.Name = "tvData"
        Me.tvData.SelectedImageIndex = 0
        Me.tvData.ShowRootLines = False
        Me.tvData.Size = New System.Drawing.Size(201, 531)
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
        'DepreciationComboBox
        '
        Me.DepreciationComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DepreciationComboBox.FormattingEnabled = True
        Me.DepreciationComboBox.Location = New System.Drawing.Point(280, 28)
        Me.DepreciationComboBox.Name = "DepreciationComboBox"
        Me.DepreciationComboBox.Size = New System.Drawing.Size(94, 22)
        Me.DepreciationComboBox.TabIndex = 81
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
        Me.Label2.ForeColor = System.Drawing.Color.Crimson
        Me.Label2.Location = New System.Drawing.Point(22, 101)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 14)
        Me.Label2.TabIndex = 503
        Me.Label2.Text = "资产类型*"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabD1)
        Me.TabControl1.Controls.Add(Me.tabHelp)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl1.Location = New System.Drawing.Point(3, 293)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(985, 278)
        Me.TabControl1.TabIndex = 507
        '
        'tabD1
        '
        Me.tabD1.Controls.Add(Me.Label88)
        Me.tabD1.Controls.Add(Me.Label79)
        Me.tabD1.Controls.Add(Me.btnRecount)
        Me.tabD1.Controls.Add(Me.DsDataGrid)
        Me.tabD1.Controls.Add(Me.Panel1)
        Me.tabD1.Controls.Add(Me.dgvLXR)
        Me.tabD1.Controls.Add(Me.chkJTZJ)
        Me.tabD1.Controls.Add(Me.cmbEXP3)
        Me.tabD1.Controls.Add(Me.Label58)
        Me.tabD1.Controls.Add(Me.txtEXP2)
        Me.tabD1.Controls.Add(Me.Label56)
        Me.tabD1.Controls.Add(Me.btnJFFX)
        Me.tabD1.Controls.Add(Me.cmbJFLB)
        Me.tabD1.Controls.Add(Me.Label14)
        Me.tabD1.Controls.Add(Me.MastExp1)
        Me.tabD1.Controls.Add(Me.Label34)
        Me.tabD1.Controls.Add(Me.txtJGQJ)
        Me.tabD1.Controls.Add(Me.txtZJQJS)
        Me.tabD1.Controls.Add(Me.Label21)
        Me.tabD1.Controls.Add(Me.cmbZJFF1)
        Me.tabD1.Controls.Add(Me.Label32)
        Me.tabD1.Controls.Add(Me.txtGZL)
        Me.tabD1.Controls.Add(Me.Label28)
        Me.tabD1.Controls.Add(Me.txtGZLALL)
        Me.tabD1.Controls.Add(Me.Label29)
        Me.tabD1.Controls.Add(Me.cmbZJFF)
        Me.tabD1.Controls.Add(Me.Label27)
        Me.tabD1.Controls.Add(Me.txtZCJZ)
        Me.tabD1.Controls.Add(Me.Label24)
        Me.tabD1.Controls.Add(Me.txtYCZ)
        Me.tabD1.Controls.Add(Me.txtCZL)
        Me.tabD1.Controls.Add(Me.Label20)
        Me.tabD1.Controls.Add(Me.txtZJ)
        Me.tabD1.Controls.Add(Me.Label19)
        Me.tabD1.Controls.Add(Me.txtYJTQJ)
        Me.tabD1.Controls.Add(Me.Label18)
        Me.tabD1.Controls.Add(Me.txtZJQJ)
        Me.tabD1.Controls.Add(Me.Label17)
        Me.tabD1.Controls.Add(Me.txtYZ)
        Me.tabD1.Controls.Add(Me.Label16)
        Me.tabD1.Location = New System.Drawing.Point(4, 23)
        Me.tabD1.Name = "tabD1"
        Me.tabD1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabD1.Size = New System.Drawing.Size(977, 251)
        Me.tabD1.TabIndex = 0
        Me.tabD1.Text = "资产折旧设置"
        Me.tabD1.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label88.Location = New System.Drawing.Point(43, 222)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(532, 14)
        Me.Label88.TabIndex = 553
        Me.Label88.Text = "2)[已计提月数] 是指在[开始计提月份]之间已经计提的月数，不包含[开始计提月份]"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label79.Location = New System.Drawing.Point(8, 202)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(721, 14)
        Me.Label79.TabIndex = 552
        Me.Label79.Text = "提示:1)[使用年限]、[原值]、[残值额]、[已计提月数]栏位若有变动，则务必点右边的[初始化折旧]按钮重置折旧!"
        '
        'btnRecount
        '
        Me.btnRecount.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.btnRecount.Location = New System.Drawing.Point(719, 137)
        Me.btnRecount.Name = "btnRecount"
        Me.btnRecount.Size = New System.Drawing.Size(69, 45)
        Me.btnRecount.TabIndex = 549
        Me.btnRecount.Text = "初始化折旧"
        Me.btnRecount.UseVisualStyleBackColor = True
        '
        'DsDataGrid
        '
        Me.DsDataGrid.AllowUserToAddRows = False
        Me.DsDataGrid.AllowUserToDeleteRows = False
        Me.DsDataGrid.AllowUserToOrderColumns = True
        Me.DsDataGrid.AutoGenerateColumns = False
        Me.DsDataGrid.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DsDataGrid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DsDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DsDataGrid.DataSource = Me.DsMain
        Me.DsDataGrid.Dock = System.Windows.Forms.DockStyle.Right
        Me.DsDataGrid.GridColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.DsDataGrid.Location = New System.Drawing.Point(794, 3)
        Me.DsDataGrid.Name = "DsDataGrid"
        Me.DsDataGrid.RowHeadersWidth = 24
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.DsDataGrid.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DsDataGrid.RowTemplate.Height = 23
        Me.DsDataGrid.Size = New System.Drawing.Size(165, 245)
        Me.DsDataGrid.TabIndex = 551
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(959, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(5, 245)
        Me.Panel1.TabIndex = 550
        '
        'dgvLXR
        '
        Me.dgvLXR.AllowUserToAddRows = False
        Me.dgvLXR.AllowUserToDeleteRows = False
        Me.dgvLXR.AllowUserToOrderColumns = True
        Me.dgvLXR.AutoGenerateColumns = False
        Me.dgvLXR.BackgroundColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dgvLXR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dgvLXR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLXR.DataSource = Me.DsMain
        Me.dgvLXR.Dock = System.Windows.Forms.DockStyle.Right
        Me.dgvLXR.GridColor = System.Drawing.SystemColors.InactiveCaption
        Me.dgvLXR.Location = New System.Drawing.Point(964, 3)
        Me.dgvLXR.Name = "dgvLXR"
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.dgvLXR.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvLXR.RowTemplate.Height = 23
        Me.dgvLXR.Size = New System.Drawing.Size(10, 245)
        Me.dgvLXR.TabIndex = 548
        Me.dgvLXR.Visible = False
        '
        'chkJTZJ
        '
        Me.chkJTZJ.AutoSize = True
        Me.chkJTZJ.ForeColor = System.Drawing.Color.Crimson
        Me.chkJTZJ.Location = New System.Drawing.Point(19, 11)
        Me.chkJTZJ.Name = "chkJTZJ"
        Me.chkJTZJ.Size = New System.Drawing.Size(250, 18)
        Me.chkJTZJ.TabIndex = 546
        Me.chkJTZJ.Tag = "JTZJ"
        Me.chkJTZJ.Text = "是否需要计提折旧费(勾选表示计提)"
        Me.chkJTZJ.UseVisualStyleBackColor = True
        '
        'cmbEXP3
        '
        Me.cmbEXP3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEXP3.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbEXP3.FormattingEnabled = True
        Me.cmbEXP3.Location = New System.Drawing.Point(342, 6)
        Me.cmbEXP3.Name = "cmbEXP3"
        Me.cmbEXP3.Size = New System.Drawing.Size(71, 23)
        Me.cmbEXP3.TabIndex = 541
        Me.cmbEXP3.Tag = "EXP3"
        Me.cmbEXP3.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(271, 11)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 14)
        Me.Label58.TabIndex = 542
        Me.Label58.Text = "计提方向2"
        Me.Label58.Visible = False
        '
        'txtEXP2
        '
        Me.txtEXP2.Location = New System.Drawing.Point(487, 6)
        Me.txtEXP2.Name = "txtEXP2"
        Me.txtEXP2.ReadOnly = True
        Me.txtEXP2.Size = New System.Drawing.Size(24, 23)
        Me.txtEXP2.TabIndex = 537
        Me.txtEXP2.Tag = "EXP2"
        Me.txtEXP2.Text = "1"
        Me.txtEXP2.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(411, 10)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(77, 14)
        Me.Label56.TabIndex = 540
        Me.Label56.Text = "计入比例1:"
        Me.Label56.Visible = False
        '
        'btnJFFX
        '
        Me.btnJFFX.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJFFX.Location = New System.Drawing.Point(512, 115)
        Me.btnJFFX.Name = "btnJFFX"
        Me.btnJFFX.Size = New System.Drawing.Size(25, 24)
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
        Me.cmbJFLB.Location = New System.Drawing.Point(354, 115)
        Me.cmbJFLB.Name = "cmbJFLB"
        Me.cmbJFLB.Size = New System.Drawing.Size(157, 23)
        Me.cmbJFLB.TabIndex = 536
        Me.cmbJFLB.Tag = "JFLB"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(256, 120)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(98, 14)
        Me.Label14.TabIndex = 538
        Me.Label14.Text = "折旧计提方向:"
        '
        'MastExp1
        '
        Me.MastExp1.Location = New System.Drawing.Point(106, 115)
        Me.MastExp1.Mask = "000000"
        Me.MastExp1.Name = "MastExp1"
        Me.MastExp1.ReadOnly = True
        Me.MastExp1.Size = New System.Drawing.Size(135, 23)
        Me.MastExp1.TabIndex = 427
        Me.MastExp1.Tag = "EXP1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 121)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(98, 14)
        Me.Label34.TabIndex = 432
        Me.Label34.Text = "开始计提月份:"
        '
        'txtJGQJ
        '
        Me.txtJGQJ.Location = New System.Drawing.Point(354, 34)
        Me.txtJGQJ.Name = "txtJGQJ"
        Me.txtJGQJ.Size = New System.Drawing.Size(71, 23)
        Me.txtJGQJ.TabIndex = 429
        Me.txtJGQJ.Tag = "JGQJ"
        Me.txtJGQJ.Text = "12"
        Me.txtJGQJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtZJQJS
        '
        Me.txtZJQJS.Enabled = False
        Me.txtZJQJS.Location = New System.Drawing.Point(354, 142)
        Me.txtZJQJS.Name = "txtZJQJS"
        Me.txtZJQJS.Size = New System.Drawing.Size(74, 23)
        Me.txtZJQJS.TabIndex = 417
        Me.txtZJQJS.Tag = "ZJQJS"
        Me.txtZJQJS.Text = "0"
        Me.txtZJQJS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(256, 146)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(329, 14)
        Me.Label21.TabIndex = 418
        Me.Label21.Text = "期末摊销年限:           (仅针对双倍余额递减法)"
        '
        'cmbZJFF1
        '
        Me.cmbZJFF1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZJFF1.Enabled = False
        Me.cmbZJFF1.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbZJFF1.FormattingEnabled = True
        Me.cmbZJFF1.Location = New System.Drawing.Point(106, 196)
        Me.cmbZJFF1.Name = "cmbZJFF1"
        Me.cmbZJFF1.Size = New System.Drawing.Size(132, 23)
        Me.cmbZJFF1.TabIndex = 416
        Me.cmbZJFF1.Tag = "ZJFF1"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 200)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(98, 14)
        Me.Label32.TabIndex = 415
        Me.Label32.Text = "更换折旧方法:"
        '
        'txtGZL
        '
        Me.txtGZL.Enabled = False
        Me.txtGZL.Location = New System.Drawing.Point(354, 169)
        Me.txtGZL.Name = "txtGZL"
        Me.txtGZL.Size = New System.Drawing.Size(74, 23)
        Me.txtGZL.TabIndex = 413
        Me.txtGZL.Tag = "GZL"
        Me.txtGZL.Text = "0"
        Me.txtGZL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(256, 173)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(287, 14)
        Me.Label28.TabIndex = 414
        Me.Label28.Text = "已计提工作量:           (仅针对工作量法)"
        '
        'txtGZLALL
        '
        Me.txtGZLALL.Enabled = False
        Me.txtGZLALL.Location = New System.Drawing.Point(106, 169)
        Me.txtGZLALL.Name = "txtGZLALL"
        Me.txtGZLALL.Size = New System.Drawing.Size(135, 23)
        Me.txtGZLALL.TabIndex = 411
        Me.txtGZLALL.Tag = "GZLALL"
        Me.txtGZLALL.Text = "0"
        Me.txtGZLALL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 174)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(98, 14)
        Me.Label29.TabIndex = 412
        Me.Label29.Text = "计划总工作量:"
        '
        'cmbZJFF
        '
        Me.cmbZJFF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbZJFF.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbZJFF.FormattingEnabled = True
        Me.cmbZJFF.Location = New System.Drawing.Point(106, 142)
        Me.cmbZJFF.Name = "cmbZJFF"
        Me.cmbZJFF.Size = New System.Drawing.Size(135, 23)
        Me.cmbZJFF.TabIndex = 399
        Me.cmbZJFF.Tag = "ZJFF"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(36, 146)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 14)
        Me.Label27.TabIndex = 410
        Me.Label27.Text = "折旧方法:"
        '
        'txtZCJZ
        '
        Me.txtZCJZ.Location = New System.Drawing.Point(106, 88)
        Me.txtZCJZ.Name = "txtZCJZ"
        Me.txtZCJZ.ReadOnly = True
        Me.txtZCJZ.Size = New System.Drawing.Size(135, 23)
        Me.txtZCJZ.TabIndex = 406
        Me.txtZCJZ.Tag = "ZCJZ"
        Me.txtZCJZ.Text = "0"
        Me.txtZCJZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(36, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 14)
        Me.Label24.TabIndex = 407
        Me.Label24.Text = "资产净值:"
        '
        'txtYCZ
        '
        Me.txtYCZ.Location = New System.Drawing.Point(428, 88)
        Me.txtYCZ.Name = "txtYCZ"
        Me.txtYCZ.Size = New System.Drawing.Size(83, 23)
        Me.txtYCZ.TabIndex = 397
        Me.txtYCZ.Tag = "YCZ"
        Me.txtYCZ.Text = "0"
        Me.txtYCZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCZL
        '
        Me.txtCZL.Location = New System.Drawing.Point(354, 88)
        Me.txtCZL.Name = "txtCZL"
        Me.txtCZL.ReadOnly = True
        Me.txtCZL.Size = New System.Drawing.Size(75, 23)
        Me.txtCZL.TabIndex = 396
        Me.txtCZL.Tag = "CZL"
        Me.txtCZL.Text = "0"
        Me.txtCZL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(249, 92)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 14)
        Me.Label20.TabIndex = 404
        Me.Label20.Text = "残值率|残值额:"
        '
        'txtZJ
        '
        Me.txtZJ.Location = New System.Drawing.Point(354, 61)
        Me.txtZJ.Name = "txtZJ"
        Me.txtZJ.ReadOnly = True
        Me.txtZJ.Size = New System.Drawing.Size(157, 23)
        Me.txtZJ.TabIndex = 395
        Me.txtZJ.Tag = "ZJ"
        Me.txtZJ.Text = "0"
        Me.txtZJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(269, 66)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(84, 14)
        Me.Label19.TabIndex = 403
        Me.Label19.Text = "已累计折旧:"
        '
        'txtYJTQJ
        '
        Me.txtYJTQJ.Location = New System.Drawing.Point(106, 61)
        Me.txtYJTQJ.Name = "txtYJTQJ"
        Me.txtYJTQJ.Size = New System.Drawing.Size(135, 23)
        Me.txtYJTQJ.TabIndex = 394
        Me.txtYJTQJ.Tag = "YJTQJ"
        Me.txtYJTQJ.Text = "0"
        Me.txtYJTQJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(22, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 14)
        Me.Label18.TabIndex = 402
        Me.Label18.Text = "已计提月数:"
        '
        'txtZJQJ
        '
        Me.txtZJQJ.Location = New System.Drawing.Point(424, 34)
        Me.txtZJQJ.Name = "txtZJQJ"
        Me.txtZJQJ.ReadOnly = True
        Me.txtZJQJ.Size = New System.Drawing.Size(87, 23)
        Me.txtZJQJ.TabIndex = 393
        Me.txtZJQJ.Tag = "ZJQJ"
        Me.txtZJQJ.Text = "0"
        Me.txtZJQJ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(284, 39)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 14)
        Me.Label17.TabIndex = 401
        Me.Label17.Text = "使用年限:"
        '
        'txtYZ
        '
        Me.txtYZ.Location = New System.Drawing.Point(106, 34)
        Me.txtYZ.Name = "txtYZ"
        Me.txtYZ.Size = New System.Drawing.Size(135, 23)
        Me.txtYZ.TabIndex = 392
        Me.txtYZ.Tag = "YZ"
        Me.txtYZ.Text = "0"
        Me.txtYZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(36, 38)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 14)
        Me.Label16.TabIndex = 400
        Me.Label16.Text = "资产原值:"
        '
        'tabHelp
        '
        Me.tabHelp.Controls.Add(Me.Label57)
        Me.tabHelp.Controls.Add(Me.Label62)
        Me.tabHelp.Controls.Add(Me.Label41)
        Me.tabHelp.Controls.Add(Me.Label35)
        Me.tabHelp.Controls.Add(Me.Label59)
        Me.tabHelp.Controls.Add(Me.Label45)
        Me.tabHelp.Controls.Add(Me.Label55)
        Me.tabHelp.Controls.Add(Me.Label54)
        Me.tabHelp.Controls.Add(Me.Label53)
        Me.tabHelp.Controls.Add(Me.Label52)
        Me.tabHelp.Controls.Add(Me.Label51)
        Me.tabHelp.Controls.Add(Me.Label50)
        Me.tabHelp.Controls.Add(Me.Label49)
        Me.tabHelp.Controls.Add(Me.Label48)
        Me.tabHelp.Controls.Add(Me.Label47)
        Me.tabHelp.Controls.Add(Me.Label36)
        Me.tabHelp.Controls.Add(Me.Label44)
        Me.tabHelp.Controls.Add(Me.Label42)
        Me.tabHelp.Controls.Add(Me.Label39)
        Me.tabHelp.Controls.Add(Me.Label43)
        Me.tabHelp.Location = New System.Drawing.Point(4, 23)
        Me.tabHelp.Name = "tabHelp"
        Me.tabHelp.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHelp.Size = New System.Drawing.Size(977, 251)
        Me.tabHelp.TabIndex = 1
        Me.tabHelp.Text = "资产折旧说明"
        Me.tabHelp.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label57.ForeColor = System.Drawing.Color.RosyBrown
        Me.Label57.Location = New System.Drawing.Point(19, 181)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(725, 12)
        Me.Label57.TabIndex = 567
        Me.Label57.Text = "假如[计提方向1]设为管理费用,[计提方向2]设为制造费用,[计入比例1]设为0.4,就表示折旧费将有40%计入管理费用,有60%计入制造费用"
        Me.Label57.Visible = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label62.ForeColor = System.Drawing.Color.RosyBrown
        Me.Label62.Location = New System.Drawing.Point(20, 153)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(137, 12)
        Me.Label62.TabIndex = 566
        Me.Label62.Text = "默认为一年后重算折旧费"
        Me.Label62.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label41.ForeColor = System.Drawing.Color.RosyBrown
        Me.Label41.Location = New System.Drawing.Point(20, 165)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(161, 12)
        Me.Label41.TabIndex = 565
        Me.Label41.Text = "资产净额=资产净值-减值准备"
        Me.Label41.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.RosyBrown
        Me.Label35.Location = New System.Drawing.Point(20, 141)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(53, 12)
        Me.Label35.TabIndex = 564
        Me.Label35.Text = "残值率<1"
        Me.Label35.Visible = False
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label59.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label59.Location = New System.Drawing.Point(382, 104)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(191, 12)
        Me.Label59.TabIndex = 563
        Me.Label59.Text = "直线法: 即残值设为0的平均年限法"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label45.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label45.Location = New System.Drawing.Point(338, 16)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(83, 12)
        Me.Label45.TabIndex = 562
        Me.Label45.Text = "折旧公式说明:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label55.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label55.Location = New System.Drawing.Point(370, 89)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(59, 12)
        Me.Label55.TabIndex = 561
        Me.Label55.Text = "工作量法:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label54.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label54.Location = New System.Drawing.Point(334, 74)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(95, 12)
        Me.Label54.TabIndex = 560
        Me.Label54.Text = "双倍余额递减法:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label53.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label53.Location = New System.Drawing.Point(358, 60)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(71, 12)
        Me.Label53.TabIndex = 559
        Me.Label53.Text = "年数总和法:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label52.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label52.Location = New System.Drawing.Point(358, 46)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(71, 12)
        Me.Label52.TabIndex = 558
        Me.Label52.Text = "平均年限法:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label51.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label51.Location = New System.Drawing.Point(426, 89)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(317, 12)
        Me.Label51.TabIndex = 557
        Me.Label51.Text = "月折旧额=月工作量x(资产原值x(1-残值率)/预计总工作量)"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label50.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label50.Location = New System.Drawing.Point(427, 74)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(197, 12)
        Me.Label50.TabIndex = 556
        Me.Label50.Text = "年折旧额=资产净值x2/预计使用年限"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label49.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label49.Location = New System.Drawing.Point(427, 60)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(443, 12)
        Me.Label49.TabIndex = 555
        Me.Label49.Text = "年折旧额=资产原价x(1-残值率)x(剩余年限/(预计使用年限x(预计使用年限+1)/2))"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label48.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label48.Location = New System.Drawing.Point(370, 31)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(185, 12)
        Me.Label48.TabIndex = 554
        Me.Label48.Text = "月折旧额: 月折旧额=年折旧额/12"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label47.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label47.Location = New System.Drawing.Point(427, 46)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(263, 12)
        Me.Label47.TabIndex = 553
        Me.Label47.Text = "年折旧额=资产原价x(1-残值率)/(预计使用年限)"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label36.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label36.Location = New System.Drawing.Point(16, 74)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(269, 12)
        Me.Label36.TabIndex = 547
        Me.Label36.Text = "4、当折旧方法为双倍余额递减法,并且当月折旧额"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label44.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label44.Location = New System.Drawing.Point(16, 31)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(227, 12)
        Me.Label44.TabIndex = 545
        Me.Label44.Text = "1、计划计提总月数 = 预计使用年限 x 12"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label42.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label42.Location = New System.Drawing.Point(16, 60)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(233, 12)
        Me.Label42.TabIndex = 544
        Me.Label42.Text = "3、折旧计提方向:表示折旧计入的费用类别"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label39.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label39.Location = New System.Drawing.Point(17, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(83, 12)
        Me.Label39.TabIndex = 543
        Me.Label39.Text = "计提折旧设置:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.Label43.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label43.Location = New System.Drawing.Point(16, 46)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(203, 12)
        Me.Label43.TabIndex = 542
        Me.Label43.Text = "2、资产净值 = 资产原值 - 累计折旧"
        '
        'txtYZTZ
        '
        Me.txtYZTZ.Location = New System.Drawing.Point(329, 205)
        Me.txtYZTZ.Name = "txtYZTZ"
        Me.txtYZTZ.Size = New System.Drawing.Size(56, 23)
        Me.txtYZTZ.TabIndex = 398
        Me.txtYZTZ.Tag = "YZTZ"
        Me.txtYZTZ.Text = "0"
        Me.txtYZTZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(259, 211)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(217, 14)
        Me.Label23.TabIndex = 405
        Me.Label23.Text = "定检周期:         个月检定一次"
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
        Me.Label69.Text = "入账单价:"
        '
        'txtJE
        '
        Me.txtJE.Location = New System.Drawing.Point(798, 124)
        Me.txtJE.Name = "txtJE"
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
        Me.Label70.Text = "入账金额:"
        '
        'txtKCSL
        '
        Me.txtKCSL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtKCSL.ForeColor = System.Drawing.Color.Crimson
        Me.txtKCSL.Location = New System.Drawing.Point(296, 258)
        Me.txtKCSL.MaxLength = 150
        Me.txtKCSL.Name = "txtKCSL"
        Me.txtKCSL.ReadOnly = True
        Me.txtKCSL.Size = New System.Drawing.Size(21, 23)
        Me.txtKCSL.TabIndex = 515
        Me.txtKCSL.Tag = "KCSL"
        Me.txtKCSL.Text = "0"
        Me.txtKCSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtKCSL.Visible = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Location = New System.Drawing.Point(226, 263)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(70, 14)
        Me.Label71.TabIndex = 514
        Me.Label71.Text = "库存数量:"
        Me.Label71.Visible = False
        '
        'txtJCSL
        '
        Me.txtJCSL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtJCSL.ForeColor = System.Drawing.Color.Crimson
        Me.txtJCSL.Location = New System.Drawing.Point(202, 258)
        Me.txtJCSL.MaxLength = 150
        Me.txtJCSL.Name = "txtJCSL"
        Me.txtJCSL.ReadOnly = True
        Me.txtJCSL.Size = New System.Drawing.Size(21, 23)
        Me.txtJCSL.TabIndex = 516
        Me.txtJCSL.Tag = "JCSL"
        Me.txtJCSL.Text = "0"
        Me.txtJCSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtJCSL.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label72.Location = New System.Drawing.Point(132, 262)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(70, 14)
        Me.Label72.TabIndex = 517
        Me.Label72.Text = "借出数量:"
        Me.Label72.Visible = False
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(259, 156)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(70, 14)
        Me.Label73.TabIndex = 519
        Me.Label73.Text = "报废数量:"
        '
        'txtBFSL
        '
        Me.txtBFSL.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.txtBFSL.ForeColor = System.Drawing.Color.Crimson
        Me.txtBFSL.Location = New System.Drawing.Point(329, 151)
        Me.txtBFSL.MaxLength = 150
        Me.txtBFSL.Name = "txtBFSL"
        Me.txtBFSL.ReadOnly = True
        Me.txtBFSL.Size = New System.Drawing.Size(151, 23)
        Me.txtBFSL.TabIndex = 518
        Me.txtBFSL.Tag = "BFSL"
        Me.txtBFSL.Text = "0"
        Me.txtBFSL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMEMO
        '
        Me.txtMEMO.Location = New System.Drawing.Point(91, 232)
        Me.txtMEMO.Name = "txtMEMO"
        Me.txtMEMO.Size = New System.Drawing.Size(628, 23)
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
        'cmbSYZT
        '
        Me.cmbSYZT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSYZT.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbSYZT.FormattingEnabled = True
        Me.cmbSYZT.Location = New System.Drawing.Point(562, 151)
        Me.cmbSYZT.Name = "cmbSYZT"
        Me.cmbSYZT.Size = New System.Drawing.Size(157, 23)
        Me.cmbSYZT.TabIndex = 528
        Me.cmbSYZT.Tag = "SYZT"
        '
        'cmbBDFS
        '
        Me.cmbBDFS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBDFS.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbBDFS.FormattingEnabled = True
        Me.cmbBDFS.Location = New System.Drawing.Point(329, 178)
        Me.cmbBDFS.Name = "cmbBDFS"
        Me.cmbBDFS.Size = New System.Drawing.Size(151, 23)
        Me.cmbBDFS.TabIndex = 529
        Me.cmbBDFS.Tag = "BDFS"
        '
        'picPhoto
        '
        Me.picPhoto.BackColor = System.Drawing.Color.WhiteSmoke
        Me.picPhoto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picPhoto.Location = New System.Drawing.Point(729, 152)
        Me.picPhoto.Name = "picPhoto"
        Me.picPhoto.Size = New System.Drawing.Size(174, 129)
        Me.picPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picPhoto.TabIndex = 554
        Me.picPhoto.TabStop = False
        '
        'btnPic
        '
        Me.btnPic.Location = New System.Drawing.Point(908, 163)
        Me.btnPic.Name = "btnPic"
        Me.btnPic.Size = New System.Drawing.Size(72, 35)
        Me.btnPic.TabIndex = 553
        Me.btnPic.Text = "载入照片"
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
        Me.Button3.Location = New System.Drawing.Point(908, 198)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(72, 33)
        Me.Button3.TabIndex = 556
        Me.Button3.Text = "清除照片"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'cmb1ZCYT
        '
        Me.cmb1ZCYT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1ZCYT.FormattingEnabled = True
        Me.cmb1ZCYT.Location = New System.Drawing.Point(128, 28)
        Me.cmb1ZCYT.Name = "cmb1ZCYT"
        Me.cmb1ZCYT.Size = New System.Drawing.Size(77, 22)
        Me.cmb1ZCYT.TabIndex = 83
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(58, 32)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(70, 14)
        Me.Label40.TabIndex = 82
        Me.Label40.Text = "资产用途:"
        '
        'cmb1CFDD
        '
        Me.cmb1CFDD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1CFDD.FormattingEnabled = True
        Me.cmb1CFDD.Location = New System.Drawing.Point(128, 4)
        Me.cmb1CFDD.Name = "cmb1CFDD"
        Me.cmb1CFDD.Size = New System.Drawing.Size(77, 22)
        Me.cmb1CFDD.TabIndex = 85
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(58, 8)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 14)
        Me.Label60.TabIndex = 84
        Me.Label60.Text = "存放地点:"
        '
        'cmb1FHSL
        '
        Me.cmb1FHSL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1FHSL.FormattingEnabled = True
        Me.cmb1FHSL.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.cmb1FHSL.Location = New System.Drawing.Point(418, 4)
        Me.cmb1FHSL.Name = "cmb1FHSL"
        Me.cmb1FHSL.Size = New System.Drawing.Size(36, 22)
        Me.cmb1FHSL.TabIndex = 89
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(377, 8)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(42, 14)
        Me.Label61.TabIndex = 88
        Me.Label61.Text = "数量:"
        '
        'cmb1FHJE
        '
        Me.cmb1FHJE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1FHJE.FormattingEnabled = True
        Me.cmb1FHJE.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.cmb1FHJE.Location = New System.Drawing.Point(418, 28)
        Me.cmb1FHJE.Name = "cmb1FHJE"
        Me.cmb1FHJE.Size = New System.Drawing.Size(36, 22)
        Me.cmb1FHJE.TabIndex = 87
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(377, 32)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(42, 14)
        Me.Label74.TabIndex = 86
        Me.Label74.Text = "金额:"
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
        Me.Label75.Text = "单价:"
        '
        'cmb1FHJZ
        '
        Me.cmb1FHJZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb1FHJZ.FormattingEnabled = True
        Me.cmb1FHJZ.Items.AddRange(New Object() {"", "<", "<=", "=", ">", ">="})
        Me.cmb1FHJZ.Location = New System.Drawing.Point(532, 28)
        Me.cmb1FHJZ.Name = "cmb1FHJZ"
        Me.cmb1FHJZ.Size = New System.Drawing.Size(36, 22)
        Me.cmb1FHJZ.TabIndex = 91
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
        Me.Label80.Location = New System.Drawing.Point(481, 13)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(77, 14)
        Me.Label80.TabIndex = 99
        Me.Label80.Text = "安全保修期"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Label81.Location = New System.Drawing.Point(460, 13)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(21, 14)
        Me.Label81.TabIndex = 98
        Me.Label81.Text = "  "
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
        '
        'txtSSCZ
        '
        Me.txtSSCZ.Location = New System.Drawing.Point(91, 70)
        Me.txtSSCZ.Name = "txtSSCZ"
        Me.txtSSCZ.ReadOnly = True
        Me.txtSSCZ.Size = New System.Drawing.Size(78, 23)
        Me.txtSSCZ.TabIndex = 557
        Me.txtSSCZ.Tag = "SSCZ"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.ForeColor = System.Drawing.Color.Crimson
        Me.Label86.Location = New System.Drawing.Point(21, 75)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(70, 14)
        Me.Label86.TabIndex = 558
        Me.Label86.Text = "资产编号:"
        '
        'btnXcg
        '
        Me.btnXcg.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnXcg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnXcg.Location = New System.Drawing.Point(638, 177)
        Me.btnXcg.Name = "btnXcg"
        Me.btnXcg.Size = New System.Drawing.Size(87, 25)
        Me.btnXcg.TabIndex = 559
        Me.btnXcg.Text = "选择采购人"
        Me.btnXcg.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnXcg.UseVisualStyleBackColor = True
        '
        'btnJTQJ
        '
        Me.btnJTQJ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJTQJ.Location = New System.Drawing.Point(699, 207)
        Me.btnJTQJ.Name = "btnJTQJ"
        Me.btnJTQJ.Size = New System.Drawing.Size(18, 19)
        Me.btnJTQJ.TabIndex = 562
        Me.btnJTQJ.TabStop = False
        Me.btnJTQJ.Text = "▼"
        Me.btnJTQJ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnJTQJ.UseVisualStyleBackColor = True
        '
        'txtJTQJ
        '
        Me.txtJTQJ.Location = New System.Drawing.Point(562, 205)
        Me.txtJTQJ.Name = "txtJTQJ"
        Me.txtJTQJ.Size = New System.Drawing.Size(157, 23)
        Me.txtJTQJ.TabIndex = 561
        Me.txtJTQJ.Tag = "JTQJ"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(478, 210)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(84, 14)
        Me.Label46.TabIndex = 560
        Me.Label46.Text = "下次定检日:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(582, 14)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 14)
        Me.Label25.TabIndex = 114
        Me.Label25.Text = "需要保养"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Gray
        Me.Label30.Location = New System.Drawing.Point(561, 14)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(21, 14)
        Me.Label30.TabIndex = 113
        Me.Label30.Text = "  "
        '
        'btnAllBY
        '
        Me.btnAllBY.Location = New System.Drawing.Point(234, 34)
        Me.btnAllBY.Name = "btnAllBY"
        Me.btnAllBY.Size = New System.Drawing.Size(186, 24)
        Me.btnAllBY.TabIndex = 112
        Me.btnAllBY.Text = "查看所有需要保养的资产"
        Me.btnAllBY.UseVisualStyleBackColor = True
        '
        'btn3BY
        '
        Me.btn3BY.Location = New System.Drawing.Point(11, 34)
        Me.btn3BY.Name = "btn3BY"
        Me.btn3BY.Size = New System.Drawing.Size(222, 24)
        Me.btn3BY.TabIndex = 111
        Me.btn3BY.Text = "查看3天内需要保养的资产"
        Me.btn3BY.UseVisualStyleBackColor = True
        '
        'btnLJBX
        '
        Me.btnLJBX.Location = New System.Drawing.Point(234, 8)
        Me.btnLJBX.Name = "btnLJBX"
        Me.btnLJBX.Size = New System.Drawing.Size(185, 24)
        Me.btnLJBX.TabIndex = 110
        Me.btnLJBX.Text = "查看20天内保修到期的资产"
        Me.btnLJBX.UseVisualStyleBackColor = True
        '
        'btn1BFQL
        '
        Me.btn1BFQL.Location = New System.Drawing.Point(11, 8)
        Me.btn1BFQL.Name = "btn1BFQL"
        Me.btn1BFQL.Size = New System.Drawing.Size(222, 24)
        Me.btn1BFQL.TabIndex = 109
        Me.btn1BFQL.Text = "查看3个月内需清理或报废的资产"
        Me.btn1BFQL.UseVisualStyleBackColor = True
        '
        'DetailDataAdapter
        '
        Me.DetailDataAdapter.DeleteCommand = Me.OleDbCommand5
        Me.DetailDataAdapter.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.DetailDataAdapter.InsertCommand = Me.OleDbCommand6
        Me.DetailDataAdapter.SelectCommand = Me.OleDbCommand7
        Me.DetailDataAdapter.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.DetailDataAdapter.UpdateCommand = Me.OleDbCommand8
        '
        'OleDbCommand5
        '
        Me.OleDbCommand5.CommandText = "DELETE FROM TBZCLISTZJBZ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE (ITEMID = ?)"
        Me.OleDbCommand5.CommandTimeout = 0
        Me.OleDbCommand5.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ITEMID", System.Data.OleDb.OleDbType.[BigInt], 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand6
        '
        Me.OleDbCommand6.CommandText = "INSERT INTO TBZCLISTZJBZ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      (BH, N, QJ, QJY, QJN, YZJ, YJT)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES (?,?,?,?,?,?,?)"
        Me.OleDbCommand6.CommandTimeout = 0
        Me.OleDbCommand6.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("BH", System.Data.OleDb.OleDbType.[BigInt], 8, "BH"), New System.Data.OleDb.OleDbParameter("N", System.Data.OleDb.OleDbType.[Integer], 4, "N"), New System.Data.OleDb.OleDbParameter("QJ", System.Data.OleDb.OleDbType.[Char], 6, "QJ"), New System.Data.OleDb.OleDbParameter("QJY", System.Data.OleDb.OleDbType.[Char], 2, "QJY"), New System.Data.OleDb.OleDbParameter("QJN", System.Data.OleDb.OleDbType.[Char], 4, "QJN"), New System.Data.OleDb.OleDbParameter("YZJ", System.Data.OleDb.OleDbType.[Currency], 8, "YZJ"), New System.Data.OleDb.OleDbParameter("YJT", System.Data.OleDb.OleDbType.[Currency], 8, "YJT")})
        '
        'OleDbCommand7
        '
        Me.OleDbCommand7.CommandText = "SELECT     SYSBH, BH, NAM, ZW, SR, AH, RG, HF, SJ, ZD, BGDH, JTDH, QQ, EMAIL, ME" & _
            "MO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CUSTDET1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (1 = 2)"
        Me.OleDbCommand7.CommandTimeout = 0
        '
        'OleDbCommand8
        '
        Me.OleDbCommand8.CommandText = "UPDATE TBZCLISTZJBZ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET BH = ?, N = ?, QJ = ?, QJY = ?, QJN = ?, YZJ = ?, YJT = ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE (ITEMID = ?)"
        Me.OleDbCommand8.CommandTimeout = 0
        Me.OleDbCommand8.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("BH", System.Data.OleDb.OleDbType.[BigInt], 8, "BH"), New System.Data.OleDb.OleDbParameter("N", System.Data.OleDb.OleDbType.[Integer], 4, "N"), New System.Data.OleDb.OleDbParameter("QJ", System.Data.OleDb.OleDbType.[Char], 6, "QJ"), New System.Data.OleDb.OleDbParameter("QJY", System.Data.OleDb.OleDbType.[Char], 2, "QJY"), New System.Data.OleDb.OleDbParameter("QJN", System.Data.OleDb.OleDbType.[Char], 4, "QJN"), New System.Data.OleDb.OleDbParameter("YZJ", System.Data.OleDb.OleDbType.[Currency], 8, "YZJ"), New System.Data.OleDb.OleDbParameter("YJT", System.Data.OleDb.OleDbType.[Currency], 8, "YJT"), New System.Data.OleDb.OleDbParameter("Original_ITEMID", System.Data.OleDb.OleDbType.[BigInt], 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'adtDetn
        '
        Me.adtDetn.DeleteCommand = Me.OleDbCommand9
        Me.adtDetn.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.adtDetn.InsertCommand = Me.OleDbCommand10
        Me.adtDetn.SelectCommand = Me.OleDbCommand11
        Me.adtDetn.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.adtDetn.UpdateCommand = Me.OleDbCommand12
        '
        'OleDbCommand9
        '
        Me.OleDbCommand9.CommandText = "DELETE FROM TBZCLISTZJBZ1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE (ITEMID = ?)"
        Me.OleDbCommand9.CommandTimeout = 0
        Me.OleDbCommand9.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("ITEMID", System.Data.OleDb.OleDbType.[BigInt], 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand10
        '
        Me.OleDbCommand10.CommandText = "INSERT INTO TBZCLISTZJBZ1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "      (BH, N, YZJ, YJT)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VALUES (?,?,?,?)"
        Me.OleDbCommand10.CommandTimeout = 0
        Me.OleDbCommand10.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("BH", System.Data.OleDb.OleDbType.[BigInt], 8, "BH"), New System.Data.OleDb.OleDbParameter("N", System.Data.OleDb.OleDbType.[Integer], 4, "N"), New System.Data.OleDb.OleDbParameter("YZJ", System.Data.OleDb.OleDbType.[Currency], 8, "YZJ"), New System.Data.OleDb.OleDbParameter("YJT", System.Data.OleDb.OleDbType.[Currency], 8, "YJT")})
        '
        'OleDbCommand11
        '
        Me.OleDbCommand11.CommandText = "SELECT     SYSBH, BH, NAM, ZW, SR, AH, RG, HF, SJ, ZD, BGDH, JTDH, QQ, EMAIL, ME" & _
            "MO" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         CUSTDET1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (1 = 2)"
        Me.OleDbCommand11.CommandTimeout = 0
        '
        'OleDbCommand12
        '
        Me.OleDbCommand12.CommandText = "UPDATE TBZCLISTZJBZ1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "SET BH = ?, N = ?, YZJ = ?, YJT = ?" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE (ITEMID = ?)"
        Me.OleDbCommand12.CommandTimeout = 0
        Me.OleDbCommand12.Parameters.AddRange(New System.Data.OleDb.OleDbParameter() {New System.Data.OleDb.OleDbParameter("BH", System.Data.OleDb.OleDbType.[BigInt], 8, "BH"), New System.Data.OleDb.OleDbParameter("N", System.Data.OleDb.OleDbType.[Integer], 4, "N"), New System.Data.OleDb.OleDbParameter("YZJ", System.Data.OleDb.OleDbType.[Currency], 8, "YZJ"), New System.Data.OleDb.OleDbParameter("YJT", System.Data.OleDb.OleDbType.[Currency], 8, "YJT"), New System.Data.OleDb.OleDbParameter("Original_ITEMID", System.Data.OleDb.OleDbType.[BigInt], 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'ufrmZclist2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(999, 687)
        Me.Name = "ufrmZclist2"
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
        Me.TabControl1.ResumeLayout(False)
        Me.tabD1.ResumeLayout(False)
        Me.tabD1.PerformLayout()
        CType(Me.DsDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLXR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHelp.ResumeLayout(False)
        Me.tabHelp.PerformLayout()
        CType(Me.picPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
