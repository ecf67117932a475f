' Event handlers for an asset record editor, covering quantity and amount entry, depreciation
' settings, copying fields from an existing asset, and a single attached photo. Most handlers keep
' linked fields consistent as the user types: quantity times price gives the amount, useful years
' give periods, and accumulated depreciation and net value come from the detail grid. Checking or
' unchecking depreciation and choosing a method cascade through each other's handlers. The photo
' is shown whenever an asset with an id is loaded on a non-first tab, looked up in t_cusfiles
' under FILESN 'GDZC' with CUS set to the asset id.
Imports System.Data.OleDb
Imports System.IO
Imports MicoLibrary.sysUtils
Imports MicoLibrary.CodeCity
Imports System.Windows.Forms

Partial Public Class ufrmZclist2
    Inherits ufrmTabOne


#Region "基本设置"


    Private Sub btnSYZT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSYZT.Click
        Dim frmClass As New ufrmType
        ' Dialog captions come through readValue with ShowTyp, the same lookup used for the
        ' message boxes here.
        frmClass.SQLF = readValue("运行状态", ShowTyp)
        frmClass.COL1 = readValue("备注", ShowTyp)
        frmClass.COL2 = readValue("说明1", ShowTyp)
        frmClass.COL3 = readValue("说明2", ShowTyp)
        frmClass.Tag = "100100"
        frmClass.ShowDialog()
        ' Reloads cmbSYZT after the dialog closes, so that status values added or changed in the
        ' dialog appear in the list.
        getFieldValues("tbsystyp", "val", "where kind=N'运行状态'", True, pubTempHash2, cmbSYZT)
    End Sub

    Private Sub txtSL_Leave(sender As Object, e As EventArgs) Handles txtSL.Leave
        Try
            ' An empty box becomes "0" before the test below, so the only path to the message is
            ' an empty or zero quantity; non-numeric text makes the comparison throw, and the
            ' Catch shows that error.
            txtSL.Text = IIf(txtSL.Text = "", "0", txtSL.Text.Trim)
            If txtSL.Text.Trim = 0 Then
                MsgBox(readValue("数量默认不能为0", ShowTyp))
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub txtEXP2_Leave(sender As Object, e As EventArgs) Handles txtEXP2.Leave

    End Sub

    Private Sub txtYCZ_Leave(sender As Object, e As EventArgs) Handles txtYCZ.Leave

    End Sub

    Private Sub txtYZTZ_Leave(sender As Object, e As EventArgs) Handles txtYZTZ.Leave

    End Sub

    Private Sub chkView_Click(sender As Object, e As EventArgs) Handles chkView.Click
        tvData.Visible = chkView.Checked
        ' TopNode is Nothing when the tree has no nodes, so expanding is skipped then.
        If tvData.TopNode IsNot Nothing Then
            tvData.TopNode.Expand()
        End If
    End Sub


#End Region

