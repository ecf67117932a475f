' Edits fixed-asset records on a partial form that derives from ufrmTabOne. oSavData validates the
' entered values, then writes them into the master table row of edtForm.Mainds and pushes the
' change through edtForm.MainAdpt. The master table name comes from myhashTab("MASTTAB"). The
' event handlers fill the fields that oSavData later reads: the category tree picker, the date
' pickers and the lookup-list editors that reload their combo boxes. The key filters hold numeric
' boxes to digits, so the Val and IIf conversions at save time mostly get clean text. btnCopy
' clears lbSysbh so that the next save inserts instead of updating.
Imports MicoLibrary

Partial Public Class ufrmZclist1
    Inherits RALBETRA.ufrmTabOne

    ''' <summary>
    ''' Returns False as soon as a check fails, before any row is touched. A True result means the
    ''' row was written to the database and the photo was synced.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        Dim dr As DataRow
        Dim anyItemExist As Boolean

        '$NO>
        If Val(IIf(txtYCZ.Text = "", "0", txtYCZ.Text.Trim)) > Val(IIf(txtYZ.Text = "", "0", txtYZ.Text.Trim)) Then
            MsgBox(sysUtils.readValue("残值不能大于原值", sysUtils.ShowTyp))
            Return False
        End If
        '<$NO

        '$NO>
        If Val(IIf(txtYZ.Text = "", "0", txtYZ.Text)) - Val(IIf(txtYCZ.Text = "", "0", txtYCZ.Text)) < Val(IIf(txtZJ.Text = "", "0", txtZJ.Text)) Then
            MsgBox(sysUtils.readValue("已折旧额不能超出应折扣总额", sysUtils.ShowTyp))
            Return False
        End If
        '<$NO

        '$NO>
        If chkJTZJ.Checked And (txtYZ.Text = "" Or DepreciationPeriodText.Text = "" Or txtYZ.Text = "0" Or DepreciationPeriodText.Text = "0") Then
            MsgBox(sysUtils.readValue("若需要计提折旧,则必须设置资产原值和计划折旧月数(使用年限)！", sysUtils.ShowTyp))
            Return False
        End If

        ' With depreciation ticked, the direction and the method must be chosen, and both period
        ' masks must hold at least 6 trimmed characters.
        If (chkJTZJ.Checked And cmbJFLB.Text = "") Or (chkJTZJ.Checked And cmbZJFF.Text = "") Or (chkJTZJ.Checked And (MastExp1.Text.Trim.Length < 6 Or PeriodMaskedBox.Text.Trim.Length < 6)) Then
            MsgBox(sysUtils.readValue("计提折旧必须设置计提方向和折旧方法！", sysUtils.ShowTyp))
            Return False
        End If


        '<$NO

        '$NO>
        If txtTYPNAM.Text = "" Or AssetCodeBox.Text = "" Or txtZCMC.Text = "" Then
            MsgBox(sysUtils.readValue("资产类别、资产编号、资产名称项必填！", sysUtils.ShowTyp))
            Return False
        End If
        '<$NO

        '$NO>
        dr = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim())
        anyItemExist = (Not dr Is Nothing)

        If Not anyItemExist Then
            Dim chkdoubt As String
            ' Before an insert, the database is queried for an existing row whose key equals the
            ' code in edtForm.StrbhControl. A non-blank result means the code is taken, and the
            ' save is refused.
            chkdoubt = sysUtils.readValue(sysUtils.getFieldValue(myhashTab.Item("MASTTAB").ToString.Trim, myhashTab.Item("MASTKEYSTR").ToString.Trim, " where " + myhashTab.Item("MASTKEYSTR").ToString.Trim + "=N" + sysUtils.AddYh(edtForm.StrbhControl.Text.Trim, 3)), "")
            If chkdoubt.Trim <> "" Then
                MsgBox(sysUtils.readValue("此编号现在已被占用，请手动将编号上调之后再保存！", sysUtils.ShowTyp), , sysUtils.readValue("提醒", sysUtils.ShowTyp))
                Return False
            End If
            ' A new row is added to the table only after every field is filled. An existing row is
            ' instead bracketed by BeginEdit and EndEdit.
            dr = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).NewRow()
        Else : dr.BeginEdit()

        End If


        ' DB and ZCID are written as "0" on every save, for both new and edited rows.
        dr("DB") = "0"
        dr("ZCID") = "0"
        dr("SYSBH") = lbSysbh.Text.Trim()
        dr("TYPBH") = txtTYPBH.Text.Trim
        ' Blank numeric boxes are stored as "0" rather than as empty text, here and in the numeric
        ' columns below.
        dr("TYPID") = IIf(txtTYPID.Text = "", "0", txtTYPID.Text.Trim)
        dr("TYPNAM") = txtTYPNAM.Text.Trim
        dr("ZCBH") = AssetCodeBox.Text.Trim
        dr("ZCMC") = txtZCMC.Text.Trim
        dr("GGXH") = txtGGXH.Text.Trim
        dr("GYSMC") = txtGYSMC.Text.Trim

        dr("ZZSMC") = txtZZSMC.Text.Trim
        dr("SL") = IIf(txtSL.Text = "", "0", txtSL.Text.Trim)
        dr("DJ") = IIf(UnitPriceTextBox.Text = "", "0", UnitPriceTextBox.Text.Trim)
        dr("JE") = IIf(txtJE.Text = "", "0", txtJE.Text.Trim)

        dr("CD") = txtCD.Text.Trim
        dr("DW") = txtDW.Text.Trim
        dr("RZRQ") = txtRZRQ.Text.Trim
        dr("SYRQ") = txtSYRQ.Text.Trim

        dr("CFDD") = cmbCFDD.Text.Trim
        dr("JJYT") = cmbJJYT.Text.Trim
        dr("SYZT") = UsageStatusComboBox.Text.Trim
        dr("BDFS") = ChangeModeComboBox.Text.Trim

        ' JTZJ receives the checkbox Boolean itself, not text.
        dr("JTZJ") = chkJTZJ.Checked
        dr("JFLB") = cmbJFLB.Text.Trim


        dr("YZ") = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        dr("ZJ") = IIf(txtZJ.Text = "", "0", txtZJ.Text)
        dr("YZTZ") = IIf(txtYZTZ.Text = "", "0", txtYZTZ.Text)
        dr("CZL") = IIf(txtCZL.Text = "", "0", txtCZL.Text)
        dr("YCZ") = IIf(txtYCZ.Text = "", "0", txtYCZ.Text)
        dr("GZLALL") = IIf(txtGZLALL.Text = "", "0", txtGZLALL.Text)
        dr("GZL") = IIf(WorkloadTextBox.Text = "", "0", WorkloadTextBox.Text.Trim)
        dr("ZJQJ") = IIf(DepreciationPeriodText.Text = "", "0", DepreciationPeriodText.Text)
        dr("YJTQJ") = IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text)


        dr("ZJFF") = cmbZJFF.Text.Trim
        ' JTQJ is stored only when the mask holds exactly 6 trimmed characters, and otherwise as
        ' an empty string.
        dr("JTQJ") = IIf(PeriodMaskedBox.Text.Trim.Length = 6, PeriodMaskedBox.Text.Trim, "")
        dr("JGQJ") = IIf(txtJGQJ.Text = "", "0", txtJGQJ.Text)
        dr("ZJFF1") = cmbZJFF1.Text.Trim
        dr("ZJQJS") = IIf(txtZJQJS.Text = "", "0", txtZJQJS.Text)


        dr("MEMO") = txtMEMO.Text.Trim
        dr("CRTGH") = TextBox38.Text.Trim
        dr("CRTNAM") = TextBox37.Text.Trim
        dr("CRTDAT") = TextBox36.Text.Trim
        dr("SHGH") = txtSHGH.Text
        dr("SHNAM") = txtSHNAM.Text
        dr("SHDAT") = txtSHDAT.Text


        dr("EXP1") = MastExp1.Text.Trim
        ' A blank EXP2 is saved as "1". This matches the value that cmbEXP3_SelectedIndexChanged
        ' forces while the box is locked.
        dr("EXP2") = IIf(txtEXP2.Text = "", "1", txtEXP2.Text.Trim)
        dr("EXP3") = cmbEXP3.Text.Trim


        If Not anyItemExist Then
            edtForm.Mainds.Tables(myhashTab.Item("MASTTAB")).Rows.Add(dr)
        Else
            dr.EndEdit()
        End If

        ' The adapter writes the pending insert or edit to the database first. AcceptChanges then
        ' marks the table unchanged, so the same change is not sent again.
        edtForm.MainAdpt.Update(edtForm.Mainds, CStr(myhashTab.Item("MASTTAB")))
        edtForm.Mainds.Tables(myhashTab.Item("MASTTAB")).AcceptChanges()

        ' The photo is stored when an image is shown and thisFile names a source. The stored photo
        ' is removed when no image is shown. With an image but a blank thisFile, nothing is done.
        If Not picPhoto.Image Is Nothing And Not thisFile.Trim = "" Then
            addPic(thisFile, "GDZC", lbSysbh.Text.Trim)
        ElseIf picPhoto.Image Is Nothing Then
            delPicout(lbSysbh.Text.Trim)
        End If


        dgvView.Refresh()
        dgvView.Update()
        Return True
    End Function

    ''' <summary>
    ''' Uses shared sysUtils strings as the channel to the tree dialog. Slots 1 and 2 are cleared,
    ''' and slot 3 carries the view name in. After the dialog, a non-blank slot 1 means a node was
    ''' picked, and the three slots supply the ID, code and name.
    ''' </summary>
    Private Sub txtTYPNAM_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTYPNAM.DoubleClick
        sysUtils.pubStrTmp1 = ""
        sysUtils.pubStrTmp2 = ""
        sysUtils.pubStrTmp3 = "vTbzctyp"

        Dim frm As New ufrmTreedlg
        frm.lastNod = True
        frm.ShowDialog()
        If sysUtils.pubStrTmp1 <> "" Then
            txtTYPID.Text = sysUtils.pubStrTmp1
            txtTYPBH.Text = sysUtils.pubStrTmp2
            txtTYPNAM.Text = sysUtils.pubStrTmp3
        Else : Exit Sub
        End If

    End Sub

    Private Sub btnRZRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRZRQ.Click
        showDat(txtRZRQ)
    End Sub

    Private Sub btnSYRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSYRQ.Click
        showDat(txtSYRQ)
    End Sub

    ''' <summary>
    ''' Opens the list editor for one lookup kind, with three column captions. After the dialog
    ''' closes, cmbCFDD is reloaded from the tbsystyp rows of that kind, so any edits show at once.
    ''' The other lookup buttons below follow the same pattern.
    ''' </summary>
    Private Sub btnCFDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCFDD.Click


        Dim frm As New ufrmType
        frm.SQLF = sysUtils.readValue("存放位置", sysUtils.ShowTyp)
        frm.COL1 = sysUtils.readValue("备注", sysUtils.ShowTyp)
        frm.COL2 = sysUtils.readValue("说明1", sysUtils.ShowTyp)
        frm.COL3 = sysUtils.readValue("说明2", sysUtils.ShowTyp)
        frm.Tag = "100100"
        frm.ShowDialog()

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, sysUtils.pubTempHash2, Me.cmbCFDD)
    End Sub

    Private Sub btnJFFX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJFFX.Click

        Dim frm As New ufrmType
        frm.SQLF = sysUtils.readValue("计费方向", sysUtils.ShowTyp)
        frm.COL1 = sysUtils.readValue("备注", sysUtils.ShowTyp)
        frm.COL2 = sysUtils.readValue("说明1", sysUtils.ShowTyp)
        frm.COL3 = sysUtils.readValue("说明2", sysUtils.ShowTyp)
        frm.Tag = "100100"
        frm.ShowDialog()

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, Me.cmbJFLB)
    End Sub

    Private Sub btnJJYT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJJYT.Click

        Dim frm As New ufrmType
        frm.SQLF = sysUtils.readValue("经济用途", sysUtils.ShowTyp)
        frm.COL1 = sysUtils.readValue("备注", sysUtils.ShowTyp)
        frm.COL2 = sysUtils.readValue("说明1", sysUtils.ShowTyp)
        frm.COL3 = sysUtils.readValue("说明2", sysUtils.ShowTyp)
        frm.Tag = "100100"
        frm.ShowDialog()

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, sysUtils.pubTempHash2, Me.cmbJJYT)
    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' DataTable.Compute with an empty filter sums the column over every row in the table. Each
        ' result is passed to sysUtils.readValue with an empty second argument before it is
        ' displayed.
        txt2YZ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YCZ)", ""), "")

    End Sub

    Private Sub btnAdv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        txt2YZ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = sysUtils.readValue(DsMain.Tables(myhashTab.Item("MASTTAB").ToString()).Compute("sum(YCZ)", ""), "")
    End Sub

    Private Sub btnBDFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBDFS.Click
        Dim frm As New ufrmType
        frm.SQLF = sysUtils.readValue("变动方式", sysUtils.ShowTyp)
        frm.COL1 = sysUtils.readValue("备注", sysUtils.ShowTyp)
        frm.COL2 = sysUtils.readValue("说明1", sysUtils.ShowTyp)
        frm.COL3 = sysUtils.readValue("说明2", sysUtils.ShowTyp)
        frm.Tag = "100100"
        frm.ShowDialog()

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'变动方式'", True, sysUtils.pubTempHash2, Me.ChangeModeComboBox)
    End Sub

    Private Sub btnSYZT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSYZT.Click
        Dim frm As New ufrmType
        frm.SQLF = sysUtils.readValue("运行状态", sysUtils.ShowTyp)
        frm.COL1 = sysUtils.readValue("备注", sysUtils.ShowTyp)
        frm.COL2 = sysUtils.readValue("说明1", sysUtils.ShowTyp)
        frm.COL3 = sysUtils.readValue("说明2", sysUtils.ShowTyp)
        frm.Tag = "100100"
        frm.ShowDialog()

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'运行状态'", True, sysUtils.pubTempHash2, Me.UsageStatusComboBox)
    End Sub

    Private Sub txtSL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSL.Leave
        '$NO>
        Try
            ' A blank quantity becomes "0". The comparison with 0 then converts the text to a
            ' number, so non-numeric text raises an exception, whose message is shown. A zero
            ' quantity only brings up a warning and does not block anything.
            txtSL.Text = IIf(txtSL.Text = "", "0", txtSL.Text.Trim)
            If txtSL.Text.Trim = 0 Then
                MsgBox(sysUtils.readValue("数量默认不能为0", sysUtils.ShowTyp))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        '<$NO

    End Sub

    Private Sub txtEXP2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEXP2.Leave
    End Sub


    Private Sub txtYCZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYCZ.Leave
    End Sub

    Private Sub txtZJ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZJ.Leave
    End Sub

    Private Sub txtYZTZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYZTZ.Leave
    End Sub


    Private Sub chkView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkView.Click
        '$NO>
        tvData.Visible = chkView.Checked
        ' The top node is expanded only when the tree has one, which avoids a null reference on an
        ' empty tree.
        If Not tvData.TopNode Is Nothing Then tvData.TopNode.Expand()
        '<$NO
    End Sub

    ''' <summary>
    ''' Setting lbSysbh to 0 makes the next oSavData miss in Rows.Find, so the current field values
    ''' are saved as a new record. That save still runs the code-occupied check.
    ''' </summary>
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        '$NO>
        lbSysbh.Text = 0
        '<$NO

        '$NO>
        If myhashTab.Item("AUTOBH") = "1" Then
            ' A fresh asset code is drawn only when myhashTab marks automatic numbering with "1".
            AssetCodeBox.Text = edtForm.GetNewNO(4)
        End If
        '<$NO
    End Sub

    ''' <summary>
    ''' Runs on changes to both cmbJFLB and cmbEXP3. EXP2 is set to "1" and locked whenever EXP2,
    ''' JFLB or EXP3 is blank, or when JFLB equals EXP3. For example, "A" and "A" give "1", locked.
    ''' Two different non-blank values with a filled EXP2 leave it editable.
    ''' </summary>
    Private Sub cmbEXP3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbJFLB.SelectedIndexChanged, cmbEXP3.SelectedIndexChanged
        '$NO>
        If ((txtEXP2.Text = "" Or cmbJFLB.Text = "" Or cmbEXP3.Text = "") Or (cmbJFLB.Text <> "" And cmbJFLB.Text = cmbEXP3.Text)) Then
            txtEXP2.Text = "1"
            txtEXP2.ReadOnly = True
        ElseIf ((cmbJFLB.Text = "" And cmbEXP3.Text = "")) Then
            txtEXP2.Text = "0"
            txtEXP2.ReadOnly = True
        Else
            txtEXP2.ReadOnly = False
        End If
        '<$NO
    End Sub

    ''' <summary>
    ''' Also fires on cmbEXP3 changes. The double-declining-balance method selects the first
    ''' cmbZJFF1 item and enables the period count. Any other method clears the selection and resets
    ''' the count to "0". The workload fields are enabled only for the workload method, and choosing
    ''' any method ticks depreciation.
    ''' </summary>
    Private Sub cmbZJFF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbZJFF.SelectedIndexChanged, cmbEXP3.SelectedIndexChanged
        '$NO>
        cmbZJFF1.Enabled = False
        cmbZJFF1.SelectedIndex = IIf(cmbZJFF.Text = "双倍余额递减法", 0, -1)
        txtZJQJS.Enabled = (cmbZJFF.Text = "双倍余额递减法")
        txtZJQJS.Text = IIf(cmbZJFF.Text <> "双倍余额递减法", "0", txtZJQJS.Text.Trim)
        txtGZLALL.Enabled = (cmbZJFF.Text = "工作量法")
        WorkloadTextBox.Enabled = (cmbZJFF.Text = "工作量法")
        chkJTZJ.Checked = cmbZJFF.Text <> ""
        '<$NO
    End Sub

    ''' <summary>
    ''' These boxes accept only digit keys and backspace, so no decimal point can be typed.
    ''' </summary>
    Private Sub txtSYNX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJGQJ.KeyPress, txtZJQJS.KeyPress, txtYJTQJ.KeyPress
        If IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else : e.Handled = True
        End If
    End Sub

    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSL.KeyPress, txtJE.KeyPress, UnitPriceTextBox.KeyPress, WorkloadTextBox.KeyPress, txtZJ.KeyPress, txtEXP2.KeyPress, txt1JZ.KeyPress, txt1DJ.KeyPress, txt1JE.KeyPress, txt1SL.KeyPress, txtYZ.KeyPress, txtGZLALL.KeyPress, txtYCZ.KeyPress, txtCZL.KeyPress, DepreciationPeriodText.KeyPress
        ' A second decimal point is refused whenever the box text already contains one. For
        ' example, with "12.5" typed, "." is swallowed, while digits and backspace still pass.
        If e.KeyChar.ToString.Trim = "." And CType(sender, TextBox).Text.IndexOf(".") >= 0 Then
            e.Handled = True
        ElseIf IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Or e.KeyChar = "." Then
            e.Handled = False
        Else : e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Date boxes cannot be typed into. Backspace clears the whole date, any digit opens the date
    ''' picker instead of being inserted, and every other key is discarded.
    ''' </summary>
    Private Sub DelDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRZRQ.KeyPress, txtSYRQ.KeyPress
        If e.KeyChar = vbBack Then
            CType(sender, TextBox).Text = ""
            e.Handled = False
            Exit Sub
        ElseIf IsNumeric(e.KeyChar) Then
            showDat(CType(sender, TextBox))
            e.Handled = True
        Else : e.Handled = True
        End If

    End Sub
End Class
