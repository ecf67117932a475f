''' <summary>
''' Loans and returns (AssetInspectionForm2 + ufrmXCd), repairs (AssetRepairForm), scrapping (ScrapAssetForm) and
''' inspections (AssetInspectionForm), opened with the face buttons' Tags; pickers and dialogs are the real ones,
''' answered from a timer while the form's handler waits on ShowDialog.
''' </summary>
Public Class LoanRepairScrapTests
    ''' <summary>
    ''' Today's date in the same text form the date columns take, so tests can compare against the
    ''' dates the forms stamp when they save.
    ''' </summary>
    Private Shared ReadOnly Today10 As String = Format(Today, "yyyy-MM-dd")

    ''' <summary>Assets A001 (5 台) and A002 (2 台); borrowers 张三 (行政部) and 李四 (leaving, 离职日期 set).</summary>
    Private Shared Sub Seed(Optional ByVal sql As String = "")
        ' Resets the database first. The extra sql is appended after the base inserts, so it can
        ' refer to assets 101/102 and employees 2/3.
        TestDb.Fresh()
        ' Asset 101 (A001) has quantity 5 and 102 (A002) has 2; these are the stock limits the
        ' loan and scrap checks work against. Employee 3 has a leave date and sits in department
        ' 01, while employee 2 is in 02. The list tests rely on that split.
        TestDb.Scalar("insert into departments (sysbh, 部門編號, 部門名稱, preid, avaid) values (2, '02', '行政部', 0, 'T');" &
                      "insert into employees (sysbh, 員工編號, 員工姓名, 部門, dept, zzzt, pwdvaliddays, 離職日期) values " &
                      "(2, 'E002', '张三', '02', '行政部', '在职', 2, null), (3, 'E003', '李四', '01', '总经办', '在职', 1, '2013-12-31');" &
                      "insert into tbzclist (sysbh, zcbh, zcmc, typid, typbh, typnam, dw, sl, dj, db, zcid, yztz, jtqj) values " &
                      "(101, 'A001', '笔记本电脑', 3, '0101', '电脑', '台', 5, 4000, 0, 0, 6, '2013-06-01'), " &
                      "(102, 'A002', '激光打印机', 4, '0102', '打印机', '台', 2, 1500, 0, 0, 0, null);" & sql)
    End Sub

    ''' <summary>A loan row as the form saves it (GHSL returned so far).</summary>
    Private Shared Function LoanSql(ByVal id As Integer, ByVal zcid As Integer, ByVal emp As Integer, ByVal jysl As Integer, ByVal ghsl As Integer) As String
        ' Copies the asset number and name from tbzclist and the borrower's name and department
        ' from employees, so the row looks like one the form stored. jhbh is '00000' plus the id,
        ' so id 1001 gives '000001001', which is the text OpenRow later looks for.
        Return String.Format("insert into tbzcjc (sysbh, jhbh, zcid, zcbh, zcmc, empid, empmc, bmmc, jysl, ghsl, jyrq, ghrq) select {0}, '00000{0}', sysbh, zcbh, zcmc, {2}, " &
                             "(select 員工姓名 from employees where sysbh={2}), (select dept from employees where sysbh={2}), {3}, {4}, '2013-01-05', '2023-01-05' from tbzclist where sysbh={1};",
                             id, zcid, emp, jysl, ghsl)
    End Function

    Private Shared Function Box(ByVal frm As Form, ByVal name As String) As TextBox
        ' Throws InvalidCastException if the named field is not a TextBox.
        Return CType(Ui.Field(frm, name), TextBox)
    End Function

    ''' <summary>Clicks the form's button, on the tab page that holds it.</summary>
    Private Shared Sub Click(ByVal frm As ufrmTabOne, ByVal button As String)
        ' The walk below requires the button to sit somewhere inside a TabPage. Otherwise ctr
        ' reaches Nothing, the TypeOf test stays False and ctr.Parent throws.
        Dim btn As Button = Ui.Field(frm, button)
        Dim ctr As Control = btn
        Do Until TypeOf ctr Is TabPage
            ctr = ctr.Parent
        Loop
        ' The button's own page is selected before the click, so the handler runs with the same
        ' page showing as when a user clicks it.
        frm.tcMain.SelectedTab = ctr
        btn.PerformClick()
    End Sub

    ''' <summary>Clicks a button that opens ufrmShowtip and picks the row whose column has the value (no match: closes it).</summary>
    Private Shared Sub Pick(ByVal frm As ufrmTabOne, ByVal button As String, ByVal col As String, ByVal value As String)
        ' The hook is armed before the click. The callback runs when ufrmShowtip appears, while
        ' Click is still blocked inside the form's ShowDialog. Leaving the Using block ends the
        ' hook.
        Using New OnDialog(Of ufrmShowtip)(Sub(f)
                                                    Dim grid As DataGridView = Ui.Field(f, "dgvData")
                                                    For Each row As DataGridViewRow In grid.Rows
                                                        ' Compares the cell's text exactly. The first
                                                        ' matching row is made both current and selected,
                                                        ' and then the picker's OK handler is called by
                                                        ' name.
                                                        If readValue(row.Cells(col).Value, "") = value Then
                                                            grid.CurrentCell = row.Cells(col)
                                                            row.Selected = True
                                                            Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty)
                                                            Exit Sub
                                                        End If
                                                    Next
                                                    ' Reached only when no row matched. Closing the
                                                    ' picker without a choice ends the form's
                                                    ' ShowDialog, so the test does not hang.
                                                    f.Close()
                                                End Sub)
            Click(frm, button)
        End Using
    End Sub

    ''' <summary>What the asset picker of btnCopy shows for an asset in a column (then cancelled).</summary>
    Private Shared Function AssetShows(ByVal frm As ufrmTabOne, ByVal zcbh As String, ByVal col As String) As String
        ' Stays Nothing if the asset is not in the picker's list. If several rows match, the last
        ' one wins.
        Dim strVal As String = Nothing
        Using New OnDialog(Of ufrmShowtip)(Sub(f)
                                                    For Each row As DataGridViewRow In CType(Ui.Field(f, "dgvData"), DataGridView).Rows
                                                        If readValue(row.Cells("资产编号").Value, "") = zcbh Then strVal = readValue(row.Cells(col).Value, "")
                                                    Next
                                                    ' The picker is closed without choosing, so it is
                                                    ' opened only to read what it shows.
                                                    f.Close()
                                                End Sub)
            Click(frm, "btnCopy")
        End Using
        Return strVal
    End Function

    Private Shared Sub Save(ByVal frm As ufrmTabOne)
        ' The save button lives on the edit tab, so that tab is selected before the click.
        frm.tcMain.SelectedTab = frm.TabPage2
        frm.Button1.PerformClick()
    End Sub

    ''' <summary>Double-clicks the list row whose column has the value (opens it on the edit tab).</summary>
    Private Shared Sub OpenRow(ByVal frm As ufrmTabOne, ByVal col As String, ByVal value As String)
        ' Leaves the current cell on the last matching row. With no match, the current row is
        ' unchanged, and the double-click opens whatever row was already current.
        For Each row As DataGridViewRow In frm.dgvView.Rows
            If readValue(row.Cells(col).Value, "") = value Then frm.dgvView.CurrentCell = row.Cells(col)
        Next
        ' The double-click handler is called directly, with the grid as sender.
        frm.dgvView_DoubleClick(frm.dgvView, EventArgs.Empty)
    End Sub

    ''' <summary>审核 → first step of the popup → ufrmAuditDlg 同意.</summary>
    Private Shared Sub Approve(ByVal frm As ufrmTabOne)
        ' Button5 only prepares the popup. Item 0 is the step that opens ufrmAuditDlg, so only
        ' that click runs inside the dialog hook.
        frm.Button5.PerformClick()
        Using New OnDialog(Of ufrmAuditDlg)(Sub(f) Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty))
                  frm.cmsPop.Items(0).PerformClick()
              End Using
          End Sub
      
          ''' <summary>反审核 → first undo step of the popup.</summary>
          Private Shared Sub Unapprove(ByVal frm As ufrmTabOne)
              ' Item 1 undoes the approval. No dialog is answered here.
              frm.Button6.PerformClick()
              frm.cmsPop.Items(1).PerformClick()
          End Sub
      
          Private Shared Sub Delete(ByVal frm As ufrmTabOne, ByVal boxes As MsgBoxes)
              ' The Yes answer is queued before the click so that the 确定要删除？ confirmation gets it.
              ' The later message lists record this prompt before each delete outcome.
              boxes.Answers.Enqueue(DialogResult.Yes)
              frm.Button2.PerformClick()
          End Sub
      
          ''' <summary>New loan: asset and borrower from the pickers, quantity (checked on leaving the box), Save.</summary>
          Private Shared Sub NewLoan(ByVal frm As AssetInspectionForm2, ByVal zcbh As String, ByVal emp As String, ByVal qty As String)
              ' Order matters: add a blank record, pick the asset, pick the borrower, type the
              ' quantity, then save. An empty emp skips the borrower picker so that the
              ' empty-borrower check can be tested.
              frm.btnAdd.PerformClick()
              Pick(frm, "btnCopy", "资产编号", zcbh)
              If emp <> "" Then Pick(frm, "btnXcg", "姓名", emp)
              Box(frm, "BorrowedCountBox").Text = qty
              ' Setting Text does not raise Leave, so the quantity check is run by calling its
              ' handler by name.
              Ui.Invoke(frm, "txtJYSL_Leave", frm, EventArgs.Empty)
              Save(frm)
          End Sub
      
          ''' <summary>归还资产 on the current list row, entering the quantity in ufrmXCd (checked on leaving the box), then 归还.</summary>
          Private Shared Sub ReturnItems(ByVal frm As AssetInspectionForm2, ByVal qty As String)
        ' Inside ufrmXCd, the quantity goes into txtWGHSL and its Leave check runs before btnInit
        ' is clicked. The check can rewrite the text, as ReturnAboveWhatIsOutIsRefused shows.
        Using New OnDialog(Of ufrmXCd)(Sub(f)
                                                Box(f, "txtWGHSL").Text = qty
                                                Ui.Invoke(f, "txtWGHSL_Leave", f, EventArgs.Empty)
                                                CType(Ui.Field(f, "btnInit"), Button).PerformClick()
                                            End Sub)
            ' Button3 is the button that opens ufrmXCd on the current list row.
            Click(frm, "Button3")
        End Using
    End Sub

    <Fact>
    Public Sub LoanIsRegisteredAndTheAssetListsShowIt()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm2, "210021")
            Assert.Equal("资产借用与归还", frm.Text)
            NewLoan(frm, "A001", "张三", "3")
            Assert.Equal("数据已经成功保存!", boxes.All)
            ' First loan of the form, so jhbh is 000001. Quantities come back with four decimals:
            ' 3 lent gives 3.0000 and nothing returned gives 0.0000.
            Assert.Equal("000001 101 张三 行政部 3.0000 0.0000 " & Today10, TestDb.Scalar("select jhbh||' '||zcid||' '||empmc||' '||bmmc||' '||jysl||' '||ghsl||' '||jyrq from tbzcjc"))
            Assert.Equal(1, frm.dgvView.Rows.Count)
            ' Of A001's 5 units, 3 are lent, so the picker shows 部分借出, 3 out and 5 − 3 = 2 in
            ' stock.
            Assert.Equal("部分借出", AssetShows(frm, "A001", "借用状态"))
            Assert.Equal("3", AssetShows(frm, "A001", "借出数"))
            Assert.Equal("2", AssetShows(frm, "A001", "库存数"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReturningItemsUpdatesTheLoanAndTheAsset()
        ' Loan 1001 lends 3 units of A001 to employee 2, with none returned.
        Seed(LoanSql(1001, 101, 2, 3, 0))
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm2, "210021")
            OpenRow(frm, "JHBH", "000001001")
            ReturnItems(frm, "3")
            ' Returning all 3 records the quantity, the signed-in user as returner and today's
            ' date as the actual return date.
            Assert.Equal("3.0000 系统管理员 " & Today10, TestDb.Scalar("select ghsl||' '||ghmc||' '||sjghrq from tbzcjc"))
            ' The unreturned count is 3 − 3 = 0, and the asset goes back to 未借出. No message box is
            ' shown for a valid return.
            Assert.Equal("0", readValue(frm.dgvView.CurrentRow.Cells("WGHSL").Value, ""))
            Assert.Equal("未借出", AssetShows(frm, "A001", "借用状态"))
            Assert.Equal("", boxes.All)
            frm.Close()
        End Using
        ' a loan whose returned quantity is still empty
        Seed(LoanSql(1001, 101, 2, 3, 0) & "update tbzcjc set ghsl=null;")
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm2, "210021")
            OpenRow(frm, "JHBH", "000001001")
            ReturnItems(frm, "1")
            ' The null returned quantity is treated as zero, so returning 1 shows 1.
            Assert.Equal("1", readValue(frm.dgvView.CurrentRow.Cells("GHSL").Value, ""))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UnreturnedAndLeavingListsThenEditApproveDelete()
        ' Three loans are seeded. 1001 lends 2 of A001 to employee 2, unreturned. 1002 lends 1 of
        ' A002 to the leaving employee 3. 1003 lends 1 of A001, already returned.
        Seed(LoanSql(1001, 101, 2, 2, 0) & LoanSql(1002, 102, 3, 1, 0) & LoanSql(1003, 101, 2, 1, 1))
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm2, "210021")
            Assert.Equal(3, frm.dgvView.Rows.Count)
            Click(frm, "btn1BFQL")
            ' The unreturned filter drops 1003, leaving 1001 and 1002.
            Assert.Equal(2, frm.dgvView.Rows.Count)
            Click(frm, "btnLJBX")
            ' The leaving-employee list holds only 1002, whose borrower has a leave date.
            Assert.Equal("李四", readValue(frm.dgvView.Rows.Cast(Of DataGridViewRow).Single.Cells("EMPMC").Value, ""))
            OpenRow(frm, "JHBH", "000001002")
            ' Raising 1002 to 2 stays within A002's stock of 2. With nothing returned, the
            ' unreturned count becomes 2.
            Box(frm, "BorrowedCountBox").Text = "2"
            Save(frm)
            Assert.Equal("2", readValue(frm.dgvView.Rows.Cast(Of DataGridViewRow).Single.Cells("WGHSL").Value, ""))
            Approve(frm)
            Assert.Equal("2.0000 已审核 系统管理员", TestDb.Scalar("select jysl||' '||shzt||' '||shnan from tbzcjc where sysbh=1002"))
            ' 1002 is approved, so this delete is refused. 1001 is then found again through the
            ' unreturned filter and deleted.
            Delete(frm, boxes)
            Click(frm, "btn1BFQL")
            OpenRow(frm, "JHBH", "000001001")
            Delete(frm, boxes)
            ' The empty entry sits where the approval ran.
            Assert.Equal("数据已经成功保存!||确定要删除？|未能完成删除操作!|确定要删除？|已经完成删除!", boxes.All)
            ' Only the refused 1002 and the untouched 1003 remain.
            Assert.Equal("1002,1003", TestDb.Scalar("select string_agg(sysbh::text, ',' order by sysbh) from tbzcjc"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RepairIsRecordedFilteredEditedApprovedDeleted()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetRepairForm, "210022")
            frm.btnAdd.PerformClick()
            Pick(frm, "btnCopy", "资产编号", "A002")
            Pick(frm, "btnXcg", "姓名", "张三")
            Box(frm, "txtWXGYS").Text = "维修公司"
            Box(frm, "txtGHPJ").Text = "硒鼓"
            Box(frm, "txtWXSL").Text = "1"
            Box(frm, "txtDJ").Text = "200"
            ' One Leave handler is shared by the numeric boxes, and it is run by name here.
            Ui.Invoke(frm, "leaveNumeric_Leave", frm, EventArgs.Empty)
            Save(frm)
            ' First repair record, so wxbh is 000001. It is for asset 102 with 1 unit at 200.
            Assert.Equal("000001 102 激光打印机 张三 行政部 维修公司 硒鼓 1.0000 200.0000 " & Today10, TestDb.Scalar("select wxbh||' '||zcid||' '||zcmc||' '||empmc||' '||bmmc||' '||wxgys||' '||ghpj||' '||wxsl||' '||dj||' '||wxrq from tbzcwx"))
            frm.tcMain.SelectedTab = frm.tabPage1
            ' Filters by department 行政部 and an amount compared with ">". The saved 200 passes a
            ' threshold of 100 and fails one of 300.
            CType(Ui.Field(frm, "cmb1BM"), ComboBox).SelectedItem = "行政部"
            CType(Ui.Field(frm, "cmb1FHJE"), ComboBox).SelectedItem = ">"
            For Each pair In {({"100", 1}), ({"300", 0})}
                Box(frm, "txt1JE").Text = pair(0)
                frm.btnFind.PerformClick()
                Assert.Equal(pair(1), frm.dgvView.Rows.Count)
            Next
            ' A threshold of 0 lists the record again so that it can be opened.
            Box(frm, "txt1JE").Text = "0"
            frm.btnFind.PerformClick()
            OpenRow(frm, "WXBH", "000001")
            Box(frm, "txtGHPJ").Text = "定影器"
            Save(frm)
            Approve(frm)
            Assert.Equal("定影器 已审核 系统管理员", TestDb.Scalar("select ghpj||' '||shzt||' '||shnam from tbzcwx"))
            ' Deleting while approved is refused. After the approval is undone, the second delete
            ' removes the row.
            Delete(frm, boxes)
            Unapprove(frm)
            Delete(frm, boxes)
            Assert.Equal(0L, TestDb.Scalar("select count(*) from tbzcwx"))
            ' The empty entries line up with the approve and unapprove steps. Each delete logs the
            ' confirmation before its outcome.
            Assert.Equal("数据已经成功保存!|数据已经成功保存!||确定要删除？|未能完成删除操作!||确定要删除？|已经完成删除!", boxes.All)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ScrapIsRecordedAndTheAssetStatusFollows()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm = Shown(New ScrapAssetForm, "210023")
            frm.btnAdd.PerformClick()
            Pick(frm, "btnCopy", "资产编号", "A001")
            Pick(frm, "SelectScrapperButton", "姓名", "张三")
            ' Nothing has been scrapped yet, so all 5 units remain.
            Assert.Equal("5 未折旧", Box(frm, "RemainingQtyBox").Text & " " & Box(frm, "txtEXP1").Text)
            Box(frm, "ScrapQtyBox").Text = "2"
            Box(frm, "ScrapReasonBox").Text = "损坏"
            Save(frm)
            ' bfbh 000001 scraps 2 units. sjrq holds 5, the quantity that remained when the record
            ' was made.
            Assert.Equal("000001 101 101 张三 2.0000 5.0000 损坏", TestDb.Scalar("select bfbh||' '||zcid||' '||zcpcid||' '||empmc||' '||bfsl||' '||sjrq||' '||bfjg from tbzcbf"))
            ' The asset view derives 部分报废 with 2 scrapped and 5 − 2 = 3 in stock.
            Assert.Equal("部分报废 2 3", TestDb.Scalar("select syzt||' '||bfsl||' '||kcsl from vtbzclist1 where zcbh='A001'"))
            frm.tcMain.SelectedTab = frm.tabPage1
            ' A quantity of at least 3 excludes the record's 2. An empty operator then lifts the
            ' quantity filter.
            CType(Ui.Field(frm, "FilterQtyOpCombo"), ComboBox).SelectedItem = ">="
            Box(frm, "txt1SL").Text = "3"
            frm.btnFind.PerformClick()
            Assert.Equal(0, frm.dgvView.Rows.Count)
            CType(Ui.Field(frm, "FilterQtyOpCombo"), ComboBox).SelectedItem = ""
            frm.btnFind.PerformClick()
            OpenRow(frm, "BFBH", "000001")
            ' Scrapping all 5 turns the asset's status to 报废完毕. Deleting the record later brings
            ' back 可用状态.
            Box(frm, "ScrapQtyBox").Text = "5"
            Save(frm)
            Assert.Equal("报废完毕", TestDb.Scalar("select syzt from vtbzclist1 where zcbh='A001'"))
            Approve(frm)
            Assert.Equal("已审核", TestDb.Scalar("select shzt from tbzcbf"))
            Unapprove(frm)
            Delete(frm, boxes)
            Assert.Equal("可用状态", TestDb.Scalar("select syzt from vtbzclist1 where zcbh='A001'"))
            ' The two empty entries line up with approve and unapprove.
            Assert.Equal("数据已经成功保存!|数据已经成功保存!|||确定要删除？|已经完成删除!", boxes.All)
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub InspectionIsRecordedWithItsMethodsFilteredEditedApprovedDeleted()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm, "210024")
            Dim cmbDJFF As ComboBox = Ui.Field(frm, "cmbDJFF")
            ' Button7 opens ufrmType. Its Add handler adds 年度大修 to the list of inspection methods,
            ' and the method appears after the two existing ones in cmbDJFF.
            Using New OnDialog(Of ufrmType)(Sub(f)
                                                     Box(f, "txtVAL").Text = "年度大修"
                                                     Ui.Invoke(f, "btnAdd_Click", f, EventArgs.Empty)
                                                     f.Close()
                                                 End Sub)
                Click(frm, "Button7")
            End Using
            Assert.Equal({"日常点检", "定期检修", "年度大修"}, cmbDJFF.Items.Cast(Of String).ToArray)
            frm.btnAdd.PerformClick()
            Pick(frm, "btnCopy", "资产编号", "A001")
            Pick(frm, "btnXcg", "姓名", "张三")
            cmbDJFF.SelectedItem = "年度大修"
            Box(frm, "txtGHPJ").Text = "正常"
            Save(frm)
            ' The inspection takes the whole quantity of A001 (5). djgys gets 设备工程部 and sjrq comes
            ' from the asset's record.
            Assert.Equal("000001 101 101 张三 5.0000 年度大修 正常 设备工程部 2013-06-01 " & Today10, TestDb.Scalar("select djbh||' '||zcid||' '||pcid||' '||empmc||' '||djsl||' '||djff||' '||ghpj||' '||djgys||' '||sjrq||' '||djrq from tbzcdj"))
            frm.tcMain.SelectedTab = frm.tabPage1
            ' Employee 2 belongs to 行政部, so filtering by 总经办 finds nothing.
            CType(Ui.Field(frm, "cmb1BM"), ComboBox).SelectedItem = "总经办"
            frm.btnFind.PerformClick()
            Assert.Equal(0, frm.dgvView.Rows.Count)
            CType(Ui.Field(frm, "cmb1BM"), ComboBox).SelectedItem = "行政部"
            frm.btnFind.PerformClick()
            OpenRow(frm, "DJBH", "000001")
            ' Reopening the record restores the method chosen before.
            Assert.Equal("年度大修", cmbDJFF.Text)
            Box(frm, "txtGHPJ").Text = "需更换风扇"
            Save(frm)
            Approve(frm)
            Assert.Equal("需更换风扇 已审核", TestDb.Scalar("select ghpj||' '||shzt from tbzcdj"))
            Unapprove(frm)
            Delete(frm, boxes)
            Assert.Equal(0L, TestDb.Scalar("select count(*) from tbzcdj"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LoanNeedsABorrowerAndAQuantityWithinStockAndNotBelowReturned()
        ' Existing loan 1001 lends 2 units of A002, and all 2 have been returned.
        Seed(LoanSql(1001, 102, 2, 2, 2))
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm2, "210021")
            ' With no borrower picked, the save gives 借用人不能为空！.
            NewLoan(frm, "A001", "", "2")
            Pick(frm, "btnXcg", "姓名", "张三")
            ' 6 exceeds A001's stock of 5. The Leave check warns and resets the box to 0, and
            ' saving 0 then gives 借用数量不能为0！.
            Box(frm, "BorrowedCountBox").Text = "6"
            Ui.Invoke(frm, "txtJYSL_Leave", frm, EventArgs.Empty)
            Assert.Equal("0", Box(frm, "BorrowedCountBox").Text)
            Save(frm)
            OpenRow(frm, "JHBH", "000001001")
            ' Lowering 1001 to 1 would fall below its 2 returned units, so the save is refused.
            Box(frm, "BorrowedCountBox").Text = "1"
            Save(frm)
            Assert.Equal("借用人不能为空！|借用数量不能超出库存!|借用数量不能为0！|借用数量不能低于已归还数量！", boxes.All)
            ' No new loan was stored, and 1001 keeps its quantity of 2.
            Assert.Equal("1001 2.0000", TestDb.Scalar("select string_agg(sysbh||' '||jysl, ',') from tbzcjc"))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ReturnAboveWhatIsOutIsRefused()
        ' 3 lent with 1 returned leaves 2 outstanding.
        Seed(LoanSql(1001, 101, 2, 3, 1))
        Using boxes As New MsgBoxes
            Dim frm = Shown(New AssetInspectionForm2, "210021")
            OpenRow(frm, "JHBH", "000001001")
            Dim strShown As String = Nothing
            Using New OnDialog(Of ufrmXCd)(Sub(f)
                                                    Dim txt As TextBox = Box(f, "txtWGHSL")
                                                    txt.Text = "5"
                                                    Ui.Invoke(f, "txtWGHSL_Leave", f, EventArgs.Empty)
                                                    ' The Leave check replaces the entered 5 with the 2
                                                    ' still out, so the return goes through with 2.
                                                    strShown = txt.Text
                                                    CType(Ui.Field(f, "btnInit"), Button).PerformClick()
                                                End Sub)
                Click(frm, "Button3")
            End Using
            Assert.Equal("2", strShown)
            Assert.Equal("归还数量不能大于借出去的数量", boxes.All)
            ' 1 + 2 = 3 returned, which is the full loan.
            Assert.Equal("3.0000", CStr(TestDb.Scalar("select ghsl from tbzcjc")))
            frm.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BorrowAndScrapStatusFollowTheRecords()
        Seed()
        ' Reads the loan status and the usage status from the asset view for A001 (5 units).
        Dim status = Function() TestDb.Scalar("select bdfs||' '||syzt from vtbzclist1 where zcbh='A001'")
        Assert.Equal("未借出 可用状态", status())
        ' Each step feeds SQL and then checks both statuses. 2 lent gives 部分借出, and 2 + 3 = 5 lent
        ' gives 借出完毕. Returning 1002 and scrapping 2 gives 部分借出 部分报废, and 2 lent + 3 scrapped = 5
        ' gives 借出完毕. All returned with 5 scrapped gives 未借出 报废完毕.
        For Each c In {({LoanSql(1001, 101, 2, 2, 0), "部分借出 可用状态"}),
                       ({LoanSql(1002, 101, 3, 3, 0), "借出完毕 可用状态"}),
                       ({"update tbzcjc set ghsl=jysl where sysbh=1002; insert into tbzcbf (sysbh, zcid, zcpcid, bfsl) values (1, 101, 0, 2);", "部分借出 部分报废"}),
                       ({"update tbzcbf set bfsl=3", "借出完毕 部分报废"}),
                       ({"update tbzcjc set ghsl=jysl; update tbzcbf set bfsl=5", "未借出 报废完毕"})}
            TestDb.Scalar(c(0))
            Assert.Equal(c(1), status())
        Next
    End Sub

    <Fact>
    Public Sub ScrapNeedsAScrapperAndAQuantityWithinWhatRemains()
        ' A scrap record of 4 units of A001 already exists, so only 5 − 4 = 1 remains.
        Seed("insert into tbzcbf (sysbh, bfbh, zcid, zcpcid, bfsl) values (1, '000009', 101, 101, 4);")
        Using boxes As New MsgBoxes
            Dim frm = Shown(New ScrapAssetForm, "210023")
            frm.btnAdd.PerformClick()
            Pick(frm, "btnCopy", "资产编号", "A001")
            Assert.Equal("1", Box(frm, "RemainingQtyBox").Text)
            Box(frm, "ScrapQtyBox").Text = "1"
            ' Saved with no scrapper, so the save gives 报废人不能为空！.
            Save(frm)
            Pick(frm, "SelectScrapperButton", "姓名", "张三")
            Box(frm, "ScrapQtyBox").Text = "2"
            ' 2 is more than the 1 remaining. The Leave check warns and resets the quantity, and
            ' the next save gives 报废数量不能为0！.
            Ui.Invoke(frm, "ScrapQtyBox_Leave", frm, EventArgs.Empty)
            Save(frm)
            ' The same 2 is typed again without the Leave check, so it is the save that refuses
            ' it.
            Box(frm, "ScrapQtyBox").Text = "2"
            Save(frm)
            Assert.Equal("报废人不能为空！|报废数量不能超出库存!|报废数量不能为0！|报废数量不能高于库存数量！", boxes.All)
            ' None of the attempts added a record.
            Assert.Equal(1L, TestDb.Scalar("select count(*) from tbzcbf"))
            frm.Close()
        End Using
    End Sub
End Class