#Region "复制数据"
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        Dim frmTemp As New MicoLibrary.ufrmShowtip
        With frmTemp
            .thisCheck = False
            .thisImport = True
            .thisCondition = True
            .thisFilter = ""

            .treeView = "vTbzctyp"
            .colSYSBH = "SYSBH"
            .colTABLE = "vTbzclist1"
            .colTYPID = "TYPID"

            .thisSql(
            "ZCBH 资产编号,ZCMC 资产名称,GGXH 资产配置,DW 单位,GYSMC 供应商,ZZSMC 售后联系方式,BDFS 借用状态,JJYT 资产用途," &
            "isnull(JTZJ,0) 是否折旧,ZJFF 折旧方法,JFLB 计提方向,TYPNAM 资产类型," &
            "TYPBH 类型编号,TYPID 类型序号,SYSBH",
            "(DB=0)", "order by ZCBH") = "vtbzclist1"

            .Tag = Me.Tag
            ' Clearing before ShowDialog means the loop below sees only rows picked in this
            ' dialog; the collection is read 1-based.
            pubTempHash2.Clear()
            .ShowDialog()
        End With
        ' Every selected row writes the same controls, so when several rows are chosen the last
        ' one decides what is shown.
        For icount As Integer = 1 To pubTempHash2.Count  '从集合中取复选行的值
            Dim dgvSelect As DataGridViewRow = pubTempHash2(icount)
            txtZCBH.Text = readValue(dgvSelect.Cells("资产编号").Value, "")
            txtSSCZ.Text = readValue(dgvSelect.Cells("资产编号").Value, "")
            txtZCMC.Text = readValue(dgvSelect.Cells("资产名称").Value, "")
            txtGGXH.Text = readValue(dgvSelect.Cells("资产配置").Value, "")
            txtDW.Text = readValue(dgvSelect.Cells("单位").Value, "")
            txtGYSMC.Text = readValue(dgvSelect.Cells("供应商").Value, "")
            txtZZSMC.Text = readValue(dgvSelect.Cells("售后联系方式").Value, "")
            cmbJJYT.SelectedIndex = cmbJJYT.Items.IndexOf(readValue(dgvSelect.Cells("资产用途").Value, ""))
            chkJTZJ.Checked = CBool(readValue(dgvSelect.Cells("是否折旧").Value, ""))  '是否折旧
            cmbJFLB.SelectedIndex = cmbJFLB.Items.IndexOf(readValue(dgvSelect.Cells("计提方向").Value, ""))   '计提方向
            cmbZJFF.SelectedIndex = cmbZJFF.Items.IndexOf(readValue(dgvSelect.Cells("折旧方法").Value, ""))
            txtTYPNAM.Text = readValue(dgvSelect.Cells("资产类型").Value, "")
            txtTYPBH.Text = readValue(dgvSelect.Cells("类型编号").Value, "")
            txtTYPID.Text = readValue(dgvSelect.Cells("类型序号").Value, "")
            lbZCID.Text = dgvSelect.Cells("SYSBH").Value.ToString
            Dim lbBH As String = readValue(dgvSelect.Cells("资产编号").Value, "")

            ' Finds the highest three-character suffix among DB=1 codes matching the source code.
            ' Appending the length makes the test compare against that length, e.g. '>0' & '5'
            ' gives 'len(ZCBH)>05'.
            lbBH = getFieldValue("tbzclist", "max(right(ZCBH,3))", "where DB=1 and len(ZCBH)>0" &
                                 lbBH.Length.ToString & " and ZCBH like " & FormatLike(lbBH, 2))
            ' Empty result counts as 0, so the first copy gets "001"; a max of "007" gives "008",
            ' making "A01" into "A01.008" on the next line.
            lbBH = (CInt(IIf(lbBH = "", "0", lbBH)) + 1).ToString.Replace(" ", "").PadLeft(3, "0")
            txtZCBH.Text = (readValue(dgvSelect.Cells("资产编号").Value, "") & "." & lbBH).Replace(" ", "")
            ' When the source row is the one recorded in firstID, firstPH is used instead of the
            ' generated code.
            txtZCBH.Text = IIf(lbZCID.Text = Me.firstID, Me.firstPH, txtZCBH.Text.Trim)
        Next
        frmTemp.Dispose()

        '显示图片
        picPhoto.Image = Nothing
        ' Same guard and lookup as tcMain_SelectedIndexChanged. No photo is loaded on the first
        ' tab or without a name, source code and id.
        If txtSSCZ.Text.Trim = "" Or tcMain.SelectedIndex = 0 Or txtZCMC.Text.Trim = "" Or lbZCID.Text = "0" Or lbZCID.Text = "" Then Exit Sub
        Dim strid As String = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(lbZCID.Text.Trim, 3))
        ' A missing attachment becomes id "0" so showPicout still gets a number.
        strid = IIf(strid = "", "0", strid)
        showPicout(Me.picPhoto, "t_cusfiles", "FILES", "ID", strid.Trim)

    End Sub
