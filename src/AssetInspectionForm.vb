Imports MicoLibrary
Imports MicoLibrary.sysUtils

Public Class AssetInspectionForm

    ''' <summary>
    ''' Prepares the editing controls for a new record. When the AUTOBH setting is "1", the number
    ''' box referenced by edtForm.StrbhControl gets a value from GetNewNO(6). The id, quantity and
    ''' DJ boxes are reset to "0" so the fallbacks in oSavData and the numeric key filter start from
    ''' a number. The status box takes the HJ1_KSZT setting.
    ''' </summary>
    Friend Overrides Function oAddData() As Boolean
        If myhashTab("AUTOBH") = "1" Then
            edtForm.StrbhControl.Text = edtForm.GetNewNO(6)

        End If
        txtDJSL.Text = "0"
        txtEMPID.Text = "0"
        txtTYPID.Text = "0"
        txtBMID.Text = "0"
        txtZCID.Text = "0"
        txtPCID.Text = "0"
        txtDJ.Text = "0"
        txtDJGYS.Text = "设备工程部"
        txtDJRQ.Text = Format(Date.Today, "yyyy-MM-dd")
        ' The first item is chosen only when the list has items and the combo shows no text;
        ' otherwise the current SelectedIndex is kept. Both IIf branches are evaluated, but
        ' neither has side effects.
        cmbDJFF.SelectedIndex = IIf(cmbDJFF.Items.Count > 0 And cmbDJFF.Text.Trim = "", 0, cmbDJFF.SelectedIndex)
        ' TextBox38, TextBox37 and TextBox36 hold the creator number, name and timestamp that
        ' oSavData writes to CRTGH, CRTNAM and CRTDAT. The timestamp is yyyy-MM-dd, a space, then
        ' the long time string.
        TextBox38.Text = pubEmpNo
        TextBox37.Text = pubEmpNam
        TextBox36.Text = Format(Date.Today, "yyyy-MM-dd") & " " & TimeOfDay.ToLongTimeString().Trim
        txtSHZT.Text = myhashTab("HJ1_KSZT")
        picPhoto.Image = Nothing
        txtDJBH.Focus()
        Return True
    End Function

    ''' <summary>
    ''' Reruns the Load handler directly with Nothing for sender and event arguments, so both combo
    ''' lists are filled again.
    ''' </summary>
    Friend Overrides Function oRefresh() As Boolean
        '刷新
        AssetInspectionForm_Load(Nothing, Nothing)
        Return True
    End Function

    ''' <summary>
    ''' Returns True without printing; intStart is never read.
    ''' </summary>
    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Fills cmbDJFF from tbsystyp rows of kind 点检方案 and cmb1BM from departments with AVAID='T'. It
    ''' then appends 全部 as the last item and selects it, so oInitData adds no department filter by
    ''' default.
    ''' </summary>
    Private Sub AssetInspectionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getFieldValues("tbsystyp", "val", "where kind=N'点检方案'", True, pubTempHash2, cmbDJFF)
        getFieldValues("departments", "部門名稱", "where (AVAID='T')", True, pubTempHash2, cmb1BM)
        cmb1BM.Items.Add("全部")
        cmb1BM.SelectedIndex = cmb1BM.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Runs the base oInitData, then loads the vTbzctyp root level into tvData. The child level is
    ''' read only when GetNodeCount(True), which counts nodes at every depth, finds at least one
    ''' node. SendToBack changes the z-order of the three controls, and WinForms also uses that
    ''' order to lay out docked controls.
    ''' </summary>
    Private Sub AssetInspectionForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MyBase.oInitData()
        ReadNode(tvData.Nodes, 0, "vTbzctyp", "")
        If tvData.GetNodeCount(True) > 0 Then
            ReadChild(tvData.Nodes, 0, "vTbzctyp")
            If tvData.TopNode IsNot Nothing Then
                tvData.TopNode.Expand()
            End If
        End If
        ' txtZCBH is read-only, so the asset number can only arrive through the btnCopy picker.
        txtZCBH.ReadOnly = True
        tvData.SendToBack()
        pnlBottom.SendToBack()
        pnlBottomts.SendToBack()
    End Sub


    ''' <summary>
    ''' Enter or Down moves focus forward and Up moves it back. The arguments limit
    ''' SelectNextControl to tab-stop controls, include nested controls and do not wrap past the
    ''' first or last control.
    ''' </summary>
    Private Sub txt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtZCMC.KeyDown, txtZCBH.KeyDown, txtDW.KeyDown, txtMEMO.KeyDown, txtGGXH.KeyDown
        Try
            If e.KeyValue = Keys.Enter Or e.KeyValue = Keys.Down Then
                SelectNextControl(sender, True, True, True, False)
            ElseIf e.KeyValue = Keys.Up Then
                SelectNextControl(sender, False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub

    ''' <summary>
    ''' Filters the grid by the selected asset type. It calls oInitData to bind edtForm, then
    ''' overwrites Buildwhe with a type-only clause, so the keyword, date, department and comparison
    ''' filters from oInitData are not applied here.
    ''' </summary>
    Private Sub tvData_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim strTmp1 As String = "0"
        If tvData.SelectedNode Is Nothing Then Exit Sub
        showCursor(Me)
        ' The jump to gExit makes sure closeAll(Me) runs after showCursor(Me) on both the failure
        ' path and the normal path.
        If oInitData() = False Then GoTo gExit
        ' The parsed value is placed after a literal 0. A result of 15 gives TYPID=015, which
        ' compares as 15, and an empty result gives TYPID=0.
        strTmp1 = ParseBH(tvData.SelectedNode.Tag, True)
        ' The three OR'd clauses match the selected type, its direct children by PREID, and its
        ' grandchildren. Types three or more levels down are not matched.
        edtForm.Buildwhe = " ((TYPID=0" & strTmp1 & ") OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" & strTmp1 & ")) OR" & _
        " ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" & strTmp1 & "))) ))"
        ' The (1=1) seed lets every optional clause begin with " and ". An empty Mainsel becomes
        ' "*", Limitwhe is appended as it stands and Buildwhe is wrapped in parentheses.
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 &= returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 &= returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        ' Buildord is appended straight after the where text, so it has to carry its own leading
        ' space and order-by keyword.
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        ' Clearing before Fill leaves the table holding only rows that match the new filter.
        ' Without it, rows from the previous query would stay in the grid.
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
gExit:
        closeAll(Me)
    End Sub

    ''' <summary>
    ''' Binds edtForm to this form's status boxes, panels, adapter and dataset. It then rebuilds
    ''' Buildwhe from the search panel: starting from "(1=1)", it appends " and (...)" once for each
    ''' active filter.
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Dim buildTmp1 As String = ""

        edtForm.FormKind = 99

        edtForm.HJ1_Stat = txtSHZT
        edtForm.HJ1_User = txtSHNAM
        edtForm.HJ1_Date = txtSHDAT
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False
        edtForm.StrbhControl = txtDJBH
        edtForm.EditContain1 = pnlCheck
        edtForm.EditContain2 = TabPage2
        edtForm.PrintRepName = ""

        edtForm.MainAdpt = adtMain
        edtForm.Mainds = DsMain
        edtForm.Mainsel = "*"
        edtForm.Buildwhe = "(1=1)"

        ' Each non-empty column name in ZD1 to ZD5 adds " or (column like pattern)", with the
        ' search text wrapped in % signs. Substring(3) removes the leading " or". For example,
        ' names in ZD1 and ZD2 with text AB give "(ZD1col like …) or (ZD2col like …)" with one
        ' leading space left.
        If Me.TextBox1.Text.Trim <> "" Then
            buildTmp1 &= returnStr(myhashTab("ZD1").ToString.Trim = "", "", " or (" & myhashTab("ZD1").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")")
            buildTmp1 &= returnStr(myhashTab("ZD2").ToString.Trim = "", "", " or (" & myhashTab("ZD2").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")")
            buildTmp1 &= returnStr(myhashTab("ZD3").ToString.Trim = "", "", " or (" & myhashTab("ZD3").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")")
            buildTmp1 &= returnStr(myhashTab("ZD4").ToString.Trim = "", "", " or (" & myhashTab("ZD4").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")")
            buildTmp1 &= returnStr(myhashTab("ZD5").ToString.Trim = "", "", " or (" & myhashTab("ZD5").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")")
            If buildTmp1.Trim <> "" Then buildTmp1 = buildTmp1.Substring(3, buildTmp1.Length - 3)
        End If
        edtForm.Buildwhe &= returnStr(buildTmp1.Trim = "", "", " and (" & buildTmp1 & ")")

        buildTmp1 = ""
        ' Applies only when chkDat is checked and MASTDAT names a column. The dat1 and dat2 text
        ' serve as the inclusive BETWEEN bounds.
        If Me.chkDat.Checked And myhashTab("MASTDAT").ToString <> "" Then
            buildTmp1 = "(" & myhashTab("MASTDAT").ToString.Trim & " between " & AddYh(Me.dat1.Text, 3) & " and "
            buildTmp1 &= AddYh(Me.dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe &= returnStr(buildTmp1.Trim = "", "", " and (" & buildTmp1 & ")")

        buildTmp1 = ""
        ' Skipped when 全部 is selected. Otherwise BMMC is trimmed on both sides and compared with
        ' the N-prefixed value.
        If Me.cmb1BM.Text.Trim <> "全部" Then
            buildTmp1 = "(rtrim(ltrim(BMMC))=N" & AddYh(Me.cmb1BM.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe &= returnStr(buildTmp1.Trim = "", "", " and (" & buildTmp1 & ")")


        buildTmp1 = ""
        ' The operator text from cmb1FHSL is placed between DJSL and the number, with "0" in front
        ' of the number. The operator >= and the text 5 give "(DJSL>=05)". IsNumeric keeps
        ' non-numeric text out of the clause.
        If Me.txt1SL.Text.Trim <> "" And Me.cmb1FHSL.Text <> "" And IsNumeric(Me.txt1SL.Text.Trim) Then
            buildTmp1 = "(DJSL" & Me.cmb1FHSL.Text.Trim & "0" & Me.txt1SL.Text.Trim & ")"
        End If
        edtForm.Buildwhe &= returnStr(buildTmp1.Trim = "", "", " and (" & buildTmp1 & ")")

        buildTmp1 = ""
        ' Builds the same kind of clause for the DJ column from cmb1FHDJ and txt1DJ, for example
        ' "(DJ<03)".
        If Me.txt1DJ.Text.Trim <> "" And Me.cmb1FHDJ.Text <> "" And IsNumeric(Me.txt1DJ.Text.Trim) Then
            buildTmp1 = "(DJ" & Me.cmb1FHDJ.Text.Trim & "0" & Me.txt1DJ.Text.Trim & ")"
        End If
        edtForm.Buildwhe &= returnStr(buildTmp1.Trim = "", "", " and (" & buildTmp1 & ")")

        edtForm.Buildord = myhashTab("ORDERPX")

        picSign1 = picSH

        Return True
    End Function

    ''' <summary>
    ''' Locates the record by primary key using the lbSysbh text. Rows.Find throws if the table has
    ''' no primary key. The row is deleted, Update sends the delete to the database and
    ''' AcceptChanges clears the row state. The method returns False when no row matches.
    ''' </summary>
    Friend Overrides Function oDelData() As Boolean
        Dim objRow As DataRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        If objRow IsNot Nothing Then
            objRow.Delete()
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
            dgvView.Refresh()
            dgvView.Update()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Checks the date, sender name, quantity and number in that order and stops at the first
    ''' failure. It then edits the row found by lbSysbh or builds a new one, and saves through
    ''' MainAdpt.Update.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        Dim objRow As DataRow
        Dim recExists As Boolean
        Dim bkBh As String

        If txtDJRQ.Text = "" Then MsgBox(readValue("检查日期不能为空！", ShowTyp)) : Return False
        If txtEMPMC.Text = "" Then MsgBox(readValue("送检人不能为空！", ShowTyp)) : Return False
        ' An empty txtDJSL counts as 0, so an empty or zero quantity is rejected.
        If CDbl(IIf(txtDJSL.Text = "", "0", txtDJSL.Text.Trim)) <= 0 Then MsgBox(readValue("定检数量不能为0！", ShowTyp)) : Return False
        If txtDJBH.Text = "" Then MsgBox(readValue("编号不能为空！", ShowTyp)) : Return False

        objRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)

        recExists = (objRow IsNot Nothing)

        If recExists = False Then
            ' Only new records are checked against MASTKEYSTR in MASTTAB. If the number is already
            ' taken, auto-number mode draws a fresh one; otherwise the save stops and the user is
            ' asked to raise the sequence number.
            bkBh = readValue(getFieldValue(myhashTab("MASTTAB").ToString.Trim, myhashTab("MASTKEYSTR").ToString.Trim, " where " & myhashTab("MASTKEYSTR").ToString.Trim & "=N" & AddYh(edtForm.StrbhControl.Text.Trim, 3)), "")
            If bkBh.Trim <> "" Then
                If myhashTab("AUTOBH") = "1" Then
                    edtForm.StrbhControl.Text = edtForm.GetNewNO(6)
                Else
                    MsgBox(readValue("此编号现在已被占用，请手动将序号上调之后再保存！", ShowTyp), MsgBoxStyle.OkOnly, readValue("提醒", ShowTyp))
                    Return False
                End If
            End If
            objRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).NewRow()
        Else
            ' BeginEdit on an existing row groups the field writes until EndEdit is called below.
            objRow.BeginEdit()
        End If

        ' Blank id and numeric boxes are stored as "0", while text boxes are stored trimmed. The
        ' CRT fields come from the values set in oAddData.
        objRow("SYSBH") = lbSysbh.Text.Trim
        objRow("ZCID") = IIf(txtZCID.Text.Trim = "", "0", txtZCID.Text.Trim)
        objRow("PCID") = IIf(txtPCID.Text.Trim = "", "0", txtPCID.Text.Trim)
        objRow("BMID") = IIf(txtBMID.Text.Trim = "", "0", txtBMID.Text.Trim)
        objRow("EMPID") = IIf(txtEMPID.Text.Trim = "", "0", txtEMPID.Text.Trim)
        objRow("DJBH") = txtDJBH.Text.Trim
        objRow("BMBH") = txtBMBH.Text.Trim
        objRow("BMMC") = txtBMMC.Text.Trim
        objRow("EMPBH") = txtEMPBH.Text.Trim
        objRow("EMPMC") = txtEMPMC.Text.Trim
        objRow("DJFF") = cmbDJFF.Text.Trim
        objRow("ZCBH") = txtZCBH.Text.Trim
        objRow("ZCMC") = txtZCMC.Text.Trim
        objRow("GGXH") = txtGGXH.Text.Trim
        objRow("DJRQ") = txtDJRQ.Text.Trim
        objRow("DJGYS") = txtDJGYS.Text.Trim
        objRow("SJRQ") = IIf(txtSJRQ.Text.Trim = "", "", txtSJRQ.Text.Trim)
        objRow("DJSL") = IIf(txtDJSL.Text.Trim = "", "0", txtDJSL.Text.Trim)
        objRow("GHPJ") = txtGHPJ.Text.Trim
        objRow("DW") = txtDW.Text.Trim
        objRow("DJ") = IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim)
        objRow("MEMO") = txtMEMO.Text.Trim
        objRow("CRTGH") = TextBox38.Text.Trim
        objRow("CRTNAM") = TextBox37.Text.Trim
        objRow("CRTDAT") = TextBox36.Text.Trim

        ' A new row joins the table only after every field is set. Update then sends either an
        ' insert or an update, and AcceptChanges marks the rows unchanged.
        If recExists = False Then
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(objRow)
        Else
            objRow.EndEdit()
        End If
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        dgvView.Refresh()
        dgvView.Update()
        Return True
    End Function

    Private Sub btnWXRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJYRQ.Click
        showDat(txtDJRQ)
    End Sub

    Private Sub chkView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkView.Click
        ' chkView shows or hides the type tree and expands its top node.
        tvData.Visible = chkView.Checked
        If tvData.TopNode IsNot Nothing Then
            tvData.TopNode.Expand()
        End If
    End Sub

    ''' <summary>
    ''' Opens the ufrmShowtip picker over vtbzclist rows where BFSL is less than SL and YZTZ is
    ''' above 0, with nulls read as 0, ordered by JTQJ then ZCBH. The chosen rows come back in
    ''' pubTempHash2.
    ''' </summary>
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim objForm As New ufrmShowtip
        Dim ii As Integer
        Dim objRow As DataGridViewRow
        Dim bkSysbh As String

        objForm.thisCheck = False
        objForm.thisImport = True
        objForm.thisCondition = True
        objForm.thisFilter = ""

        objForm.treeView = "vTbzctyp"
        objForm.colSYSBH = "SYSBH"
        objForm.colTABLE = "vTbzclist"
        objForm.colTYPID = "TYPID"
        ' 资产序号 is ZCID, or SYSBH when ZCID is null or 0, and it fills txtZCID. The raw SYSBH fills
        ' txtPCID.
        objForm.thisSql("ZCBH 资产编号,ZCMC 资产名称,GGXH 资产配置,DW 单位,isnull(YZTZ,0) 定检周期,isnull(JTQJ,'') 计划定检日期,isnull(SL,0) 入账数,isnull(BFSL,0) 报废数,BDFS 借用状态,JJYT 资产用途,TYPNAM 资产类型,TYPBH 类型编号,TYPID 类型序号,(case when isnull(ZCID,0)=0 then SYSBH else ZCID end) 资产序号,SYSBH", _
                        "(isnull(BFSL,0)<isnull(SL,0) and (isnull(YZTZ,0)>0) and (isnull(YZTZ,0)>0))", "order by JTQJ,ZCBH") = "vtbzclist"
        objForm.Tag = Me.Tag

        ' pubTempHash2 is also used by getFieldValues, so it is cleared before the dialog to make
        ' sure only this dialog's selections are read.
        pubTempHash2.Clear()
        objForm.ShowDialog()

        ' The selections are read with indexes 1 to Count. Each row overwrites the same boxes, so
        ' when several rows are picked the last one wins.
        For ii = 1 To pubTempHash2.Count
            objRow = pubTempHash2(ii)
            txtZCBH.Text = readValue(objRow.Cells("资产编号").Value, "")
            txtZCMC.Text = readValue(objRow.Cells("资产名称").Value, "")
            txtGGXH.Text = readValue(objRow.Cells("资产配置").Value, "")
            txtDW.Text = readValue(objRow.Cells("单位").Value, "")
            txtDJ.Text = readValue(objRow.Cells("定检周期").Value, "")
            txtDJSL.Text = readValue(objRow.Cells("入账数").Value, "")
            txtSJRQ.Text = readValue(objRow.Cells("计划定检日期").Value, "")
            txtTYPBH.Text = readValue(objRow.Cells("类型编号").Value, "")
            txtTYPID.Text = readValue(objRow.Cells("类型序号").Value, "")
            txtZCID.Text = objRow.Cells("资产序号").Value.ToString
            txtPCID.Text = objRow.Cells("SYSBH").Value.ToString
        Next
        objForm.Dispose()

        picPhoto.Image = Nothing

        ' The photo is skipped on the first tab or when no asset is chosen, the same check
        ' tcMain_SelectedIndexChanged uses.
        If tcMain.SelectedIndex = 0 Or txtZCMC.Text.Trim = "" Or txtZCID.Text = "0" Or txtZCID.Text = "" Then
            Exit Sub
        End If
        ' Looks up the t_cusfiles ID where FilesN='GDZC' and CUS equals the asset id. A missing
        ' record becomes "0" before the FILES column is requested for that ID.
        bkSysbh = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(txtZCID.Text.Trim, 3))
        bkSysbh = IIf(bkSysbh = "", "0", bkSysbh)

        showPicout(picPhoto, "t_cusfiles", "FILES", "ID", bkSysbh.Trim)
    End Sub

    ''' <summary>
    ''' Serves the quantity and amount boxes. A second "." is rejected, and apart from that only
    ''' digits, backspace (Chr(8)) and "." get through, so minus signs and letters never reach the
    ''' text.
    ''' </summary>
    Private Sub txtEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtDJSL.KeyPress, txt1SL.KeyPress, txt1DJ.KeyPress, txtDJ.KeyPress
        Dim ipSec As Char
        ipSec = e.KeyChar
        If ipSec.ToString.Trim = "." And CType(sender, TextBox).Text.IndexOf(".") >= 0 Then
            e.Handled = True
            Exit Sub
        End If
        If IsNumeric(e.KeyChar) Or CStr(e.KeyChar) = Chr(8) Or CStr(e.KeyChar) = "." Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' In txtDJRQ, backspace clears the whole date and a digit opens showDat instead of being
    ''' typed. Every other key is blocked.
    ''' </summary>
    Private Sub DelDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDJRQ.KeyPress
        If CStr(e.KeyChar) = Chr(8) Then
            CType(sender, TextBox).Text = ""
            e.Handled = False
        ElseIf IsNumeric(e.KeyChar) Then
            showDat(CType(sender, TextBox))
            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub leaveDate_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDJRQ.Leave
        ' Only the length is checked: any non-empty text that is not exactly 10 characters, the
        ' length of yyyy-MM-dd, is cleared with a message.
        If CType(sender, TextBox).Text.Length <> 10 And CType(sender, TextBox).Text.Trim <> "" Then
            MsgBox(readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", ShowTyp))
            CType(sender, TextBox).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Reloads the asset photo when the tab changes, using the same skip rule and t_cusfiles lookup
    ''' as btnCopy.
    ''' </summary>
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        Dim bkSysbh As String

        picPhoto.Image = Nothing

        If tcMain.SelectedIndex = 0 Or txtZCMC.Text.Trim = "" Or txtZCID.Text = "0" Or txtZCID.Text = "" Then
            Exit Sub
        End If
        bkSysbh = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(txtZCID.Text.Trim, 3))
        bkSysbh = IIf(bkSysbh = "", "0", bkSysbh)

        showPicout(picPhoto, "t_cusfiles", "FILES", "ID", bkSysbh.Trim)
    End Sub

    Private Sub cmb1FHSL_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb1FHSL.SelectedValueChanged
        ' An empty operator makes txt1SL read-only and resets it to "0". oInitData then skips the
        ' DJSL clause because the operator text is empty.
        txt1SL.ReadOnly = (cmb1FHSL.Text.Trim = "")
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)
    End Sub

    Private Sub cmb1FHDJ_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb1FHDJ.SelectedValueChanged
        ' Behaves the same for the DJ comparison, locking txt1DJ and resetting it to "0" when
        ' cmb1FHDJ is empty.
        txt1DJ.ReadOnly = (cmb1FHDJ.Text.Trim = "")
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub

    ''' <summary>
    ''' Replaces Buildwhe with a JYSL-greater-than-GHSL clause, with nulls read as 0, and reloads
    ''' using the same query assembly as tvData_AfterSelect. oInitData is not called, so the search
    ''' panel filters do not apply.
    ''' </summary>
    Private Sub btn1BFQL_Click(sender As Object, e As EventArgs) Handles btn1BFQL.Click
        edtForm.Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0))"

        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 &= returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 &= returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")

        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

    Private Sub btnLJBX_Click(sender As Object, e As EventArgs) Handles btnLJBX.Click
        ' Adds to the same JYSL clause a restriction to EMPID values of employees whose ZZZT is
        ' N'在职' and whose 離職日期 is not empty.
        edtForm.Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0)) and (EMPID in (select SYSBH from Employees where (ZZZT=N'在职') and (isnull(離職日期,'')<>'')))"

        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 &= returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp1 &= returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")

        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

    Private Sub dgvView_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvView.CellFormatting

    End Sub

    ''' <summary>
    ''' Opens the employee picker over employees whose 部門 is not 'away', ordered by name. The last
    ''' picked row fills the employee and department boxes.
    ''' </summary>
    Private Sub btnXcg_Click(sender As Object, e As EventArgs) Handles btnXcg.Click
        Dim objForm As New ufrmShowtip
        Dim ii As Integer
        Dim objRow As DataGridViewRow

        objForm.thisCheck = False
        objForm.thisImport = True
        objForm.thisCondition = True
        objForm.thisFilter = ""

        objForm.treeView = "vdepartments"
        objForm.colSYSBH = "SYSBH"
        objForm.colTABLE = "employees"
        objForm.colTYPID = "PwdValidDays"
        ' 部门序号 is the PwdValidDays column aliased, with null read as 0, and it is the value that
        ' lands in txtBMID.
        objForm.thisSql("員工編號 编号,員工姓名 姓名,籍貫 籍贯,職務 岗位类别,DEPT 部门名称,就職日期 试用日期,isnull(NJDAYY,0) 年假剩余天数,部門 部门编号,isnull(PwdValidDays,0) 部门序号,sysbh", "(部門<>'away')", "order by 員工姓名") = "employees"
        objForm.Tag = Me.Tag

        pubTempHash2.Clear()
        objForm.ShowDialog()

        For ii = 1 To pubTempHash2.Count
            objRow = pubTempHash2(ii)
            txtEMPBH.Text = objRow.Cells("编号").Value.ToString
            txtEMPMC.Text = objRow.Cells("姓名").Value.ToString
            txtEMPID.Text = objRow.Cells("SYSBH").Value.ToString
            txtBMBH.Text = objRow.Cells("部门编号").Value.ToString
            txtBMMC.Text = objRow.Cells("部门名称").Value.ToString
            txtBMID.Text = objRow.Cells("部门序号").Value.ToString
        Next
    End Sub

    ''' <summary>
    ''' Opens ufrmType for the 点检方案 entries, then reloads cmbDJFF and reselects the previous text.
    ''' If that entry is gone, IndexOf returns -1 and the selection is cleared.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Dim olde As String
        Dim objForm As New ufrmType

        objForm.SQLF = readValue("点检方案", ShowTyp)

        objForm.COL1 = readValue("备注", ShowTyp)
        objForm.COL2 = readValue("说明1", ShowTyp)
        objForm.COL3 = readValue("说明2", ShowTyp)

        objForm.Tag = "100100"

        objForm.ShowDialog()

        olde = cmbDJFF.Text.Trim

        getFieldValues("tbsystyp", "val", "where kind=N'点检方案'", True, pubTempHash2, cmbDJFF)
        cmbDJFF.SelectedIndex = cmbDJFF.Items.IndexOf(olde)
    End Sub

End Class
