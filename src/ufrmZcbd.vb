' Edits one change record at a time in the table named by myhashTab("MASTTAB"). oInitData wires
' edtForm to this form's controls, data adapter and DataSet, and builds the main query filter.
' oAddData fills defaults for a new record. oSavData and oDelData write through edtForm.MainAdpt,
' and each then calls AcceptChanges. The lookup on txtZCMC fills two matching field sets, suffix 1
' and suffix 2, from the chosen view row. pubTempHash2 is shared state: it receives the lookup
' selection, and it is also passed whenever the cmbBDFS list is reloaded.
Imports MicoLibrary.sysUtils

Public Class ufrmZcbd
    Inherits ufrmTabOne

    Friend Overrides Function oAddData() As Boolean
        ' When AUTOBH is "1", the number comes from edtForm.GetNewNO(4); otherwise txtBDBH keeps
        ' whatever it holds.
        If myhashTab("AUTOBH") = "1" Then txtBDBH.Text = edtForm.GetNewNO(4) '处理自动编号
        ' The default period is the cknownian value followed by the cknowyue value, with all
        ' spaces removed; for example, "12" and " 3" give "123".
        Dim rtemp As [String] = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
        txtBD1.Text = rtemp
        rtemp = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
        txtBD1.Text = txtBD1.Text & rtemp
        txtBD1.Text = txtBD1.Text.Replace(" ", "")

        txtBDRQ.Text = Format(Today.Date, "yyyy-MM-dd")
        TextBox38.Text = pubEmpNo
        TextBox37.Text = pubEmpNam
        ' The creation stamp is today's date as yyyy-MM-dd, a space, then the long time string; it
        ' is later saved as CRTDAT.
        TextBox36.Text = Format(System.DateTime.Today, "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString.Trim
        ' A new record starts in the status configured under HJ1_KSZT.
        txtSHZT.Text = myhashTab("HJ1_KSZT")
        txtBDBH.Focus()
        Return True
    End Function
    Friend Overrides Function oRefresh() As Boolean
        ' Refresh only reloads the cmbBDFS choices; it does not requery the main data.
        ufrmZcbd_Load(Nothing, Nothing)
        Return True
    End Function
    Private Sub ufrmZcbd_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Reloads the cmbBDFS choices from tbsystyp rows whose kind matches; btnBDFS_Click repeats
        ' this same call after its dialog closes.
        getFieldValues("tbsystyp", "val", "where kind=N'异动方式'", True, pubTempHash2, cmbBDFS)
    End Sub

    Private Sub ufrmZcbd_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        MyBase.oInitData()
        ' Runs after the base initialisation so that the after-change flag chkJTZJ2 ends up
        ' editable.
        chkJTZJ2.Enabled = True
    End Sub
    Private Sub txt_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtZCMC.KeyDown, txtBDBH.KeyDown, txtMEMO.KeyDown, txtBDRQ.KeyDown, txtBDYY.KeyDown
        Try
            ' Key values 13 (Enter) and 40 (Down) move focus forward and 38 (Up) moves it back.
            ' txtZCMC also has its own KeyDown handler, so Enter there both runs the lookup and
            ' moves focus.
            If e.KeyValue = 13 Or e.KeyValue = 40 Then
                Me.SelectNextControl(sender, True, True, True, False)
            ElseIf e.KeyValue = 38 Then
                Me.SelectNextControl(sender, False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub

    Friend Overrides Function oInitData() As Boolean
        Dim wherestr As [String] = ""
        ' The remaining assignments point edtForm at this form's status, auditor and date controls
        ' and at its containers, so the shared edit logic works on these controls.
        edtForm.FormKind = 1               '设置成1,单据录入
        edtForm.HJ1_Stat = txtSHZT         '审核状态
        edtForm.HJ1_User = txtSHNAM        '审核操作人
        edtForm.HJ1_Date = txtSHDAT        '审核操作时间
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False        '是否多选模式
        edtForm.StrbhControl = txtBDBH  '编号输入框
        edtForm.EditContain1 = pnlCheck     '表头所在容器
        edtForm.EditContain2 = TabPage2     '表头所在容器
        edtForm.EditContain3 = TabPage2     '表头所在容器
        edtForm.PrintRepName = ""          '报表名称，空的时候会按照默认规则自动组织

        edtForm.MainAdpt = adtMain         '主体数据适配器
        edtForm.Mainds = DsMain            '主体数据DataSet
        edtForm.Mainsel = "*"    '主体数据查询语句，最好写成*
        ' Starting from "(1=1)" lets every later condition be appended as " and (...)" even when
        ' no earlier one was added.
        edtForm.Buildwhe = "(1=1)"        '主体数据查询条件语句，可以在调用这些代码附近，将prog中的值赋值给这个变量，或者在生成的代码中写死

         '快速查询对应的SQL语句组织,快速查询的批注集合id里面的服务器名称+数据库名称+表名称或视图名称的连接
        If TextBox1.Text.Trim <> "" Then
            ' Each configured field ZD1 to ZD5 adds " or (field like %text%)"; a blank field name
            ' adds nothing.
            wherestr = wherestr & returnStr(myhashTab("ZD1").ToString.Trim <> "", " or (" & myhashTab("ZD1").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            wherestr = wherestr & returnStr(myhashTab("ZD2").ToString.Trim <> "", " or (" & myhashTab("ZD2").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            wherestr = wherestr & returnStr(myhashTab("ZD3").ToString.Trim <> "", " or (" & myhashTab("ZD3").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            wherestr = wherestr & returnStr(myhashTab("ZD4").ToString.Trim <> "", " or (" & myhashTab("ZD4").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            wherestr = wherestr & returnStr(myhashTab("ZD5").ToString.Trim <> "", " or (" & myhashTab("ZD5").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            ' Substring(3) drops the leading " or". For example, " or (A) or (B)" becomes " (A) or
            ' (B)", and the Buildwhe filter then becomes "(1=1) and ( (A) or (B))".
            If wherestr.Trim <> "" Then wherestr = wherestr.Substring(3, wherestr.Length - 3)
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(wherestr.Trim = "", "", " and (" & wherestr & ")")

        '以下是日期条件、状态条件部分的处理，如果没有可以不用处理，如果单表没有多个字段要处理，可以删除这些代码
        wherestr = ""
        ' The date range is added only when chkDat is ticked and a MASTDAT field name is
        ' configured, and it is inclusive of both ends because it uses between.
        If chkDat.Checked And myhashTab("MASTDAT").ToString <> "" Then
            wherestr = "(" & myhashTab("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            wherestr = wherestr & AddYh(dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(wherestr.Trim = "", "", " and (" & wherestr & ")")
        '以上是日期条件、状态条件组织部分的处理，如果没有可以不用拷贝，不是单表（大部分情况不用删除下面的retunr true）
        picSign1 = picSH
        Return True
    End Function

    Friend Overrides Function oDelData() As Boolean
        ' Rows.Find looks the record up by primary key using lbSysbh, so the table must have a
        ' primary key defined.
        Dim drepchk As DataRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        ' Returns False without touching the database when no row with this key is loaded.
        If drepchk Is Nothing Then Return False
        drepchk.Delete()
        ' Update must run before AcceptChanges, because it chooses the DELETE by the row's Deleted
        ' state; accepting first would remove the row without sending anything.
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        dgvView.Refresh()
        dgvView.Update()
        Return True

    End Function

    Friend Overrides Function oSavData() As Boolean
        '以下是保存按钮处理程序(通常不需要修改,只有单号不需要自增或特别处理的需要修改)
        If txtBDBH.Text = "" Or txtZCBH.Text = "" Or txtBD1.Text = "" Then
            MsgBox(readValue("变动编号、资产名称、变动期间项必填！", ShowTyp))
            Return False
        End If
        Dim chkediting As Boolean    '是否编辑状态
        Dim drNewRow As DataRow      '新行
        drNewRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        ' An existing row with the same lbSysbh key means this save edits that row; otherwise a
        ' new row is built.
        chkediting = (Not drNewRow Is Nothing)
        If Not chkediting Then
            drNewRow = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).NewRow
        Else
            drNewRow.BeginEdit()
        End If
        drNewRow("SYSBH") = lbSysbh.Text.Trim                  '单号
        drNewRow("BDBH") = txtBDBH.Text.Trim
        drNewRow("ZCBH") = txtZCBH.Text.Trim
        drNewRow("ZCMC") = txtZCMC.Text.Trim
        ' Blank numeric inputs, here and below, are stored as "0" rather than as an empty string.
        drNewRow("ZCID") = IIf(txtZCID.Text = "", "0", txtZCID.Text.Trim)
        drNewRow("BDRQ") = txtBDRQ.Text.Trim
        drNewRow("BDFS") = cmbBDFS.Text.Trim
        drNewRow("BDYY") = txtBDYY.Text.Trim
        drNewRow("BD1") = txtBD1.Text.Trim
        drNewRow("YZ1") = IIf(txtYZ1.Text = "", "0", txtYZ1.Text.Trim)
        drNewRow("ZJ1") = IIf(txtZJ1.Text = "", "0", txtZJ1.Text.Trim)
        drNewRow("CZL1") = IIf(txtCZL1.Text = "", "0", txtCZL1.Text.Trim)
        drNewRow("YCZ1") = IIf(txtYCZ1.Text = "", "0", txtYCZ1.Text.Trim)
        drNewRow("YZTZ1") = IIf(txtYZTZ1.Text = "", "0", txtYZTZ1.Text.Trim)
        drNewRow("GZLALL1") = IIf(txtGZLALL1.Text = "", "0", txtGZLALL1.Text.Trim)
        drNewRow("GZL1") = IIf(txtGZL1.Text = "", "0", txtGZL1.Text.Trim)
        drNewRow("JTZJ1") = chkJTZJ1.Checked
        drNewRow("SSCZ1") = IIf(txtSSCZ1.Text = "", "0", txtSSCZ1.Text.Trim)

        drNewRow("ISCSZJE") = chkISCSZJE.Checked

        drNewRow("YZ2") = IIf(txtYZ2.Text = "", "0", txtYZ2.Text.Trim)
        drNewRow("ZJ2") = IIf(txtZJ2.Text = "", "0", txtZJ2.Text.Trim)
        drNewRow("CZL2") = IIf(txtCZL2.Text = "", "0", txtCZL2.Text.Trim)
        drNewRow("YCZ2") = IIf(txtYCZ2.Text = "", "0", txtYCZ2.Text.Trim)
        drNewRow("YZTZ2") = IIf(txtYZTZ2.Text = "", "0", txtYZTZ2.Text.Trim)
        drNewRow("GZLALL2") = IIf(txtGZLALL2.Text = "", "0", txtGZLALL2.Text.Trim)
        drNewRow("GZL2") = IIf(txtGZL2.Text = "", "0", txtGZL2.Text.Trim)
        drNewRow("JTZJ2") = chkJTZJ2.Checked
        drNewRow("SSCZ2") = IIf(txtSSCZ2.Text = "", "0", txtSSCZ2.Text.Trim)

        '----------------------------------------------------------------------------------------------------------------
        '子类处理
        drNewRow("MEMO") = txtMEMO.Text.Trim              '表体1字段
        ' The creator fields come from the values oAddData placed in TextBox38, TextBox37 and
        ' TextBox36.
        drNewRow("CRTGH") = TextBox38.Text.Trim       '创建人
        drNewRow("CRTNAM") = TextBox37.Text.Trim       '创建人
        drNewRow("CRTDAT") = TextBox36.Text.Trim
        drNewRow("SHGH") = txtSHGH.Text
        drNewRow("SHNAM") = txtSHNAM.Text
        drNewRow("SHDAT") = txtSHDAT.Text

        '----------------------------------------------------------------------------------------------------------------
        If Not chkediting Then edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(drNewRow)
        If chkediting Then
            drNewRow.EndEdit()
        End If
        ' Sends the insert or update, then marks all rows unchanged so the next save starts clean.
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        dgvView.Refresh()
        dgvView.Update()
        Return True
        '保存结束
    End Function


    Private Sub btnBDRQ_Click(sender As System.Object, e As System.EventArgs) Handles btnBDRQ.Click
        showDat(txtBDRQ)
    End Sub

    Private Sub txtZCMC_DoubleClick(sender As Object, e As System.EventArgs) Handles txtZCMC.DoubleClick
        Dim childFrom As New MicoLibrary.ufrmShowtip
        childFrom.thisCheck = False
        childFrom.thisImport = True
        childFrom.thisCondition = True
        childFrom.thisFilter = ""
        ' Searches vTBZCLIST for rows whose ZCMC or ZCBH matches the typed text, ordered by ZCBH,
        ' and shows the Chinese captions as column headers.
        childFrom.thisSql( _
          "ZCBH 编号,ZCMC 资产名称,GGXH 规格型号,DW 单位,GYSMC 供应商,ZZSMC 制造商,CD 产地,BDFS 变动方式," & _
          "YZ 原值,ZJ 累计折旧,CZL 残值率,YCZ 残值额,YZTZ 减值准备,GZLALL 预计总工作量,GZL 已计提工作量," & _
          "SSCZ 收回残值,JTZJ 是否计提,SYSBH", _
          "((ZCMC like " & FormatLike(txtZCMC.Text.Trim, 3) & ") or (ZCBH like " & FormatLike(txtZCMC.Text.Trim, 3) & ")) ", _
          "order by ZCBH") = "vTBZCLIST"
        childFrom.Tag = Me.Tag
        ' Cleared before the dialog so that only rows picked in this dialog are read afterwards.
        pubTempHash2.Clear()
        childFrom.ShowDialog()
        ' Both field sets are reset first, so if nothing is picked the form is left with blank
        ' names and zero values.
        txtZCMC.Text = ""
        txtZCBH.Text = ""
        txtZCID.Text = "0"
        txtYZ1.Text = "0"
        txtZJ1.Text = "0"
        txtCZL1.Text = "0"
        txtYCZ1.Text = "0"
        txtYZTZ1.Text = "0"
        txtGZLALL1.Text = "0"
        txtGZL1.Text = "0"
        chkJTZJ1.Checked = False
        txtSSCZ1.Text = "0"

        txtYZ2.Text = "0"
        txtZJ2.Text = "0"
        txtCZL2.Text = "0"
        txtYCZ2.Text = "0"
        txtYZTZ2.Text = "0"
        txtGZLALL2.Text = "0"
        txtGZL2.Text = "0"
        chkJTZJ2.Checked = False
        txtSSCZ2.Text = "0"

        Dim drd As DataGridViewRow
        ' The collection is read from index 1, and each pass overwrites the fields, so when
        ' several rows are picked the last one wins.
        For i As Integer = 1 To pubTempHash2.Count
            drd = pubTempHash2.Item(i)
            txtZCMC.Text = drd.Cells("资产名称").Value.ToString
            txtZCBH.Text = drd.Cells("编号").Value.ToString
            txtYZ1.Text = drd.Cells("原值").Value.ToString
            txtZJ1.Text = drd.Cells("累计折旧").Value.ToString
            txtCZL1.Text = drd.Cells("残值率").Value.ToString
            txtYCZ1.Text = drd.Cells("残值额").Value.ToString
            txtYZTZ1.Text = drd.Cells("减值准备").Value.ToString
            txtGZLALL1.Text = drd.Cells("预计总工作量").Value.ToString
            txtGZL1.Text = drd.Cells("已计提工作量").Value.ToString
            ' The flag is ticked only when the cell's text is exactly "True".
            chkJTZJ1.Checked = IIf(drd.Cells("是否计提").Value.ToString = "True", True, False)
            txtSSCZ1.Text = drd.Cells("收回残值").Value.ToString

            ' The suffix-2 set starts as a copy of the suffix-1 set, so the user only edits the
            ' values that change.
            txtYZ2.Text = drd.Cells("原值").Value.ToString
            txtZJ2.Text = drd.Cells("累计折旧").Value.ToString
            txtCZL2.Text = drd.Cells("残值率").Value.ToString
            txtYCZ2.Text = drd.Cells("残值额").Value.ToString
            txtYZTZ2.Text = drd.Cells("减值准备").Value.ToString
            txtGZLALL2.Text = drd.Cells("预计总工作量").Value.ToString
            txtGZL2.Text = drd.Cells("已计提工作量").Value.ToString
            chkJTZJ2.Checked = IIf(drd.Cells("是否计提").Value.ToString = "True", True, False)
            txtSSCZ2.Text = drd.Cells("收回残值").Value.ToString

            ' ZCID takes the picked row's SYSBH; oSavData saves "0" when it is blank.
            txtZCID.Text = drd.Cells("SYSBH").Value.ToString
        Next
    End Sub

    Private Sub txtZCMC_KeyDown(sender As Object, e As KeyEventArgs) Handles txtZCMC.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in txtZCMC runs the same lookup as a double-click.
            txtZCMC_DoubleClick(sender, e)
        End If
    End Sub


    Private Sub btnBDFS_Click(sender As System.Object, e As System.EventArgs) Handles btnBDFS.Click
        Dim childFrom As New ufrmType
        childFrom.SQLF = readValue("异动方式", ShowTyp)
        childFrom.COL1 = readValue("备注", ShowTyp)
        childFrom.COL2 = readValue("说明1", ShowTyp)
        childFrom.COL3 = readValue("说明2", ShowTyp)
        childFrom.Tag = "100100"
        childFrom.ShowDialog()
        ' Reloads the cmbBDFS choices so that any edits made in the dialog show up at once.
        getFieldValues("tbsystyp", "val", "where kind=N'异动方式'", True, pubTempHash2, cmbBDFS)
    End Sub


    Friend Overrides Function getImpcond(ByVal intflag As Integer, Optional ByVal strSour As String = "", Optional ByVal strDest As String = "") As String
        Dim rtemp As [String] = ""
        ' Flags 991 and 992 build the same condition, and any other flag gives an empty string.
        ' The condition compares txtBD1 with the current period, built as in oAddData, so it
        ' matches only when the record belongs to that period.
        If intflag = 991 Then
            rtemp = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
            rtemp = rtemp & readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
            rtemp = rtemp.Replace(" ", "")
            Return " and (" & AddYh(txtBD1.Text.Trim, 3) & "=" & AddYh(rtemp.Trim, 3) & ")"
        ElseIf intflag = 992 Then
            rtemp = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
            rtemp = rtemp & readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
            rtemp = rtemp.Replace(" ", "")
            Return " and (" & AddYh(txtBD1.Text.Trim, 3) & "=" & AddYh(rtemp.Trim, 3) & ")"
        Else
            Return ""
        End If
    End Function

End Class
