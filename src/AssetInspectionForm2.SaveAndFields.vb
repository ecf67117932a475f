' Saves and edits one asset loan record, whose master rows sit in Mainds keyed by SYSBH and reach
' the database through MainAdpt. oSavData checks the borrower, quantities and number, then either
' edits the found row or builds a new one, deriving the outstanding quantity from borrowed minus
' returned. Picking an asset in the ufrmShowtip dialog fills the asset boxes, including the stock
' count kept in txtSJRQ, which the borrowed-count Leave check compares against. Key and Leave
' handlers keep the amount at quantity times unit price, two buttons reload the grid with an
' outstanding-quantity filter, and grid formatting tints rows by loan state.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports MicoLibrary

Partial Public Class AssetInspectionForm2
    Inherits RALBETRA.ufrmTabOne

#Region "保存单据重写"
    ''' <summary>
    ''' Returns False with a message when a check or a number clash stops the save, and True after
    ''' the row is written. All checks run before any row is touched, so a rejected save leaves
    ''' Mainds as it was.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        Dim dRowMast As DataRow
        Dim Rslt As Boolean
        Dim tmpst As String

        If txtEMPMC.Text = "" Then
            MsgBox(sysUtils.readValue("借用人不能为空！", sysUtils.ShowTyp))
            Return False
        End If
        '判断借用数量是否低于已归还数量
        If CDbl(IIf(BorrowedCountBox.Text = "", "0", BorrowedCountBox.Text.Trim)) < CDbl(IIf(ReturnQuantityBox.Text = "", "0", ReturnQuantityBox.Text.Trim)) Then
            MsgBox(sysUtils.readValue("借用数量不能低于已归还数量！", sysUtils.ShowTyp))
            Return False
        End If
        '判断是不是数量大于0
        If CDbl(IIf(BorrowedCountBox.Text = "", "0", BorrowedCountBox.Text.Trim)) <= 0 Then
            MsgBox(sysUtils.readValue("借用数量不能为0！", sysUtils.ShowTyp))
            Return False
        End If

        '检查编号是否为空
        If txtJHBH.Text = "" Then
            MsgBox(sysUtils.readValue("编号不能为空！", sysUtils.ShowTyp))
            Return False
        End If

        ' Looks the row up by the system number in lbSysbh. Rows.Find needs the table to have a
        ' primary key, and a hit means this save edits an existing record.
        dRowMast = Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        Rslt = Not (dRowMast Is Nothing)

        If Rslt = False Then
            ' Only for a new row: asks the database whether the number in StrbhControl is already
            ' stored in the master key column. If it is, an AUTOBH setting of 1 replaces it with a
            ' number from GetNewNO; any other setting stops the save so the user can raise the
            ' number.
            tmpst = sysUtils.readValue(sysUtils.getFieldValue(myhashTab("MASTTAB").ToString.Trim, myhashTab("MASTKEYSTR").ToString.Trim, " where " & myhashTab("MASTKEYSTR").ToString.Trim & "=N" & sysUtils.AddYh(StrbhControl.Text.Trim, 3)), "")
            If tmpst.Trim <> "" Then
                If myhashTab("AUTOBH") = "1" Then
                    '这样自动生成
                    StrbhControl.Text = GetNewNO(6)
                Else
                    MsgBox(sysUtils.readValue("此编号现在已被占用，请手动将序号上调之后再保存！", sysUtils.ShowTyp), , sysUtils.readValue("提醒", sysUtils.ShowTyp))
                    Return False
                End If
            End If

            dRowMast = Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).NewRow
        Else
            ' BeginEdit holds the field changes as one edit, which EndEdit completes once every
            ' field is set.
            dRowMast.BeginEdit()
        End If

        dRowMast("SYSBH") = lbSysbh.Text.Trim
        ' Id columns and numeric columns get "0" in place of an empty box.
        dRowMast("ZCID") = IIf(txtZCID.Text.Trim = "", "0", txtZCID.Text.Trim)
        dRowMast("BMID") = IIf(txtBMID.Text.Trim = "", "0", txtBMID.Text.Trim)
        dRowMast("EMPID") = IIf(txtEMPID.Text.Trim = "", "0", txtEMPID.Text.Trim)
        dRowMast("JHBH") = txtJHBH.Text.Trim
        dRowMast("BMBH") = DepartmentCodeBox.Text.Trim
        dRowMast("BMMC") = DeptNameBox.Text.Trim
        dRowMast("EMPBH") = txtEMPBH.Text.Trim
        dRowMast("EMPMC") = txtEMPMC.Text.Trim
        dRowMast("ZCBH") = AssetCodeBox.Text.Trim
        dRowMast("ZCMC") = AssetNameBox.Text.Trim
        dRowMast("GGXH") = txtGGXH.Text.Trim
        dRowMast("JYRQ") = txtJYRQ.Text.Trim
        dRowMast("GHRQ") = txtGHRQ.Text.Trim
        dRowMast("SJRQ") = IIf(txtSJRQ.Text.Trim = "", "0", txtSJRQ.Text.Trim)
        dRowMast("JYSL") = IIf(BorrowedCountBox.Text.Trim = "", "0", BorrowedCountBox.Text.Trim)
        ' The returned quantity is kept from the stored row on edit and starts at 0 for a new row.
        ' No text box on this form ever writes it.
        dRowMast("GHSL") = IIf(Rslt, dRowMast("GHSL"), "0")
        ' This reads JYSL, so it must stay after JYSL is set. A new loan of 5 gets WGHSL 5
        ' outstanding. An edited loan gets JYSL minus its stored GHSL.
        dRowMast("WGHSL") = IIf(Rslt, CDbl(dRowMast("JYSL")) - CDbl(IIf(IsDBNull(dRowMast("GHSL")), 0, dRowMast("GHSL"))), dRowMast("JYSL"))
        dRowMast("DW") = txtDW.Text.Trim
        dRowMast("DJ") = IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim)
        ' JE is written only when the master table has that column, so the same save works against
        ' a table without an amount column.
        If Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains("JE") Then
            dRowMast("JE") = IIf(txtJE.Text.Trim = "", "0", txtJE.Text.Trim)
        End If
        dRowMast("YT") = cmbYT.Text.Trim
        dRowMast("MEMO") = txtMEMO.Text.Trim
        dRowMast("CRTGH") = TextBox38.Text.Trim
        dRowMast("CRTNAM") = TextBox37.Text.Trim
        dRowMast("CRTDAT") = TextBox36.Text.Trim
        '保存单头数据
        If Rslt = False Then
            ' A new row joins the table only after all its fields are set.
            Mainds.Tables(myhashTab("MASTTAB")).Rows.Add(dRowMast)
        Else
            dRowMast.EndEdit()
        End If
        ' Update sends the added or edited row to the database, and AcceptChanges then marks it
        ' unchanged so a later Update does not send it again.
        MainAdpt.Update(Mainds, myhashTab("MASTTAB"))
        Mainds.Tables(myhashTab("MASTTAB")).AcceptChanges()
        dgvView.Refresh()
        dgvView.Update()
        Return True
    End Function
