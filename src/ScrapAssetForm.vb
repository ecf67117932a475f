' Records scrapping of fixed assets. It lists scrap entries filtered by asset type, search text,
' date, department and numeric comparisons, lets the user pick an asset and the person scrapping
' it from lookup dialogs, and checks the scrap quantity against remaining stock. Saved rows go
' through the shared edtForm adapter. oInitData wires edtForm to this form's controls and builds
' the Buildwhe filter; the tree and the two report buttons turn that filter into a SELECT and
' refill the master table. firstKC and firstPH carry the stock and batch of an opened record from
' the grid double-click to the asset picker.
Imports MicoLibrary
Imports System.Data.OleDb

Public Class ScrapAssetForm
    Inherits ufrmTabOne

    ''' <summary>
    ''' Remaining quantity and batch id taken from the record opened by double-click, and reset to
    ''' "0" by oAddData. btnCopy compares them with the batch picked again so it can restore the
    ''' record's own stock figure instead of the lookup's remainder.
    ''' </summary>
    Private firstKC, firstPH As String

    Friend Overrides Function oAddData() As Boolean
        '新增時，自動產生流水單號
        If myhashTab("AUTOBH") = "1" Then
            ' Numbering is automatic only when the AUTOBH setting is "1"; otherwise the user types
            ' the number and oSavData checks it for duplicates.
            edtForm.StrbhControl.Text = edtForm.GetNewNO(6)
        End If
        '其他欄位初始化:
        '資產庫存,視同新增的時候建立初始庫存
        firstKC = "0"
        firstPH = "0"

        ScrapQtyBox.Text = "0"
        RemainingQtyBox.Text = "0"
        txtEMPID.Text = "0"
        txtTYPID.Text = "0"
        txtBMID.Text = "0"
        ScrapUnitPriceBox.Text = "0"
        txtJE.Text = "0"
        ScrapDateBox.Text = Format(Date.Today, "yyyy-MM-dd")
        TextBox38.Text = pubEmpNo '登记工号
        TextBox37.Text = pubEmpNam '登记人
        ' The registration time is the date in yyyy-MM-dd form, a space, then the long time
        ' string. It is written unchanged to CRTDAT on save.
        TextBox36.Text = Format(Date.Today, "yyyy-MM-dd") & " " & TimeOfDay.ToLongTimeString.Trim() '登记日期
        AuditStatusBox.Text = myhashTab("HJ1_KSZT") '审核状态
        picPhoto.Image = Nothing
        ScrapNoBox.Focus()
        Return True
    End Function
    Friend Sub dgvViewDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvView.DoubleClick
        ' Stock and batch are read only when a row is current, so double-clicking empty grid space
        ' leaves the stored values alone.
        If (Not (Me.dgvView.CurrentRow Is Nothing)) Then
            firstKC = Me.RemainingQtyBox.Text.Trim()
            firstPH = Me.AssetBatchIdBox.Text.Trim()
            closeAll(Me)
        End If
    End Sub
    Friend Overrides Function oRefresh() As Boolean
        ' Refreshing reruns the load handler, which refills the department filter combo.
        ScrapAssetForm_Load(Nothing, Nothing)
        Return True
    End Function
    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        Return True
    End Function
    Private Sub ScrapAssetForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the department combo with active departments (AVAID='T'). Then "全部" is appended
        ' and selected, and oInitData adds no department condition while "全部" is the combo text.
        getFieldValues("departments", "部門名稱", "where (AVAID='T')", True, pubTempHash2, Me.FilterDeptCombo)
        FilterDeptCombo.Items.Add("全部")
        FilterDeptCombo.SelectedIndex = FilterDeptCombo.Items.Count - 1
    End Sub
    Private Sub ScrapAssetForm_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        MyBase.oInitData()
        ' Builds the asset-type tree from vTbzctyp. Children are read only when at least one root
        ' node was loaded.
        ReadNode(tvData.Nodes, 0, "vTbzctyp", "")
        If tvData.GetNodeCount(True) > 0 Then
            ReadChild(tvData.Nodes, 0, "vTbzctyp")
            If Not (tvData.TopNode Is Nothing) Then tvData.TopNode.Expand()
        End If
        AssetCodeBox.ReadOnly = True
        '窗体
        tvData.SendToBack()
        pnlBottom.SendToBack()
        pnlBottomts.SendToBack()
    End Sub
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMEMO.KeyDown, AssetNameBox.KeyDown, AssetCodeBox.KeyDown, SpecBox.KeyDown, UnitBox.KeyDown
        Try
            ' Enter or Down moves focus to the next tab stop and Up to the previous one. Because
            ' wrap is False, focus stops at the first or last control.
            If e.KeyValue = Keys.Enter Or e.KeyValue = Keys.Down Then
                Me.SelectNextControl(sender, True, True, True, False)
            ElseIf e.KeyValue = Keys.Up Then
                Me.SelectNextControl(sender, False, True, True, False)
            End If
        Catch ex As System.Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub
    Private Sub tvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim strNODCode As String = "0"
        If (tvData.SelectedNode Is Nothing) Then
        Else
            showCursor(Me)
            ' oInitData resets edtForm and the search filters first. The assignment below then
            ' replaces Buildwhe, so only the type condition applies to the tree query.
            If oInitData() Then
                strNODCode = ParseBH(CStr(tvData.SelectedNode.Tag), True)
                ' Matches records whose type is the selected node, a child of it, or a grandchild,
                ' so three levels are covered. The "0" prefix keeps the SQL valid when the parsed
                ' code is empty: code "12" gives TYPID=012, which compares as 12.
                edtForm.Buildwhe = " ((TYPID=0" & strNODCode & ") OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" & strNODCode & ")) OR ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" & strNODCode & "))) ))"
                ' Query shape: select Mainsel (or * when blank) from the MGRDTAB view where (1=1),
                ' then Limitwhe, then (Buildwhe), with Buildord appended last.
                pubStrTmp1 = "select " & returnStr((edtForm.Mainsel.Trim = ""), "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
                pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
                pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
                edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
                ' The table is cleared before Fill so rows outside the new filter do not stay in
                ' the grid.
                edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
                edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
            End If
            closeAll(Me)
        End If
    End Sub
    ''' <summary>
    ''' Configures edtForm for this form and composes Buildwhe. It starts from "(1=1)" and ANDs on
    ''' each filter that is active. It always returns True.
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Dim strTemp As String = ""
        '設定所有與主資料表相關的控件
        edtForm.FormKind = 99 '報表類型
        edtForm.HJ1_Stat = AuditStatusBox
        edtForm.HJ1_User = txtSHNAM
        edtForm.HJ1_Date = txtSHDAT
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False '不需要增加多選欄
        edtForm.StrbhControl = ScrapNoBox '單號控件
        edtForm.EditContain1 = pnlCheck '編輯面板容器
        edtForm.EditContain2 = Me.TabPage2 '最底層容器
        edtForm.PrintRepName = "" ''打印報表名稱的正則表達式
        edtForm.MainAdpt = adtMain '主資料表的adapter
        edtForm.Mainds = DsMain '設定主資料的dataset
        edtForm.Mainsel = "*" '資料源主表選中的字段
        edtForm.Buildwhe = "(1=1)" '資料源主表篩選條件
        ' The search text is matched with LIKE '%text%' against each of the up to five columns
        ' named in ZD1 to ZD5 that is not blank. The pieces are joined with " or ".
        If TextBox1.Text.Trim() <> "" Then
            strTemp = strTemp & returnStr(myhashTab("ZD1").ToString.Trim = "", "", " or (" & myhashTab("ZD1").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strTemp = strTemp & returnStr(myhashTab("ZD2").ToString.Trim = "", "", " or (" & myhashTab("ZD2").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strTemp = strTemp & returnStr(myhashTab("ZD3").ToString.Trim = "", "", " or (" & myhashTab("ZD3").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strTemp = strTemp & returnStr(myhashTab("ZD4").ToString.Trim = "", "", " or (" & myhashTab("ZD4").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strTemp = strTemp & returnStr(myhashTab("ZD5").ToString.Trim = "", "", " or (" & myhashTab("ZD5").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            ' Strips the leading " or" from the first piece. For example, " or (ZCBH like …) or
            ' (ZCMC like …)" becomes " (ZCBH like …) or (ZCMC like …)".
            If strTemp.Trim <> "" Then strTemp = strTemp.Substring(3, strTemp.Length - 3)
        End If

        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strTemp.Trim = "", "", " and (" & strTemp & ")")

        strTemp = ""
        ' The date range applies only when chkDat is ticked and MASTDAT names a date column;
        ' BETWEEN includes both dates.
        If chkDat.Checked And (myhashTab("MASTDAT").ToString <> "") Then
            strTemp = "(" & myhashTab("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            strTemp = strTemp & AddYh(dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strTemp.Trim = "", "", " and (" & strTemp & ")")

        strTemp = ""

        If FilterDeptCombo.Text.Trim <> "全部" Then
            ' Departments are compared on the trimmed BMMC value, using an N-prefixed Unicode
            ' literal.
            strTemp = "(rtrim(ltrim(BMMC))=N" & AddYh(FilterDeptCombo.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strTemp.Trim = "", "", " and (" & strTemp & ")")

        strTemp = ""
        ' The comparison operator is the combo's text spliced straight into SQL, and a "0" is
        ' placed before the number. With ">=" and "5" this gives (BFSL>=05), which is 5. The
        ' condition is skipped when the value is not numeric.
        If txt1SL.Text.Trim <> "" And FilterQtyOpCombo.Text <> "" And IsNumeric(txt1SL.Text.Trim) Then
            strTemp = "(BFSL" & FilterQtyOpCombo.Text.Trim & "0" & txt1SL.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strTemp.Trim = "", "", " and (" & strTemp & ")")

        strTemp = ""
        If txt1DJ.Text.Trim <> "" And FilterPriceOpCombo.Text <> "" And IsNumeric(txt1DJ.Text.Trim) Then
            strTemp = "(DJ" & FilterPriceOpCombo.Text.Trim & "0" & txt1DJ.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strTemp.Trim = "", "", " and (" & strTemp & ")")

        strTemp = ""
        If txt1JE.Text.Trim <> "" And FilterAmountOpCombo.Text <> "" And IsNumeric(txt1JE.Text.Trim) Then
            strTemp = "(JE" & FilterAmountOpCombo.Text.Trim & "0" & txt1JE.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strTemp.Trim = "", "", " and (" & strTemp & ")")
        edtForm.Buildord = myhashTab("ORDERPX") '資料源排序定義
        picSign1 = AuditStampPicture
        Return True
    End Function
    Friend Overrides Function oDelData() As Boolean
        ' Rows.Find needs the master table to have a primary key, and lbSysbh holds the key of the
        ' current record.
        Dim mastrow As DataRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim()).Rows.Find(lbSysbh.Text.Trim)
        If mastrow IsNot Nothing Then '找到
            mastrow.Delete()
            ' The deletion is sent to the database first. AcceptChanges then clears the Deleted
            ' row state so a later Update does not send it again.
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
            dgvView.Refresh()
            dgvView.Update()
            Return True
        Else
            ' Returns False when the record is not in the loaded table, so nothing is deleted.
            Return False
        End If
    End Function
    Private Sub ScrapQtyBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrapQtyBox.Leave
        Try
            ' Blanks become "0" before CDbl. Text that cannot be converted throws, and the Catch
            ' resets the quantity and amount.
            ScrapQtyBox.Text = IIf(ScrapQtyBox.Text = "", "0", ScrapQtyBox.Text.Trim)
            RemainingQtyBox.Text = IIf(RemainingQtyBox.Text = "", "0", RemainingQtyBox.Text.Trim)
            ' Scrapping more than the remaining stock zeroes both quantity and amount.
            ' leaveNumeric_Leave also handles this Leave event and recomputes txtJE from the
            ' quantity.
            If CDbl(RemainingQtyBox.Text.Trim) < CDbl(ScrapQtyBox.Text.Trim) Then
                ScrapQtyBox.Text = "0"
                txtJE.Text = "0"
                MsgBox(readValue("报废数量不能超出库存!", ShowTyp))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ScrapQtyBox.Text = "0"
            txtJE.Text = "0"
        End Try
    End Sub
    Friend Overrides Function oSavData() As Boolean
        '先判断必输字段是否已输入：
        If (txtEMPMC.Text = "") Then
            MsgBox(readValue("报废人不能为空！", ShowTyp))
            Return False
        ElseIf CDbl(IIf(ScrapQtyBox.Text = "", "0", ScrapQtyBox.Text.Trim)) <= 0 Then
            MsgBox(readValue("报废数量不能为0！", ShowTyp))
            Return False
        ElseIf CDbl(IIf(ScrapQtyBox.Text = "", "0", ScrapQtyBox.Text.Trim)) > CDbl(IIf(RemainingQtyBox.Text = "", "0", RemainingQtyBox.Text.Trim)) Then
            MsgBox(readValue("报废数量不能高于库存数量！", ShowTyp))
            Return False
        ElseIf (ScrapNoBox.Text = "") Then
            MsgBox(readValue("编号不能为空！", ShowTyp))
            Return False
        End If
        Dim isnew As Boolean
        Dim mastrow As DataRow
        Dim editstr As String
        ' A record counts as new when its system number is not found in the loaded table.
        ' Otherwise the existing row is edited in place.
        mastrow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim()).Rows.Find(lbSysbh.Text.Trim) '是不是已经找到主键了
        isnew = (mastrow Is Nothing) '是不是增加
        If isnew Then
            ' Looks up the typed number in the key column named by MASTKEYSTR. A non-empty result
            ' means another record already uses it.
            editstr = readValue(getFieldValue(myhashTab("MASTTAB").ToString.Trim(), myhashTab("MASTKEYSTR").ToString.Trim(), " where " & myhashTab("MASTKEYSTR").ToString.Trim() & "=N" & AddYh(edtForm.StrbhControl.Text.Trim(), 3)), "")
            If editstr.Trim <> "" Then
                ' With automatic numbering a fresh number is generated once and used without
                ' checking it again; with manual numbering the save is refused.
                If myhashTab("AUTOBH") = "1" Then
                    '重新取得新的流水單號:
                    edtForm.StrbhControl.Text = edtForm.GetNewNO(6)
                Else
                    MsgBox(readValue("此编号现在已被占用，请手动将序号上调之后再保存！", ShowTyp), 0, readValue("提醒", ShowTyp))
                    Return False
                End If
            End If
            mastrow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim()).NewRow()
        Else
            mastrow.BeginEdit()
        End If

        mastrow("SYSBH") = lbSysbh.Text.Trim() '系統編號
        ' Empty id boxes are stored as "0" rather than left blank.
        mastrow("ZCID") = IIf((txtZCID.Text.Trim = ""), "0", txtZCID.Text.Trim) '資產序號
        mastrow("ZCPCID") = IIf((AssetBatchIdBox.Text.Trim = ""), "0", AssetBatchIdBox.Text.Trim) '資產批次序號
        mastrow("BMID") = IIf((txtBMID.Text.Trim = ""), "0", txtBMID.Text.Trim) '部門序號
        mastrow("EMPID") = IIf(txtEMPID.Text.Trim = "", "0", txtEMPID.Text.Trim) '員工序號

        mastrow("BFBH") = ScrapNoBox.Text.Trim()
        mastrow("BMBH") = DeptCodeBox.Text.Trim '部門編號
        mastrow("BMMC") = DeptNameBox.Text.Trim '部門名稱
        mastrow("EMPBH") = txtEMPBH.Text.Trim '員工編號
        mastrow("EMPMC") = txtEMPMC.Text.Trim '員工姓名

        mastrow("ZCBH") = AssetCodeBox.Text.Trim '資產編號
        mastrow("ZCMC") = AssetNameBox.Text.Trim '資產名稱
        mastrow("GGXH") = SpecBox.Text.Trim '規格型號
        mastrow("BFRQ") = ScrapDateBox.Text.Trim '報廢日期
        mastrow("EXP1") = txtEXP1.Text.Trim '折舊狀態
        mastrow("SJRQ") = IIf(RemainingQtyBox.Text.Trim = "", "0", RemainingQtyBox.Text.Trim) '報廢前庫存
        mastrow("BFSL") = IIf(ScrapQtyBox.Text.Trim = "", "0", ScrapQtyBox.Text.Trim) '報廢數量
        mastrow("BFJG") = ScrapReasonBox.Text.Trim '報廢結果及去向
        mastrow("DW") = UnitBox.Text.Trim '單位
        mastrow("DJ") = IIf(ScrapUnitPriceBox.Text.Trim = "", "0", ScrapUnitPriceBox.Text.Trim) '報廢單價
        ' JE is written only when the master table has that column, so tables without an amount
        ' column still save.
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim()).Columns.Contains("JE") = True Then mastrow("JE") = IIf(txtJE.Text.Trim = "", "0", txtJE.Text.Trim)
        mastrow("MEMO") = txtMEMO.Text.Trim '備註

        mastrow("CRTGH") = TextBox38.Text.Trim '建立者工號
        mastrow("CRTNAM") = TextBox37.Text.Trim '建立者姓名
        mastrow("CRTDAT") = TextBox36.Text.Trim '生成日期
        ' An existing row closes its BeginEdit; a new row is added to the table. Update then sends
        ' the insert or update, and AcceptChanges marks the rows unchanged.
        If Not isnew Then
            mastrow.EndEdit()
        Else
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(mastrow)
        End If
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        dgvView.Refresh()
        dgvView.Update()
        Return True
    End Function
    Private Sub ScrapDateButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScrapDateButton.Click
        showDat(ScrapDateBox)
    End Sub
    Private Sub chkView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkView.Click
        Me.tvData.Visible = chkView.Checked
        If (Me.tvData.TopNode IsNot Nothing) Then
            Me.tvData.TopNode.Expand()
        End If
    End Sub
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' Opens the asset lookup dialog. Its chosen rows come back in pubTempHash2, which is
        ' cleared first so rows from an earlier lookup are not read.
        Dim frmNew As New ufrmShowtip
        With frmNew
            .thisCheck = False '是否允许多选
            .thisImport = True '引入还是只是查询
            .thisCondition = True
            .thisFilter = "" '附加条件
            .treeView = "vTbzctyp"
            .colSYSBH = "SYSBH"
            .colTABLE = "vTbzclist"
            .colTYPID = "TYPID"
            ' Lists only assets with stock left (SL > BFSL) and computes 余数 = SL − BFSL. The
            ' status is 折旧完毕 when depreciation is on and both periods and workload are used up,
            ' 未折旧完 when depreciation is on but either one is short, and 未折旧 otherwise.
            .thisSql("ZCBH 资产编号,ZCMC 资产名称,GGXH 资产配置,DW 单位,GYSMC 供应商,JJYT 资产用途,isnull(SL,0) 入账数,isnull(BFSL,0) 报废数,(isnull(SL,0)-isnull(BFSL,0)) 余数,isnull(DJ,0) 单价,(case when isnull(JTZJ,0)=1 and isnull(YJTQJ,0)=isnull(ZJQJ,0) and isnull(GZL,0)=isnull(GZLALL,0) then N'折旧完毕' when isnull(JTZJ,0)=1 and (isnull(YJTQJ,0)<isnull(ZJQJ,0) or isnull(GZL,0)<isnull(GZLALL,0)) then N'未折旧完' else N'未折旧' end) 折旧状态, isnull(JTZJ,0) 是否折旧,ZJFF 折旧方法,JFLB 计提方向,TYPNAM 资产类型,TYPBH 类型编号,TYPID 类型序号,ZCID 资产序号,SYSBH", "(isnull(SL,0)>isnull(BFSL,0))", "order by ZCBH") = "vtbzclist"
            .Tag = Me.Tag
            pubTempHash2.Clear()
            .ShowDialog()
        End With
        Dim i, intCount As Integer
        intCount = pubTempHash2.Count
        ' Each returned row overwrites the same boxes, so if several rows come back the last one
        ' wins.
        For i = 1 To intCount
            '将选中的字段依次填入相应的位置
            With CType(pubTempHash2.Item(i), DataGridViewRow)
                AssetCodeBox.Text = readValue(.Cells("资产编号").Value, "") '资产编号
                AssetNameBox.Text = readValue(.Cells("资产名称").Value, "") '资产名称
                SpecBox.Text = readValue(.Cells("资产配置").Value, "") '资产配置
                UnitBox.Text = readValue(.Cells("单位").Value, "") '单位
                ScrapUnitPriceBox.Text = readValue(.Cells("单价").Value, "") '单价
                RemainingQtyBox.Text = readValue(.Cells("余数").Value, "") '余数
                txtEXP1.Text = readValue(.Cells("折旧状态").Value, "") '折旧状态
                txtTYPBH.Text = readValue(.Cells("类型编号").Value, "") '资产类型编号
                txtTYPID.Text = readValue(.Cells("类型序号").Value, "") '资产类型序号
                ' Uses the asset id when it is above 0 and the row's SYSBH otherwise. With 资产序号 0
                ' and SYSBH 57, txtZCID becomes "57".
                txtZCID.Text = CStr(IIf(.Cells("资产序号").Value > 0, .Cells("资产序号").Value, .Cells("SYSBH").Value))
                AssetBatchIdBox.Text = .Cells("SYSBH").Value.ToString()
                '再次选择资产 且 已经选择的资产 ＝ 第一次选择的 ＝新建的
                RemainingQtyBox.Text = IIf((AssetBatchIdBox.Text = firstPH) And (firstPH <> "") And (firstPH <> "0") And (lbSysbh.Text <> "0") And (lbSysbh.Text <> ""), firstKC, RemainingQtyBox.Text.Trim)

            End With
        Next '所有的配件资产进行循环
        frmNew.Dispose()
        '取图片：
        '先清空图片
        picPhoto.Image = Nothing

        ' The photo is loaded only when a tab other than the first is showing and an asset with a
        ' non-zero id is chosen. tcMain_SelectedIndexChanged uses the same rule.
        If (Me.tcMain.SelectedIndex = 0) Or (AssetNameBox.Text.Trim = "") Or (txtZCID.Text = "0") Or (txtZCID.Text = "") Then
        Else
            '当面板切到附件面板:
            Dim picid As String
            '去找图片:
            picid = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(txtZCID.Text.Trim, 3))
            picid = IIf(picid = "", "0", picid)
            showPicout(picPhoto, "t_cusfiles", "FILES", "ID", picid.Trim)
        End If
    End Sub

    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScrapUnitPriceBox.KeyPress, txt1SL.KeyPress, txt1JE.KeyPress, txt1DJ.KeyPress, ScrapQtyBox.KeyPress
        ' Accepts digits, Backspace and a single decimal point. A second "." and any other key,
        ' including "-", are discarded.
        If (e.KeyChar.ToString().Trim() = ".") And (CType(sender, TextBox).Text.IndexOf(".") >= 0) Then
            e.Handled = True
        ElseIf (((IsNumeric(e.KeyChar) Or (e.KeyChar = vbBack)) Or (e.KeyChar = "."))) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub DelDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScrapDateBox.KeyPress
        ' Backspace clears the whole date. A digit opens the date picker instead of being typed,
        ' and all other keys are blocked, so dates come from the picker.
        If (e.KeyChar = vbBack) Then
            CType(sender, TextBox).Text = ""
            e.Handled = False
        ElseIf (IsNumeric(e.KeyChar)) Then
            showDat(CType(sender, TextBox))
            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub edtNumeric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ScrapQtyBox.KeyUp, ScrapUnitPriceBox.KeyUp
        ' Non-numeric text counts as 0. The amount is quantity × price to two decimals, so 3 ×
        ' 12.5 gives "37.50", and it is recomputed on every key release.
        Dim pramSL As Double = IIf(IsNumeric(Me.ScrapQtyBox.Text.Trim), Me.ScrapQtyBox.Text.Trim, "0")
        Dim pramDJ As Double = IIf(IsNumeric(Me.ScrapUnitPriceBox.Text.Trim), Me.ScrapUnitPriceBox.Text.Trim, "0")
        Me.txtJE.Text = Format((pramSL * pramDJ), "0.00")
    End Sub

    Private Sub leaveNumeric_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrapQtyBox.Leave, ScrapUnitPriceBox.Leave
        ' Non-numeric price text is replaced with "0" before the amount is recomputed.
        If (Me.ScrapUnitPriceBox.Text.Trim <> "") And Not IsNumeric(Me.ScrapUnitPriceBox.Text.Trim) Then Me.ScrapUnitPriceBox.Text = "0"
        Dim pramSL As Double = IIf(IsNumeric(Me.ScrapQtyBox.Text.Trim), Me.ScrapQtyBox.Text.Trim, "0")
        Dim pramDJ As Double = IIf(IsNumeric(Me.ScrapUnitPriceBox.Text.Trim), Me.ScrapUnitPriceBox.Text.Trim, "0")
        Me.txtJE.Text = Format((pramSL * pramDJ), "0.00")

    End Sub

    Private Sub leaveDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScrapDateBox.Leave
        ' Only the length is checked: any non-empty text that is not 10 characters long, as in
        ' yyyy-MM-dd, is cleared after a message.
        If ((CType(sender, TextBox).Text.Length <> 10) And (CType(sender, TextBox).Text.Trim <> "")) Then
            MsgBox(readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", ShowTyp))
            CType(sender, TextBox).Text = ""
        End If
    End Sub

    Private Sub tcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        '取图片：
        '先清空图片
        picPhoto.Image = Nothing

        ' Clears the old photo, then loads the current asset's attachment only off the first tab
        ' and only when an asset id is present.
        If (Me.tcMain.SelectedIndex = 0) Or (AssetNameBox.Text.Trim = "") Or (txtZCID.Text = "0") Or (txtZCID.Text = "") Then
        Else
            '当面板切到附件面板:
            Dim picid As String
            '去找图片:
            picid = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(txtZCID.Text.Trim, 3))
            picid = IIf(picid = "", "0", picid)
            showPicout(picPhoto, "t_cusfiles", "FILES", "ID", picid.Trim)
        End If
    End Sub

    Private Sub FilterQtyOpCombo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterQtyOpCombo.SelectedValueChanged
        ' With no operator chosen the value box becomes read-only and "0", and oInitData skips
        ' that comparison because the operator is empty.
        txt1SL.ReadOnly = (FilterQtyOpCombo.Text.Trim = "")
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)
    End Sub

    Private Sub FilterPriceOpCombo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterPriceOpCombo.SelectedValueChanged
        txt1DJ.ReadOnly = (FilterPriceOpCombo.Text.Trim = "")
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub

    Private Sub FilterAmountOpCombo_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FilterAmountOpCombo.SelectedValueChanged
        txt1JE.ReadOnly = (FilterAmountOpCombo.Text.Trim = "")
        txt1JE.Text = IIf(txt1JE.ReadOnly, "0", txt1JE.Text)
    End Sub

    Private Sub btn1BFQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1BFQL.Click
        ' Replaces the whole filter, including search and tree conditions, with JYSL > GHSL. The
        ' query is then assembled and refilled the same way as in tvData_AfterSelect.
        edtForm.Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0))"
        pubStrTmp1 = "select " & returnStr((edtForm.Mainsel.Trim = ""), "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

    Private Sub DeptReportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeptReportButton.Click
        ' Adds to the JYSL > GHSL rows a condition that EMPID belongs to an employee whose ZZZT is
        ' 在职 and whose 離職日期 is not empty.
        edtForm.Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0)) and (EMPID in (select SYSBH from Employees where (ZZZT=N'在职') and (isnull(離職日期,'')<>'')))"
        pubStrTmp1 = "select " & returnStr((edtForm.Mainsel.Trim = ""), "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

    Private Sub dgvView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvView.CellFormatting
    End Sub

    Private Sub SelectScrapperButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectScrapperButton.Click
        ' Opens the employee lookup dialog, which excludes rows whose 部門 is 'away'. The chosen
        ' employee fills the scrapper and department boxes.
        Dim frmNew As New ufrmShowtip
        With frmNew
            .thisCheck = False '是否允许多选
            .thisImport = True '引入还是只是查询
            .thisCondition = True
            .thisFilter = "" '附加条件
            .treeView = "vdepartments"
            .colSYSBH = "SYSBH"
            .colTABLE = "employees"
            .colTYPID = "PwdValidDays"
            ' The 部门序号 column is aliased from PwdValidDays. Its value goes to txtBMID and from
            ' there to BMID when saving.
            .thisSql("員工編號 编号,員工姓名 姓名,籍貫 籍贯,職務 岗位类别,DEPT 部门名称,就職日期 试用日期,isnull(NJDAYY,0) 年假剩余天数,部門 部门编号,isnull(PwdValidDays,0) 部门序号,sysbh", "(部門<>'away')", "order by 員工姓名") = "employees"
            .Tag = Me.Tag
            pubTempHash2.Clear()
            .ShowDialog()
        End With
        Dim i, intCount As Integer
        intCount = pubTempHash2.Count
        For i = 1 To intCount
            '将选中的字段依次填入相应的位置
            With CType(pubTempHash2.Item(i), DataGridViewRow)
                ' Each returned row overwrites the same boxes, so the last row returned decides
                ' the scrapper.
                txtEMPBH.Text = .Cells("编号").Value.ToString()
                txtEMPMC.Text = .Cells("姓名").Value.ToString()
                txtEMPID.Text = .Cells("SYSBH").Value.ToString()
                DeptCodeBox.Text = .Cells("部门编号").Value.ToString()
                DeptNameBox.Text = .Cells("部门名称").Value.ToString()
                txtBMID.Text = .Cells("部门序号").Value.ToString()
            End With
        Next

    End Sub


End Class
