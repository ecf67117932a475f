' Validates and saves one asset record from the form's controls into the main table of
' edtForm.Mainds, then writes the main table and two detail tables back through their data
' adapters. myhashTab maps logical keys such as "MASTTAB", "DGRDDET1" and "DGRDDET2" to the actual
' table names used throughout. The remaining handlers open picker dialogs and refill combo boxes
' from tbsystyp afterwards, or total columns of the main table into summary boxes. The type picker
' passes its result back through the shared pubStrTmp1 to pubStrTmp3 fields.
Imports MicoLibrary
Imports MicoLibrary.sysUtils
Partial Public Class ufrmZclist2
    Inherits ufrmTabOne

#Region "覆盖基窗体:ufrmTabOne虚函数"
    ''' <summary>
    ''' Stops at the first failed check, shows its message and returns False; returns True only
    ''' after the row is stored, all adapters have run and the display is refreshed.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        Dim oDR As DataRow
        Dim pExsit As Boolean
        Dim StrTmp As String
        If txtTYPNAM.Text = "" Or txtZCBH.Text = "" Or txtZCMC.Text = "" Then
            MsgBox(readValue("资产类别、资产编号、资产名称项必填！", ShowTyp))
            Return False
        End If
        ' A blank box counts as 0; CDbl throws on text that is not numeric, so a malformed number
        ' raises an exception instead of showing a message.
        If CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text.Trim)) > CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text.Trim)) Then
            MsgBox(readValue("残值不能大于原值", ShowTyp))
            Return False
        End If
        ' Example: YZ 1000, YCZ 100 and ZJ 950 gives 1000 - 100 = 900 < 950, so the save is
        ' rejected.
        If CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) - CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text)) < CDbl(IIf(txtZJ.Text = "", "0", txtZJ.Text)) Then
            MsgBox(readValue("已折旧额不能超出应折扣总额", ShowTyp))
            Return False
        End If
        ' Applies only when chkJTZJ is checked and cmbZJFF is not the "工作量法" method; ZJQJ must
        ' then be at least YJTQJ.
        If chkJTZJ.Checked And Not (readValue(cmbZJFF.Text, ShowTyp) = readValue("工作量法", ShowTyp)) And CDbl(IIf(txtZJQJ.Text = "", "0", txtZJQJ.Text.Trim)) < CDbl(IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text.Trim)) Then
            MsgBox(readValue("计划折旧月数不能小于已经计提折旧的月数！", ShowTyp))
            Return False
        End If

        ' Compares the raw text, so "0" is rejected but "0.00" or " 0" passes this check.
        If chkJTZJ.Checked And Not (readValue(cmbZJFF.Text, ShowTyp) = readValue("工作量法", ShowTyp)) And (txtYZ.Text = "" Or txtZJQJ.Text = "" Or txtYZ.Text = "0" Or txtZJQJ.Text = "0") Then
            MsgBox(readValue("若需要计提折旧,则必须设置资产原值和计划折旧月数(使用年限)！", ShowTyp))
            Return False
        End If
        ' And binds tighter than Or, so each of the three conditions needs chkJTZJ checked;
        ' MastExp1 must also have at least 6 characters after trimming.
        If chkJTZJ.Checked And cmbJFLB.Text = "" Or chkJTZJ.Checked And cmbZJFF.Text = "" Or chkJTZJ.Checked And MastExp1.Text.Trim.Length < 6 Then
            MsgBox(readValue("错误:计提折旧必须设置计提方向和折旧方法！", ShowTyp))
            Return False
        End If
        ' The test is a string comparison, so "00" counts as set here.
        If chkJTZJ.Checked And readValue(cmbZJFF.Text, ShowTyp) = readValue("双倍余额递减法", ShowTyp) And (IIf(txtZJQJS.Text = "", "0", txtZJQJS.Text) = "0") Then
            MsgBox(readValue("错误:双倍余额递减法必须设置末期摊销年限！", ShowTyp))
            Return False
        End If

        ' The sum of YZJ in the DGRDDET2 table must equal YZ minus YCZ, after rounding to two
        ' decimals. Example: YZ 1000, YCZ 100 and a YZJ sum of 850 gives -50.00, which is shown in
        ' the message.
        If chkJTZJ.Checked And DsDataGrid.Rows.Count > 0 Then
            StrTmp = readValue(DsMain.Tables(myhashTab("DGRDDET2")).Compute("sum(YZJ)", ""), "")
            StrTmp = IIf(StrTmp = "", "0", StrTmp)
            StrTmp = Format(CDbl(StrTmp) - CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) + CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text)), "0.00")
            If CDbl(StrTmp) <> 0 Then
                MsgBox(readValue("错误:计划计提折旧总额与资产原值扣减残值不相等，差额为:", ShowTyp) & StrTmp)
                Return False
            End If
        End If

        ' Rows.Find needs a primary key on the main table; the row is looked up by lbSysbh.
        oDR = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        pExsit = Not (oDR Is Nothing)
        If Not pExsit Then
            ' For a new record, the database is queried for a key equal to edtForm.StrbhControl as
            ' an N-prefixed literal; any non-blank result means the number is already in use.
            StrTmp = readValue(getFieldValue(myhashTab("MASTTAB").ToString.Trim, myhashTab("MASTKEYSTR").ToString.Trim, " where " & myhashTab("MASTKEYSTR").ToString.Trim & "=N" & AddYh(edtForm.StrbhControl.Text.Trim, 3)), "")
            If Not (StrTmp.Trim = "") Then
                MsgBox(readValue("此编号现在已被占用，请手动将编号上调之后再保存！", ShowTyp), , readValue("提醒", ShowTyp))
                Return False
            End If
            oDR = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).NewRow
        Else
            ' BeginEdit holds the field changes until EndEdit at the end of the assignments.
            oDR.BeginEdit()
        End If

        oDR("DB") = "1"
        ' Numeric fields take "0" when blank; the row converts the text to each column's type and
        ' throws if it cannot.
        oDR("ZCID") = IIf(lbZCID.Text.Trim = "", "0", lbZCID.Text.Trim)
        oDR("SYSBH") = lbSysbh.Text.Trim
        oDR("TYPBH") = txtTYPBH.Text.Trim
        oDR("TYPID") = IIf(txtTYPID.Text = "", "0", txtTYPID.Text.Trim)
        oDR("TYPNAM") = txtTYPNAM.Text.Trim
        oDR("ZCBH") = txtZCBH.Text.Trim
        oDR("ZCMC") = txtZCMC.Text.Trim
        oDR("GGXH") = txtGGXH.Text.Trim
        oDR("GYSMC") = txtGYSMC.Text.Trim
        oDR("ZZSMC") = txtZZSMC.Text.Trim
        oDR("SL") = IIf(txtSL.Text = "", "0", txtSL.Text.Trim)
        oDR("DJ") = IIf(txtDJ.Text = "", "0", txtDJ.Text.Trim)
        oDR("JE") = IIf(txtJE.Text = "", "0", txtJE.Text.Trim)
        oDR("SSCZ") = txtSSCZ.Text.Trim
        ' KCSL, JCSL and BFSL are written only if the table has them; an existing row keeps its
        ' value and a new row starts at "0".
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("KCSL") Then
            oDR("KCSL") = IIf(pExsit, oDR("KCSL"), "0")
        End If
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("JCSL") Then
            oDR("JCSL") = IIf(pExsit, oDR("JCSL"), "0")
        End If

        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("BFSL") Then
            oDR("BFSL") = IIf(pExsit, oDR("BFSL"), "0")
        End If
        oDR("CD") = txtCD.Text.Trim
        oDR("DW") = txtDW.Text.Trim
        oDR("RZRQ") = txtRZRQ.Text.Trim
        oDR("SYRQ") = txtSYRQ.Text.Trim
        oDR("CFDD") = cmbCFDD.Text.Trim
        oDR("JJYT") = cmbJJYT.Text.Trim
        oDR("SYZT") = cmbSYZT.Text.Trim
        oDR("BDFS") = cmbBDFS.Text.Trim
        oDR("JTZJ") = chkJTZJ.Checked
        oDR("JFLB") = cmbJFLB.Text.Trim
        oDR("YZ") = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        oDR("ZJ") = IIf(txtZJ.Text = "", "0", txtZJ.Text)
        oDR("YZTZ") = IIf(txtYZTZ.Text = "", "0", txtYZTZ.Text)
        oDR("CZL") = IIf(txtCZL.Text = "", "0", txtCZL.Text)
        oDR("YCZ") = IIf(txtYCZ.Text = "", "0", txtYCZ.Text)
        oDR("GZLALL") = IIf(txtGZLALL.Text = "", "0", txtGZLALL.Text)
        oDR("GZL") = IIf(txtGZL.Text = "", "0", txtGZL.Text.Trim)
        oDR("ZJQJ") = IIf(txtZJQJ.Text = "", "0", txtZJQJ.Text)
        oDR("YJTQJ") = IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text)
        oDR("ZJFF") = cmbZJFF.Text.Trim
        oDR("JTQJ") = IIf(txtJTQJ.Text = "", "0", txtJTQJ.Text)
        oDR("JGQJ") = IIf(txtJGQJ.Text = "", "0", txtJGQJ.Text)
        oDR("ZJFF1") = cmbZJFF1.Text.Trim
        oDR("ZJQJS") = IIf(txtZJQJS.Text = "", "0", txtZJQJS.Text)
        oDR("MEMO") = txtMEMO.Text.Trim
        ' The creator fields come from TextBox38, TextBox37 and TextBox36.
        oDR("CRTGH") = TextBox38.Text.Trim
        oDR("CRTNAM") = TextBox37.Text.Trim
        oDR("CRTDAT") = TextBox36.Text.Trim
        oDR("SHGH") = txtSHGH.Text
        oDR("SHNAM") = txtSHNAM.Text
        oDR("SHDAT") = txtSHDAT.Text
        oDR("EXP1") = MastExp1.Text.Trim
        ' EXP2 defaults to "1" rather than "0" when blank.
        oDR("EXP2") = IIf(txtEXP2.Text = "", "1", txtEXP2.Text.Trim)
        oDR("EXP3") = cmbEXP3.Text.Trim
        ' A new row is added only after every field is filled, so the table never holds a partly
        ' built row.
        If Not pExsit Then
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(oDR)
        Else
            oDR.EndEdit()
        End If
        ' The main table is written first and its changes accepted, before the two detail adapters
        ' write DGRDDET1 and DGRDDET2.
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        DetailDataAdapter.Update(edtForm.Mainds, myhashTab("DGRDDET1").ToString)
        edtForm.Mainds.Tables(myhashTab("DGRDDET1").ToString.Trim).GetChanges()
        adtDetn.Update(edtForm.Mainds, myhashTab("DGRDDET2").ToString)
        edtForm.Mainds.Tables(myhashTab("DGRDDET2").ToString.Trim).GetChanges()
        ' These flags are set after the Update calls above, so they only affect later updates.
        DetailDataAdapter.ContinueUpdateOnError = False
        adtDetn.ContinueUpdateOnError = False
        ' Calls the lbSysbh handler directly with no event args, then redraws the grid.
        SysbhClick(lbSysbh, Nothing)
        dgvView.Refresh()
        dgvView.Update()
        Return True
    End Function


#End Region


#Region "相关的事件函数"
    Private Sub txtTYPNAM_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTYPNAM.DoubleClick
        ' The globals carry data to and from ufrmTreedlg: pubStrTmp3 passes in the view name
        ' "vTbzctyp", and after the dialog a non-blank pubStrTmp1 means a node was picked.
        pubStrTmp1 = ""
        pubStrTmp2 = ""
        pubStrTmp3 = "vTbzctyp"
        Dim oDlg As New ufrmTreedlg
        oDlg.lastNod = True
        oDlg.ShowDialog()
        If Not pubStrTmp1 = "" Then
            txtTYPID.Text = pubStrTmp1
            txtTYPBH.Text = pubStrTmp2
            txtTYPNAM.Text = pubStrTmp3
        End If
    End Sub
    Private Sub btnRZRQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRZRQ.Click
        ' Passes the text box to showDat, the shared date helper; the same is done for txtSYRQ
        ' below.
        showDat(txtRZRQ)
    End Sub
    Private Sub btnSYRQ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSYRQ.Click
        showDat(txtSYRQ)
    End Sub
    Private Sub btnCFDD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCFDD.Click
        ' Opens the type editor for this kind, then reloads cmbCFDD from tbsystyp rows of the same
        ' kind.
        Dim oFC As New ufrmType, StrOld As String
        oFC.SQLF = readValue("存放位置", ShowTyp)
        oFC.COL1 = readValue("备注", ShowTyp)
        oFC.COL2 = readValue("说明1", ShowTyp)
        oFC.COL3 = readValue("说明2", ShowTyp)
        oFC.Tag = "100100"
        oFC.ShowDialog()
        ' The old text is read before the reload. If that value no longer exists, IndexOf gives -1
        ' and the selection is cleared.
        StrOld = cmbCFDD.Text.Trim
        getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, pubTempHash2, cmbCFDD)
        cmbCFDD.SelectedIndex = cmbCFDD.Items.IndexOf(StrOld)
    End Sub

    Private Sub btnJFFX_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnJFFX.Click
        ' Works like the location picker, but the previous cmbJFLB selection is not restored after
        ' the reload.
        Dim oFC As New ufrmType
        oFC.SQLF = readValue("计费方向", ShowTyp)
        oFC.COL1 = readValue("备注", ShowTyp)
        oFC.COL2 = readValue("说明1", ShowTyp)
        oFC.COL3 = readValue("说明2", ShowTyp)
        oFC.Tag = "100100"
        oFC.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, pubTempHash2, cmbJFLB)

    End Sub
    Private Sub btnJJYT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnJJYT.Click
        ' Same flow as the location picker: edit the type list, reload cmbJJYT, then reselect the
        ' previous text if it is still present.
        Dim oFC As New ufrmType, StrOld As String
        oFC.SQLF = readValue("经济用途", ShowTyp)
        oFC.COL1 = readValue("备注", ShowTyp)
        oFC.COL2 = readValue("说明1", ShowTyp)
        oFC.COL3 = readValue("说明2", ShowTyp)
        oFC.Tag = "100100"
        oFC.ShowDialog()
        StrOld = cmbJJYT.Text.Trim
        getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, pubTempHash2, cmbJJYT)
        cmbJJYT.SelectedIndex = cmbJJYT.Items.IndexOf(StrOld)
    End Sub
#End Region

#Region "继承的查询函数"
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        ' Totals YZ, ZCJZ, ZJ and YCZ over every row of the main table in DsMain.
        txt2YZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YCZ)", ""), "")
    End Sub

    Private Sub btnAdv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        ' Same totals as btnFind, refreshed after an advanced search.
        txt2YZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YCZ)", ""), "")
    End Sub
#End Region
    Private Sub btnBDFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBDFS.Click
        ' Edits the list for this kind and reloads cmbBDFS without restoring the previous
        ' selection.
        Dim oFC As New ufrmType
        oFC.SQLF = readValue("变动方式", ShowTyp)
        oFC.COL1 = readValue("备注", ShowTyp)
        oFC.COL2 = readValue("说明1", ShowTyp)
        oFC.COL3 = readValue("说明2", ShowTyp)
        oFC.Tag = "100100"
        oFC.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'变动方式'", True, pubTempHash2, cmbBDFS)
    End Sub
End Class