#End Region

#Region "折旧设置"
    Private Sub cmbEXP3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbJFLB.SelectedIndexChanged, cmbEXP3.SelectedIndexChanged
        ' Forces a factor of 1, read-only, when the factor is blank, either direction is blank, or
        ' both directions are the same.
        If txtEXP2.Text = "" Or cmbJFLB.Text = "" Or cmbEXP3.Text = "" Or _
            (cmbJFLB.Text <> "" And cmbJFLB.Text = cmbEXP3.Text) Then
            txtEXP2.Text = "1"
            txtEXP2.ReadOnly = True
        ElseIf cmbJFLB.Text = "" And cmbEXP3.Text = "" Then
            txtEXP2.Text = "0"
            txtEXP2.ReadOnly = True
        Else
            txtEXP2.ReadOnly = False
        End If
    End Sub

    Private Sub cmbZJFF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbZJFF.SelectedIndexChanged, cmbEXP3.SelectedIndexChanged
        cmbZJFF1.Enabled = False
        ' Only the double-declining-balance method ("双倍余额递减法") uses cmbZJFF1 and the period count
        ' txtZJQJS; other methods clear the selection and zero the count.
        cmbZJFF1.SelectedIndex = IIf(cmbZJFF.Text = "双倍余额递减法", 0, -1)
        txtZJQJS.Enabled = cmbZJFF.Text = "双倍余额递减法"
        txtZJQJS.Text = IIf(cmbZJFF.Text = "双倍余额递减法", txtZJQJS.Text.Trim, "0")
        ' Workload fields are enabled only for the workload method ("工作量法").
        txtGZLALL.Enabled = cmbZJFF.Text = "工作量法"
        txtGZL.Enabled = cmbZJFF.Text = "工作量法"
        ' Choosing any method ticks depreciation, and clearing the method unticks it. Changing
        ' Checked raises CheckedChanged but not Click.
        chkJTZJ.Checked = cmbZJFF.Text <> ""
    End Sub

    Private Sub txtSYNX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJGQJ.KeyPress, txtZJQJS.KeyPress, txtYJTQJ.KeyPress
        ' Whole-number fields accept digits and backspace (Chr(8)); everything else, including
        ' ".", is dropped.
        If IsNumeric(e.KeyChar) Or e.KeyChar = Chr(8) Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtEdit_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtJE.KeyPress, txtGZLALL.KeyPress, txtGZL.KeyPress, txtYZTZ.KeyPress, txtYCZ.KeyPress, txtCZL.KeyPress, txtZJ.KeyPress, txtZJQJ.KeyPress, txtYZ.KeyPress, txtEXP2.KeyPress, txt1JZ.KeyPress, txtDJ.KeyPress, txt1DJ.KeyPress, txt1JE.KeyPress, txtSL.KeyPress, txt1SL.KeyPress
        Dim i As Char = e.KeyChar
        ' A second decimal point is rejected, so the text keeps at most one "."; minus signs are
        ' never accepted.
        If (i.ToString.Trim = ".") And (DirectCast(sender, TextBox).Text.IndexOf(".") >= 0) Then
            e.Handled = True
        ElseIf IsNumeric(e.KeyChar) Or e.KeyChar = Chr(8) Or e.KeyChar = "." Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub edtYJTQJ_KeyUp(sender As Object, e As KeyEventArgs) Handles txtYJTQJ.KeyUp
        Dim dbleLj As Double = 0
        If edtForm.Mainds.Tables(myhashTab("DGRDDET1")) IsNot Nothing Then
            edtForm.Mainds.Tables(myhashTab("DGRDDET1")).clear()
        End If
        ' Reloads the detail rows for this asset: "BH=0" followed by lbSysbh, e.g. "BH=0123", plus
        ' SHOWDETWHE1 joined with "and" when it is set.
        DetailDataAdapter.SelectCommand.CommandText = "select * from " &
               myhashTab("DGRDDET1") & " where BH=0" & lbSysbh.Text.Trim &
                IIf(myhashTab("SHOWDETWHE1") = "", " ", " and ") & myhashTab("SHOWDETWHE1")
        DetailDataAdapter.Fill(edtForm.Mainds, myhashTab("DGRDDET1"))
        If IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text) = "0" Then
            txtZJ.Text = "0"
            txtZCJZ.Text = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        Else
            ' Sums YZJ over the first N grid rows, N being the periods already depreciated; it
            ' stops early if the grid is shorter. Example: original value 1000 with three rows of
            ' 10 gives ZJ 30.00 and net value 970.00.
            For i As Integer = 1 To IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text)
                If dgvLXR.Rows.Count < i Then Exit For
                If (Not dgvLXR.Rows(i - 1) Is Nothing) Then
                    If (Not dgvLXR.Rows(i - 1).Cells("YZJ") Is Nothing) Then
                        If (Not dgvLXR.Rows(i - 1).Cells("YZJ").Value Is Nothing) Then
                            dbleLj += dgvLXR.Rows(i - 1).Cells("YZJ").Value
                        End If
                    End If
                End If
            Next
            txtZJ.Text = Format(dbleLj, "0.00")
            txtZCJZ.Text = Format(CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) - dbleLj, "0.00")
        End If
    End Sub

    Private Sub txtSYNX_KeyUp(sender As Object, e As KeyEventArgs) Handles txtJGQJ.KeyUp
        Dim dbl1 As Double
        Dim dbl2 As Double
        ' Years times 12 gives depreciation periods, e.g. 5 gives 60; it stays "0" while
        ' depreciation is unticked.
        dbl1 = IIf(txtJGQJ.Text.Trim = "", "0", txtJGQJ.Text.Trim)
        dbl2 = 12
        txtZJQJ.Text = IIf(chkJTZJ.Checked, Format(dbl1 * dbl2, "0"), "0")
    End Sub
