''' <summary>Purchase batches (ufrmZclist2, face Tag 210020), asset inquiry (ufrmZclist1, 210025) and spcomputerZJ.</summary>
Public Class BatchInquiryTests
    ''' <summary>An asset card A100 (SYSBH 11, type 电脑) and an employee 张三 to buy it.</summary>
    Private Shared Sub Fresh()
        TestDb.Fresh()
        ' Card A100 is a top-level card: db 0 and zcid 0. Batches made from it get db 1 and zcid
        ' 11, which is this card's sysbh. The later queries use those two values to tell batches
        ' from cards.
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, typid, typbh, typnam, zcmc, ggxh, dw, sl, db, zcid, jtzj, zjff, jflb, jjyt) values " &
                      "(11, 'A100', 3, '0101', '电脑', '笔记本电脑', 'i5/8G', '台', 1, 0, 0, true, '平均年限法', '制造费用', '经营用')")
        TestDb.Scalar("insert into employees (sysbh, 員工編號, 員工姓名, 部門, dept, pwdvaliddays) values (2, 'Z02', '张三', '01', '总经办', 1)")
    End Sub

    ''' <summary>
    ''' The field may be a TextBox or a Label. The cast to Control lets callers read and set Text
    ''' without knowing which one it is.
    ''' </summary>
    Private Shared Function Txt(ByVal frm As Form, ByVal name As String) As Control
        Return CType(Ui.Field(frm, name), Control)
    End Function

    ''' <summary>Clicks a button as the user does: every Click handler runs.</summary>
    Private Shared Sub Click(ByVal frm As Form, ByVal button As String)
        ' Calling the protected OnClick raises the Click event itself. Every attached handler
        ' runs, which calling one handler method by name would not do.
        Ui.Invoke(Ui.Field(frm, button), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Types a value into a grid cell and moves on to the next row, which commits the edit.</summary>
    Private Shared Sub EditCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As String, ByVal value As Object)
        ' Setting Value on the current cell and then moving the current cell to another row ends
        ' the edit. The grid's validation and CellEndEdit handlers fire at that point.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.CurrentCell.Value = value
        ' Mod wraps the last row back to row 0. For example, row 2 of 3 moves to row 0, so any row
        ' can be committed this way.
        grid.CurrentCell = grid.Rows((row + 1) Mod grid.Rows.Count).Cells(col)
    End Sub

    ''' <summary>Picks the row whose column col is val in the picker that the handler opens.</summary>
    Private Shared Sub PickIn(ByVal frm As Form, ByVal button As String, ByVal col As String, ByVal val As String)
        ' OnDialog must be set up before the click, because the picker opens modally inside the
        ' click handler and blocks until its OK button is invoked. First throws if no row has val
        ' in column col, so a missing card or employee fails the test here.
        Using pick As New OnDialog(Of ufrmShowtip)(Sub(dlg)
                                                        Dim grid As DataGridView = Ui.Field(dlg, "dgvData")
                                                        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(col).Value) = val).Cells(0)
                                                        Ui.Invoke(dlg, "btnOK_Click", Nothing, EventArgs.Empty)
                                                    End Sub)
            Click(frm, button)
            ' Done confirms the handler really opened the picker. Without this check, a click that
            ' opened nothing would pass silently.
            Assert.True(pick.Done)
        End Using
    End Sub

    ''' <summary>New, pick card A100 and buyer 张三, quantity and price, value and years of use, Save.</summary>
    Private Shared Sub NewBatch(ByVal frm As ufrmZclist2, ByVal sl As String, ByVal dj As String, ByVal yz As String, ByVal ycz As String, ByVal years As String)
        ' The order matters: Add clears the form, the card pick fills the code and parent fields,
        ' and then the employee is picked. After that come the numbers, and Save comes last.
        Click(frm, "btnAdd")
        PickIn(frm, "btnCopy", "资产编号", "A100")
        PickIn(frm, "btnXcg", "員工姓名", "张三")
        Txt(frm, "txtSL").Text = sl
        Txt(frm, "txtDJ").Text = dj
        ' Setting Text raises no Leave or KeyUp event. The handlers that normally run after typing
        ' are invoked directly so their side effects happen before Save.
        Ui.Invoke(frm, "leaveNumeric_Leave", Nothing, EventArgs.Empty)
        Txt(frm, "txtYZ").Text = yz
        Txt(frm, "txtYCZ").Text = ycz
        Txt(frm, "txtJGQJ").Text = years
        Ui.Invoke(frm, "txtSYNX_KeyUp", Nothing, Nothing)
        Click(frm, "Button1")
    End Sub

    <Fact>
    Public Sub RecordPurchaseBatchOfCard()
        Fresh()
        ' MsgBoxes records every message box text instead of showing it. The Tag 210020 is the
        ' face the form is shown under.
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            Assert.Contains("数据已经成功保存", boxes.All)
            ' The first batch of A100 gets suffix .001, db 1 and zcid 11. je is 3 × 4500 =
            ' 13500.00, and the buyer is stored in cd.
            Assert.Equal("A100.001|笔记本电脑|1|11|张三|3|4500|13500.00",
                         TestDb.Scalar("select zcbh||'|'||zcmc||'|'||db||'|'||zcid||'|'||cd||'|'||sl||'|'||dj||'|'||to_char(je,'FM99990.00') from tbzclist where db=1"))
        End Using
    End Sub

    <Fact>
    Public Sub InitialiseScheduleThenAdjustItByHand()
        Fresh()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            ' Texts is cleared so the next assertion sees only what Recount reports, which is
            ' nothing.
            boxes.Texts.Clear()
            Txt(frm, "txtYJTQJ").Text = "12"
            Click(frm, "btnRecount")
            Assert.Equal("", boxes.All)
            Dim bh As Long = TestDb.Scalar("select sysbh from tbzclist where db=1")
            ' A depreciable base of 13500 − 500 = 13000 over 3 years gives 13000 / 3 = 4333.33 per
            ' year. With 12 months already taken, txtZJ holds one year, 4333.33, and txtZCJZ holds
            ' 13500 − 4333.33 = 9166.67.
            Assert.Equal("4333.33|9166.67", Txt(frm, "txtZJ").Text & "|" & Txt(frm, "txtZCJZ").Text)
            Assert.Equal("4333.33", TestDb.Scalar("select to_char(zj,'FM99990.00') from tbzclist where sysbh=" & bh))
            Assert.Equal(36L, TestDb.Scalar("select count(*) from tbzclistzjbz where bh=" & bh))
            ' The yearly rows round to cents, and the last year takes the remainder: 13000 − 2 ×
            ' 4333.33 = 4333.34.
            Assert.Equal("4333.33|4333.33|4333.34", TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh))
            Dim grid As DataGridView = Ui.Field(frm, "DsDataGrid")
            Assert.Equal(3, grid.Rows.Count)
            EditCell(grid, 0, "YZJ", 4000D)
            ' Year 1 changed to 4000 makes the total 4000 + 4333.33 + 4333.34 = 12666.67. That is
            ' 333.33 short of 13000, and the edit itself warns with that difference.
            Assert.Contains("差额为:-333.33", boxes.All)
            boxes.Texts.Clear()
            Click(frm, "Button1")
            Assert.Equal("错误:计划计提折旧总额与资产原值扣减残值不相等，差额为:-333.33", boxes.All)
            ' The refused save leaves the stored yearly rows untouched.
            Assert.Equal("4333.33|4333.33|4333.34", TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh))
            ' Adding the missing 333.33 to year 2 (4333.33 → 4666.66) brings the total back to
            ' 13000.00, so this save succeeds.
            EditCell(grid, 1, "YZJ", 4666.66D)
            boxes.Texts.Clear()
            Click(frm, "Button1")
            Assert.Equal("数据已经成功保存!", boxes.All)
            Assert.Equal("4000.00|4666.66|4333.34", TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh))
        End Using
    End Sub

    ''' <summary>A month changed by hand is saved; the schedule comes back in order, so 已累计折旧 sums its first 已计提月数 months.</summary>
    <Fact>
    Public Sub AccumulatedDepreciationAfterAHandEditedMonth()
        Fresh()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            Txt(frm, "txtYJTQJ").Text = "12"
            Click(frm, "btnRecount")
            ' dgvLXR holds the monthly rows. Within a year, months round to cents and the last
            ' month takes the rest, so month 1 of year one was 4333.33 / 12 → 361.11.
            EditCell(Ui.Field(frm, "dgvLXR"), 0, "YZJ", 400D)
            Click(frm, "Button1")
            Click(frm, "Button1")
            Dim bh As Long = TestDb.Scalar("select sysbh from tbzclist where db=1")
            ' Only the first 12 months are summed, because 12 months are marked as taken. Moving
            ' month 1 from 361.11 to 400 adds 38.89, so 4333.33 + 38.89 = 4372.22.
            Dim lj As String = TestDb.Scalar("select to_char(sum(yzj),'FM99990.00') from tbzclistzjbz where n<=12 and bh=" & bh)
            Assert.Equal("4372.22", lj)
            Assert.Equal(lj, Txt(frm, "txtZJ").Text)
            Assert.Equal(lj, TestDb.Scalar("select to_char(zj,'FM99990.00') from tbzclist where sysbh=" & bh))
        End Using
    End Sub

    Private Shared Function Codes(ByVal frm As Form) As String
        Dim grid As DataGridView = Ui.Field(frm, "dgvView")
        ' The grid's blank new-entry row is skipped. Codes come back in the grid's display order,
        ' joined with commas.
        Return String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells("ZCBH").Value)))
    End Function

    <Fact>
    Public Sub EditAndDeleteBatch()
        Fresh()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            NewBatch(frm, "1", "4000", "4000", "0", "3")
            ' The second batch of the same card takes the next suffix, .002.
            Assert.Equal("A100.001,A100.002", Codes(frm))
            Dim grid As DataGridView = Ui.Field(frm, "dgvView")
            ' Double-clicking a row loads that batch into the edit fields. Save then updates it in
            ' place instead of adding a row.
            grid.CurrentCell = grid.Rows(0).Cells("ZCBH")
            Ui.Invoke(grid, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("A100.001", Txt(frm, "txtZCBH").Text)
            Assert.Equal("3", Txt(frm, "txtSL").Text)
            Txt(frm, "txtSL").Text = "4"
            Txt(frm, "txtCD").Text = "李四"
            boxes.Texts.Clear()
            Click(frm, "Button1")
            Assert.Equal("数据已经成功保存!", boxes.All)
            ' sl and cd of A100.001 are updated while the batch count stays at 2. This shows that
            ' an edit does not insert a copy.
            Assert.Equal("4|李四|2", TestDb.Scalar("select sl||'|'||cd||'|'||(select count(*) from tbzclist where db=1) from tbzclist where zcbh='A100.001'"))
            grid.CurrentCell = grid.Rows(1).Cells("ZCBH")
            Ui.Invoke(grid, "OnDoubleClick", EventArgs.Empty)
            ' The Yes answer is queued before the click, because the delete confirmation appears
            ' inside the Button2 handler.
            boxes.Answers.Enqueue(DialogResult.Yes)
            Click(frm, "Button2")
            Assert.Equal("A100.001", TestDb.Scalar("select string_agg(zcbh, ',') from tbzclist where db=1"))
            ' Both the table and the grid drop A100.002, so the list is reloaded after the delete.
            Assert.Equal("A100.001", Codes(frm))
        End Using
    End Sub

    <Fact>
    Public Sub QuickListsOfBatches()
        Fresh()
        ' Dates are built from Today so the relative gaps stay the same on any run day. For
        ' example, d(30) is the date 30 days ahead, in single quotes.
        Dim d As Func(Of Integer, String) = Function(n) "'" & Format(Today.AddDays(n), "yyyy-MM-dd") & "'"
        ' Row 001 has 2 of its 36 periods left (36 − 34), row 002 has 26 left, and row 003 is not
        ' depreciated and carries only past dates. The assertions below fix which of these rows
        ' each quick-list button shows.
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, zcmc, sl, db, zcid, jtzj, zjqj, yjtqj, syrq, yztz, jtqj) values " &
                      "(21, 'A100.001', 'x', 1, 1, 11, true, 36, 34, " & d(30) & ", 6, " & d(10) & ")," &
                      "(22, 'A100.002', 'x', 1, 1, 11, true, 36, 10, " & d(5) & ", 3, " & d(2) & ")," &
                      "(23, 'A100.003', 'x', 1, 1, 11, false, 0, 0, " & d(-1) & ", 3, " & d(-5) & ")")
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            Assert.Equal("A100.001,A100.002,A100.003", Codes(frm))
            Click(frm, "btn1BFQL")
            Assert.Equal("A100.001", Codes(frm))
            Click(frm, "btnLJBX")
            Assert.Equal("A100.002", Codes(frm))
            Click(frm, "btn3BY")
            Assert.Equal("A100.002", Codes(frm))
            Click(frm, "btnAllBY")
            Assert.Equal("A100.001,A100.002", Codes(frm))
        End Using
    End Sub

    <Fact>
    Public Sub SettingButtonsMaintainTheirListsAndReloadTheCombo()
        Fresh()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            ' Each triple holds the button that opens the settings dialog, the kind that dialog
            ' must receive in SQLF, and the combo that must show the new value afterwards.
            For Each pair As String() In {({"btnCFDD", "存放位置", "cmbCFDD"}), ({"btnJJYT", "经济用途", "cmbJJYT"}), ({"btnJFFX", "计费方向", "cmbJFLB"}),
                                          ({"btnBDFS", "变动方式", "cmbBDFS"}), ({"btnSYZT", "运行状态", "cmbSYZT"})}
                Using dlg As New OnDialog(Of ufrmType)(Sub(typ)
                                                           Assert.Equal(pair(1), typ.SQLF)
                                                           CType(Ui.Field(typ, "txtVAL"), TextBox).Text = "新" & pair(1)
                                                           Ui.Invoke(typ, "btnAdd_Click", Nothing, EventArgs.Empty)
                                                           ' Closing the dialog ends its modal loop, so Click
                                                           ' on the main form can return and reload the combo.
                                                           typ.Close()
                                                       End Sub)
                    Click(frm, pair(0))
                    Assert.True(dlg.Done)
                End Using
                ' Exactly one tbsystyp row is expected, so the add inserts once under the kind
                ' named by SQLF.
                Assert.Equal(1L, TestDb.Scalar("select count(*) from tbsystyp where kind='" & pair(1) & "' and val='新" & pair(1) & "'"))
                Assert.Contains("新" & pair(1), CType(Ui.Field(frm, pair(2)), ComboBox).Items.Cast(Of Object).Select(Function(o) CStr(o)))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub PrintAssetCard()
        Fresh()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            Click(frm, "Button4")
            ' The report form is not modal. DoEvents lets it finish opening before OpenForms is
            ' searched, and Single fails if zero or several report forms are open.
            Application.DoEvents()
            Dim rep As Form = Application.OpenForms.OfType(Of ufrmShowRep).Single
            ' The report name, the header value and the data source are handed over through shared
            ' globals, so they are checked there.
            Assert.Equal("repZccard", pubStrTmp1)
            Assert.Equal("本公司", pubShareHash("prtp1"))
            Dim src As Microsoft.Reporting.WinForms.ReportDataSource = pubTempHash1(1)
            Assert.Equal("DataSet1", src.Name)
            Assert.Equal("A100.001", CType(src.Value, DataTable).Rows(0)("ZCBH"))
            ' The report form is closed so a later test's Single does not find it still open.
            rep.Close()
        End Using
    End Sub

    ''' <summary>Cards A100 (电脑, half lent), B200 (机床) and C300 (打印机, all scrapped); A100 has a batch and one of everything in its history.</summary>
    Private Shared Sub Assets()
        Fresh()
        ' A100 has sl 2 with 1 lent and 0 returned, and C300 has sl 1 with 1 scrapped. The two
        ' tbzclistzjls rows for 201301 belong to card 11 and to its batch 14.
        TestDb.Scalar("update tbzclist set sl=2, yz=9000, zj=3000, rzrq='2013-01-05' where sysbh=11;" &
                      "insert into tbzclist (sysbh, zcbh, typid, typbh, typnam, zcmc, sl, db, zcid, yz, zj, rzrq) values " &
                      "(12, 'B200', 5, '0201', '机床', '车床', 5, 0, 0, 50000, 0, '2013-01-06'), (13, 'C300', 4, '0102', '打印机', '激光打印机', 1, 0, 0, 2000, 2000, '2013-01-07')," &
                      "(14, 'A100.001', 3, '0101', '电脑', '笔记本电脑', 3, 1, 11, 13500, 0, '2013-01-08');" &
                      "insert into tbzcjc (sysbh, jhbh, zcid, zcbh, jysl, ghsl, jyrq) values (31, 'J01', 11, 'A100', 1, 0, '2013-01-10');" &
                      "insert into tbzcwx (sysbh, wxbh, zcid, zcbh, wxsl, wxrq) values (32, 'W01', 11, 'A100', 1, '2013-01-11');" &
                      "insert into tbzcbf (sysbh, bfbh, zcid, zcbh, bfsl, bfrq) values (33, 'F01', 13, 'C300', 1, '2013-01-12');" &
                      "insert into tbzcdj (sysbh, djbh, zcid, zcbh, djsl, djrq) values (34, 'D01', 11, 'A100', 1, '2013-01-13');" &
                      "insert into tbzclistzjls (yer, zcid, db, zcbh, zcmc, yz, zj, exp4) values ('201301', 11, 0, 'A100', '笔记本电脑', 9000, 3000, 250), ('201301', 14, 1, 'A100.001', '笔记本电脑', 13500, 375, 375)")
    End Sub

    <Fact>
    Public Sub FindAssetsByTreeStatusBorrowAndQuantity()
        Assets()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist1, "210025")
            ' Only db 0 cards are listed, so batch A100.001 is absent.
            Assert.Equal("A100,B200,C300", Codes(frm))
            Dim tree As TreeView = Ui.Field(frm, "tvData")
            ' 办公设备 keeps A100 (typbh 0101) and C300 (0102) and drops B200 (0201).
            tree.SelectedNode = tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "办公设备")
            Assert.Equal("A100,C300", Codes(frm))
            Dim status As ComboBox = Ui.Field(frm, "UsageStatusBox"), borrow As ComboBox = Ui.Field(frm, "ChangeMethodBox")
            status.SelectedIndex = status.Items.IndexOf("报废完毕")
            Click(frm, "btnFind")
            Assert.Equal("C300", Codes(frm))
            ' Status is moved off 报废完毕 to the last item before the next search, so that only the
            ' borrow condition decides the result.
            status.SelectedIndex = status.Items.Count - 1
            borrow.SelectedIndex = borrow.Items.IndexOf("部分借出")
            Click(frm, "btnFind")
            Assert.Equal("A100", Codes(frm))
            borrow.SelectedIndex = borrow.Items.Count - 1
            CType(Ui.Field(frm, "ItemCountCombo"), ComboBox).Text = ">="
            Txt(frm, "txt1SL").Text = "2"
            Click(frm, "btnFind")
            Assert.Equal("B200", Codes(frm))
            ' The total is parsed and formatted with no decimals, so "50000.00" and "50000" both
            ' compare equal. The total equals B200's yz alone.
            Assert.Equal("50000", CDec(Txt(frm, "txt2YZ").Text).ToString("0"))
        End Using
    End Sub

    <Fact>
    Public Sub OpenAssetShowsItsHistoryTabs()
        Assets()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist1, "210025")
            Dim grid As DataGridView = Ui.Field(frm, "dgvView")
            grid.CurrentCell = grid.Rows(0).Cells("ZCBH")
            ' Double-clicking loads A100 into the detail fields, and the history tabs are then
            ' filled for it.
            Ui.Invoke(grid, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal("A100", Txt(frm, "AssetCodeBox").Text)
            Dim tabs As TabControl = Ui.Field(frm, "tcDet")
            Dim seen As New List(Of String)
            For Each pair As String() In {({"tabD1", "DepreciationGrid", "ZCBH"}), ({"tabD2", "ChangeGrid", "ZCBH"}), ({"tabD3", "GridJh", "JHBH"}),
                                          ({"tabD4", "GridWx", "WXBH"}), ({"tabD5", "DisposalGrid", "BFBH"}), ({"tabDJ", "CardGrid", "DJBH"})}
                tabs.SelectedTab = Ui.Field(frm, pair(0))
                ' DoEvents lets the tab-change handler fill the grid before the grid is read.
                Application.DoEvents()
                Dim det As DataGridView = Ui.Field(frm, pair(1))
                seen.Add(pair(0) & ":" & String.Join(",", det.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(pair(2)).Value))))
            Next
            ' The depreciation and change tabs list both A100 and its batch A100.001. The disposal
            ' tab is empty because the only scrap record belongs to C300.
            Assert.Equal("tabD1:A100,A100.001|tabD2:A100,A100.001|tabD3:J01|tabD4:W01|tabD5:|tabDJ:D01", String.Join("|", seen))
        End Using
    End Sub

    <Fact>
    Public Sub PrintAssetListInChosenFormat()
        Assets()
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist1, "210025")
            Using dlg As New OnDialog(Of ufrmPrtkind)(Sub(prt)
                                                          Dim lst As ListBox = Ui.Field(prt, "lstRep")
                                                          Assert.Equal({"固定资产清单(格式一)", "固定资产清单(格式二)"}, lst.Items.Cast(Of Object).Select(Function(o) CStr(o)))
                                                          ' Index 1 picks the second format. The assertion
                                                          ' below expects report repZcbzb1 for it.
                                                          lst.SelectedIndex = 1
                                                          Ui.Invoke(prt, "btnOK_Click", Nothing, EventArgs.Empty)
                                                      End Sub)
                Click(frm, "Button4")
                Assert.True(dlg.Done)
            End Using
            Application.DoEvents()
            Dim rep As Form = Application.OpenForms.OfType(Of ufrmShowRep).Single
            Assert.Equal("repZcbzb1", pubStrTmp1)
            ' All three cards (A100, B200, C300) reach the report data.
            Assert.Equal(3, CType(CType(pubTempHash1(1), Microsoft.Reporting.WinForms.ReportDataSource).Value, DataTable).Rows.Count)
            rep.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BatchNumberFollowsHighestSuffixAndReopenedBatchKeepsItsNumber()
        Fresh()
        ' The seeded suffixes are .001 and .007, with a gap between them.
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, zcmc, sl, db, zcid) values (21, 'A100.001', 'x', 1, 1, 11), (22, 'A100.007', 'x', 1, 1, 11)")
        Using boxes As New MsgBoxes, frm = Shown(New ufrmZclist2, "210020")
            Click(frm, "btnAdd")
            PickIn(frm, "btnCopy", "资产编号", "A100")
            ' The new number follows the highest suffix, 7 + 1 = 8, not the count of batches,
            ' which would give .003.
            Assert.Equal("A100.008", Txt(frm, "txtZCBH").Text)
            Assert.Equal("11", Txt(frm, "lbZCID").Text)
            Assert.Equal("A100", Txt(frm, "txtSSCZ").Text)
            ' The seeded batches get the zcid and sscz the picker just filled, so a reopened batch
            ' belongs to card A100 by both fields.
            TestDb.Scalar("update tbzclist set zcid=11, sscz='A100' where db=1")
            Click(frm, "btnFind")
            Dim grid As DataGridView = Ui.Field(frm, "dgvView")
            grid.CurrentCell = grid.Rows(0).Cells("ZCBH")
            Ui.Invoke(grid, "OnDoubleClick", EventArgs.Empty)
            PickIn(frm, "btnCopy", "资产编号", "A100")
            ' Picking the same card again for an opened batch keeps its number, A100.001, instead
            ' of drawing the next one.
            Assert.Equal("A100.001", Txt(frm, "txtZCBH").Text)
        End Using
    End Sub

    ''' <summary>Plans of YZ 10000, YCZ 400 over 5 years (60 months), figured by hand: base 9600.</summary>
    <Fact>
    Public Sub ScheduleOfEachDepreciationMethod()
        Fresh()
        ' Each case gives the method, zjqjs, gzlall, the five yearly amounts and months 1 and 12.
        ' Sum of years: 9600 × 5/15 = 3200 down to 9600 × 1/15 = 640. Double declining at 40%:
        ' 4000, 2400 and 1440, leaving 2160. With zjqjs 2, the last two years split 2160 − 400
        ' evenly, 880 each. With zjqjs 1, year 4 takes 864 and year 5 the remaining 896.
        Dim cases As String()() = {
            ({"平均年限法", "0", "0", "1920.00|1920.00|1920.00|1920.00|1920.00", "160.00|160.00"}),
            ({"年数总和法", "0", "0", "3200.00|2560.00|1920.00|1280.00|640.00", "266.67|266.63"}),
            ({"双倍余额递减法", "2", "0", "4000.00|2400.00|1440.00|880.00|880.00", "333.33|333.37"}),
            ({"双倍余额递减法", "1", "0", "4000.00|2400.00|1440.00|864.00|896.00", "333.33|333.37"}),
            ({"工作量法", "0", "5000", "1920.00|1920.00|1920.00|1920.00|1920.00", "160.00|160.00"})}
        For i As Integer = 0 To cases.Length - 1
            ' Each case gets its own sysbh (101 to 105) and code, so the schedules do not
            ' overwrite one another.
            Dim c As String() = cases(i), bh As Integer = 101 + i
            TestDb.Scalar("insert into tbzclist (sysbh, zcbh, db, jtzj, yz, ycz, zjqj, zjff, zjqjs, gzlall, exp1) values (" & bh & ", 'Z" & i & "', 0, true, 10000, 400, 60, '" & c(0) & "', " & c(1) & ", " & c(2) & ", '201301')")
            TestDb.Scalar("select spcomputerzj(" & bh & ", 'SYS01', '')")
            ' The method name is prefixed on both sides so a failing assertion shows which case
            ' broke.
            Assert.Equal(c(0) & ":" & c(3), c(0) & ":" & TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh))
            ' Month 12 takes the rest of its year. For example, 4000 − 11 × 333.33 = 333.37.
            Assert.Equal(c(0) & ":" & c(4), c(0) & ":" & TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz where bh=" & bh & " and n in (1,12)"))
            ' Every method yields 60 monthly rows summing to the base, and the running total yjt
            ' tops out at 9600.
            Assert.Equal("60|9600.00|9600.00", TestDb.Scalar("select count(*)||'|'||to_char(sum(yzj),'FM99990.00')||'|'||to_char(max(yjt),'FM99990.00') from tbzclistzjbz where bh=" & bh))
        Next
        ' Case 105 uses 工作量法. With gzlall set to 0, recomputing leaves no schedule rows.
        TestDb.Scalar("update tbzclist set gzlall=0 where sysbh=105; select spcomputerzj(105, 'SYS01', '')")
        Assert.Equal(0L, TestDb.Scalar("select count(*) from tbzclistzjbz where bh=105"))
    End Sub

    ''' <summary>YJTQJ months were taken before the start period EXP1, so month YJTQJ+1 falls on EXP1; postings made here since do not move it.</summary>
    <Fact>
    Public Sub ScheduleMonthYjtqjPlusOneIsTheStartPeriod()
        Fresh()
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, db, jtzj, yz, ycz, zjqj, zjff, exp1, yjtqj) values (101, 'Z1', 0, true, 3600, 0, 36, '平均年限法', '201301', 3)")
        TestDb.Scalar("select spcomputerzj(101, 'SYS01', '')")
        ' With yjtqj 3, month 4 falls on 201301, month 1 three periods earlier on 201210, and
        ' month 36 thirty-two periods after 201301 on 201509.
        Assert.Equal("201210|201301|201509", TestDb.Scalar("select string_agg(qj, '|' order by n) from tbzclistzjbz where bh=101 and n in (1,4,36)"))
        TestDb.Scalar("update tbzclist set yjtqj=5 where sysbh=101; insert into tbzclistzjls (yer, zcid) values ('201301', 101), ('201302', 101); select spcomputerzj(101, 'SYS01', '')")
        ' yjtqj 5 includes the two periods posted in tbzclistzjls. Month 4 still falls on 201301,
        ' so 5 − 2 + 1 = 4 sets where the start period lands.
        Assert.Equal("201301", TestDb.Scalar("select qj from tbzclistzjbz where bh=101 and n=4"))
    End Sub
End Class