#End Region

    '日历
    Private Sub btnRZRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJYRQ.Click
        showDat(txtJYRQ)
    End Sub

    Private Sub btnSYRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGHRQ.Click
        showDat(txtGHRQ)
    End Sub

#Region "计算金额"
    ''' <summary>
    ''' Blanks become 0, and a count above the stock held in txtSJRQ resets both the count and the
    ''' amount to 0. Example: with stock 3, a count of 5 resets both. Text that CDbl cannot read
    ''' lands in the Catch, which shows the error and resets the same two boxes.
    ''' </summary>
    Private Sub txtJYSL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorrowedCountBox.Leave
        Try
            BorrowedCountBox.Text = IIf(BorrowedCountBox.Text = "", "0", BorrowedCountBox.Text.Trim)
            txtSJRQ.Text = IIf(txtSJRQ.Text = "", "0", txtSJRQ.Text.Trim)
            If CDbl(txtSJRQ.Text.Trim) < CDbl(BorrowedCountBox.Text.Trim) Then
                BorrowedCountBox.Text = "0"
                txtJE.Text = "0"
                MsgBox(sysUtils.readValue("借用数量不能超出库存!", sysUtils.ShowTyp))
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            BorrowedCountBox.Text = "0"
            txtJE.Text = "0"
        End Try
    End Sub
#End Region

    '明细表
    Private Sub chkView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkView.Click
        ' The tree shows only while the box is checked, and its top node is expanded when one
        ' exists.
        tvData.Visible = chkView.Checked
        If tvData.TopNode IsNot Nothing Then
            tvData.TopNode.Expand()
        End If
    End Sub

    '取资产数据
    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        ' Sets the picker to list vtbzclist1 rows with DB=0, ordered by ZCBH, with a vTbzctyp type
        ' tree. The column aliases in this select are the cell names read back in the loop below.
        Dim chkIds As New ufrmShowtip()

        chkIds.thisCheck = False
        chkIds.thisImport = True
        chkIds.thisCondition = True
        chkIds.thisFilter = ""
        chkIds.treeView = "vTbzctyp"
        chkIds.colSYSBH = "SYSBH"
        chkIds.colTABLE = "vTbzclist1"
        chkIds.colTYPID = "TYPID"
        chkIds.thisSql("ZCBH 资产编号,ZCMC 资产名称,GGXH 资产配置,DW 单位,BDFS 借用状态,JJYT 资产用途,isnull(KCSL,0) 库存数,isnull(JCSL,0) 借出数,isnull(DJ,0) 单价,isnull(JTZJ,0) 是否折旧,ZJFF 折旧方法,JFLB 计提方向,TYPNAM 资产类型,TYPBH 类型编号,TYPID 类型序号,SYSBH", "(DB=0)", "order by ZCBH") = "vtbzclist1"

        chkIds.Tag = Me.Tag
        ' The loop reads pubTempHash2 from index 1 to Count as grid rows. Clearing it first keeps
        ' rows from an earlier use out.
        sysUtils.pubTempHash2.Clear()
        chkIds.ShowDialog()
        Dim J As Integer
        Dim dgR As DataGridViewRow
        For J = 1 To sysUtils.pubTempHash2.Count
            ' Each chosen row overwrites the same boxes, so when several rows are chosen the last
            ' one wins. The stock count goes into txtSJRQ and the asset's SYSBH into txtZCID.
            dgR = sysUtils.pubTempHash2(J)
            '引入的时候赋对应的值
            AssetCodeBox.Text = sysUtils.readValue(dgR.Cells("资产编号").Value, "")
            AssetNameBox.Text = sysUtils.readValue(dgR.Cells("资产名称").Value, "")
            txtGGXH.Text = sysUtils.readValue(dgR.Cells("资产配置").Value, "")
            txtDW.Text = sysUtils.readValue(dgR.Cells("单位").Value, "")
            txtDJ.Text = sysUtils.readValue(dgR.Cells("单价").Value, "")
            txtSJRQ.Text = sysUtils.readValue(dgR.Cells("库存数").Value, "")
            txtTYPBH.Text = sysUtils.readValue(dgR.Cells("类型编号").Value, "")
            txtTYPID.Text = sysUtils.readValue(dgR.Cells("类型序号").Value, "")
            txtZCID.Text = dgR.Cells("SYSBH").Value.ToString
        Next
        chkIds.Dispose()
        '执行了导入指令，。
        picPhoto.Image = Nothing

        ' The photo loads only off the first tab and only when an asset name and a non-zero asset
        ' id are set. tcMain_SelectedIndexChanged repeats the same test.
        If tcMain.SelectedIndex = 0 Or (AssetNameBox.Text.Trim = "") Or txtZCID.Text = "0" Or txtZCID.Text = "" Then

        Else
            Dim tmpST As String
            ' Finds the stored file ID for the asset's photo by FilesN 'GDZC' and CUS equal to the
            ' asset id. An empty result becomes 0 before showPicout is called.
            tmpST = sysUtils.getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & sysUtils.AddYh(txtZCID.Text.Trim, 3))
            tmpST = IIf(tmpST = "", "0", tmpST)


            sysUtils.showPicout(picPhoto, "t_cusfiles", "FILES", "ID", (tmpST).Trim)
        End If
    End Sub

    '只能输入数字和小数点
    Private Sub txtEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BorrowedCountBox.KeyPress, txtDJ.KeyPress, txt1DJ.KeyPress, txt1JE.KeyPress, txt1SL.KeyPress
        Dim ch As Char
        ch = e.KeyChar
        ' A second decimal point is dropped, while digits, Backspace and a first point pass. Every
        ' other key, minus included, is dropped too. Example: typing "." into "1.5" does nothing.
        If ch.ToString.Trim = "." And (CType(sender, TextBox).Text.IndexOf(".") >= 0) Then
            e.Handled = True
        ElseIf IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Or e.KeyChar = "." Then
            e.Handled = False
        Else
            '处理删除，方向键等
            e.Handled = True
        End If
    End Sub

    '日历栏
    Private Sub DelDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtJYRQ.KeyPress, txtGHRQ.KeyPress
        ' Backspace clears the whole date, and a digit opens the calendar instead of being typed,
        ' so dates can only be typed in through showDat.
        If e.KeyChar = vbBack Then
            CType(sender, TextBox).Text = ""
            e.Handled = False
        ElseIf IsNumeric(e.KeyChar) Then
            showDat(CType(sender, TextBox))
            e.Handled = True
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub edtNumeric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BorrowedCountBox.KeyUp, txtDJ.KeyUp
        '设置金额
        Dim dSL As Double
        Dim dDJ As Double
        ' Val reads the leading number of each box, so a count of 2 and a price of 3.5 give
        ' "7.00".
        dSL = Val(IIf(BorrowedCountBox.Text.Trim = "", "0", BorrowedCountBox.Text.Trim))
        dDJ = Val(IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim))
        txtJE.Text = Format(dSL * dDJ, "0.00")

    End Sub

    Private Sub leaveNumeric_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BorrowedCountBox.Leave, txtDJ.Leave
        '设置金额
        Dim dSL As Double
        Dim dDJ As Double
        ' The same amount calculation as on KeyUp, run again on leaving either box.
        dSL = Val(IIf(BorrowedCountBox.Text.Trim = "", "0", BorrowedCountBox.Text.Trim))
        dDJ = Val(IIf(txtDJ.Text.Trim = "", "0", txtDJ.Text.Trim))
        txtJE.Text = Format(dSL * dDJ, "0.00")

    End Sub

    Private Sub leaveDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJYRQ.Leave, txtGHRQ.Leave
        '检查日期数据
        If CType(sender, TextBox).Text.Length <> 10 And CType(sender, TextBox).Text.Trim <> "" Then
            MsgBox(sysUtils.readValue("日期格式不正确(正确格式:xxxx-xx-xx),请点击栏位旁边的三角按钮重新选择日期", sysUtils.ShowTyp))
            CType(sender, TextBox).Text = ""
        End If
    End Sub

    '改变了选项卡的时候
    Private Sub tcMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcMain.SelectedIndexChanged
        ' Clears the photo on every tab change and reloads it by the same rule as btnCopy_Click.
        picPhoto.Image = Nothing

        If tcMain.SelectedIndex = 0 Or (AssetNameBox.Text.Trim = "") Or txtZCID.Text = "0" Or txtZCID.Text = "" Then

        Else
            Dim tmpST As String
            tmpST = sysUtils.getFieldValue("t_cusfiles", "ID", "where FilesN='GDZC' and CUS=" & sysUtils.AddYh(txtZCID.Text.Trim, 3))
            tmpST = IIf(tmpST = "", "0", tmpST)


            sysUtils.showPicout(picPhoto, "t_cusfiles", "FILES", "ID", (tmpST).Trim)
        End If
    End Sub

    '重新计算金额（退还措施分录）
    Private Sub cmb1FHSL_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuantityComboBox.SelectedValueChanged
        ' Each of these three handlers locks its entry box at 0 while its combo is empty and
        ' unlocks the box while the combo has text.
        txt1SL.ReadOnly = QuantityComboBox.Text.Trim = ""
        txt1SL.Text = IIf(txt1SL.ReadOnly, "0", txt1SL.Text)
    End Sub
    Private Sub cmb1FHDJ_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnitPriceComboBox.SelectedValueChanged
        txt1DJ.ReadOnly = UnitPriceComboBox.Text.Trim = ""
        txt1DJ.Text = IIf(txt1DJ.ReadOnly, "0", txt1DJ.Text)
    End Sub
    Private Sub cmb1FHJE_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AmountComboBox.SelectedValueChanged
        txt1JE.ReadOnly = AmountComboBox.Text.Trim = ""
        txt1JE.Text = IIf(txt1JE.ReadOnly, "0", txt1JE.Text)
    End Sub

    '部分清理
    Private Sub btn1BFQL_Click(sender As System.Object, e As System.EventArgs) Handles btn1BFQL.Click
        ' Reloads the master table with only the rows whose borrowed quantity is above their
        ' returned quantity, counting nulls as 0. The query joins Mainsel (or *), MGRDTAB,
        ' Limitwhe and Buildwhe, then appends Buildord, and Buildwhe keeps this filter afterwards.
        Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0))"
        '有可能很多地方会应用
        sysUtils.pubStrTmp1 = "select " & sysUtils.returnStr(Mainsel.Trim = "", "*", Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 & sysUtils.returnStr(Limitwhe = "", "", " and " & Limitwhe)

        sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 & sysUtils.returnStr(Buildwhe.ToString.Trim = "", "", " and (" & Buildwhe.ToString.Trim & ")")

        MainAdpt.SelectCommand.CommandText = sysUtils.pubStrTmp1 & Buildord
        ' Clearing first keeps Fill from merging the new result into rows left from the earlier
        ' query.
        Mainds.Tables(myhashTab("MASTTAB")).Clear()
        MainAdpt.Fill(Mainds, myhashTab("MASTTAB"))

    End Sub

    '离职人员
    Private Sub btnLJBX_Click(sender As System.Object, e As System.EventArgs) Handles btnLJBX.Click
        ' The same reload as btn1BFQL_Click with one more filter: EMPID must be the SYSBH of an
        ' Employees row whose ZZZT is 在职 and whose 離職日期 is not empty.
        Buildwhe = "(isnull(JYSL,0)>isnull(GHSL,0)) and (EMPID in (select SYSBH from Employees where (ZZZT=N'在职') and (isnull(離職日期,'')<>'')))"
        '有可能很多地方会应用
        sysUtils.pubStrTmp1 = "select " & sysUtils.returnStr(Mainsel.Trim = "", "*", Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 & sysUtils.returnStr(Limitwhe = "", "", " and " & Limitwhe)

        sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 & sysUtils.returnStr(Buildwhe.ToString.Trim = "", "", " and (" & Buildwhe.ToString.Trim & ")")

        MainAdpt.SelectCommand.CommandText = sysUtils.pubStrTmp1 & Buildord
        Mainds.Tables(myhashTab("MASTTAB")).Clear()
        MainAdpt.Fill(Mainds, myhashTab("MASTTAB"))

    End Sub

    '用于改变它与明细表不同的背景颜色(只是突出显示)
    Private Sub dgvView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvView.CellFormatting
        '检查数据合法性
        If dgvView.Rows(e.RowIndex).Cells("JYSL") Is Nothing Or dgvView.Rows(e.RowIndex).Cells("GHSL") Is Nothing Or dgvView.Rows(e.RowIndex).Cells("WGHSL") Is Nothing Or dgvView.Rows(e.RowIndex).Cells("GHRQ") Is Nothing Then GoTo lnExit

        ' Rows that lack any of the four cells are skipped. Pink marks a row still owing items
        ' whose GHRQ, compared as yyyy-MM-dd text, is today or earlier; khaki marks a row fully
        ' returned, with a null GHSL read as 0. Example: JYSL 5, GHSL 2 and GHRQ yesterday give
        ' pink, while JYSL 5 and GHSL 5 give khaki.
        If dgvView.Rows(e.RowIndex).Cells("JYSL").Value > IIf(IsDBNull(dgvView.Rows(e.RowIndex).Cells("GHSL").Value), 0, dgvView.Rows(e.RowIndex).Cells("GHSL").Value) And sysUtils.readValue(dgvView.Rows(e.RowIndex).Cells("GHRQ").Value, "") <= Format(Date.Today, "yyyy-MM-dd") Then
            e.CellStyle.BackColor = Color.Pink
        ElseIf dgvView.Rows(e.RowIndex).Cells("JYSL").Value = IIf(IsDBNull(dgvView.Rows(e.RowIndex).Cells("GHSL").Value), 0, dgvView.Rows(e.RowIndex).Cells("GHSL").Value) Then
            e.CellStyle.BackColor = Color.Khaki
        End If

lnExit:
    End Sub

End Class
