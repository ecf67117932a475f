<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmTabOne
    Inherits MicoLibrary.ufrmCommon

    Private components As System.ComponentModel.IContainer

    Protected Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Protected Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Protected Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Protected Friend WithEvents dgvView As System.Windows.Forms.DataGridView
    Protected Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlBottomts As System.Windows.Forms.Panel
    Protected Friend WithEvents chkFormat As System.Windows.Forms.CheckBox
    Protected Friend WithEvents chkDat As System.Windows.Forms.CheckBox
    Protected Friend WithEvents dat1 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents dat2 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents lbTo As System.Windows.Forms.Label
    Protected Friend WithEvents lbKey As System.Windows.Forms.Label
    Protected Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Protected Friend WithEvents btnFind As System.Windows.Forms.Button
    Protected Friend WithEvents btnAdvance As System.Windows.Forms.Button
    Protected Friend WithEvents lbSysbh As System.Windows.Forms.Label
    Protected Friend WithEvents pnlToolBar As System.Windows.Forms.Panel
    Protected Friend WithEvents btnAdd As System.Windows.Forms.Button
    Protected Friend WithEvents Button1 As System.Windows.Forms.Button
    Protected Friend WithEvents Button2 As System.Windows.Forms.Button
    Protected Friend WithEvents Button4 As System.Windows.Forms.Button
    Protected Friend WithEvents Button5 As System.Windows.Forms.Button
    Protected Friend WithEvents Button6 As System.Windows.Forms.Button
    Protected Friend WithEvents btnLook As System.Windows.Forms.Button
    Protected Friend WithEvents Button8 As System.Windows.Forms.Button
    Protected Friend WithEvents btnClose As System.Windows.Forms.Button
    Protected Friend WithEvents dat As System.Windows.Forms.MonthCalendar
    Protected Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Protected Friend WithEvents cmsPop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFrozen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShowOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDefShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmShare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsFindFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiSavlist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiJust As System.Windows.Forms.ToolStripMenuItem

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dgvView = New System.Windows.Forms.DataGridView()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlBottomts = New System.Windows.Forms.Panel()
        Me.chkFormat = New System.Windows.Forms.CheckBox()
        Me.chkDat = New System.Windows.Forms.CheckBox()
        Me.dat1 = New System.Windows.Forms.DateTimePicker()
        Me.dat2 = New System.Windows.Forms.DateTimePicker()
        Me.lbTo = New System.Windows.Forms.Label()
        Me.lbKey = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.btnAdvance = New System.Windows.Forms.Button()
        Me.lbSysbh = New System.Windows.Forms.Label()
        Me.pnlToolBar = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnLook = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dat = New System.Windows.Forms.MonthCalendar()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmsPop = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSetup = New System.Windows.Forms.ToolStripMenuItem("模块设置")
        Me.tsmExcel = New System.Windows.Forms.ToolStripMenuItem("导出EXCEL")
        Me.tsmModWidth = New System.Windows.Forms.ToolStripMenuItem("修改当前列宽")
        Me.tsmModTitle = New System.Windows.Forms.ToolStripMenuItem("修改当前列标题")
        Me.tsmFrozen = New System.Windows.Forms.ToolStripMenuItem("冻结/解冻本列")
        Me.tsmShowOrder = New System.Windows.Forms.ToolStripMenuItem("修改列显示顺序")
        Me.tsmFormat = New System.Windows.Forms.ToolStripMenuItem("记忆表格格式")
        Me.tsmDefShow = New System.Windows.Forms.ToolStripMenuItem("恢复表格默认格式")
        Me.tsmShare = New System.Windows.Forms.ToolStripMenuItem("表格安全性")
        Me.tmsFindFirst = New System.Windows.Forms.ToolStripMenuItem("回到首页")
        Me.tsmFind = New System.Windows.Forms.ToolStripMenuItem("常用查詢")
        Me.tsmRefresh = New System.Windows.Forms.ToolStripMenuItem("模块刷新")
        Me.tsmiSavlist = New System.Windows.Forms.ToolStripMenuItem("表格更新")
        Me.tsmiJust = New System.Windows.Forms.ToolStripMenuItem("自动匹配行高列宽")
        Me.tcMain.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tabPage1)
        Me.tcMain.Controls.Add(Me.TabPage2)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.ItemSize = New System.Drawing.Size(120, 24)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.dgvView)
        Me.tabPage1.Controls.Add(Me.pnlBottomts)
        Me.tabPage1.Controls.Add(Me.pnlBottom)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Text = "瀏覽面板"
        '
        'dgvView
        '
        Me.dgvView.AllowUserToAddRows = False
        Me.dgvView.AllowUserToOrderColumns = True
        Me.dgvView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvView.ContextMenuStrip = Me.cmsMenu
        Me.dgvView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvView.Name = "dgvView"
        Me.dgvView.RowTemplate.Height = 23
        '
        'pnlBottomts
        '
        Me.pnlBottomts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottomts.Name = "pnlBottomts"
        Me.pnlBottomts.Size = New System.Drawing.Size(307, 31)
        Me.pnlBottomts.Visible = False
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.chkFormat)
        Me.pnlBottom.Controls.Add(Me.btnAdvance)
        Me.pnlBottom.Controls.Add(Me.btnFind)
        Me.pnlBottom.Controls.Add(Me.TextBox1)
        Me.pnlBottom.Controls.Add(Me.lbKey)
        Me.pnlBottom.Controls.Add(Me.dat2)
        Me.pnlBottom.Controls.Add(Me.lbTo)
        Me.pnlBottom.Controls.Add(Me.dat1)
        Me.pnlBottom.Controls.Add(Me.chkDat)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(307, 54)
        '
        'chkDat, dat1, lbTo, dat2, lbKey, TextBox1, chkFormat, btnFind, btnAdvance
        '
        Me.chkDat.AutoSize = True
        Me.chkDat.Location = New System.Drawing.Point(628, 7)
        Me.chkDat.Name = "chkDat"
        Me.chkDat.Text = "日期:"
        Me.dat1.CustomFormat = "yyyy-MM-dd"
        Me.dat1.Enabled = False
        Me.dat1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dat1.Location = New System.Drawing.Point(680, 3)
        Me.dat1.Name = "dat1"
        Me.dat1.Size = New System.Drawing.Size(97, 23)
        Me.lbTo.AutoSize = True
        Me.lbTo.Location = New System.Drawing.Point(778, 8)
        Me.lbTo.Name = "lbTo"
        Me.lbTo.Text = "至"
        Me.dat2.CustomFormat = "yyyy-MM-dd"
        Me.dat2.Enabled = False
        Me.dat2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dat2.Location = New System.Drawing.Point(798, 3)
        Me.dat2.Name = "dat2"
        Me.dat2.Size = New System.Drawing.Size(97, 23)
        Me.lbKey.AutoSize = True
        Me.lbKey.Location = New System.Drawing.Point(626, 32)
        Me.lbKey.Name = "lbKey"
        Me.lbKey.Text = "查詢字:"
        Me.TextBox1.Location = New System.Drawing.Point(680, 28)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(110, 23)
        Me.chkFormat.AutoSize = True
        Me.chkFormat.Location = New System.Drawing.Point(792, 30)
        Me.chkFormat.Name = "chkFormat"
        Me.chkFormat.Text = "自適應行高列寬"
        Me.btnFind.Location = New System.Drawing.Point(898, 5)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(42, 43)
        Me.btnFind.Text = "查詢"
        Me.btnAdvance.Location = New System.Drawing.Point(940, 5)
        Me.btnAdvance.Name = "btnAdvance"
        Me.btnAdvance.Size = New System.Drawing.Size(42, 43)
        Me.btnAdvance.Text = "高級"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dat)
        Me.TabPage2.Controls.Add(Me.lbSysbh)
        Me.TabPage2.Controls.Add(Me.pnlToolBar)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Text = "編輯面板"
        '
        'dat
        '
        Me.dat.MaxSelectionCount = 1
        Me.dat.Name = "dat"
        Me.dat.Visible = False
        '
        'lbSysbh
        '
        Me.lbSysbh.AutoSize = True
        Me.lbSysbh.Location = New System.Drawing.Point(-24, 58)
        Me.lbSysbh.Name = "lbSysbh"
        Me.lbSysbh.Tag = "SYSBH"
        Me.lbSysbh.Text = "0"
        Me.lbSysbh.Visible = False
        '
        'pnlToolBar: 新建, 存储, 删除, 打印, 审核, 反审核, 操作轨迹, 模块, 关闭
        '
        Me.pnlToolBar.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnAdd, Me.Button1, Me.Button2, Me.Button4, Me.Button5, Me.Button6, Me.btnLook, Me.Button8, Me.btnClose})
        Me.pnlToolBar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolBar.Name = "pnlToolBar"
        Me.pnlToolBar.Size = New System.Drawing.Size(307, 52)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "新建&C"
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "存储&S"
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "删除&D"
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "打印&P"
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "审核&A"
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "反审核&W"
        Me.btnLook.Name = "btnLook"
        Me.btnLook.Text = "操作轨迹&F"
        Me.Button8.Name = "Button8"
        Me.Button8.Text = "模块&X"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Text = "关闭&Esc"
        For i As Integer = 0 To Me.pnlToolBar.Controls.Count - 1
            Me.pnlToolBar.Controls(i).Font = New System.Drawing.Font("宋体", 11.25!)
            Me.pnlToolBar.Controls(i).ForeColor = System.Drawing.Color.Blue
            Me.pnlToolBar.Controls(i).Location = New System.Drawing.Point(i * 102, 1)
            Me.pnlToolBar.Controls(i).Size = New System.Drawing.Size(103, 50)
            Me.pnlToolBar.Controls(i).TabStop = False
        Next
        '
        'cmsMenu, cmsPop
        '
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSetup, New System.Windows.Forms.ToolStripSeparator(), Me.tsmExcel, New System.Windows.Forms.ToolStripSeparator(), Me.tsmModWidth, Me.tsmModTitle, Me.tsmFrozen, Me.tsmShowOrder, New System.Windows.Forms.ToolStripSeparator(), Me.tsmFormat, Me.tsmDefShow, Me.tsmShare, New System.Windows.Forms.ToolStripSeparator(), Me.tmsFindFirst, Me.tsmFind, New System.Windows.Forms.ToolStripSeparator(), Me.tsmRefresh, Me.tsmiSavlist, Me.tsmiJust})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsPop.Name = "cmsPop"
        '
        'ufrmTabOne
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(999, 687)
        Me.Controls.Add(Me.tcMain)
        Me.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.Name = "ufrmTabOne"
        Me.Tag = "0"
        Me.tcMain.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.pnlToolBar.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
End Class
