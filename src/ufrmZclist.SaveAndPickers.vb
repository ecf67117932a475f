' Validates the asset edit form and writes it as one master row plus two detail tables through
' their data adapters, then reloads the record. The other handlers open lookup dialogs that fill
' the category, date and dropdown fields which oSavData later reads. oSavData runs its checks in a
' fixed order and returns False at the first failure, before any data is touched. Lookup dialogs
' exchange values through the shared pubStrTmp1–3 fields or the tbsystyp table. The two total
' buttons recompute column sums over the loaded master table.
Imports MicoLibrary
Imports MicoLibrary.sysUtils

Partial Public Class ufrmZclist
    Inherits ufrmTabOne

    ''' <summary>
    ''' Returns True only after the master row, the photo and both detail tables have been written;
    ''' any failed check shows a message and returns False with nothing saved.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        ' vExit is reused first as the failure flag for each check, then as "the master row
        ' already exists", which later decides between keeping and zeroing the stock counts and
        ' between Rows.Add and EndEdit.
        Dim vExit As Boolean

        Dim dtrCur    As DataRow
        Dim strtmp    As String

        '数据有效性检查
        vExit = txtTYPNAM.Text = "" Or AssetCodeBox.Text = "" Or AssetNameBox.Text = ""
        If vExit = True Then
            MsgBox(readValue("错误:资产类别、资产编号、资产名称项必填！", ShowTyp))
            Return False
        End If


        ' Blank amounts count as 0, so an empty original value with any positive residual value is
        ' rejected.
        vExit = CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text.Trim)) > CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text.Trim))
        If vExit = True Then
            MsgBox(readValue("错误:残值不能大于原值", ShowTyp))
            Return False
        End If

        ' Worked example: original 10000, residual 500, already depreciated 9600 gives 10000 - 500
        ' = 9500 < 9600, so the save is refused.
        vExit = CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) - CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text)) < CDbl(IIf(DepreciationTextBox.Text = "", "0", DepreciationTextBox.Text))
        If vExit = True Then
            MsgBox(readValue("错误:已折旧额不能超出应折扣总额", ShowTyp))
            Return False
        End If

        ' Both method strings pass through readValue, so the comparison works on the same form of
        ' text whatever ShowTyp selects; the workload method is exempt because it is not period
        ' based.
        vExit = chkJTZJ.Checked And readValue(cmbZJFF.Text, ShowTyp) <> readValue("工作量法", ShowTyp) And CDbl(IIf(DepreciationPeriodTextBox.Text = "", "0", DepreciationPeriodTextBox.Text.Trim)) < CDbl(IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text.Trim))
        If vExit = True Then
            MsgBox(readValue("错误:计划折旧月数不能小于已经计提折旧的月数！", ShowTyp))
            Return False
        End If

        ' The "0" test is a text match, so only an exact "0" or a blank counts as unset here.
        vExit = chkJTZJ.Checked And readValue(cmbZJFF.Text, ShowTyp) <> readValue("工作量法", ShowTyp) And (txtYZ.Text = "" Or DepreciationPeriodTextBox.Text = "" Or txtYZ.Text = "0" Or DepreciationPeriodTextBox.Text = "0")
        If vExit = True Then
            MsgBox(readValue("错误:若需要计提折旧,则必须设置资产原值和计划折旧月数(使用年限)！", ShowTyp))
            Return False
        End If


        ' Besides direction and method, this check also rejects depreciation when MastExp1 holds
        ' fewer than 6 characters after trimming.
        vExit = (chkJTZJ.Checked And AllocationTypeComboBox.Text = "") Or (chkJTZJ.Checked And cmbZJFF.Text = "") Or (chkJTZJ.Checked And MastExp1.Text.Trim.Length < 6)
        If vExit = True Then
            MsgBox(readValue("错误:计提折旧必须设置计提方向和折旧方法！", ShowTyp))
            Return False
        End If

        ' Only the double-declining-balance method needs txtZJQJS, and a blank is treated as "0"
        ' and rejected.
        vExit = (chkJTZJ.Checked And readValue(cmbZJFF.Text, ShowTyp) = readValue("双倍余额递减法", ShowTyp)) And IIf(txtZJQJS.Text = "", "0", txtZJQJS.Text) = "0"

        If vExit = True Then
            MsgBox(readValue("错误:双倍余额递减法必须设置末期摊销年限！", ShowTyp))
            Return False
        End If

        ' The planned per-period amounts in DGRDDET2 must add up to original minus residual, to
        ' the cent.
        If chkJTZJ.Checked And DetailGrid.Rows.Count > 0 Then
            strtmp = readValue(DsMain.Tables(myhashTab("DGRDDET2")).Compute("sum(YZJ)", ""), "")
            strtmp = IIf(strtmp = "", "0", strtmp)
            ' Example: YZJ sum 9400, original 10000, residual 500 gives 9400 - 10000 + 500 =
            ' -100.00, which is shown as the difference; 9500 would give 0.00 and pass.
            strtmp = Format(strtmp - CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) + CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text)), "0.00")
            vExit = strtmp <> 0
            If vExit = True Then
                MsgBox(readValue("错误:计划计提折旧总额与资产原值扣减残值后不相等，差额为:", ShowTyp) & strtmp)
                Return False
            End If
        End If


        ' Rows.Find looks up the table's primary key, so a miss means this is a new record.
        dtrCur = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)

        vExit = dtrCur IsNot Nothing

        If vExit = False Then
            ' For a new record the key typed in edtForm.StrbhControl is checked against the
            ' database, so a number taken by another save since loading is refused.
            strtmp = readValue(getFieldValue(myhashTab("MASTTAB").ToString.Trim, myhashTab("MASTKEYSTR").ToString.Trim, " where " & myhashTab("MASTKEYSTR").ToString.Trim & "=N" & AddYh(edtForm.StrbhControl.Text.Trim, 3)), "")
            vExit = strtmp.Trim <> ""
            If vExit = True Then
                MsgBox(readValue("此编号现在已被占用，请手动将编号上调之后再保存！", ShowTyp), , readValue("提醒", ShowTyp))
                Return False
            End If
            dtrCur = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).NewRow
        Else
            ' For an existing record, DGRDDET2 is pushed first, and edtYJTQJ_KeyUp runs before the
            ' master row is opened for editing.
            adtDetn.Update(edtForm.Mainds, myhashTab("DGRDDET2").ToString)
            edtForm.Mainds.Tables(myhashTab("DGRDDET2").ToString.Trim).GetChanges()
            edtYJTQJ_KeyUp(txtYJTQJ, Nothing)
            dtrCur.BeginEdit()
        End If

        dtrCur.Item("DB") = "0"


        dtrCur.Item("ZCID") = "0"
        dtrCur.Item("SYSBH") = lbSysbh.Text.Trim

        dtrCur.Item("TYPBH") = txtTYPBH.Text.Trim
        dtrCur.Item("TYPID") = IIf(txtTYPID.Text = "", "0", txtTYPID.Text.Trim)
        dtrCur.Item("TYPNAM") = txtTYPNAM.Text.Trim

        dtrCur.Item("ZCBH") = AssetCodeBox.Text.Trim
  
        dtrCur.Item("ZCMC") = AssetNameBox.Text.Trim
        dtrCur.Item("GGXH") = SpecModelBox.Text.Trim

        dtrCur.Item("GYSMC") = SupplierNameBox.Text.Trim
        dtrCur.Item("ZZSMC") = ManufacturerNameBox.Text.Trim
        dtrCur.Item("SL") = IIf(txtSL.Text = "", "0", txtSL.Text.Trim)

        dtrCur.Item("DJ") = IIf(UnitPriceTextBox.Text = "", "0", UnitPriceTextBox.Text.Trim)
        dtrCur.Item("JE") = IIf(txtJE.Text = "", "0", txtJE.Text.Trim)

        ' Existing rows keep their stored counts; new rows start at 0. Each column is written only
        ' if the loaded table has it.
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("KCSL") = True Then dtrCur.Item("KCSL") = IIf(vExit, dtrCur.Item("KCSL"), "0")
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("JCSL") = True Then dtrCur.Item("JCSL") = IIf(vExit, dtrCur.Item("JCSL"), "0")
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("BFSL") = True Then dtrCur.Item("BFSL") = IIf(vExit, dtrCur.Item("BFSL"), "0")

        dtrCur.Item("CD") = txtCD.Text.Trim

        dtrCur.Item("DW") = UnitBox.Text.Trim

        dtrCur.Item("RZRQ") = EntryDateBox.Text.Trim
        dtrCur.Item("SYRQ") = UsageDateBox.Text.Trim
        dtrCur.Item("CFDD") = StorageLocationCombo.Text.Trim
        dtrCur.Item("JJYT") = UsageTypeCombo.Text.Trim
        dtrCur.Item("SYZT") = StatusComboBox.Text.Trim
        dtrCur.Item("BDFS") = ChangeMethodComboBox.Text.Trim
        dtrCur.Item("JTZJ") = chkJTZJ.Checked


        dtrCur.Item("JFLB") = AllocationTypeComboBox.Text.Trim



        dtrCur.Item("YZ") = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        dtrCur.Item("ZJ") = IIf(DepreciationTextBox.Text = "", "0", DepreciationTextBox.Text)

        dtrCur.Item("YZTZ") = IIf(txtYZTZ.Text = "", "0", txtYZTZ.Text)
        dtrCur.Item("CZL") = IIf(txtCZL.Text = "", "0", txtCZL.Text)
        dtrCur.Item("YCZ") = IIf(txtYCZ.Text = "", "0", txtYCZ.Text)
        dtrCur.Item("GZLALL") = IIf(txtGZLALL.Text = "", "0", txtGZLALL.Text)
        dtrCur.Item("GZL") = IIf(WorkloadTextBox.Text = "", "0", WorkloadTextBox.Text.Trim)

        ' ZJQJ is forced to 0 whenever depreciation is switched off, whatever the period box
        ' holds.
        dtrCur.Item("ZJQJ") = IIf(DepreciationPeriodTextBox.Text = "" Or chkJTZJ.Checked = False, "0", DepreciationPeriodTextBox.Text)
        dtrCur.Item("YJTQJ") = IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text)
        dtrCur.Item("ZJFF") = cmbZJFF.Text.Trim
        dtrCur.Item("JTQJ") = JtqjDateBox.Text
        dtrCur.Item("JGQJ") = IIf(txtJGQJ.Text = "", "0", txtJGQJ.Text)
        dtrCur.Item("ZJFF1") = cmbZJFF1.Text.Trim
        dtrCur.Item("ZJQJS") = IIf(txtZJQJS.Text = "", "0", txtZJQJS.Text)


        dtrCur.Item("MEMO") = txtMEMO.Text.Trim


        dtrCur.Item("CRTGH") = TextBox38.Text.Trim
        dtrCur.Item("CRTNAM") = TextBox37.Text.Trim
        dtrCur.Item("CRTDAT") = TextBox36.Text.Trim

        dtrCur.Item("SHGH") = txtSHGH.Text
        dtrCur.Item("SHNAM") = txtSHNAM.Text
        dtrCur.Item("SHDAT") = txtSHDAT.Text

        dtrCur.Item("EXP1") = MastExp1.Text.Trim
        ' A blank EXP2 is stored as "1", not "0" like the other numeric fields.
        dtrCur.Item("EXP2") = IIf(txtEXP2.Text = "", "1", txtEXP2.Text.Trim)
        dtrCur.Item("EXP3") = cmbEXP3.Text.Trim()
     
        ' New rows are added to the table here; existing rows only close the edit begun above.
        If vExit = False Then edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(dtrCur) Else dtrCur.EndEdit()

        ' AcceptChanges runs after the adapter update, so the saved row is no longer marked as
        ' changed.
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()

        '保存图片 
        If picPhoto.Image IsNot Nothing And thisFile.Trim <> "" Then
            delPicout(lbSysbh.Text.Trim)
            addPic(thisFile, "GDZC", lbSysbh.Text.Trim)
        ElseIf picPhoto.Image Is Nothing Then
            delPicout(lbSysbh.Text.Trim)
        End If

       
        ' Detail tables are written after the master row.
        DetailAdapter.Update(edtForm.Mainds, myhashTab("DGRDDET1").ToString)
        edtForm.Mainds.Tables(myhashTab("DGRDDET1").ToString.Trim).GetChanges()

        adtDetn.Update(edtForm.Mainds, myhashTab("DGRDDET2").ToString)
        edtForm.Mainds.Tables(myhashTab("DGRDDET2").ToString.Trim).GetChanges()

        ' Setting ContinueUpdateOnError False here affects later updates through these adapters,
        ' not the ones just run.
        DetailAdapter.ContinueUpdateOnError = False
        adtDetn.ContinueUpdateOnError = False
        ' Reloads the form from the saved key so the view matches stored data.
        SysbhClick(lbSysbh, Nothing)
        dgvView.Refresh()
        dgvView.Update()

        Return True

    End Function


    ''' <summary>
    ''' Hands values to and from the tree dialog through shared globals: pubStrTmp3 carries the
    ''' source view in and the chosen name back, while pubStrTmp1 and pubStrTmp2 carry the id and
    ''' code out.
    ''' </summary>
    Private Sub txtTYPNAM_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTYPNAM.DoubleClick
        ' The slots are cleared first so a cancelled dialog leaves pubStrTmp1 empty and the fields
        ' unchanged.
        pubStrTmp1 = ""
        pubStrTmp2 = ""

        pubStrTmp3 = "vTbzctyp"
        Dim myframe As New ufrmTreedlg
        ' lastNod is set to True before the dialog opens.
        myframe.lastNod = True
        myframe.ShowDialog()

        If pubStrTmp1 <> "" Then
            txtTYPID.Text = pubStrTmp1
            txtTYPBH.Text = pubStrTmp2
            txtTYPNAM.Text = pubStrTmp3

        End If
    End Sub

    Private Sub btnRZRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntryDateButton.Click
        showDat(EntryDateBox)
    End Sub

    Private Sub btnSYRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsageDateButton.Click
        showDat(UsageDateBox)
    End Sub

    ''' <summary>
    ''' Opens the type editor for the storage-location kind, then reloads the dropdown from
    ''' tbsystyp.
    ''' </summary>
    Private Sub btnCFDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StorageButton.Click
        Dim myForm As New ufrmType


        myForm.SQLF = readValue("存放位置", ShowTyp)
        myForm.COL1 = readValue("备注", ShowTyp)
        myForm.COL2 = readValue("说明1", ShowTyp)
        myForm.COL3 = readValue("说明2", ShowTyp)
        myForm.Tag = "100100"

        myForm.ShowDialog()
        Dim strtmp As String
        ' The current text is kept before the reload; IndexOf gives -1 if that entry was removed,
        ' which clears the selection.
        strtmp = StorageLocationCombo.Text.Trim
        getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, pubTempHash2, StorageLocationCombo)
        StorageLocationCombo.SelectedIndex = StorageLocationCombo.Items.IndexOf(strtmp)
    End Sub

    ''' <summary>
    ''' Same reload as the other pickers, except the previous selection is not restored.
    ''' </summary>
    Private Sub btnJFFX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllocateButton.Click
        Dim myForm As New ufrmType
        myForm.SQLF = readValue("计费方向", ShowTyp)
        myForm.COL1 = readValue("备注", ShowTyp)
        myForm.COL2 = readValue("说明1", ShowTyp)
        myForm.COL3 = readValue("说明2", ShowTyp)
        myForm.Tag = "100100"

        myForm.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, pubTempHash2, AllocationTypeComboBox)
    End Sub

    ''' <summary>
    ''' Reloads the usage-type list after editing and reselects the prior value if it still exists.
    ''' </summary>
    Private Sub btnJJYT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsageTypeButton.Click
        Dim myForm As New ufrmType
        Dim strtmp As String
        myForm.SQLF = readValue("经济用途", ShowTyp)
        myForm.COL1 = readValue("备注", ShowTyp)
        myForm.COL2 = readValue("说明1", ShowTyp)
        myForm.COL3 = readValue("说明2", ShowTyp)
        myForm.Tag = "100100"

        myForm.ShowDialog()
        strtmp = UsageTypeCombo.Text.Trim
        getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, pubTempHash2, UsageTypeCombo)
        UsageTypeCombo.SelectedIndex = UsageTypeCombo.Items.IndexOf(strtmp)
    End Sub


    ''' <summary>
    ''' Fills the total boxes from column sums over the loaded master table; an empty table yields
    ''' DBNull, which readValue receives with "" as its second argument.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        txt2YZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YCZ)", ""), "")

    End Sub

    ''' <summary>
    ''' Computes the same four sums as btnFind_Click.
    ''' </summary>
    Private Sub btnAdv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        txt2YZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YZ)", ""), "")
        txt2JZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZCJZ)", ""), "")
        txt2ZJ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(ZJ)", ""), "")
        txt2CZ.Text = readValue(DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(YCZ)", ""), "")
    End Sub

    ''' <summary>
    ''' Same edit-and-reload pattern for the change-method kind, keeping the prior selection when it
    ''' is still listed.
    ''' </summary>
    Private Sub btnBDFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBDFS.Click
        Dim myForm As New ufrmType
        myForm.SQLF = readValue("变动方式", ShowTyp)
        myForm.COL1 = readValue("备注", ShowTyp)
        myForm.COL2 = readValue("说明1", ShowTyp)
        myForm.COL3 = readValue("说明2", ShowTyp)
        myForm.Tag = "100100"

        myForm.ShowDialog()
        Dim strtmp As String
        strtmp = ChangeMethodComboBox.Text.Trim
        getFieldValues("tbsystyp", "val", "where kind=N'变动方式'", True, pubTempHash2, ChangeMethodComboBox)
        ChangeMethodComboBox.SelectedIndex = ChangeMethodComboBox.Items.IndexOf(strtmp)
    End Sub


End Class
