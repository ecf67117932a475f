Imports System.Drawing

''' <summary>Depreciation (210040/210050), its posting dialog, asset changes (210026) and the operation log (210060).</summary>
Public Class DepreciationTests

    ' Period 2013-01; one asset per depreciation method, expected monthly amounts worked out by hand:
    ' 1 straight line      (12000-600)/60                              = 190.00
    ' 2 workload           50 x (10000-1000)/1000                      = 450.00
    ' 3 double-declining   year 2: (10000-4000) x 2/5 / 12             = 200.00
    ' 4 double-declining   final 2 years: (10000-7840-500) / 24        =  69.17
    ' 5 sum-of-years       year 3: 15000 x 3/15 / 12                   = 250.00
    ' 6 not depreciating                                               =   0
    Private Shared ReadOnly Expected() As Decimal = {190D, 450D, 200D, 69.17D, 250D, 0D}

    Private Shared Sub Seed()
        TestDb.Fresh()
        ' Sets the current period to 2013-01 and seeds six cards, sysbh 1 to 6 in the order of
        ' Expected. Every card starts with exp4 (the month's amount) at 0, which
        ' RecalculateCanBeDeclined relies on. Card 1 puts 0.4 of its cost on jflb and the rest on
        ' exp3. Card 2 has gzlall 1000 and exp6 = 50 (this month's workload). Cards 3 and 4 use
        ' zjqjs 2 with a fallback method, and card 6 has jtzj false.
        TestDb.Scalar("update tbcwparam set valstr='2013' where namstr='cknownian';" &
                      "update tbcwparam set valstr='01' where namstr='cknowyue';" &
                      "insert into tbzclist (sysbh,zcbh,zcmc,typid,typbh,typnam,jflb,exp3,exp2,jtzj,zjff,zjff1,zjqjs,jgqj,yz,czl,ycz,zj,zjqj,yjtqj,gzlall,gzl,exp4,exp5,exp6,exp1,db,zcid,sl) values " &
                      "(1,'ZC001','电脑',3,'0101','电脑','管理费用','制造费用',0.4,true,'平均年限法','',0,12,12000,0.05,600,0,60,0,0,0,0,0,0,'201301',0,0,1)," &
                      "(2,'ZC002','车床',5,'0201','机床','制造费用','',0,true,'工作量法','',0,12,10000,0.1,1000,0,0,0,1000,0,0,0,50,'201301',0,0,1)," &
                      "(3,'ZC003','铣床',5,'0201','机床','制造费用','',0,true,'双倍余额递减法','平均年限法',2,12,10000,0.05,500,4000,60,12,0,0,0,0,0,'201201',0,0,1)," &
                      "(4,'ZC004','刨床',5,'0201','机床','制造费用','',0,true,'双倍余额递减法','平均年限法',2,12,10000,0.05,500,7840,60,36,0,0,0,0,0,'201001',0,0,1)," &
                      "(5,'ZC005','货车',5,'0201','机床','销售费用','',0,true,'年数总和法','',0,12,15000,0,0,9000,60,24,0,0,0,0,0,'201101',0,0,1)," &
                      "(6,'ZC006','桌子',1,'01','办公设备','管理费用','',0,false,'平均年限法','',0,12,500,0,0,0,60,0,0,0,0,0,0,'201301',0,0,1)")
    End Sub

    ' Opens a module as the face does: ufrmMain.ShowForm by class name with the button's Tag.
    Private Shared Function Open(Of T As Form)(ByVal tag As String) As T
        ' DoEvents lets the new MDI child become active before it is read back. The cast fails if
        ' the active child is not a T.
        ShowMain().ShowForm(ShowMain(), GetType(T).FullName, tag, False)
        Application.DoEvents()
        Return CType(ShowMain().ActiveMdiChild, T)
    End Function

    Private Shared Function Grid(ByVal frm As ufrmRepOne) As DataTable
        ' The master table's name is not fixed. It is read from the form's myhashTab entry
        ' "MASTTAB", so this works for any ufrmRepOne module.
        Return frm.edtForm.Mainds.Tables(frm.myhashTab("MASTTAB").ToString)
    End Function

    Private Shared Function Amount(ByVal frm As ufrmRepOne, ByVal sysbh As Integer, ByVal col As String) As Decimal
        ' Rows.Find needs the table to have a primary key, here assumed to be SYSBH. A sysbh with
        ' no row makes Find return Nothing, so the column read then throws.
        Return CDec(Grid(frm).Rows.Find(sysbh)(col))
    End Function

    Private Shared Function Db(ByVal sql As String) As Decimal
        ' CDec of a DBNull result throws, so callers only query values that exist, such as
        ' sum(exp4) over the six seeded rows.
        Return CDec(TestDb.Scalar(sql))
    End Function

    <Fact>
    Public Sub ThisPeriodShowsTotalsPeriodFiltersAndTree()
        Seed()
        ' Only the five depreciating cards get values: exp4 becomes 10+20+30+40+50 = 150 and exp5
        ' becomes 1+2+3+4+5 = 15. Card 6 stays at 0, which gives the two totals checked below.
        TestDb.Scalar("update tbzclist set exp4=sysbh*10, exp5=sysbh where jtzj")
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                Assert.Equal(6, Grid(frm).Rows.Count)
                Assert.Equal("当前期间:201301", frm.lbQJ.Text)
                Assert.Equal(150D, CDec(frm.txtDFHJ.Text))
                Assert.Equal(15D, CDec(frm.txtJFHJ.Text))
                ' The filter leaves a single row, which fits only card 6, the one card with jtzj
                ' false.
                frm.cmbCX_SFJT.SelectedIndex = 1
                frm.btnFind.PerformClick()
                Assert.Equal(1, Grid(frm).Rows.Count)
                frm.cmbCX_SFJT.SelectedIndex = 2
                ' With the method filter, cards 3 and 4 remain, so the total is 30 + 40 = 70.
                frm.cmbCX_ZJFF.Text = "双倍余额递减法"
                frm.btnFind.PerformClick()
                Assert.Equal(2, Grid(frm).Rows.Count)
                Assert.Equal(70D, CDec(frm.txtDFHJ.Text))
                frm.cmbCX_ZJFF.Text = ""
                ' The cost direction filter matches jflb, so cards 1 and 6 are left.
                frm.cmbJFFX.Text = "管理费用"
                frm.btnFind.PerformClick()
                Assert.Equal(New Integer() {1, 6}, Grid(frm).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("SYSBH"))).OrderBy(Function(i) i).ToArray)
                frm.cmbJFFX.Text = ""
                Assert.True(frm.tvData.GetNodeCount(True) >= 2)
                frm.chkHide.Checked = True
                ' Setting Checked does not raise Click, so the handler is called by reflection to
                ' run the hide logic.
                Ui.Invoke(frm, "chkHide_Click", frm.chkHide, EventArgs.Empty)
                Assert.True(frm.tvData.Visible)
                ' The 办公设备 node (type 01) also covers child type 0101, so cards 6 and 1 are
                ' listed.
                frm.tvData.SelectedNode = frm.tvData.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Contains("办公设备"))
                Assert.Equal(New Integer() {1, 6}, Grid(frm).Rows.Cast(Of DataRow).Select(Function(r) CInt(r("SYSBH"))).OrderBy(Function(i) i).ToArray)
                Assert.Equal("", boxes.All)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RowsAreColouredAndLockedAsTheCodeSays()
        Seed()
        ' These updates drive the colour branches. Card 1 gets an amount, so it has no colour.
        ' Card 2 gets gzl = gzlall = 1000, so its workload is used up. Card 6 loses jflb and
        ' typnam, which feeds the merge painting check. Card 3 keeps exp4 = 0.
        TestDb.Scalar("update tbzclist set exp4=10 where sysbh=1; update tbzclist set gzl=1000 where sysbh=2; update tbzclist set jflb=null, typnam=null where sysbh=6")
        Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
        Try
            Dim colour = Function(sysbh As Integer) As Color
                             ' The formatting event is built for column 0 of the card's row. The
                             ' private handler is then invoked, and the back colour it set on the
                             ' fresh style is returned.
                             Dim row As DataGridViewRow = frm.ReportGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("SYSBH").Value) = sysbh)
                             Dim e As New DataGridViewCellFormattingEventArgs(0, row.Index, Nothing, GetType(String), New DataGridViewCellStyle)
                             Ui.Invoke(frm, "dgvHint_CellFormatting", frm.ReportGrid, e)
                             Return e.CellStyle.BackColor
                         End Function
            Assert.Equal(Color.Khaki, colour(6))          ' not depreciating
            Assert.Equal(Color.Khaki, colour(2))          ' workload used up
            Assert.Equal(Color.SkyBlue, colour(3))        ' nothing this month
            Assert.Equal(Color.Empty, colour(1))
            Assert.True(frm.ReportGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("SYSBH").Value) = 6).ReadOnly)
            ' rows are merged by cost direction and type; a card without them still paints
            Assert.Equal({"JFLB", "TYPNAM"}, frm.ReportGrid.MergeColumnNames)
            ' Drawing the whole grid forces the merged-cell painting over card 6's empty merge
            ' cells. The test passes as long as nothing throws.
            Using bmp As New Bitmap(frm.ReportGrid.Width, frm.ReportGrid.Height)
                frm.ReportGrid.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecalculateGivesEachMethodsMonthlyAmount()
        Seed()
        Using boxes As New MsgBoxes
            ' The queued Yes answers the recalculation confirmation that Button2 shows.
            boxes.Answers.Enqueue(DialogResult.Yes)
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                frm.Button2.PerformClick()
                Assert.Equal("是否重新计算本期折旧?", boxes.All)
                For i As Integer = 1 To 6
                    ' The loop relies on sysbh i matching Expected(i - 1).
                    Assert.Equal(Expected(i - 1), Amount(frm, i, "EXP4"))
                Next
                ' 190 + 450 + 200 + 69.17 + 250 + 0 = 1159.17.
                Assert.Equal(Expected.Sum, CDec(frm.txtDFHJ.Text))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RecalculateCanBeDeclined()
        Seed()
        Using boxes As New MsgBoxes
            boxes.Answers.Enqueue(DialogResult.No)
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                frm.Button2.PerformClick()
                ' Declining leaves exp4 at the seeded zeros, so the sum stays 0.
                Assert.Equal(0D, Db("select sum(exp4) from tbzclist"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub WorkloadEnteredInTheGridIsSaved()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                Dim row As DataGridViewRow = frm.ReportGrid.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("SYSBH").Value) = 2)
                ' Making the cell current before writing lets the value go through the grid's
                ' editing path.
                frm.ReportGrid.CurrentCell = row.Cells("EXP6")
                row.Cells("EXP6").Value = 80
                ' Moving the current cell commits the edit and triggers the recomputation. Mod 6
                ' wraps to row 0 when card 2's row is the last of the six.
                frm.ReportGrid.CurrentCell = frm.ReportGrid.Rows((row.Index + 1) Mod 6).Cells("EXP6")   ' the user moves on
                Assert.Equal(720D, CDec(row.Cells("EXP4").Value))   ' 80 x (10000-1000)/1000
                ' Only card 2 was recomputed and the other amounts are still 0, so the footer
                ' equals card 2's 720.
                Assert.Equal(720D, CDec(frm.txtDFHJ.Text))
                ' Button1 writes both the entered workload (exp6) and the new amount (exp4) to
                ' tbzclist.
                frm.Button1.PerformClick()
                Assert.Equal("数据已经成功保存!", boxes.All)
                Assert.Equal(80D, Db("select exp6 from tbzclist where sysbh=2"))
                Assert.Equal(720D, Db("select exp4 from tbzclist where sysbh=2"))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ' Answers the posting dialog that Button5 opens: btnOK (post) or btnCancel.
    Private Shared Sub Post(ByVal frm As ufrmZcgetzj, ByVal blOK As Boolean, ByVal boxes As MsgBoxes, ByRef shown As String)
        Dim lst As String = ""
        ' This runs when ufrmZcShowjt opens. It captures each list line as "text=first subitem",
        ' sorted so the string does not depend on list order. It then presses OK or Cancel through
        ' the private handler.
        Using dlg As New OnDialog(Of ufrmZcShowjt)(Sub(f)
                                                       lst = String.Join(";", f.lvData.Items.Cast(Of ListViewItem).Select(Function(it) it.Text & "=" & it.SubItems(1).Text).OrderBy(Function(x) x))
                                                       Ui.Invoke(f, If(blOK, "btnOK_Click", "btnCancel_Click"), f, EventArgs.Empty)
                                                   End Sub)
            frm.Button5.PerformClick()
            ' Exactly one posting dialog must have opened.
            Assert.Equal(1, dlg.Count)
        End Using
        shown = lst
    End Sub

    <Fact>
    Public Sub PostingAccumulatesAndAdvancesThePeriod()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                Dim lst As String = ""
                Post(frm, True, boxes, lst)
                ' per cost direction: 管理费用 190x0.4, 制造费用 190x0.6+450+200+69.17, 销售费用 250
                Assert.Equal("制造费用=833.17;合计=1159.17;管理费用=76.00;销售费用=250.00", lst)
                ' After posting, the cards move forward. Card 3 goes zj 4000+200 = 4200 and yjtqj
                ' 12 → 13. Card 2 goes gzl 0+50. Card 6 does not change. The month parameter moves
                ' from 01 to 02, and the form label and the main status text both show 201302.
                Assert.Contains("201301期间的折旧计提已完成", boxes.All)
                Assert.Equal(4200D, Db("select zj from tbzclist where sysbh=3"))
                Assert.Equal(13, CInt(TestDb.Scalar("select yjtqj from tbzclist where sysbh=3")))
                Assert.Equal(50D, Db("select gzl from tbzclist where sysbh=2"))
                Assert.Equal(0D, Db("select zj from tbzclist where sysbh=6"))
                Assert.Equal("02", TestDb.Scalar("select valstr from tbcwparam where namstr='cknowyue'").ToString.Trim)
                Assert.Equal("折旧期间:201302", frm.lbQJ.Text)
                Assert.Contains("201302", ShowMain().tsslTemp.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CancelPostsNothing()
        Seed()
        ' One more 管理费用 asset of 76.00 a month: as much as ZC001's 管理费用 share, and counted beside it.
        TestDb.Scalar("insert into tbzclist (sysbh,zcbh,zcmc,typid,typbh,typnam,jflb,exp3,exp2,jtzj,zjff,zjff1,zjqjs,jgqj,yz,czl,ycz,zj,zjqj,yjtqj,gzlall,gzl,exp4,exp5,exp6,exp1,db,zcid,sl) values " &
                      "(7,'ZC007','椅子',1,'01','办公设备','管理费用','',0,true,'平均年限法','',0,12,4560,0,0,0,60,0,0,0,0,0,0,'201301',0,0,1)")
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                Dim lst As String = ""
                Post(frm, False, boxes, lst)
                Assert.Equal("制造费用=833.17;合计=1235.17;管理费用=152.00;销售费用=250.00", lst)
                ' After Cancel, the accumulated amount, the period parameter and the label are all
                ' unchanged.
                Assert.Equal(4000D, Db("select zj from tbzclist where sysbh=3"))
                Assert.Equal("01", TestDb.Scalar("select valstr from tbcwparam where namstr='cknowyue'").ToString.Trim)
                Assert.Equal("折旧期间:201301", frm.lbQJ.Text)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub PrintsTheDepreciationDetail()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Try
                Using dlg As New OnDialog(Of ufrmPrtkind)(Sub(f)
                                                              ' Picking entry 1 of lstRep selects the second
                                                              ' report. The check below expects its name in
                                                              ' pubStrTmp1, with the period 201301 passed as
                                                              ' parameter prtp3.
                                                              CType(Ui.Field(f, "lstRep"), ListBox).SelectedIndex = 1
                                                              Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty)
                                                          End Sub)
                    frm.Button4.PerformClick()
                    Assert.Equal(1, dlg.Count)
                End Using
                Assert.Equal("repZczjb1", pubStrTmp1)
                Assert.Equal("201301", pubShareHash("prtp3"))
                ' The print path must leave exactly one preview form open. It is closed here so it
                ' does not outlive the test.
                Dim rep As ufrmShowRep = Application.OpenForms.OfType(Of ufrmShowRep).Single
                rep.Close()
                Assert.Equal("", boxes.All)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub HistoryBrowsesPostedMonthsWithoutSavingOrComputing()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcgetzj = Open(Of ufrmZcgetzj)("210040")
            Dim lst As String = ""
            ' Two postings move the books through January and February.
            Post(frm, True, boxes, lst)
            Post(frm, True, boxes, lst)
            frm.Close()
            ' The form is reopened with tag 210050, the browsing mode. There, saving,
            ' recalculating and posting are disabled and the date filter is shown.
            frm = Open(Of ufrmZcgetzj)("210050")
            Try
                Assert.False(frm.Button1.Enabled)
                Assert.False(frm.Button2.Enabled)
                Assert.False(frm.Button5.Enabled)
                Assert.True(frm.chkDat.Visible)
                frm.chkDat.Checked = True
                frm.StartDatePicker.Value = New Date(2013, 2, 1)
                frm.EndDatePicker.Value = New Date(2013, 2, 1)
                frm.btnFind.PerformClick()
                ' February: the workload asset had no workload entered
                Assert.Equal(4, Grid(frm).Rows.Count)
                ' In February only cards 1, 3, 4 and 5 have amounts: 190 + 200 + 69.17 + 250 =
                ' 709.17.
                Assert.Equal(709.17D, CDec(frm.txtDFHJ.Text))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AssetChangeIsRecordedWithBeforeAndAfterValues()
        Seed()
        Using boxes As New MsgBoxes
            Dim frm As ufrmZcbd = Open(Of ufrmZcbd)("210026")
            Try
                frm.tcMain.SelectedIndex = 1
                ' The change-kind editor adds 使用年限调整 and closes. The form's combo must then list
                ' the new kind.
                Using dlg As New OnDialog(Of ufrmType)(Sub(f)
                                                           f.txtVAL.Text = "使用年限调整"
                                                           Ui.Invoke(f, "btnAdd_Click", f, EventArgs.Empty)
                                                           Ui.Invoke(f, "btnClose_Click", f, EventArgs.Empty)
                                                       End Sub)
                    frm.btnBDFS.PerformClick()
                    Assert.Equal(1, dlg.Count)
                End Using
                Assert.Contains("使用年限调整", frm.cmbBDFS.Items.Cast(Of String))
                ' A new record takes number 0001, the current period 201301 and the status 待审核.
                frm.btnAdd.PerformClick()
                Assert.Equal("0001", frm.txtBDBH.Text)
                Assert.Equal("201301", frm.txtBD1.Text)
                Assert.Equal("待审核", frm.txtSHZT.Text)
                frm.Button1.PerformClick()
                ' Saving with no asset name is refused with the required-field message.
                Assert.Equal("变动编号、资产名称、变动期间项必填！", boxes.All)
                frm.txtZCMC.Text = "车床"
                Using dlg As New OnDialog(Of ufrmShowtip)(Sub(f) Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty))
                    ' Enter in the name box opens the picker. Its OK fills the card's values into
                    ' both the before (1) and after (2) fields, with card 2's original value 10000
                    ' and workload 1000.
                    Ui.Invoke(frm, "txtZCMC_KeyDown", frm.txtZCMC, New KeyEventArgs(Keys.Enter))
                    Assert.Equal(1, dlg.Count)
                End Using
                Assert.Equal("ZC002", frm.txtZCBH.Text)
                Assert.Equal(10000D, CDec(frm.txtYZ1.Text))
                Assert.Equal(10000D, CDec(frm.txtYZ2.Text))
                Assert.Equal(1000D, CDec(frm.txtGZLALL2.Text))
                Assert.True(frm.chkJTZJ1.Checked And frm.chkJTZJ2.Checked)
                frm.txtYZ2.Text = "12000"
                frm.cmbBDFS.Text = "原值调整"
                frm.txtBDYY.Text = "加装数控"
                frm.Button1.PerformClick()
                Assert.EndsWith("数据已经成功保存!", boxes.All)
                Dim bh As Long = CLng(frm.lbSysbh.Text)
                ' The stored row holds the number, the asset code, the card id 2, the before and
                ' after original values, the kind and the period, joined for a single comparison.
                Assert.Equal("0001|ZC002|2|10000.0000|12000.0000|原值调整|201301", String.Join("|", TestDb.Scalar("select concat_ws('|',bdbh,zcbh,zcid,yz1,yz2,bdfs,trim(bd1)) from tbzcupdate where sysbh=" & bh)))
                Assert.Equal(1, frm.Mainds.Tables("TBZCUPDATE").Rows.Count)
                ' edit it again and save: the same record
                frm.txtBDYY.Text = "加装数控系统"
                ' A second save of the same on-screen record updates the row rather than inserting
                ' one, so the count stays 1.
                frm.Button1.PerformClick()
                Assert.Equal("加装数控系统", TestDb.Scalar("select bdyy from tbzcupdate where sysbh=" & bh))
                Assert.Equal(1L, CLng(TestDb.Scalar("select count(*) from tbzcupdate")))
                ' search
                frm.tcMain.SelectedIndex = 0
                ' TextBox1 filters by asset code. ZC009 matches nothing, and an empty filter lists
                ' everything again, so row 0 below is the saved record.
                frm.TextBox1.Text = "ZC002"
                frm.btnFind.PerformClick()
                Assert.Equal(1, frm.Mainds.Tables("TBZCUPDATE").Rows.Count)
                frm.TextBox1.Text = "ZC009"
                frm.btnFind.PerformClick()
                Assert.Equal(0, frm.Mainds.Tables("TBZCUPDATE").Rows.Count)
                frm.TextBox1.Text = ""
                frm.btnFind.PerformClick()
                ' open it from the list and delete it
                frm.dgvView.CurrentCell = frm.dgvView.Rows(0).Cells("BDBH")
                ' The double click loads the listed record into the edit page, shown by lbSysbh.
                frm.dgvView_DoubleClick(frm.dgvView, EventArgs.Empty)
                Assert.Equal(bh.ToString, frm.lbSysbh.Text)
                ' This Yes answers the delete confirmation.
                boxes.Answers.Enqueue(DialogResult.Yes)
                frm.Button2.PerformClick()
                Assert.EndsWith("已经完成删除!", boxes.All)
                Assert.Equal(0L, CLng(TestDb.Scalar("select count(*) from tbzcupdate")))
            Finally
                frm.Close()
            End Try
        End Using
    End Sub

    ' Approves the change record on screen through Button5's step A (or undoes it: step E).
    Private Shared Function Approve(ByVal frm As ufrmZcbd, Optional ByVal strStep As String = "A") As String
        ' The audit dialog is answered OK automatically, and every message box shown during the
        ' step is collected and returned.
        Using boxes As New MsgBoxes, dlg As New OnDialog(Of ufrmAuditDlg)(Sub(f) Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty))
            frm.Button5.PerformClick()
            ' Button5 fills cmsPop, and the item is chosen by its Tag. The menu is closed first,
            ' and the protected OnClick is then raised by reflection. DoEvents lets queued UI work
            ' finish before the messages are read.
            Dim item As ToolStripItem = frm.cmsPop.Items.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = strStep)
            frm.cmsPop.Close()
            Ui.Invoke(item, "OnClick", EventArgs.Empty)
            Application.DoEvents()
            Return boxes.All
        End Using
    End Function

    <Fact>
    Public Sub OnlyChangesOfTheCurrentPeriodCanBeApproved()
        Seed()
        ' Record 801 belongs to period 201212, before the current 201301. Record 802 belongs to
        ' the current period.
        TestDb.Scalar("insert into tbzcupdate (sysbh,bdbh,zcbh,zcmc,zcid,bdrq,bdfs,bd1,yz1,yz2,shzt) values " &
                      "(801,'0001','ZC001','电脑',1,'2012-12-20','原值调整','201212',12000,13000,'待审核')," &
                      "(802,'0002','ZC001','电脑',1,'2013-01-20','原值调整','201301',12000,13000,'待审核')")
        Dim frm As ufrmZcbd = Open(Of ufrmZcbd)("210026")
        Try
            For Each bh As Integer In {801, 802}
                frm.dgvView.CurrentCell = frm.dgvView.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("SYSBH").Value) = bh).Cells("BDBH")
                frm.dgvView_DoubleClick(frm.dgvView, EventArgs.Empty)
                Assert.Equal(bh.ToString, frm.lbSysbh.Text)
                ' Approving 801 does nothing and leaves it 待审核. Approving 802 marks it 已审核 and
                ' reports the card it updated.
                Assert.Equal(If(bh = 801, "处理未能执行！", "异动单0002已审核，更新了资产ZC001(电脑)"), Approve(frm))
            Next
            Assert.Equal("待审核", TestDb.Scalar("select shzt from tbzcupdate where sysbh=801"))
            Assert.Equal("已审核", TestDb.Scalar("select shzt from tbzcupdate where sysbh=802"))
            Assert.Equal("已审核", frm.txtSHZT.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ApprovedChangeIsAppliedToTheCardAndUndone()
        Seed()
        Dim frm As ufrmZcbd = Open(Of ufrmZcbd)("210026")
        Try
            Using boxes As New MsgBoxes, dlg As New OnDialog(Of ufrmShowtip)(Sub(f) Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty))
                frm.tcMain.SelectedIndex = 1
                frm.btnAdd.PerformClick()
                ' The lookup also accepts the asset code, and the picker that pops up is answered
                ' OK by the surrounding OnDialog.
                frm.txtZCMC.Text = "ZC001"
                Ui.Invoke(frm, "txtZCMC_KeyDown", frm.txtZCMC, New KeyEventArgs(Keys.Enter))
                frm.txtYZ2.Text = "13000" : frm.txtYCZ2.Text = "650" : frm.cmbBDFS.Text = "原值调整" : frm.chkISCSZJE.Checked = True
                frm.Button1.PerformClick()
            End Using
            ' The query reads the card's yz, ycz, zj and jtzj, plus the summed yzj of its rows in
            ' tbzclistzjbz.
            Dim card As String = "select concat_ws('|',yz,ycz,zj,jtzj,(select sum(yzj) from tbzclistzjbz where bh=1)) from tbzclist where sysbh=1"
            Assert.Equal("异动单0001已审核，更新了资产ZC001(电脑)", Approve(frm))
            ' Approval writes the after values 13000 and 650. The summed yzj becomes 13000 - 650 =
            ' 12350.
            Assert.Equal("13000.0000|650|0.0000|t|12350.0000", TestDb.Scalar(card))
            Assert.Equal("异动单0001已撤消，恢复了资产ZC001(电脑)", Approve(frm, "E"))
            ' Undoing restores 12000 and 600, and the sum returns to 12000 - 600 = 11400.
            Assert.Equal("12000.0000|600|0.0000|t|11400.0000", TestDb.Scalar(card))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OperationLogIsSearchedAndExported()
        TestDb.Fresh()
        ' Three log events: two in January by SYS01 (one save, one delete) and one save in
        ' February.
        TestDb.Scalar("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh) values " &
                      "(210010,'[编辑->保存]','2013-01-05 9:00:00','SYS01','系统管理员','执行资料的更新保存操作',11)," &
                      "(210010,'[编辑->删除]','2013-01-06 9:00:00','SYS01','系统管理员','执行资料的删除操作',12)," &
                      "(210023,'[编辑->保存]','2013-02-01 9:00:00','E02','张三','执行资料的更新保存操作',13)")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath, "ralbetra_log.csv")
        ' The file is removed first, so the later read proves the export wrote it. File.Delete
        ' does not throw when the file is absent.
        IO.File.Delete(file)
        Using boxes As New MsgBoxes
            ShowMain().mnuLog.PerformClick()
            Application.DoEvents()
            Dim frm As ufrmsysLog = CType(ShowMain().ActiveMdiChild, ufrmsysLog)
            Try
                Assert.Equal("操作日志", frm.Text)
                Assert.Equal(3, Grid(frm).Rows.Count)
                ' The log is read-only: the save, add and two other buttons are disabled.
                Assert.False(frm.Button1.Enabled Or frm.btnAdd.Enabled Or frm.Button4.Enabled Or frm.Button5.Enabled)
                frm.TextBox1.Text = "删除"
                frm.btnFind.PerformClick()
                Assert.Equal(1, Grid(frm).Rows.Count)
                frm.TextBox1.Text = "保存"
                frm.chkDat.Checked = True
                frm.StartDatePicker.Value = New Date(2013, 1, 1)
                frm.EndDatePicker.Value = New Date(2013, 1, 31)
                ' 保存 matches events 11 and 13, and the January date range keeps only 11.
                frm.btnFind.PerformClick()
                Assert.Equal(11L, CLng(Grid(frm).Rows(0)("SYSBH")))
                Assert.Equal(1, Grid(frm).Rows.Count)
                ' The menu's source control is set by reflection so that the export and column
                ' items act on the grid.
                Ui.Invoke(frm.cmsMenu, "SetSourceControl", frm.ReportGrid)   ' as a right click on the grid does
                frm.cmsMenu.Show(frm.ReportGrid, New Point(5, 5))
                Using dlg As New OnDialog(Of Form)(Sub(f)
                                                       ' This answers the save-file dialog, found by its
                                                       ' window class: it types the target path into the
                                                       ' editable combo and clicks Save.
                                                       f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                                       f.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
                                                   End Sub, "DialogForm")
                    frm.tsmExcel.PerformClick()
                    Assert.Equal(1, dlg.Count)
                End Using
                ' a column width or position that is not a number leaves the column as it is
                Dim col As DataGridViewColumn = frm.ReportGrid.Columns(frm.ReportGrid.CurrentCell.ColumnIndex)
                Dim intWas() As Integer = {col.Width, col.DisplayIndex}
                ' One handler answers both input boxes with "abc", for the width and then for the
                ' display position.
                Using dlg As New OnDialog(Of Form)(Sub(f)
                                                       f.Controls.OfType(Of TextBox).First.Text = "abc"
                                                       f.AcceptButton.PerformClick()
                                                   End Sub, "Form")
                    frm.tsmModWidth.PerformClick()
                    frm.tsmShowOrder.PerformClick()
                End Using
                ' Neither value can be parsed, so width and position keep their earlier values.
                Assert.Equal(intWas, {col.Width, col.DisplayIndex})
                frm.cmsMenu.Close()
                Assert.Contains("执行资料的更新保存操作", IO.File.ReadAllText(file))
                Assert.Contains("已导出到", boxes.All)
            Finally
                frm.Close()
            End Try
        End Using
    End Sub
End Class