#End Region

#Region "颜色等相同"

    Private Sub DelDate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRZRQ.KeyPress, txtSYRQ.KeyPress, txtJTQJ.KeyPress
        ' Backspace empties the whole date. Any digit opens showDat and is swallowed, and other
        ' keys are swallowed too, so dates cannot be typed character by character.
        If e.KeyChar = Chr(8) Then
            DirectCast(sender, TextBox).Text = ""
            e.Handled = False
        ElseIf IsNumeric(e.KeyChar) Then
            showDat(sender)
            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtYCZ_KeyUp(sender As Object, e As KeyEventArgs) Handles txtYCZ.KeyUp
        txtYZ.Text = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        txtYCZ.Text = IIf(txtYCZ.Text = "", "0", txtYCZ.Text)
        ' Residual rate is residual divided by original value, rounded to 4 places: 50 / 1000
        ' gives 0.05. A zero original value gives "0" instead of dividing.
        txtCZL.Text = IIf(Val(txtYZ.Text) = 0, "0", Math.Round(Val(txtYCZ.Text) / Val(txtYZ.Text), 4))
    End Sub

    Private Sub edtNumeric_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSL.KeyUp, txtDJ.KeyUp
        ' Val reads only the leading numeric part. Amount is quantity times price at two decimals:
        ' 3 and 2.5 give 7.50.
        Dim sl As Double = Val(IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim))
        Dim dj As Double = Val(IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim))
        txtJE.Text = Format(sl * dj, "0.00")
    End Sub
    ''' <summary>
    ''' Repeats the KeyUp calculation on leaving the field, so pasted or programmatic edits also
    ''' refresh the amount.
    ''' </summary>
    Private Sub leaveNumeric_Leave(sender As Object, e As EventArgs) Handles txtSL.Leave, txtDJ.Leave
        Dim sl As Double = Val(IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim))
        Dim dj As Double = Val(IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim))
        txtJE.Text = Format(sl * dj, "0.00")
    End Sub
    Private Sub leaveDate_Leave(sender As Object, e As EventArgs) Handles txtSYRQ.Leave, txtJTQJ.Leave, txtRZRQ.Leave
        ' Only the length is checked: a non-empty text that is not 10 characters, the size of
        ' yyyy-MM-dd, is cleared after the message.
        If DirectCast(sender, TextBox).Text.Length <> 10 And DirectCast(sender, TextBox).Text.Trim <> "" Then
            MsgBox(readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", ShowTyp))
            DirectCast(sender, TextBox).Text = ""
        End If
    End Sub


#End Region

#Region "单据通用事件"


    Private Sub chkJTZJ_CheckedChanged(sender As Object, e As EventArgs) Handles chkJTZJ.CheckedChanged
        ' Original value, residual and period fields become editable only while depreciation is
        ' ticked.
        txtYZ.ReadOnly = Not (chkJTZJ.Checked)
        txtYCZ.ReadOnly = Not (chkJTZJ.Checked)
        txtJGQJ.ReadOnly = Not (chkJTZJ.Checked)
        txtYJTQJ.ReadOnly = Not (chkJTZJ.Checked)
        btnRecount.Enabled = chkJTZJ.Checked
        cmbZJFF.Enabled = chkJTZJ.Checked
        cmbJFLB.Enabled = chkJTZJ.Checked
    End Sub
    Private Sub btnXlb_Click(sender As Object, e As EventArgs) Handles btnXlb.Click
        txtTYPNAM_DoubleClick(txtTYPNAM, e)
    End Sub
    Private Sub chkJTZJ_Click(sender As Object, e As EventArgs) Handles chkJTZJ.Click
        ' Click runs after Checked has flipped. Unticking zeroes every depreciation field; setting
        ' cmbZJFF to -1 also runs cmbZJFF_SelectedIndexChanged, which keeps the box unticked.
        If chkJTZJ.Checked = False Then
            txtEXP2.Text = "1"
            cmbJFLB.SelectedIndex = -1
            cmbEXP3.SelectedIndex = -1
            txtZJQJS.Text = "0"
            cmbZJFF1.SelectedIndex = -1
            cmbZJFF.SelectedIndex = -1
            txtGZL.Text = "0"
            txtGZLALL.Text = "0"
            txtYCZ.Text = "0"
            txtCZL.Text = "0"
            txtZCJZ.Text = "0"
            txtZJ.Text = "0"
            txtYJTQJ.Text = "0"
            txtZJQJ.Text = "0"
            txtYZ.Text = "0"
            chkJTZJ.Checked = False
            btnRecount.Enabled = False
        Else
            ' On ticking, an empty method defaults to the first item and an empty direction to the
            ' second item, where the lists are long enough.
            cmbZJFF.SelectedIndex = IIf(cmbZJFF.SelectedIndex < 0 And cmbZJFF.Items.Count > 0, 0, cmbZJFF.SelectedIndex)
            cmbJFLB.SelectedIndex = IIf(cmbJFLB.SelectedIndex < 0 And cmbJFLB.Items.Count > 1, 1, cmbJFLB.SelectedIndex)
            btnRecount.Enabled = True
        End If
    End Sub







#End Region

#Region "附件管理"
    Private Sub addPic(strFile As String, strNam As String, strKhNam As String)
        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder
        Dim ds As New DataSet

        Dim fs As New FileStream(strFile, FileMode.Open, FileAccess.Read)
        ' Reads the whole file into memory; the Finally closes the stream even if the read throws.
        Dim iBytes(fs.Length - 1) As Byte
        Try
            fs.Read(iBytes, 0, fs.Length)
        Finally
            fs.Close()
        End Try
        ' The top 1 query only gives the adapter a table shape and a SELECT for
        ' OleDbCommandBuilder to derive an INSERT from; the fetched row is never changed, so
        ' Update inserts just the new row.
        Dim sSQL = "select top 1  cus,filesn,files,uptime   from   t_cusfiles  "
        da = New OleDbDataAdapter(sSQL, pubConn)

        da.Fill(ds, "TBPIC")
        Dim dr As DataRow = ds.Tables(0).NewRow()
        dr("FILESN") = strNam
        dr("FILES") = iBytes
        dr("CUS") = strKhNam
        dr("UPTIME") = Format(Date.Today, "yyyy-MM-dd")
        ds.Tables(0).Rows.Add(dr)
        cb = New OleDbCommandBuilder(da)
        da.Update(ds, "TBPIC")
        ' Clearing thisFile marks the picked photo as stored.
        thisFile = ""
        ds = Nothing
        da = Nothing
    End Sub
    Private Sub delPicout(strid As String)
        ' Removes every 'GDZC' attachment for the given asset id.
        Dim exSQl As String = "delete from t_cusfiles where FILESN='GDZC' and CUS=" & AddYh(strid.Trim, 3)
        Dim dtrEdit As OleDbDataReader = Nothing
        ExecSQL(exSQl, False, dtrEdit, True, Nothing)
    End Sub

    Private Sub tcMain_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tcMain.SelectedIndexChanged
        '显示图片
        picPhoto.Image = Nothing
        ' Reloads the photo on each tab change, with the same guard as btnCopy_Click.
        If txtSSCZ.Text.Trim = "" Or tcMain.SelectedIndex = 0 Or txtZCMC.Text.Trim = "" Or lbZCID.Text = "0" Or lbZCID.Text = "" Then Exit Sub
        Dim strid As String = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & AddYh(lbZCID.Text.Trim, 3))
        strid = IIf(strid = "", "0", strid)
        showPicout(Me.picPhoto, "t_cusfiles", "FILES", "ID", strid.Trim)
    End Sub
    Private Sub btnPic_Click(sender As Object, e As EventArgs) Handles btnPic.Click
        ofdForm.FileName = ""
        ofdForm.ShowDialog()    ' Show the dialog.
        ' The chosen path stays in thisFile until addPic stores it and clears it; a cancelled
        ' dialog leaves it empty and clears the preview.
        thisFile = ofdForm.FileName
        If thisFile.Trim <> "" Then
            Using fs As New FileStream(thisFile, FileMode.Open)
                Using img As Image = Image.FromStream(fs)
                    ' Copying into a new Bitmap lets both the image and the file stream be
                    ' disposed without leaving the picture tied to the open file.
                    picPhoto.Image = New Bitmap(img)
                End Using
            End Using
        Else
            picPhoto.Image = Nothing
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Only the picture box is cleared here; the message says the removal takes effect after
        ' saving.
        picPhoto.Image = Nothing
        MsgBox(readValue("[存储]以后清除才生效", ShowTyp))
    End Sub

#End Region


#Region "复核设置"
    Private Sub cmb1FHSL_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb1FHSL.SelectedValueChanged
        ' The review quantity is editable only when a review option is chosen; otherwise it is
        ' forced to "0". The two handlers below apply the same rule to price and amount.
        txt1SL.ReadOnly = cmb1FHSL.Text.Trim = ""
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)
    End Sub
    Private Sub cmb1FHDJ_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb1FHDJ.SelectedValueChanged
        txt1DJ.ReadOnly = cmb1FHDJ.Text.Trim = ""
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub
    Private Sub cmb1FHJE_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb1FHJE.SelectedValueChanged
        txt1JE.ReadOnly = cmb1FHJE.Text.Trim = ""
        txt1JE.Text = IIf(txt1JE.ReadOnly, "0", txt1JE.Text)
    End Sub

#End Region


End Class
