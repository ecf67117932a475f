' Edits asset repair records held in one master table, with list filtering, picker dialogs and a
' live amount total. Table names, key column, search columns and order clause come from myhashTab,
' and edtForm carries the shared adapter, dataset and filter strings. oInitData must run before
' any list reload because it rewires edtForm and rebuilds Buildwhe from the filter controls. The
' tree click, the two quick-filter buttons and the framework then compose the same SELECT from
' Mainsel, Limitwhe, Buildwhe and Buildord. Saves and deletes go through edtForm.MainAdpt.Update
' followed by AcceptChanges.
Imports MicoLibrary
Imports MicoLibrary.sysUtils

Public Class AssetRepairForm
    Inherits RALBETRA.ufrmTabOne

    ''' <summary>
    ''' Prepares a blank record: numeric and id boxes start at "0", the repair date is today in
    ''' yyyy-MM-dd, and the creator boxes get the logged-in number, name and a timestamp. The status
    ''' box takes the value under HJ1_KSZT.
    ''' </summary>
    Friend Overrides Function oAddData() As Boolean

        ' When AUTOBH is "1", a new number goes into StrbhControl, which oInitData binds to
        ' txtJHBH; otherwise the user types it.
        If myhashTab.Item("AUTOBH") = "1" Then edtForm.StrbhControl.Text = edtForm.GetNewNO(6)
        txtWXSL.Text = "0"
        txtSJRQ.Text = "0"
        txtEMPID.Text = "0"
        txtTYPID.Text = "0"
        txtBMID.Text = "0"
        txtZCID.Text = "0"
        txtDJ.Text = "0"
        txtJE.Text = "0"
        txtWXRQ.Text = Format(Date.Today, "yyyy-MM-dd")
        TextBox38.Text = pubEmpNo
        TextBox37.Text = pubEmpNam
        ' Date plus long time string. oSavData copies this text into CRTDAT unchanged.
        TextBox36.Text = Format(Date.Today, "yyyy-MM-dd") & " " & TimeOfDay.ToLongTimeString.Trim
        txtSHZT.Text = myhashTab("HJ1_KSZT")
        picPhoto.Image = Nothing
        txtJHBH.Focus()

        Return True
    End Function

    Friend Overrides Function oRefresh() As Boolean

        ' Re-runs the load handler, so the department list is refilled and reset to "全部".
        ufrmZcwx_Load(Nothing, Nothing)
        Return True
    End Function


    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean

        Return True
    End Function
    ''' <summary>
    ''' Fills the department filter combo from the departments table, keeping only rows with
    ''' AVAID='T'.
    ''' </summary>
    Private Sub ufrmZcwx_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '+++++++++++++++++++++++++++++单头转入++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

        getFieldValues("departments", "部門名稱", "where (AVAID='T')", True, pubTempHash2, cmb1BM)
        ' "全部" is appended last and selected. oInitData treats that exact text as no department
        ' filter.
        cmb1BM.Items.Add("全部")
        cmb1BM.SelectedIndex = cmb1BM.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Runs after the form is visible. It calls the base oInitData, not this class's override, so
    ''' no filter fields are read yet. It then builds the asset-type tree from vTbzctyp.
    ''' </summary>
    Private Sub ufrmZcwx_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call MyBase.oInitData() '先定义一个窗体界面
        ReadNode(tvData.Nodes, 0, "vTbzctyp", "") '展开树状栏位
        If tvData.GetNodeCount(True) > 0 Then
            ' Child nodes are loaded only when the first pass produced at least one node.
            ReadChild(tvData.Nodes, 0, "vTbzctyp")
            If Not tvData.TopNode Is Nothing Then tvData.TopNode.Expand()  '展开第一个跟节点
        End If
        ' The asset number can only be filled through the btnCopy picker, which also sets the
        ' matching id fields.
        txtZCBH.ReadOnly = True
        tvData.SendToBack()
        pnlBottom.SendToBack()
        pnlBottomts.SendToBack()

    End Sub

    ''' <summary>
    ''' Enter (13) and Down (40) move focus forward; Up (38) moves it back. Only tab-stop controls
    ''' are chosen, nested containers are searched, and focus does not wrap past the last or first
    ''' control.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGGXH.KeyDown, txtDW.KeyDown, txtMEMO.KeyDown, txtZCMC.KeyDown, txtZCBH.KeyDown
        '用于控制用回车,上下键代替tab键使用
        Try
            If (e.KeyValue = 13) Or (e.KeyValue = 40) Then
                SelectNextControl(CType(sender, System.Windows.Forms.Control), True, True, True, False)

            ElseIf (e.KeyValue = 38) Then
                SelectNextControl(CType(sender, System.Windows.Forms.Control), False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list for the selected asset type and its descendants down to two levels. The
    ''' showCursor and closeAll calls bracket the query.
    ''' </summary>
    Private Sub tvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim strBH As String = "0"
        If tvData.SelectedNode Is Nothing Then Exit Sub
        Call showCursor(Me)
        ' oInitData resets edtForm, but the next step replaces Buildwhe outright. Keyword, date,
        ' department and numeric filters are therefore not part of a tree-driven reload.
        If oInitData() Then '先定义一个窗体界面
            ' The node Tag is split by ParseBH and the number part is kept.
            strBH = ParseBH(tvData.SelectedNode.Tag, True)  '将字符串分成两份   返回另外一份数据
            ' Matches rows whose TYPID is the selected id, a child of it, or a grandchild of it.
            ' The "0" prefix keeps the SQL valid when strBH is empty: "12" becomes 012, which
            ' compares as 12, and "" becomes 0.
            edtForm.Buildwhe = " ((TYPID=0" & strBH & ")" & " OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" & strBH & ")) OR ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" & strBH & "))) ))"
            ' Mainsel falls back to "*" when blank. The optional Limitwhe and Buildwhe parts are
            ' appended with "and" after the "(1=1)" anchor.
            pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
            pubStrTmp1 += returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
            pubStrTmp1 += returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
            edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
            ' The table is cleared before Fill so rows from the previous filter do not stay mixed
            ' in.
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
            edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
        End If
        Call closeAll(Me)
    End Sub

    ''' <summary>
    ''' Binds edtForm to this form's controls and data objects, then builds Buildwhe. It starts from
    ''' "(1=1)" and appends one "and (...)" group per filled-in filter. It always returns True.
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Dim strFilter As String = ""
        ' Kind 99 ties the HJ1 status, user, date and number boxes below to the framework's
        ' approval handling.
        edtForm.FormKind = 99  '单头审核带增删头   对应主档中的待审核,已审核
        edtForm.HJ1_Stat = txtSHZT
        edtForm.HJ1_User = txtSHNAM
        edtForm.HJ1_Date = txtSHDAT
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False
        edtForm.StrbhControl = txtJHBH
        edtForm.EditContain1 = pnlCheck
        edtForm.EditContain2 = TabPage2
        edtForm.PrintRepName = ""
        edtForm.MainAdpt = adtMain
        edtForm.Mainds = DsMain
        edtForm.Mainsel = "*"
        edtForm.Buildwhe = "(1=1)"
        '=============以下为关键字查询===========================
        If (TextBox1.Text.Trim <> "") Then
            ' Each configured search column ZD1 to ZD5 adds " or (column like '%text%')". A blank
            ' configuration entry adds nothing.
            strFilter += returnStr(myhashTab("ZD1").ToString.Trim <> "", " or (" & myhashTab("ZD1").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            strFilter += returnStr(myhashTab("ZD2").ToString.Trim <> "", " or (" & myhashTab("ZD2").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            strFilter += returnStr(myhashTab("ZD3").ToString.Trim <> "", " or (" & myhashTab("ZD3").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            strFilter += returnStr(myhashTab("ZD4").ToString.Trim <> "", " or (" & myhashTab("ZD4").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            strFilter += returnStr(myhashTab("ZD5").ToString.Trim <> "", " or (" & myhashTab("ZD5").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            ' Drops the first three characters, the leading " or". Example: with ZD1=ZCMC,
            ' ZD2=ZCBH and text "pc", the result is " (ZCMC like …) or (ZCBH like …)", which is
            ' then wrapped in "and (...)".
            If (strFilter.Trim <> "") Then strFilter = strFilter.Substring(3, strFilter.Length - 3)
        End If
        '==========================以下第一行为创建单头用SQL命令,接下来为创建条件==========================
        edtForm.Buildwhe += returnStr(strFilter.Trim = "", "", " and (" & strFilter & ")")
        strFilter = ""
        ' A date range is applied only when the box is ticked and a date column is configured
        ' under MASTDAT. Both ends are inclusive through BETWEEN.
        If (chkDat.Checked = True) And (myhashTab("MASTDAT").ToString <> "") Then
            strFilter = "(" & myhashTab("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            strFilter += AddYh(dat2.Text, 3) & ")"
        End If
        '=======================时间查询栏位=================================
        edtForm.Buildwhe += returnStr(strFilter.Trim = "", "", " and (" & strFilter & ")")
        strFilter = ""
        If (cmb1BM.Text.Trim <> "全部") Then
            ' Compares the trimmed BMMC value with the combo text as an N-prefixed literal.
            strFilter = "(rtrim(ltrim(BMMC))=" & "N" & AddYh(cmb1BM.Text.Trim, 3) & ")"
        End If

        edtForm.Buildwhe += returnStr(strFilter.Trim = "", "", " and (" & strFilter & ")")

        strFilter = ""
        If (txt1SL.Text.Trim <> "") And (cmb1FHSL.Text <> "") Then
            ' The column, the operator text from the combo, "0" and the number are joined.
            ' Example: ">=" with "5" gives "(WXSL>=05)". The "0" keeps a leading digit, and the
            ' invariant culture keeps the decimal point as ".".
            strFilter = "(WXSL" & cmb1FHSL.Text.Trim & "0" & Val(txt1SL.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
        End If

        edtForm.Buildwhe += returnStr(strFilter.Trim = "", "", " and (" & strFilter & ")")

        strFilter = ""
        If (txt1DJ.Text.Trim <> "") And (cmb1FHDJ.Text <> "") Then
            strFilter = "(DJ" & cmb1FHDJ.Text.Trim & "0" & Val(txt1DJ.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
        End If

        edtForm.Buildwhe += returnStr(strFilter.Trim = "", "", " and (" & strFilter & ")")

        strFilter = ""
        If (txt1JE.Text.Trim <> "") And (cmb1FHJE.Text <> "") Then
            strFilter = "(JE" & cmb1FHJE.Text.Trim & "0" & Val(txt1JE.Text.Trim).ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
        End If
        edtForm.Buildwhe += returnStr(strFilter.Trim = "", "", " and (" & strFilter & ")")

        '=================以下为排序栏位、线==============================
        edtForm.Buildord = myhashTab("ORDERPX")
        ' Points the framework's signature image at picSH.
        picSign1 = picSH

        Return True

    End Function

    ''' <summary>
    ''' Finds the current record by the key in lbSysbh; Rows.Find requires the table to have a
    ''' primary key. It deletes the row and writes the change through the adapter, or returns False
    ''' when the key is not in the loaded table.
    ''' </summary>
    Friend Overrides Function oDelData() As Boolean

        Dim findRow As DataRow
        findRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        If Not findRow Is Nothing Then
            findRow.Delete()
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
            '==========================================
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
            dgvView.Refresh()
            dgvView.Update()
            Return True
        End If
        Return False


    End Function

    ''' <summary>
    ''' Validates, inserts or updates one row keyed by lbSysbh, and writes it through the adapter.
    ''' The checks run in this order: sender name, quantity, then number. The first failing check
    ''' shows its message and returns False.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean

        Dim existRow As Boolean
        Dim findRow As DataRow
        Dim isAutoBH As Boolean
        Dim strTmp As String
        If (txtEMPMC.Text = "") Then
            MsgBox(readValue("送修人不能为空！", ShowTyp))
            Return False
        End If
        ' An empty quantity counts as 0 and is rejected, as is any negative value.
        If (CDbl(IIf(txtWXSL.Text = "", "0", txtWXSL.Text.Trim)) <= 0) Then
            MsgBox(readValue("维修数量不能为0！", ShowTyp))
            Return False
        End If
        If (txtJHBH.Text = "") Then
            MsgBox(readValue("编号不能为空！", ShowTyp))
            Return False
        End If
        findRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        existRow = Not (findRow Is Nothing)
        ' For a new row, the chosen number is looked up in the key column MASTKEYSTR so the same
        ' number cannot be inserted twice.
        If Not existRow Then
            strTmp = readValue(getFieldValue(myhashTab("MASTTAB").ToString.Trim, myhashTab("MASTKEYSTR").ToString.Trim, " where " & myhashTab("MASTKEYSTR").ToString.Trim & "=N" & AddYh(edtForm.StrbhControl.Text.Trim, 3)), "")
            If (strTmp.Trim <> "") Then
                isAutoBH = (myhashTab.Item("AUTOBH") = "1")
                ' With auto-numbering on, a taken number is replaced silently. This happens before
                ' the fields are copied, so WXBH receives the new number.
                If isAutoBH Then
                    edtForm.StrbhControl.Text = edtForm.GetNewNO(6)
                Else
                    MsgBox(readValue("此编号现在已被占用，请手动将序号上调之后再保存！", ShowTyp), , readValue("提醒", ShowTyp))
                    Return False
                End If
            End If
            ' The new row is built detached and added to the table only after every field is set.
            findRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).NewRow
        Else
            findRow.BeginEdit()
        End If
        '==================================================
        findRow("SYSBH") = lbSysbh.Text.Trim
        ' Blank id and numeric boxes are stored as "0" rather than as empty strings.
        findRow("ZCID") = IIf(txtZCID.Text.Trim = "", "0", txtZCID.Text.Trim) '系统编号
        findRow("BMID") = IIf(txtBMID.Text.Trim = "", "0", txtBMID.Text.Trim) '系统编号
        findRow("EMPID") = IIf(txtEMPID.Text.Trim = "", "0", txtEMPID.Text.Trim) '系统编号
        findRow("WXBH") = txtJHBH.Text.Trim '维修编号
        findRow("BMBH") = txtBMBH.Text.Trim '部门编号
        findRow("BMMC") = txtBMMC.Text.Trim '部门名称
        findRow("EMPBH") = txtEMPBH.Text.Trim
        findRow("EMPMC") = txtEMPMC.Text.Trim '名称
        findRow("ZCBH") = txtZCBH.Text.Trim '资产编号
        findRow("ZCMC") = txtZCMC.Text.Trim '名称
        findRow("GGXH") = txtGGXH.Text.Trim '配置
        findRow("WXRQ") = txtWXRQ.Text.Trim '维修日期
        findRow("WXGYS") = txtWXGYS.Text.Trim '维修单位
        findRow("SJRQ") = IIf(txtSJRQ.Text.Trim = "", "0", txtSJRQ.Text.Trim)
        findRow("WXSL") = IIf(txtWXSL.Text.Trim = "", "0", txtWXSL.Text.Trim) '维修数量
        findRow("GHPJ") = txtGHPJ.Text.Trim '更换部件
        findRow("DW") = txtDW.Text.Trim '单位
        findRow("DJ") = IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim) '单价
        ' JE is written only when the loaded table has that column, so the same form works against
        ' tables without it.
        If (edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("JE")) Then
            findRow("JE") = IIf(txtJE.Text.Trim = "", "0", txtJE.Text.Trim) '金额
        End If
        findRow("MEMO") = txtMEMO.Text.Trim '备注
        ' Creator fields are copied from their boxes on every save, edits included. They keep
        ' whatever oAddData or the loaded record put there.
        findRow("CRTGH") = TextBox38.Text.Trim
        findRow("CRTNAM") = TextBox37.Text.Trim
        findRow("CRTDAT") = TextBox36.Text.Trim
        '=======================================================
        If Not existRow Then
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(findRow)
        Else
            findRow.EndEdit()
        End If
        '=======================提交order=============================================
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        '==========================================
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        dgvView.Refresh()
        dgvView.Update()
        Return True


    End Function


    '服务==============================================================================================
    Private Sub btnWXRQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnJYRQ.Click
        ' Opens the date picker for the repair date; the handler is wired to btnJYRQ.
        showDat(txtWXRQ)
    End Sub

    Private Sub chkView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkView.Click
        ' The checkbox state shows or hides the type tree.
        tvData.Visible = chkView.Checked
        If Not tvData.TopNode Is Nothing Then tvData.TopNode.Expand()

    End Sub
    ''' <summary>
    ''' Opens a picker over vtbzclist1 and copies the chosen asset's number, name, spec, unit,
    ''' price, stock, type and id into the form. It then loads that asset's picture.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        Dim frmTmp As New ufrmShowtip
        frmTmp.thisCheck = False
        frmTmp.thisImport = True
        frmTmp.thisCondition = True
        frmTmp.thisFilter = ""
        frmTmp.treeView = "vTbzctyp" '界面如果有帶treeview(view要去除状态栏位)
        frmTmp.colSYSBH = "SYSBH"
        frmTmp.colTABLE = "vTbzclist1"
        frmTmp.colTYPID = "TYPID"
        ' Four segments joined by "@": the aliased column list, the row condition, the order
        ' clause and the source table. The cell lookups below use these aliases, so a renamed
        ' alias breaks the copy.
        frmTmp.thisSql = "ZCBH 资产编号,ZCMC 资产名称,GGXH 资产配置,DW 单位,BDFS 借用状态,JJYT 资产用途,isnull(KCSL,0) 库存数,isnull(JCSL,0) 借出数,isnull(DJ,0) 单价,isnull(JTZJ,0) 是否折旧,ZJFF 折旧方法,JFLB 计提方向,TYPNAM 资产类型,TYPBH 类型编号,TYPID 类型序号,SYSBH" & _
            "@" & "(DB=0)" & _
            "@" & "order by ZCBH" & _
            "@" & "vtbzclist1" '==== 此命令与数据库栏位顺序要一致
        frmTmp.Tag = Me.Tag '一定要将先前窗体的TAG拿过来 框架才会处理相对应命令
        ' The picker returns its chosen rows through pubTempHash2. Clearing it first stops an
        ' earlier selection from being reused if nothing is picked.
        pubTempHash2.Clear()
        frmTmp.ShowDialog()              'modal用法
        ' When several rows come back, each one overwrites the boxes, so the last one wins.
        For Each drTmp As DataGridViewRow In pubTempHash2.Values
            txtZCBH.Text = readValue(drTmp.Cells("资产编号").Value, "")
            txtZCMC.Text = readValue(drTmp.Cells("资产名称").Value, "")
            txtGGXH.Text = readValue(drTmp.Cells("资产配置").Value, "")
            txtDW.Text = readValue(drTmp.Cells("单位").Value, "")
            txtDJ.Text = readValue(drTmp.Cells("单价").Value, "")
            ' SJRQ receives the stock count from the picker.
            txtSJRQ.Text = readValue(drTmp.Cells("库存数").Value, "")
            txtTYPBH.Text = readValue(drTmp.Cells("类型编号").Value, "")
            txtTYPID.Text = readValue(drTmp.Cells("类型序号").Value, "")
            txtZCID.Text = drTmp.Cells("SYSBH").Value.ToString
        Next
        frmTmp.Dispose()
        picPhoto.Image = Nothing
        ' The picture is loaded only when the first tab is not selected and a real asset id is
        ' present.
        If (tcMain.SelectedIndex = 0) Or (txtZCMC.Text.Trim = "") Or (txtZCID.Text = "0") Or (txtZCID.Text = "") Then Exit Sub
        ' Looks up the stored file row for this asset under FilesN='GDZC'. When none exists, id
        ' "0" is passed to showPicout.
        Dim strSql As String = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(txtZCID.Text.Trim, 3))
        strSql = IIf(strSql = "", "0", strSql) '再系统表中第一笔数据 ,不知道如何插入不能为0
        showPicout(picPhoto, "t_cusfiles", "FILES", "ID", strSql.Trim)

    End Sub
    ''' <summary>
    ''' Numeric boxes accept only digits, backspace and one decimal point.
    ''' </summary>
    Private Sub txtEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDJ.KeyPress, txt1SL.KeyPress, txt1JE.KeyPress, txtWXSL.KeyPress, txt1DJ.KeyPress

        '只能输入数字及小数点
        Dim tmpChar As Char = e.KeyChar
        ' A second "." is refused when the box already holds one.
        If (tmpChar.ToString.Trim = ".") And (CType(sender, TextBox).Text).IndexOf(".") >= 0 Then
            e.Handled = True '不让输入小数点
            Exit Sub
        End If  '这是为了防止输入第二个小数点

        If (IsNumeric(e.KeyChar) = True) Or (e.KeyChar = Chr(8)) Or (e.KeyChar = ".") Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The date box cannot be typed into. Backspace clears it entirely, a digit opens the date
    ''' picker, and any other key is dropped.
    ''' </summary>
    Private Sub DelDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWXRQ.KeyPress
        If e.KeyChar = Chr(8) Then '按退格键除时间
            CType(sender, TextBox).Text = ""
            e.Handled = False
            Exit Sub  '退格键 用ascall时 值为8
        End If
        If (IsNumeric(e.KeyChar) = True) Then
            showDat(CType(sender, TextBox))
            e.Handled = True
        Else

            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Recomputes JE as quantity times unit price after each key in either box. Example: 3 and 12.5
    ''' give "37.50". Val reads only the leading numeric part, and a blank counts as 0.
    ''' </summary>
    Private Sub edtNumeric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDJ.KeyUp, txtWXSL.KeyUp
        '用于实时计算单价和其他相关联的值
        Dim dblValue1 As Double '数量R
        Dim dblValue2 As Double  '单价R
        dblValue1 = Val((IIf(txtWXSL.Text.Trim = "", "0", txtWXSL.Text.Trim))) '数量
        dblValue2 = Val((IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim))) '单价
        txtJE.Text = Format(dblValue1 * dblValue2, "0.00") '金额
    End Sub
    ''' <summary>
    ''' Repeats the JE calculation when focus leaves either box, so the total is also correct after
    ''' a paste or a programmatic change.
    ''' </summary>
    Private Sub leaveNumeric_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDJ.Leave, txtWXSL.Leave
        Dim dblValue1 As Double '数量R
        Dim dblValue2 As Double  '单价R
        dblValue1 = Val((IIf(txtWXSL.Text.Trim = "", "0", txtWXSL.Text.Trim))) '数量
        dblValue2 = Val((IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim))) '单价
        txtJE.Text = Format(dblValue1 * dblValue2, "0.00") '金额

    End Sub
    Private Sub leaveDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWXRQ.Leave
        ' Only the length is checked. Ten characters matches the yyyy-MM-dd text that the picker
        ' and oAddData write; any other non-empty text is cleared.
        If ((CType(sender, TextBox).Text.Length <> 10) And (CType(sender, TextBox).Text.Trim <> "")) Then
            MsgBox(readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", ShowTyp))
            CType(sender, TextBox).Text = ""
        End If
    End Sub
    '添加读取图片的语句
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged

        ' Same picture logic as the end of btnCopy_Click, run whenever the tab changes.
        picPhoto.Image = Nothing
        If (tcMain.SelectedIndex = 0) Or (txtZCMC.Text.Trim = "") Or (txtZCID.Text = "0") Or (txtZCID.Text = "") Then Exit Sub
        Dim strSql As String = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(txtZCID.Text.Trim, 3))
        strSql = IIf(strSql = "", "0", strSql) '再系统表中第一笔数据 ,不知道如何插入不能为0
        showPicout(picPhoto, "t_cusfiles", "FILES", "ID", strSql.Trim)
    End Sub


    Private Sub cmb1FHSL_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb1FHSL.SelectedValueChanged
        ' With no operator chosen, the value box is locked and reset to "0". oInitData skips a
        ' filter whose operator is blank, so that "0" is never used.
        txt1SL.ReadOnly = cmb1FHSL.Text.Trim = ""
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)

    End Sub

    Private Sub cmb1FHDJ_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb1FHDJ.SelectedValueChanged
        txt1DJ.ReadOnly = cmb1FHDJ.Text.Trim = ""
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub
    Private Sub cmb1FHJE_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmb1FHJE.SelectedValueChanged
        txt1JE.ReadOnly = cmb1FHJE.Text.Trim = ""
        txt1JE.Text = IIf(txt1JE.ReadOnly, "0", txt1JE.Text)
    End Sub

    ''' <summary>
    ''' Quick filter: rows where JYSL exceeds GHSL, with nulls counted as 0. It sets Buildwhe
    ''' directly without oInitData, so the form's other filters are not applied, while Limitwhe and
    ''' Buildord still are.
    ''' </summary>
    Private Sub btn1BFQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1BFQL.Click
        edtForm.Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0))"
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 += returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 += returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))

    End Sub

    Private Sub btnLJBX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLJBX.Click
        ' Same JYSL>GHSL condition, further limited to EMPID values found in Employees where
        ' ZZZT=N'在职' and 離職日期 is non-empty.
        edtForm.Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0)) and (EMPID in (select SYSBH from Employees where (ZZZT=N'在职') and (isnull(離職日期,'')<>'')))"
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 += returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 += returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

    Private Sub dgvView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvView.CellFormatting
    End Sub

    ''' <summary>
    ''' Opens an employee picker over employees, excluding rows whose 部門 is 'away'. It copies the
    ''' chosen person's number, name and id and the department number, name and id into the form.
    ''' </summary>
    Private Sub btnXcg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXcg.Click
        Dim frmTmp As New ufrmShowtip
        frmTmp.thisCheck = False
        frmTmp.thisImport = True
        frmTmp.thisCondition = True
        frmTmp.thisFilter = ""
        frmTmp.treeView = "vdepartments" '界面如果有帶treeview(view要去除状态栏位)
        frmTmp.colSYSBH = "SYSBH"
        frmTmp.colTABLE = "employees"
        frmTmp.colTYPID = "PwdValidDays"
        ' The alias 部门序号 is taken from PwdValidDays, and that value goes into txtBMID below. The
        ' aliases must match the cell names used in the loop.
        frmTmp.thisSql = "員工編號 编号,員工姓名 姓名,籍貫 籍贯,職務 岗位类别,DEPT 部门名称,就職日期 试用日期,isnull(NJDAYY,0) 年假剩余天数,部門 部门编号,isnull(PwdValidDays,0) 部门序号,sysbh" & _
           "@" & "(部門<>'away')" & _
           "@" & "order by 員工姓名" & _
           "@" & "employees" '==== 此命令与数据库栏位顺序要一致
        frmTmp.Tag = Me.Tag '一定要将先前窗体的TAG拿过来 框架才会处理相对应命令
        pubTempHash2.Clear()
        frmTmp.ShowDialog()              'modal用法
        For Each drTmp As DataGridViewRow In pubTempHash2.Values
            txtEMPBH.Text = drTmp.Cells("编号").Value.ToString
            txtEMPMC.Text = drTmp.Cells("姓名").Value.ToString
            txtEMPID.Text = drTmp.Cells("SYSBH").Value.ToString
            txtBMBH.Text = drTmp.Cells("部门编号").Value.ToString
            txtBMMC.Text = drTmp.Cells("部门名称").Value.ToString
            txtBMID.Text = drTmp.Cells("部门序号").Value.ToString
        Next
    End Sub
End Class
