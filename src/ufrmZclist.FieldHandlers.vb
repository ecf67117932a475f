' Event handlers behind the asset-card form's fields. They keep derived values in step as the user
' types: amount from quantity and unit price, residual rate from residual and original value, and
' current value from original value minus depreciation. They also gate which depreciation fields
' can be edited, based on the depreciation checkbox and the method combo. Most handlers read and
' write the same shared text boxes, so one handler's output is another's input; chkJTZJ_Click, for
' instance, zeroes everything the KeyUp handlers compute. The rest of the file loads and saves the
' asset photo in t_cusfiles and reloads the main grid with a near-end-of-depreciation filter.
Imports System.Data.OleDb
Imports MicoLibrary.sysUtils

Partial Public Class ufrmZclist
    Inherits ufrmTabOne

#Region "控件事件扩展"
    Private Sub btnSYZT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsageStatusButton.Click
        Dim frm As New ufrmType
        ' The type-maintenance dialog receives its captions through readValue and the fixed Tag
        ' before it is shown modally.
        frm.SQLF = readValue("运行状态", ShowTyp)
        frm.COL1 = readValue("备注", ShowTyp)
        frm.COL2 = readValue("说明1", ShowTyp)
        frm.COL3 = readValue("说明2", ShowTyp)
        frm.Tag = "100100"
        frm.ShowDialog()
        ' The current text is saved before the combo is reloaded from tbsystyp, then reselected by
        ' text; if the dialog removed that value, IndexOf returns -1 and the combo is left with no
        ' selection.
        Dim strSelect As String = StatusComboBox.Text.Trim
        getFieldValues("tbsystyp", "val", "where kind=N'运行状态'", True, pubTempHash2, StatusComboBox)
        StatusComboBox.SelectedIndex = StatusComboBox.Items.IndexOf(strSelect)
    End Sub

    Private Sub txtSL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSL.Leave

        Try
            ' An empty quantity becomes "0" before conversion. Non-numeric text makes CDbl throw,
            ' and the catch below shows the message; a zero quantity only warns and is not
            ' rejected.
            txtSL.Text = IIf(txtSL.Text = "", "0", txtSL.Text.Trim)
            If CDbl(txtSL.Text.Trim) = 0 Then
                MsgBox(readValue("数量默认不能为0", ShowTyp))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    '原值
    Private Sub txtEXP2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEXP2.Leave
    End Sub
    '预残值
    Private Sub txtYCZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYCZ.Leave

    End Sub
    '计提折旧
    Private Sub txtZJ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DepreciationTextBox.Leave

    End Sub

    Private Sub txtYZTZ_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYZTZ.Leave

    End Sub
    '计提折旧 改 现值
    Private Sub txtYZ_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYZ.KeyUp
        Try
            Dim dbYZ, dbZJ As Double
            ' Empty text is treated as 0. Current value is original minus depreciation, e.g. 10000
            ' - 2000 gives "8000.00".
            dbYZ = IIf(txtYZ.Text.Trim = "", "0", txtYZ.Text.Trim)
            dbZJ = IIf(DepreciationTextBox.Text.Trim = "", "0", DepreciationTextBox.Text.Trim)
            AssetValueTextBox.Text = Format(dbYZ - dbZJ, "0.00")
            txtYCZ.Text = IIf(txtYCZ.Text = "", "0", txtYCZ.Text.Trim)
            ' Residual rate is residual divided by original, rounded to 4 places, e.g. 500 / 10000
            ' = 0.05. An empty or "0" original value gives rate "0".
            txtCZL.Text = IIf(txtYZ.Text = "" Or txtYZ.Text = "0", "0", Math.Round(IIf(txtYCZ.Text = "", "0", txtYCZ.Text.Trim) / IIf(txtYZ.Text.Trim = "", "0", txtYZ.Text.Trim), 4))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    '预残值 改 残值率
    Private Sub txtYCZ_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYCZ.KeyUp
        ' Blank boxes are filled with "0" so the shared rate formula below always has text to
        ' read.
        txtYZ.Text = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        txtYCZ.Text = IIf(txtYCZ.Text = "", "0", txtYCZ.Text)
        ' Same residual-rate rule as in txtYZ_KeyUp. Val reads a lone decimal point as 0, and
        ' an original value of 0 (or 0.00) gives rate 0.
        txtCZL.Text = IIf(Val(txtYZ.Text) = 0, "0", Math.Round(Val(txtYCZ.Text) / Val(txtYZ.Text), 4))

    End Sub

    Private Sub chkView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkView.Click

        ' The tree's visibility follows the checkbox; its top node is expanded only when the tree
        ' has nodes.
        tvData.Visible = chkView.Checked
        If Not (tvData.TopNode Is Nothing) Then
            tvData.TopNode.Expand()
        End If
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' lbSysbh "0" marks the copied card as an unsaved record, which also stops
        ' tcMain_SelectedIndexChanged from loading a photo for it. The copy gets a fresh code only
        ' when AUTOBH is "1", and the photo is not carried over.
        lbSysbh.Text = "0"
        If myhashTab("AUTOBH") = "1" Then AssetCodeBox.Text = GetNewNO(6)
        picPhoto.Image = Nothing
    End Sub
    '激活
    Private Sub cmbEXP3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllocationTypeComboBox.SelectedIndexChanged, cmbEXP3.SelectedIndexChanged
        ' In VB And binds tighter than Or, so this is true when txtEXP2 is empty, or either combo
        ' is empty, or both combos hold the same text. In those cases the value is locked at "1";
        ' otherwise it becomes editable.
        Dim bRead As Boolean = txtEXP2.Text = "" Or AllocationTypeComboBox.Text = "" Or cmbEXP3.Text = "" Or _
                                 AllocationTypeComboBox.Text <> "" And AllocationTypeComboBox.Text = cmbEXP3.Text
        If bRead Then
            txtEXP2.Text = "1"
            txtEXP2.ReadOnly = True

        Else
            bRead = AllocationTypeComboBox.Text = "" And cmbEXP3.Text = ""

            If bRead Then
                txtEXP2.Text = "0"
                txtEXP2.ReadOnly = True
            Else
                txtEXP2.ReadOnly = False
            End If


        End If
    End Sub

    Private Sub txtGZLALL_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles WorkloadTextBox.Leave, txtGZLALL.Leave
        Try
            ' An empty box becomes "0". Otherwise the text is assigned to a Double purely to test
            ' it: non-numeric text throws, and the catch resets the box to "0".
            If DirectCast(sender, System.Windows.Forms.TextBox).Text = "" Then
                DirectCast(sender, System.Windows.Forms.TextBox).Text = "0"
            Else
                Dim dblTmp As Double = DirectCast(sender, System.Windows.Forms.TextBox).Text.Trim

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            DirectCast(sender, System.Windows.Forms.TextBox).Text = "0"
        End Try
    End Sub
    Private Sub cmbZJFF_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbZJFF.SelectedIndexChanged, cmbEXP3.SelectedIndexChanged
        ' The same handler also runs when cmbEXP3 changes. cmbZJFF1 stays disabled and is set to
        ' its first item only for "双倍余额递减法", otherwise cleared. txtZJQJS is editable only for that
        ' method and is otherwise forced to "0".
        cmbZJFF1.Enabled = False
        cmbZJFF1.SelectedIndex = IIf(cmbZJFF.Text = "双倍余额递减法", 0, -1)
        txtZJQJS.Enabled = cmbZJFF.Text = "双倍余额递减法"
        txtZJQJS.Text = IIf(cmbZJFF.Text <> "双倍余额递减法", "0", txtZJQJS.Text.Trim)
        ' Both workload boxes are editable only for "工作量法". Choosing any method ticks chkJTZJ.
        txtGZLALL.Enabled = cmbZJFF.Text = "工作量法"
        WorkloadTextBox.Enabled = cmbZJFF.Text = "工作量法"
        chkJTZJ.Checked = cmbZJFF.Text <> ""
    End Sub
    Private Sub txtEdit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtSL.KeyPress, txtJE.KeyPress, UnitPriceTextBox.KeyPress, _
        txtYZTZ.KeyPress, WorkloadTextBox.KeyPress, txtYCZ.KeyPress, _
        txtCZL.KeyPress, DepreciationTextBox.KeyPress, DepreciationPeriodTextBox.KeyPress, txtYZ.KeyPress, txtEXP2.KeyPress, _
        txt1JZ.KeyPress, txt1DJ.KeyPress, txt1JE.KeyPress, txt1SL.KeyPress

        Dim str As Char = e.KeyChar
        ' A second decimal point is rejected, e.g. typing "." into "12.5" is swallowed. Otherwise
        ' only digits, backspace and "." get through.
        If (str.ToString().Trim() = "." And DirectCast(sender, System.Windows.Forms.TextBox).Text.IndexOf(".") >= 0) Then
            e.Handled = True
        Else
            If IsNumeric(e.KeyChar) Or CStr(e.KeyChar) = vbBack Or CStr(e.KeyChar) = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub txtSYNX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        txtJGQJ.KeyPress, txtZJQJS.KeyPress, txtYJTQJ.KeyPress
        ' Unlike txtEdit_KeyPress, these boxes take no decimal point, so they hold whole numbers
        ' only.
        If IsNumeric(e.KeyChar) Or CStr(e.KeyChar) = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub
    '管理
    Private Sub DelDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
        EntryDateBox.KeyPress, UsageDateBox.KeyPress, JtqjDateBox.KeyPress
        ' Backspace clears the whole date rather than one character. A digit opens showDat for the
        ' box and is itself discarded; any other key is ignored.
        If CStr(e.KeyChar) = vbBack Then
            DirectCast(sender, System.Windows.Forms.TextBox).Text = ""
            e.Handled = False
        ElseIf IsNumeric(e.KeyChar) Then
            Call showDat(DirectCast(sender, System.Windows.Forms.TextBox))
            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub edtNumeric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSL.KeyUp, _
        UnitPriceTextBox.KeyUp
        ' Amount is quantity times unit price with blanks read as 0, e.g. 3 × 12.5 gives "37.50".
        ' This runs on every key-up in either box.
        Dim dblSL As Double = Val(IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim))
        Dim dblDJ As Double = Val(IIf(UnitPriceTextBox.Text.Trim = "", "0", UnitPriceTextBox.Text.Trim))
        txtJE.Text = Format(dblSL * dblDJ, "0.00")
    End Sub
    '月折旧 改 月提工作量
    Private Sub edtYJTQJ_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYJTQJ.KeyUp
        Dim dblSum As Double = 0
        ' The detail table is cleared and refilled for the current record. Prefixing "0" keeps the
        ' SQL valid when lbSysbh is empty (BH=0), while "57" becomes BH=057, which compares as 57
        ' when BH is numeric. SHOWDETWHE1 is added with "and" only when it is set.
        If Not (edtForm.Mainds.Tables(myhashTab("DGRDDET1")) Is Nothing) Then edtForm.Mainds.Tables(myhashTab("DGRDDET1")).clear()
        DetailAdapter.SelectCommand.CommandText = "select * from " & myhashTab("DGRDDET1") & " where BH=0" & lbSysbh.Text.Trim & IIf(myhashTab("SHOWDETWHE1") = "", " ", " and ") & myhashTab("SHOWDETWHE1")
        DetailAdapter.Fill(edtForm.Mainds, myhashTab("DGRDDET1"))
        If IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text) = "0" Then
            DepreciationTextBox.Text = "0"
            AssetValueTextBox.Text = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        Else
            ' The YZJ values of the first N detail rows are summed, where N is the period count
            ' typed. The loop stops early when the grid has fewer rows, and rows with empty cells
            ' are skipped. For example, N = 3 with YZJ 100 each gives depreciation "300.00" and
            ' value = original - 300.
            For i As Integer = 1 To IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text)
                If ContactGrid.Rows.Count < i Then Exit For
                If Not (ContactGrid.Rows.Item(i - 1) Is Nothing) Then
                    If Not (ContactGrid.Rows.Item(i - 1).Cells("YZJ") Is Nothing) Then
                        If Not (ContactGrid.Rows.Item(i - 1).Cells("YZJ").Value Is Nothing) Then
                            dblSum += ContactGrid.Rows.Item(i - 1).Cells("YZJ").Value
                        End If

                    End If

                End If

            Next
            DepreciationTextBox.Text = Format(dblSum, "0.00")
            AssetValueTextBox.Text = Format(CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) - dblSum, "0.00")
        End If
    End Sub
    '和月折旧 改 da
    Private Sub txtSYNX_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtJGQJ.KeyUp
        '请看管控公式
        Dim dblZYNX As Double = IIf(txtJGQJ.Text.Trim = "", "0", txtJGQJ.Text.Trim)
        Dim dblZCJMotnh As Double = 12
        ' Years are converted to months at 12 per year, e.g. 5 years gives "60" periods. The
        ' result is "0" whenever depreciation is off.
        DepreciationPeriodTextBox.Text = IIf(chkJTZJ.Checked, Format(dblZYNX * dblZCJMotnh, "0"), "0")
    End Sub

    Private Sub leaveDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles EntryDateBox.Leave, _
        UsageDateBox.Leave, JtqjDateBox.Leave
        ' A non-blank date must be exactly 10 characters, as in xxxx-xx-xx. Anything else is
        ' reported and cleared; blank is allowed.
        If DirectCast(sender, System.Windows.Forms.TextBox).Text.Length <> 10 And DirectCast(sender, System.Windows.Forms.TextBox).Text.Trim <> "" Then
            MsgBox(readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", ShowTyp))
            DirectCast(sender, System.Windows.Forms.TextBox).Text = ""
        End If
    End Sub
#End Region
    '栏目查询
    Private Sub btnXlb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXlb.Click
        ' Runs the same lookup as double-clicking txtTYPNAM.
        Call Me.txtTYPNAM_DoubleClick(Me.txtTYPNAM, e)
    End Sub

    Private Sub chkJTZJ_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkJTZJ.CheckedChanged
        ' Depreciation inputs are editable only while the checkbox is ticked. This fires on every
        ' change, including the one chkJTZJ_Click triggers.
        txtYZ.ReadOnly = Not chkJTZJ.Checked
        txtYCZ.ReadOnly = Not chkJTZJ.Checked
        txtJGQJ.ReadOnly = Not chkJTZJ.Checked
        txtYJTQJ.ReadOnly = Not chkJTZJ.Checked
        btnRecount.Enabled = chkJTZJ.Checked
        cmbZJFF.Enabled = chkJTZJ.Checked
        AllocationTypeComboBox.Enabled = chkJTZJ.Checked
    End Sub

    Private Sub chkJTZJ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJTZJ.Click
        ' Unticking resets every depreciation field to its neutral value ("1" for txtEXP2, "0" or
        ' no selection elsewhere), so no stale figures are saved with a non-depreciating asset.
        If Not chkJTZJ.Checked Then
            txtEXP2.Text = "1"
            AllocationTypeComboBox.SelectedIndex = -1
            cmbEXP3.SelectedIndex = -1
            txtZJQJS.Text = "0"
            cmbZJFF1.SelectedIndex = -1
            cmbZJFF.SelectedIndex = -1
            WorkloadTextBox.Text = "0"
            txtGZLALL.Text = "0"
            txtYCZ.Text = "0"
            txtCZL.Text = "0"
            AssetValueTextBox.Text = "0"
            DepreciationTextBox.Text = "0"
            txtYJTQJ.Text = "0"
            DepreciationPeriodTextBox.Text = "0"
            txtYZ.Text = "0"
            chkJTZJ.Checked = False
            btnRecount.Enabled = False
        Else
            ' Ticking selects the first method when none is chosen. Allocation type gets its
            ' second item only when there are at least two items and none is selected.
            cmbZJFF.SelectedIndex = IIf(cmbZJFF.SelectedIndex < 0 And cmbZJFF.Items.Count > 0, 0, cmbZJFF.SelectedIndex)
            AllocationTypeComboBox.SelectedIndex = IIf(AllocationTypeComboBox.SelectedIndex < 0 And AllocationTypeComboBox.Items.Count > 1, 1, AllocationTypeComboBox.SelectedIndex)

            btnRecount.Enabled = True

        End If
    End Sub
    '图片专用
    Private Sub addPic(ByVal strFile As String, ByVal strNam As String, ByVal strKhNam As String)
        Dim dpPhoto As New System.Data.DataSet, adtPhoto As System.Data.OleDb.OleDbDataAdapter
        Dim buffer() As Byte
        Dim MyStream As IO.FileStream
        ' The whole file is read into memory before the database round trip.
        MyStream = New IO.FileStream(strFile, IO.FileMode.Open)
        ReDim buffer(MyStream.Length - 1)
        MyStream.Read(buffer, 0, MyStream.Length)
        MyStream.Close()
        ' The top-1 select only supplies the table schema for the new row. The command builder
        ' then generates the INSERT that Update runs.
        Dim strSelect As String = "select top 1  cus,filesn,files,uptime   from   t_cusfiles  "
        adtPhoto = New System.Data.OleDb.OleDbDataAdapter(strSelect, pubConn)
        Call adtPhoto.Fill(dpPhoto, "TBPIC")
        Dim rowPhoto As DataRow = dpPhoto.Tables(0).NewRow
        rowPhoto.Item("FILESN") = strNam
        rowPhoto.Item("FILES") = buffer
        rowPhoto.Item("CUS") = strKhNam
        rowPhoto.Item("UPTIME") = Format(Date.Today, "yyyy-MM-dd")
        dpPhoto.Tables(0).Rows.Add(rowPhoto)
        Dim cb As System.Data.OleDb.OleDbCommandBuilder
        cb = New System.Data.OleDb.OleDbCommandBuilder(adtPhoto)
        adtPhoto.Update(dpPhoto, "TBPIC")
        '清空图片
        thisFile = ""
        dpPhoto = Nothing
        adtPhoto = Nothing
    End Sub
    '测试用
    Private Sub delPicout(ByVal strid As String)
        Dim sqlDel As String
        ' Removes the GDZC-kind picture rows stored under the given id.
        sqlDel = "delete from t_cusfiles where FILESN='GDZC' and CUS=" & AddYh(strid.Trim, 3)
        Dim reader As System.Data.OleDb.OleDbDataReader = Nothing
        ExecSQL(sqlDel, False, reader, True, Nothing)
    End Sub
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        Dim strid As String
        ' Photos are loaded only off the first tab, for a saved record that has both a code and a
        ' name.
        If AssetCodeBox.Text.Trim = "" Or tcMain.SelectedIndex = 0 Or AssetNameBox.Text.Trim = "" Or lbSysbh.Text = "0" Or lbSysbh.Text = "" Then
            Exit Sub
        End If
        ' The picture is looked up first under lbSysbh and then under lbZCID. If neither has one,
        ' id "0" is passed to showPicout.
        strid = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(lbSysbh.Text.Trim, 3))
        strid = IIf(strid = "", "0", strid)
        If strid = "0" Then
            strid = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(lbZCID.Text.Trim, 3))
            strid = IIf(strid = "", "0", strid)
        End If
        Call showPicout(picPhoto, "t_cusfiles", "FILES", "ID", strid.Trim)
    End Sub

    Private Sub btnPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPic.Click
        ofdForm.FileName = ""
        ofdForm.ShowDialog()
        thisFile = ofdForm.FileName
        If thisFile.Trim <> "" Then
            ' The stream stays open while FromStream decodes the image. The Bitmap copy keeps the
            ' picture valid after both Using blocks dispose the stream and temporary image.
            Using MyStream As New IO.FileStream(thisFile, IO.FileMode.Open)
                Using imgTmp As System.Drawing.Image = System.Drawing.Image.FromStream(MyStream)
                    picPhoto.Image = New System.Drawing.Bitmap(imgTmp)
                End Using
            End Using
        Else
            ' Cancelling the file dialog leaves an empty FileName, which clears the preview.
            picPhoto.Image = Nothing
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only the preview is cleared; the stored picture is untouched until the record is saved.
        picPhoto.Image = Nothing
        MsgBox(readValue("[存储]以后清除才生效", ShowTyp))
    End Sub

    Private Sub cmb1FHSL_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FhslCombo.SelectedValueChanged
        ' Each of these four handlers makes its linked box editable only while the paired combo
        ' has text; when it is empty, the box is reset to "0".
        txt1SL.ReadOnly = FhslCombo.Text.Trim = ""
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)
    End Sub

    Private Sub cmb1FHDJ_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FhdjCombo.SelectedValueChanged
        txt1DJ.ReadOnly = FhdjCombo.Text.Trim = ""
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub

    Private Sub cmb1FHJE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FhjeCombo.SelectedValueChanged
        txt1JE.ReadOnly = FhjeCombo.Text.Trim = ""
        txt1JE.Text = IIf(txt1JE.ReadOnly, "0", txt1JE.Text)
    End Sub

    Private Sub cmb1FHJZ_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FhjzCombo.SelectedValueChanged
        txt1JZ.ReadOnly = FhjzCombo.Text.Trim = ""
        txt1JZ.Text = IIf(txt1JZ.ReadOnly, "0", txt1JZ.Text)
    End Sub


    Private Sub btn1BFQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1BFQL.Click
        ' The filter keeps rows where JTZJ is 1, BFSL is below SL, and ZJQJ minus YJTQJ is at most
        ' 3. For example, ZJQJ 60 and YJTQJ 58 gives 2, which qualifies. Nulls count as 0.
        Buildwhe = "(isnull(JTZJ,0)=1 and (isnull(BFSL,0)<isnull(SL,0)) and (isnull(ZJQJ,0)-isnull(YJTQJ,0)<=3))"
        ' The query uses Mainsel or "*", then adds Limitwhe and Buildwhe with "and" only when each
        ' is non-empty. "(1=1)" lets every condition start with "and".
        pubStrTmp1 = "select " & returnStr(Mainsel.Trim = "", "*", Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(Limitwhe = "", "", " and " & Limitwhe)
        pubStrTmp1 = pubStrTmp1 & returnStr(Buildwhe.ToString.Trim = "", "", " and (" & Buildwhe.ToString.Trim & ")")
        '生成筛选栏SELECT SQL语句
        MainAdpt.SelectCommand.CommandText = pubStrTmp1 & Buildord
        ' The master table is emptied first so the fill replaces rather than appends the grid
        ' rows.
        Mainds.Tables(myhashTab("MASTTAB")).Clear()
        MainAdpt.Fill(Mainds, myhashTab("MASTTAB"))
    End Sub
End Class
