' Drives an asset list form's search, category tree and delete. The Shown handler calls oInitData
' to bind edtForm to this form's controls, adapter and dataset. It then loads the category tree,
' sets up the six detail grids against empty tables and shows totals. Picking a tree node runs
' oInitData again, replaces the filter with a category filter, refills the master table and
' recomputes the totals. oDelData removes the master row whose key is in lbSysbh and writes the
' delete back through the same adapter, so edtForm, myhashTab, DsMain and adtMain are the state
' all these methods share.
Imports System.Data
Imports System.Windows.Forms
Imports System.Drawing
Imports MicoLibrary.sysUtils
Partial Public Class ufrmZclist1
    Inherits RALBETRA.ufrmTabOne

    ''' <summary>
    ''' oInitData runs first so edtForm's dataset, adapter and sort order are set before the tree,
    ''' grids and totals use them.
    ''' </summary>
    Private Sub ufrmZclist1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim strsel As String
        Call oInitData()
        ' The tree is read from vTbzctyp starting from the value 0; children are read only when
        ' that returned at least one node, and only the top node is expanded.
        Call ReadNode(tvData.Nodes, 0, "vTbzctyp", "")
        If tvData.GetNodeCount(True) > 0 Then
            ReadChild(tvData.Nodes, 0, "vTbzctyp")
            If Not tvData.TopNode Is Nothing Then tvData.TopNode.Expand()      '20160305 展开第一层数据
        End If

        ' IIf evaluates both branches; with items present the first is selected (index 0, which
        ' adds no JTZJ filter), otherwise the current index is kept.
        cmb1JTZJ.SelectedIndex = IIf(cmb1JTZJ.Items.Count > 0, 0, cmb1JTZJ.SelectedIndex)
        ' These three combos start on their last item, which oInitData treats as "no filter"; with
        ' an empty list Count - 1 is -1, which clears the selection.
        DepreciationMethodBox.SelectedIndex = IIf(DepreciationMethodBox.Items.Count > 0, DepreciationMethodBox.Items.Count - 1, DepreciationMethodBox.SelectedIndex)
        ChangeMethodBox.SelectedIndex = ChangeMethodBox.Items.Count - 1
        UsageStatusBox.SelectedIndex = UsageStatusBox.Items.Count - 1

        '20150904 增加错误信息捕捉
        AddHandler ChangeGrid.DataError, AddressOf grdDataError
        AddHandler ChangeGrid.RowPostPaint, AddressOf RowPostPaint
        AddHandler ChangeGrid.CellFormatting, AddressOf CellFormatting
        AddHandler ChangeGrid.MouseUp, AddressOf GridMouseUp

        ' Each grid's columns are set up from its own view; the depreciation grid uses the filter
        ' (isshow=1), the others (col2=1), and the T19/T20 settings are passed as True unless they
        ' hold "1".
        initGridColumns(myhashTab.Item("BH"), "vTbzclistZJ", DepreciationGrid, pubEmpNo, False, "(isshow=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)
        initGridColumns(myhashTab.Item("BH"), "vTbzclist2", ChangeGrid, pubEmpNo, False, "(col2=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)
        initGridColumns(myhashTab.Item("BH"), "vTbzcjc", GridJh, pubEmpNo, False, "(col2=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)
        initGridColumns(myhashTab.Item("BH"), "vTbzcwx", GridWx, pubEmpNo, False, "(col2=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)
        initGridColumns(myhashTab.Item("BH"), "vTbzcbf", DisposalGrid, pubEmpNo, False, "(col2=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)
        initGridColumns(myhashTab.Item("BH"), "vTbzcdj", CardGrid, pubEmpNo, False, "(col2=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)
        Call initGrid()

        ' All six tables are filled through the shared adtMain by rewriting its CommandText;
        ' "where 1=2" returns no rows, so Fill only creates each table's schema in DsMain so the
        ' grid can bind to it by DataMember.
        strsel = "select * from vTbzclistZJ "
        Me.DepreciationGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtMain.SelectCommand.CommandText = strsel & " where 1=2"
        adtMain.Fill(DsMain, "vTbzclistZJ")
        DepreciationGrid.DataMember = "vTbzclistZJ"
        DepreciationGrid.ContextMenuStrip = cmsMenu

        strsel = "select * from vTbzclist2 "
        Me.ChangeGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtMain.SelectCommand.CommandText = strsel & " where 1=2"
        adtMain.Fill(DsMain, "vTbzclist2")
        ChangeGrid.DataMember = "vTbzclist2"
        ChangeGrid.ContextMenuStrip = cmsMenu

        strsel = "select * from vTbzcjc "
        Me.GridJh.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtMain.SelectCommand.CommandText = strsel & " where 1=2"
        adtMain.Fill(DsMain, "vTbzcjc")
        GridJh.DataMember = "vTbzcjc"
        GridJh.ContextMenuStrip = cmsMenu


        strsel = "select * from vTbzcwx "
        Me.GridWx.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtMain.SelectCommand.CommandText = strsel & " where 1=2"
        adtMain.Fill(DsMain, "vTbzcwx")
        GridWx.DataMember = "vTbzcwx"
        GridWx.ContextMenuStrip = cmsMenu


        strsel = "select * from vTbzcbf "
        Me.DisposalGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtMain.SelectCommand.CommandText = strsel & " where 1=2"
        adtMain.Fill(DsMain, "vTbzcbf")
        DisposalGrid.DataMember = "vTbzcbf"
        DisposalGrid.ContextMenuStrip = cmsMenu


        strsel = "select * from vTbzcdj "
        Me.CardGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtMain.SelectCommand.CommandText = strsel & " where 1=2"
        adtMain.Fill(DsMain, "vTbzcdj")
        CardGrid.DataMember = "vTbzcdj"
        CardGrid.ContextMenuStrip = cmsMenu

        ' Totals are summed over the master table; on an empty table Compute returns DBNull, and
        ' readValue is given "" as the fallback.
        txt2YZ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YCZ)", ""), "")

        btnAdd.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        MyBase.Button5.Enabled = False
        Button6.Enabled = False

        ' In WinForms docking is laid out in reverse z-order, so sending these controls to the
        ' back makes them claim their docked edges before the other controls.
        tvData.SendToBack()
        pnlBottom.SendToBack()
        pnlBottomts.SendToBack()

    End Sub

    ''' <summary>
    ''' Enter (13) and Down (40) move focus to the next control in tab order, Up (38) to the
    ''' previous one, wrapping at either end.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZCMC.KeyDown, AssetCodeBox.KeyDown, txtDW.KeyDown, txtGGXH.KeyDown, txtMEMO.KeyDown
        Try
            If e.KeyValue = 13 Or e.KeyValue = 40 Then
                SelectNextControl(sender, True, True, True, False)
            ElseIf e.KeyValue = 38 Then
                SelectNextControl(sender, False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try

    End Sub

    Private Sub tvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim i As Integer
        ' Starts at "0" and is overwritten below only when oInitData succeeds.
        Dim strsel As String = "0"
        If tvData.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Call showCursor(Me)
        If oInitData() Then
            ' The node value is appended after a literal 0, so "15" gives TYPID=015 (numeric 15)
            ' and an empty value still gives TYPID=0; the filter assigned next replaces the one
            ' oInitData built and covers the category, its children and its grandchildren in
            ' TBZCTYP.
            strsel = ParseBH(tvData.SelectedNode.Tag, True)
            '处理节点数据
            edtForm.Buildwhe = " ((TYPID=0" & strsel & ") OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" & strsel & ")) OR ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" & strsel & "))) ))"
            pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab.Item("MGRDTAB") & " where (1=1) "
            '20150801 改 limitwhe放最前面
            pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
            ' The order is Limitwhe first, then the category filter, and both are skipped when
            ' blank.
            pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
            ' Buildord comes from ORDERPX, set in oInitData, and is appended after all WHERE
            ' conditions.
            edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
            ' Clearing the table first keeps Fill from adding the new result to the rows from the
            ' previous selection.
            edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).Clear()
            edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab.Item("MASTTAB"))
        End If
        ' DsMain is the same dataset as edtForm.Mainds, so these totals reflect the refill; they
        ' are recomputed even when oInitData returns False.
        txt2YZ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YCZ)", ""), "")
        Call closeAll(Me)

    End Sub


    ''' <summary>
    ''' Binds edtForm to this form's approval fields, edit containers, adapter and dataset. It then
    ''' rebuilds Buildwhe from (1=1) plus one " and (...)" clause per active filter control. Blank
    ''' or invalid inputs add nothing, and the function returns True on every path.
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Dim strsel As String
        strsel = ""
        edtForm.FormKind = 99
        edtForm.HJ1_Stat = ApprovalStatusBox
        edtForm.HJ1_User = txtSHNAM
        edtForm.HJ1_Date = txtSHDAT
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False
        edtForm.StrbhControl = AssetCodeBox
        edtForm.EditContain1 = pnlCheck
        edtForm.EditContain2 = TabPage2
        edtForm.EditContain3 = tabD1
        edtForm.PrintRepName = "repZcbzb"

        edtForm.MainAdpt = adtMain
        edtForm.Mainds = DsMain
        edtForm.Mainsel = "*"
        edtForm.Buildwhe = "(1=1)"
        '20150506 修改查询逻辑 中间用并集 以下为整行
        '处理TextBox1 输入的条件
        If Not TextBox1.Text.Trim = "" Then
            ' Each configured column among ZD1 to ZD5 adds an OR'ed LIKE '%text%' test, so the
            ' search text matches if any of those columns contains it.
            strsel &= returnStr(myhashTab.Item("ZD1").ToString.Trim = "", "", " or (" & myhashTab.Item("ZD1").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strsel &= returnStr(myhashTab.Item("ZD2").ToString.Trim = "", "", " or (" & myhashTab.Item("ZD2").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strsel &= returnStr(myhashTab.Item("ZD3").ToString.Trim = "", "", " or (" & myhashTab.Item("ZD3").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strsel &= returnStr(myhashTab.Item("ZD4").ToString.Trim = "", "", " or (" & myhashTab.Item("ZD4").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strsel &= returnStr(myhashTab.Item("ZD5").ToString.Trim = "", "", " or (" & myhashTab.Item("ZD5").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            ' Substring(3) drops the leading " or" (space, o, r): " or (A like ...) or (B like
            ' ...)" becomes " (A like ...) or (B like ...)".
            If Not strsel.Trim = "" Then
                strsel = strsel.Substring(3, strsel.Length - 3)
            End If
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""


        '单据过滤日期条件
        If chkDat.Checked And Not myhashTab.Item("MASTDAT").ToString = "" Then
            ' The date range is applied to the MASTDAT column only when chkDat is checked and that
            ' column name is not empty.
            strsel = "(" & myhashTab.Item("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            strsel = strsel & AddYh(dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""
        ' Index 0 adds no filter; 1 keeps rows with JTZJ = 1; 2 keeps rows where JTZJ is 0 or
        ' null.
        If cmb1JTZJ.SelectedIndex = 1 Then
            strsel = "(isnull(JTZJ,0)=1)"
        ElseIf cmb1JTZJ.SelectedIndex = 2 Then
            strsel = "(isnull(JTZJ,0)=0)"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""
        ' Any item except the last filters on either ZJFF or ZJFF1 equal to the chosen text.
        If (DepreciationMethodBox.SelectedIndex >= 0) And (DepreciationMethodBox.SelectedIndex <> DepreciationMethodBox.Items.Count - 1) Then
            strsel = "((ZJFF=" & AddYh(DepreciationMethodBox.Text.Trim, 3) & ") or (ZJFF1=" & AddYh(DepreciationMethodBox.Text.Trim, 3) & "))"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")


        strsel = ""
        ' The last item means no filter, as with the depreciation method above.
        If (ChangeMethodBox.SelectedIndex >= 0) And (ChangeMethodBox.SelectedIndex <> ChangeMethodBox.Items.Count - 1) Then
            strsel = "(BDFS=N" & AddYh(ChangeMethodBox.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")


        strsel = ""
        If (UsageStatusBox.SelectedIndex >= 0) And (UsageStatusBox.SelectedIndex <> UsageStatusBox.Items.Count - 1) Then
            strsel = "(SYZT=N" & AddYh(UsageStatusBox.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""
        ' The operator text is used only if it is one of the combo's own items and the value is
        ' numeric; a "0" is put before the number, so ">" with ".5" gives (isnull(KCSL,0)>0.5),
        ' and "5" gives >05, still 5.
        If (Not txt1SL.Text.Trim = "") And (Not ItemCountCombo.Text = "") And IsNumeric(txt1SL.Text.Trim) And ItemCountCombo.Items.Contains(ItemCountCombo.Text.Trim) Then
            strsel = "(isnull(KCSL,0)" & ItemCountCombo.Text.Trim & "0" & txt1SL.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""
        ' Same pattern as the quantity filter above, applied to JCSL.
        If (Not txt1DJ.Text.Trim = "") And (Not cmb1FHDJ.Text = "") And IsNumeric(txt1DJ.Text.Trim) And cmb1FHDJ.Items.Contains(cmb1FHDJ.Text.Trim) Then
            strsel = "(isnull(JCSL,0)" & cmb1FHDJ.Text.Trim & "0" & txt1DJ.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""
        ' Same pattern, applied to BFSL.
        If (Not txt1JE.Text.Trim = "") And (Not AmountOperatorBox.Text = "") And IsNumeric(txt1JE.Text.Trim) And AmountOperatorBox.Items.Contains(AmountOperatorBox.Text.Trim) Then
            strsel = "(isnull(BFSL,0)" & AmountOperatorBox.Text.Trim & "0" & txt1JE.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        strsel = ""
        ' Same pattern on ZCJZ, which has no isnull wrapper, so rows with a null ZCJZ do not
        ' match.
        If (Not txt1JZ.Text.Trim = "") And (Not NetValueOperatorBox.Text = "") And IsNumeric(txt1JZ.Text.Trim) And NetValueOperatorBox.Items.Contains(NetValueOperatorBox.Text.Trim) Then
            strsel = "(ZCJZ" & NetValueOperatorBox.Text.Trim & "0" & txt1JZ.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strsel.Trim = "", "", " and (" & strsel & ")")

        edtForm.Buildord = myhashTab.Item("ORDERPX")

        '20150206 添加签名图片指向
        'now beging to set the pictureBox object to appropriate variable
        picSign1 = ApprovalPicture
        ' Always True, so callers such as the node handler always go on to rebuild and refill.
        Return True
    End Function
    ''' <summary>
    ''' Rows.Find looks up the key in lbSysbh and needs a primary key on the master table. A match
    ''' is deleted, sent to the database through the shared adapter, committed locally and returns
    ''' True. With no match nothing changes and the function returns False.
    ''' </summary>
    Friend Overrides Function oDelData() As Boolean
        Dim RowTarget As DataRow
        RowTarget = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        If Not (RowTarget Is Nothing) Then
            RowTarget.Delete()
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab.Item("MASTTAB"))
            edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).AcceptChanges()
            Me.dgvView.Refresh()
            Me.dgvView.Update()
            Return True
        Else

            Return False
        End If
    End Function

End Class
