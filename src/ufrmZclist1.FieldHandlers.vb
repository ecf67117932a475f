' Handlers on a partial form class that keep related fields in step as the user edits, store and
' show a picture in t_cusfiles, colour grid rows, and load detail tabs. The number in lbSysbh
' links the parts: it keys both the picture lookup and every detail query, which all go through
' fillBySysbh. btnPic_Click puts the chosen file path in thisFile, and addPic clears it after
' inserting the bytes. Double-clicking the list makes the form view-only and reloads whichever
' detail tab is open.
Imports System.IO
Imports MicoLibrary.sysUtils
Partial Public Class ufrmZclist1
    Inherits ufrmTabOne

    Private Sub edtNumeric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSL.KeyUp, UnitPriceTextBox.KeyUp
        ' Val reads only the leading numeric part of the text, so "3" and "2.5" give txtJE "7.50",
        ' and "12abc" counts as 12.
        Dim SL, DJ As Double
        ' A blank box or a lone decimal point counts as 0.
        SL = Val(IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim))
        DJ = Val(IIf(UnitPriceTextBox.Text.Trim = "", "0", UnitPriceTextBox.Text.Trim))
        txtJE.Text = Format(SL * DJ, "0.00")
    End Sub
    ''' <summary>
    ''' Repeats the KeyUp calculation so txtJE is also refreshed when the text changed without a key
    ''' release, for example after a mouse paste.
    ''' </summary>
    Private Sub leaveNumeric_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSL.Leave, UnitPriceTextBox.Leave
        Dim SL, DJ As Double
        SL = Val(IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim))
        DJ = Val(IIf(UnitPriceTextBox.Text.Trim = "", "0", UnitPriceTextBox.Text.Trim))
        txtJE.Text = Format(SL * DJ, "0.00")
    End Sub
    Private Sub leaveDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRZRQ.Leave, txtSYRQ.Leave
        ' Only the length is tested, so any non-blank text that isn't exactly 10 characters, such
        ' as "xxxx-x-x" (8), is cleared after the message; any 10-character text passes whatever
        ' it contains.
        If (CType(sender, TextBox).Text.Length <> 10) And (CType(sender, TextBox).Text.Trim <> "") Then
            MsgBox(readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", ShowTyp))
            CType(sender, TextBox).Text = ""
        End If
    End Sub
    Private Sub btnXlb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnXlb.Click
        ' The button reuses the txtTYPNAM double-click handler so both routes behave the same.
        txtTYPNAM_DoubleClick(txtTYPNAM, e)
    End Sub
    Private Sub chkJTZJ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkJTZJ.Click
        ' With AutoCheck on, a CheckBox toggles Checked before raising Click, so this branch runs
        ' right after the user unchecks the box; txtEXP2 goes back to "1" while the amounts go to
        ' "0".
        If Not chkJTZJ.Checked Then
            txtEXP2.Text = "1"
            cmbJFLB.SelectedIndex = -1
            cmbEXP3.SelectedIndex = -1
            txtZJQJS.Text = "0"
            cmbZJFF1.SelectedIndex = -1
            cmbZJFF.SelectedIndex = -1
            WorkloadTextBox.Text = "0"
            txtGZLALL.Text = "0"
            txtYCZ.Text = "0"
            txtCZL.Text = "0"
            AssetNetValueText.Text = "0"
            txtZJ.Text = "0"
            txtYJTQJ.Text = "0"
            DepreciationPeriodText.Text = "0"
            txtYZ.Text = "0"
            chkJTZJ.Checked = False
        End If

    End Sub

    '照片处理
    Private Sub addPic(ByVal strFile As String, ByVal strNam As String, ByVal strKhNam As String)
        Dim ds As New DataSet                  '新建程序后,填充数据集
        Dim fm As New FileStream(strFile, FileMode.Open, FileAccess.Read) '将选择的图片文件存入FM
        Dim x(fm.Length - 1) As Byte '每个字节是8位
        fm.Read(x, 0, fm.Length) '读到数组中，x是每个字节，x长度是fm.length，总共有fm.length*8位
        fm.Close()
        Dim row As DataRow
        ' "top 1" only gives the adapter the column schema; the fetched row stays Unchanged, so
        ' Update sends just an INSERT for the added row.
        Dim strCom As String = "select top 1  cus,filesn,files,uptime   from   t_cusfiles  "
        Dim da As New OleDb.OleDbDataAdapter(strCom, pubConn)
        da.Fill(ds, "TBPIC")

        row = ds.Tables(0).NewRow
        row("FILESN") = strNam   '文件名
        row("FILES") = x
        row("CUS") = strKhNam
        ' UPTIME is written as "yyyy-MM-dd" text, not as a date value.
        row("UPTIME") = Format(Date.Today, "yyyy-MM-dd")
        ds.Tables(0).Rows.Add(row)
        Dim ocb As OleDb.OleDbCommandBuilder
        ' The command builder must exist before da.Update so the adapter can generate the INSERT
        ' command from the select statement.
        ocb = New OleDb.OleDbCommandBuilder(da)
        da.Update(ds, "TBPIC")
        ' Clearing thisFile stops the same file from being stored again on the next call.
        thisFile = ""
        ds = Nothing
        da = Nothing
    End Sub
    Private Sub delPicout(ByVal strid As String)
        ' Removes every row tagged FILESN 'GDZC' for this CUS value, which is the same pair that
        ' tcMain_SelectedIndexChanged looks up.
        Dim strSql As String = "delete from t_cusfiles where FILESN='GDZC' and CUS=" + AddYh(strid.Trim, 3)
        ExecSQL(strSql, False, Nothing, True, Nothing)

    End Sub
    '显示一张照片
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        ' No lookup runs on the first tab, for a record without code or name, or before the record
        ' has a number in lbSysbh.
        If AssetCodeBox.Text.Trim = "" Or tcMain.SelectedIndex = 0 Or txtZCMC.Text.Trim = "" Or lbSysbh.Text = "0" Or lbSysbh.Text = "" Then
            Exit Sub
        End If

        Dim sysId As String = getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" + AddYh(lbSysbh.Text.Trim, 3))
        ' An empty lookup becomes ID "0" so showPicout always gets a numeric key.
        sysId = IIf(sysId = "", "0", sysId)
        showPicout(picPhoto, "t_cusfiles", "FILES", "ID", sysId.Trim)

    End Sub

    Private Sub btnPic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPic.Click
        ' FileName is reset first so a cancelled dialog returns "" and the preview is cleared.
        ofdForm.FileName = ""
        ofdForm.ShowDialog()
        thisFile = ofdForm.FileName
        If thisFile.Trim <> "" Then
            Dim fm As New FileStream(thisFile, FileMode.Open, FileAccess.Read) '将选择的图片文件存入FM
            ' Only a preview; the path kept in thisFile is what addPic stores later.
            picPhoto.Image = Bitmap.FromStream(fm)
            fm.Close()
        Else
            picPhoto.Image = Nothing
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        picPhoto.Image = Nothing
        MsgBox(readValue("[存储]以后清除才生效", ShowTyp))
    End Sub

    Private Sub cmb1FHSL_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemCountCombo.SelectedValueChanged
        ' An operator combo left blank makes its value box read-only and resets it to "0". A
        ' chosen operator unlocks the box and keeps its text. The three handlers below follow the
        ' same rule.
        txt1SL.ReadOnly = ItemCountCombo.Text.Trim = ""
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)
    End Sub
    Private Sub cmb1FHDJ_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb1FHDJ.SelectedValueChanged
        txt1DJ.ReadOnly = cmb1FHDJ.Text.Trim = ""
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub
    Private Sub cmb1FHJE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountOperatorBox.SelectedValueChanged
        txt1JE.ReadOnly = AmountOperatorBox.Text.Trim = ""
        txt1JE.Text = IIf(txt1JE.ReadOnly, "0", txt1JE.Text)
    End Sub
    Private Sub cmb1FHJZ_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NetValueOperatorBox.SelectedValueChanged
        txt1JZ.ReadOnly = NetValueOperatorBox.Text.Trim = ""
        txt1JZ.Text = IIf(txt1JZ.ReadOnly, "0", txt1JZ.Text)
    End Sub

    '精细出单元格颜色
    Private Sub dgvView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvView.CellFormatting
        If dgvView.Rows(e.RowIndex).Cells("JTZJ") IsNot Nothing And dgvView.Rows(e.RowIndex).Cells("SYRQ") IsNot Nothing _
            And dgvView.Rows(e.RowIndex).Cells("SL") IsNot Nothing And dgvView.Rows(e.RowIndex).Cells("BFSL") IsNot Nothing _
            And dgvView.Rows(e.RowIndex).Cells("YJTQJ") IsNot Nothing And dgvView.Rows(e.RowIndex).Cells("ZJQJ") IsNot Nothing _
            Then
            ' Every cell of a row is formatted, so the colour covers the whole row. Khaki wins
            ' first: SL 5 and BFSL 5 gives Khaki. Otherwise, with JTZJ true, ZJQJ 60 and YJTQJ 60
            ' gives Crimson.
            If CBool(dgvView.Rows(e.RowIndex).Cells("BFSL").Value >= dgvView.Rows(e.RowIndex).Cells("SL").Value And dgvView.Rows(e.RowIndex).Cells("SL").Value > 0) Then
                e.CellStyle.BackColor = Color.Khaki
            ElseIf CBool(readValue(dgvView.Rows(e.RowIndex).Cells("JTZJ").Value, "") And dgvView.Rows(e.RowIndex).Cells("ZJQJ").Value > 0 And (dgvView.Rows(e.RowIndex).Cells("ZJQJ").Value - dgvView.Rows(e.RowIndex).Cells("YJTQJ").Value) = 0) Then
                e.CellStyle.BackColor = Color.Crimson
            End If
        End If
    End Sub

    '双击列表显示
    Friend Sub dgvView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvView.DoubleClick
        ' Turns off the editing buttons so the double-clicked record is only viewed, then reloads
        ' the open detail tab for it.
        btnAdd.Enabled = False
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        MyBase.Button5.Enabled = False
        Button6.Enabled = False
        tcDet_SelectedIndexChanged(tcDet, Nothing)
    End Sub

    Private Sub fillBySysbh(ByVal strSql As String, ByVal tableName As String, ByVal markers As Integer)
        Dim cmd As OleDb.OleDbCommand = adtMain.SelectCommand
        ' The "0" prefix lets a blank label parse as 0 and turns "0123" into 123; text that isn't
        ' digits throws.
        Dim sysbh As Long = Long.Parse("0" + lbSysbh.Text.Trim, Globalization.CultureInfo.InvariantCulture)
        cmd.CommandText = strSql
        cmd.Parameters.Clear()
        Try
            ' OleDb binds "?" markers by position, not by name, so markers must equal the number
            ' of "?" in strSql, and each one gets the same record number.
            For i As Integer = 1 To markers
                cmd.Parameters.Add("@SYSBH" & i.ToString(), OleDb.OleDbType.BigInt).Value = sysbh
            Next
            adtMain.Fill(edtForm.Mainds, tableName)
        Finally
            ' Clears the parameters even when Fill throws, so later users of the shared
            ' SelectCommand get none left over; CommandText stays as set here.
            cmd.Parameters.Clear()
        End Try
    End Sub

    Private Sub tcDet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcDet.SelectedIndexChanged
        Dim StrWhere As String = ""
        If tcDet.SelectedTab Is tabD1 Then
            ' Each table is cleared before filling, because Fill would otherwise keep the previous
            ' record's rows beside the new ones.
            edtForm.Mainds.Tables("vTbzclistZJ").Clear()
            fillBySysbh("select * from vTbzclistZJ where (isnull(zcid,0) in " _
                        + "(select sysbh from tbzclist where (case when isnull(zcid,0)=0 then isnull(sysbh,0) else isnull(zcid,0) end)=?" _
                        + ")) order by ZCBH,YER", "vTbzclistZJ", 1)
            DepreciationGrid.AutoResizeColumns()
        ElseIf tcDet.SelectedTab Is tabD2 Then
            edtForm.Mainds.Tables("vTbzclist2").Clear()
            ' Two markers: a row matches through a non-zero zcid or through its own SYSBH.
            fillBySysbh("select * from vTbzclist2 where (isnull(zcid,0)<>0 and isnull(zcid,0)=?" _
                        + ") or isnull(SYSBH,0)=? order by RZRQ", "vTbzclist2", 2)
            ChangeGrid.AutoResizeColumns()
        ElseIf tcDet.SelectedTab Is tabD3 Then
            edtForm.Mainds.Tables("vTbzcjc").Clear()
            fillBySysbh("select * from vTbzcjc where isnull(zcid,0)=? order by JYRQ", "vTbzcjc", 1)
            GridJh.AutoResizeColumns()
        ElseIf tcDet.SelectedTab Is tabD4 Then
            edtForm.Mainds.Tables("vTbzcwx").Clear()
            fillBySysbh("select * from vTbzcwx where isnull(zcid,0)=? order by WXRQ", "vTbzcwx", 1)
            GridWx.AutoResizeColumns()
        ElseIf tcDet.SelectedTab Is tabD5 Then
            edtForm.Mainds.Tables("vTbzcbf").Clear()
            fillBySysbh("select * from vTbzcbf where isnull(zcid,0)=? order by BFRQ", "vTbzcbf", 1)
            ChangeGrid.AutoResizeColumns()
        ElseIf tcDet.SelectedTab Is tabDJ Then
            edtForm.Mainds.Tables("vTbzcdj").Clear()
            fillBySysbh("select * from vTbzcdj where isnull(zcid,0)=? order by DJRQ", "vTbzcdj", 1)
            CardGrid.AutoResizeColumns()

        End If
    End Sub
End Class
