' Asset-card form logic, split across a partial class, for browsing, adding and printing
' fixed-asset records. Load fills the lookup combos from tbsystyp, and Shown builds the asset-type
' tree, binds the two detail grids and shows the column totals. Each tree selection then rebuilds
' the main query and refills the master table. oAddData resets the entry fields for a new record,
' and oPrtData prepares the report choice and its shared header values.
Imports MicoLibrary

Partial Public Class ufrmZclist
    Inherits RALBETRA.ufrmTabOne

    Friend Overrides Function oAddData() As Boolean
        ' The code box is filled with a generated number only when AUTOBH is "1"; otherwise the
        ' user types it.
        If myhashTab("AUTOBH") = "1" Then
            AssetCodeBox.Text = edtForm.GetNewNO(6)
        End If

        Dim nianfen As String, yuefen As String, hhh As String
        nianfen = sysUtils.readValue(sysUtils.getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
        yuefen = sysUtils.readValue(sysUtils.getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
        ' The current year and month parameters are joined and every space is removed. For
        ' example, "12 " and " 3" become "123". This value goes into MastExp1 below.
        hhh = String.Concat(nianfen, yuefen)
        hhh = hhh.Replace(" ", "")
        With Me
            ' Numeric fields start at "0" and quantity starts at "1", so the fields never hold an
            ' empty string.
            .txtEXP2.Text = "0"
            .txtTYPNAM.Text = ""
            .txtTYPBH.Text = ""
            .txtTYPID.Text = "0"
            .txtSL.Text = "1"
            .txtYZ.Text = "0"
            .DepreciationPeriodTextBox.Text = "0"
            .txtYJTQJ.Text = "0"
            .DepreciationTextBox.Text = "0"
            .txtCZL.Text = "0"
            .txtYCZ.Text = "0"
            .txtYZTZ.Text = "0"
            .AssetValueTextBox.Text = "0"
            .txtGZLALL.Text = "0"
            .WorkloadTextBox.Text = "0"
            .txtJGQJ.Text = "0"
            .txtZJQJS.Text = "0"
            ' IIf picks index 0 when the combo has items; otherwise it keeps the current index.
            Me.StorageLocationCombo.SelectedIndex = IIf(Me.StorageLocationCombo.Items.Count > 0, 0, Me.StorageLocationCombo.SelectedIndex)
            Me.StatusComboBox.SelectedIndex = IIf(Me.StatusComboBox.Items.Count > 0, 0, Me.StatusComboBox.SelectedIndex)
            Me.UsageTypeCombo.SelectedIndex = IIf(Me.UsageTypeCombo.Items.Count > 0, 0, Me.UsageTypeCombo.SelectedIndex)
            Me.ChangeMethodComboBox.SelectedIndex = IIf(Me.ChangeMethodComboBox.Items.Count > 0, 0, Me.ChangeMethodComboBox.SelectedIndex)

            Me.MastExp1.Text = hhh
            Me.JtqjDateBox.Text = Format(Date.Today, "yyyy-MM-dd")
            Me.EntryDateBox.Text = Format(Date.Today, "yyyy-MM-dd")

            Me.btnRecount.Enabled = False
            Me.TextBox38.Text = sysUtils.pubEmpNo
            Me.TextBox37.Text = sysUtils.pubEmpNam
            ' Stores a record timestamp as the date, a space, then the trimmed long time string.
            Me.TextBox36.Text = Format(Date.Today, "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString().Trim()
            Me.ReviewStatusBox.Text = myhashTab("HJ1_KSZT")
            Me.picPhoto.Image = Nothing
            .AssetCodeBox.Focus()
        End With

        Return True
    End Function
    Friend Overrides Function oRefresh() As Boolean
        ' Refresh only re-runs the Load handler, which reloads the combo lists.
        ufrmZclist_Load(Nothing, Nothing)
        Return True
    End Function

    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        edtForm.repNam1 = "repZccard"
        edtForm.repfileNam1 = sysUtils.readValue("固定资产卡片", sysUtils.ShowTyp)

        ' The current PrintRepName is kept in pubStrTmp3 and restored afterwards, so the dialog's
        ' choice does not stay set once printing is done.
        sysUtils.pubStrTmp3 = edtForm.PrintRepName '记录可能的上次设置
        ' repNam1 was just set above, so the dialog opens only when repNam2 is also set. With a
        ' single report the dialog is skipped.
        If (edtForm.repNam1 <> "") And (edtForm.repNam2 <> "") Then
            Dim newui As New MicoLibrary.ufrmPrtkind(edtForm.repNam1, edtForm.repfileNam1, edtForm.repNam2, edtForm.repfileNam2, _
                                                     edtForm.repNam3, edtForm.repfileNam3, edtForm.repNam4, edtForm.repfileNam4, edtForm.repNam5, edtForm.repfileNam5)
            newui.ShowDialog()
            newui.Dispose()
        End If
        edtForm.PrintRepName = sysUtils.pubStrTmp3
        sysUtils.pubStrTmp3 = ""
        ' Company name, current employee name and "受控" are placed in pubShareHash under prtp1 to
        ' prtp3.
        sysUtils.pubShareHash("prtp1") = sysUtils.readValue(sysUtils.getFieldValue("tbsystyp", "val", " where kind=N'公司名称'"), sysUtils.ShowTyp)
        sysUtils.pubShareHash("prtp2") = sysUtils.pubEmpNam
        sysUtils.pubShareHash("prtp3") = "受控"

        Return True
    End Function

    Private Sub ufrmZclist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each combo is filled with the val column of the tbsystyp rows of one kind. Some kinds
        ' feed two or three combos, such as an entry combo and a filter combo.
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, sysUtils.pubTempHash2, Me.StorageLocationCombo)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, sysUtils.pubTempHash2, Me.CfddCombo)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'运行状态'", True, sysUtils.pubTempHash2, Me.StatusComboBox)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, sysUtils.pubTempHash2, Me.UsageTypeCombo)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, sysUtils.pubTempHash2, Me.ZcytCombo)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'变动方式'", True, sysUtils.pubTempHash2, Me.ChangeMethodComboBox)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, Me.AllocationTypeComboBox)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, Me.cmbEXP3)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, Me.cmbZJFF)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, Me.cmbZJFF1)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, Me.DepreciationMethodCombo)

        ' The "全部" entries are added last, after the lookup values. Shown depends on this, because
        ' it selects the last index of these combos.
        DepreciationMethodCombo.Items.Add(sysUtils.readValue("全部", sysUtils.ShowTyp))
        CfddCombo.Items.Add("全部")
        ZcytCombo.Items.Add("全部")
    End Sub

    Private Sub initGrid()

        ' Both adapters must use the shared connection before Shown calls Fill on them, so
        ' initGrid has to run first.
        DetailAdapter.SelectCommand.Connection = sysUtils.pubConn
        DetailAdapter.UpdateCommand.Connection = sysUtils.pubConn
        DetailAdapter.InsertCommand.Connection = sysUtils.pubConn
        DetailAdapter.DeleteCommand.Connection = sysUtils.pubConn
        adtDetn.SelectCommand.Connection = sysUtils.pubConn
        adtDetn.UpdateCommand.Connection = sysUtils.pubConn
        adtDetn.InsertCommand.Connection = sysUtils.pubConn
        adtDetn.DeleteCommand.Connection = sysUtils.pubConn

        ' Each grid's Tag holds the name of its detail table.
        ContactGrid.Tag = myhashTab("DGRDDET1")
        DetailGrid.Tag = myhashTab("DGRDDET2")

    End Sub

    Private Sub ufrmZclist_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim strsql As String
        ' The base initialisation runs before the tree and totals are built.
        MyBase.oInitData()
        ' The tree is read from vTbzctyp. Child nodes are read only when at least one node came
        ' back, and then the top node is expanded.
        sysUtils.ReadNode(tvData.Nodes, 0, "vTbzctyp", "")
        If tvData.GetNodeCount(True) > 0 Then
            sysUtils.ReadChild(tvData.Nodes, 0, "vTbzctyp")
            If TypeOf (tvData.TopNode) Is TreeNode Then
                tvData.TopNode.Expand()
            End If
        End If
        cmb1JTZJ.SelectedIndex = IIf(cmb1JTZJ.Items.Count > 0, 0, cmb1JTZJ.SelectedIndex)
        ' Selecting the last index picks the "全部" entry that Load appended. For example, three
        ' loaded methods plus "全部" give index 3.
        DepreciationMethodCombo.SelectedIndex = IIf(DepreciationMethodCombo.Items.Count > 0, DepreciationMethodCombo.Items.Count - 1, DepreciationMethodCombo.SelectedIndex)
        CfddCombo.SelectedIndex = CfddCombo.Items.Count - 1
        ZcytCombo.SelectedIndex = ZcytCombo.Items.Count - 1
        ' Each total is a DataTable.Compute sum over a column of the master table, passed through
        ' readValue with an empty default.
        txt2YZ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(YCZ)", ""), "")
        ' The adapter connections are set here, before the Fill calls below.
        initGrid()

        With Me
            '联系人明细
            AddHandler .ContactGrid.DataError, AddressOf .grdDataError
            AddHandler .ContactGrid.RowPostPaint, AddressOf .RowPostPaint
            AddHandler .ContactGrid.CellFormatting, AddressOf .CellFormatting
            AddHandler .ContactGrid.MouseUp, AddressOf .GridMouseUp
            ' Column setup is driven by the form and table names and by the user. T19 and T20
            ' equal to "1" turn off the two flags passed in.
            sysUtils.initGridColumns(myhashTab("BH"), myhashTab("DGRDDET1"), .ContactGrid, sysUtils.pubEmpNo, False, "(isshow=1)", Not (myhashTab("T19") = "1"), Not (myhashTab("T20") = "1"), True)

            AddHandler .DetailGrid.DataError, AddressOf .grdDataError
            AddHandler .DetailGrid.RowPostPaint, AddressOf .RowPostPaint
            AddHandler .DetailGrid.CellFormatting, AddressOf .CellFormatting
            AddHandler .DetailGrid.MouseUp, AddressOf .GridMouseUp
            sysUtils.initGridColumns(myhashTab("BH"), myhashTab("DGRDDET2"), .DetailGrid, sysUtils.pubEmpNo, False, "(isshow=1)", Not (myhashTab("T19") = "1"), Not (myhashTab("T20") = "1"), True)

            strsql = "select * from " & myhashTab("DGRDDET1")
            .ContactGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            ' "where 1=2" returns no rows, so Fill creates only the table schema. Each grid is
            ' then bound to an empty table with its columns.
            .DetailAdapter.SelectCommand.CommandText = strsql + " where 1=2"
            ' DetailAdapter fills the DGRDDET1 table shown in ContactGrid, while adtDetn fills
            ' DGRDDET2 for DetailGrid.
            .DetailAdapter.Fill(DsMain, myhashTab("DGRDDET1"))
            .ContactGrid.DataMember = myhashTab("DGRDDET1")
            .ContactGrid.ContextMenuStrip = cmsMenu

            strsql = "select * from " & myhashTab("DGRDDET2")
            .DetailGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
            .adtDetn.SelectCommand.CommandText = strsql + " where 1=2"
            .adtDetn.Fill(DsMain, myhashTab("DGRDDET2"))
            .DetailGrid.DataMember = myhashTab("DGRDDET2")
            .DetailGrid.ContextMenuStrip = cmsMenu

            ' SendToBack changes z-order, and WinForms uses z-order for docking, so it affects how
            ' these docked controls share space.
            tvData.SendToBack()
            pnlBottom.SendToBack()
            pnlBottomts.SendToBack()
        End With
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles AssetNameBox.KeyDown, AssetCodeBox.KeyDown, UnitBox.KeyDown, SpecModelBox.KeyDown, txtMEMO.KeyDown

        '将回车键＝》Tab
        Try
            ' Enter and Down move forward through tab-stop controls, and Up moves back. Wrap is
            ' False, so nothing moves past the first or last control.
            If e.KeyValue = Keys.Enter Or e.KeyValue = Keys.Down Then
                SelectNextControl(sender, True, True, True, False)
            ElseIf e.KeyValue = Keys.Up Then
                SelectNextControl(sender, False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(sysUtils.readValue(ex.Message, sysUtils.ShowTyp))
        End Try
    End Sub

    Private Sub tvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim strID As String = "0"

        ' Nothing is queried when the selection is cleared.
        If tvData.SelectedNode Is Nothing Then Return
        sysUtils.showCursor(Me)
        ' The query is rebuilt only when oInitData returns True. The totals below are recomputed
        ' in either case.
        If oInitData() Then '非初始化，在此之前已完成保存
            ' Prefixing "0" keeps the SQL numeric when strID is empty: "0" + "" gives 0, and "0" +
            ' "5" gives 05, which equals 5.
            strID = sysUtils.ParseBH(tvData.SelectedNode.Tag, True)
            ' Matches assets whose type is the selected type, one of its children or one of its
            ' grandchildren, through PREID in TBZCTYP. Deeper levels are not included.
            edtForm.Buildwhe = " ((TYPID=0" + strID + ") OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" + strID + ")) OR ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" + strID + "))) ))"
            ' The select list is Mainsel, or * when Mainsel is blank. Limitwhe and Buildwhe are
            ' ANDed in only when they are non-empty, and Buildord is appended last.
            sysUtils.pubStrTmp1 = "select " + sysUtils.returnStr(edtForm.Mainsel.Trim() = "", "*", edtForm.Mainsel.Trim()) + " from " & myhashTab("MGRDTAB") & " where (1=1) "
            sysUtils.pubStrTmp1 += sysUtils.returnStr(edtForm.Limitwhe = "", "", " and " + edtForm.Limitwhe)
            sysUtils.pubStrTmp1 += sysUtils.returnStr(edtForm.Buildwhe.ToString().Trim() = "", "", " and (" + edtForm.Buildwhe.ToString().Trim() + ")")
            edtForm.MainAdpt.SelectCommand.CommandText = sysUtils.pubStrTmp1 + edtForm.Buildord
            ' The table is cleared before Fill so that rows from the previous type do not remain
            ' alongside the new ones.
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
            edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
        End If
        txt2YZ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = sysUtils.readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString()).Compute("sum(YCZ)", ""), "")
        ' Called at the end, after showCursor was called at the start of the handler.
        sysUtils.closeAll(Me)
    End Sub

End Class
