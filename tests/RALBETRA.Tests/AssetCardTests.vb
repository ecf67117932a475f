''' <summary>The asset card register (ufrmZclist on ufrmTabOne), opened as the face opens it.</summary>
Public Class AssetCardTests
    Implements IDisposable

    ''' <summary>
    ''' Some tests dispose this form and put another instance here (an MDI child or a freshly shown
    ''' copy), so Dispose closes whichever form is current at the end.
    ''' </summary>
    Private frm As ufrmZclist

    ''' <summary>
    ''' Runs any SQL through TestDb.Scalar; the tests use it both to read single values and to
    ''' insert or update rows behind the form's back.
    ''' </summary>
    Private Shared Function Q(ByVal sql As String) As Object
        Return TestDb.Scalar(sql)
    End Function

    Public Sub New()
        TestDb.Fresh()
        ' the schedule grids show the columns of a remembered layout (记忆表格格式)
        Q("insert into tbsysgridfmt (bh,tabnam,empno,colnam,coltitle,colwidth,colidx) values " &
          "('210010','TBZCLISTZJBZ','SYS01','N','期数',60,0),('210010','TBZCLISTZJBZ','SYS01','QJ','期间',80,1)," &
          "('210010','TBZCLISTZJBZ','SYS01','YZJ','月折旧',90,2),('210010','TBZCLISTZJBZ1','SYS01','N','年',60,0)," &
          "('210010','TBZCLISTZJBZ1','SYS01','YZJ','年折旧',90,1)")
        ' The layout rows are keyed by bh 210010, the tag the form is shown with here, and by user
        ' SYS01; the monthly grid gets columns N, QJ and YZJ, the yearly grid N and YZJ.
        frm = Shown(New ufrmZclist, "210010")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' The cards the form has loaded into its DataSet; Codes and the filter tests read this table
    ''' rather than the grid.
    ''' </summary>
    Private ReadOnly Property Cards As DataTable
        Get
            Return frm.DsMain.Tables("TBZCLIST")
        End Get
    End Property

    Private Function Codes() As String
        ' Sorted so the result does not depend on list order: cards A002 and A001 give
        ' "A001,A002", and an empty table gives "".
        Return String.Join(",", Cards.Rows.Cast(Of DataRow).Select(Function(r) r("ZCBH").ToString).OrderBy(Function(c) c))
    End Function

    Private Shared Function Sysbh(ByVal code As String) As Long
        ' The database number of a card found by its code, which the schedule, photo and approval
        ' queries key on.
        Return CLng(Q("select sysbh from tbzclist where zcbh='" & code & "'"))
    End Function

    ''' <summary>New card: type 电脑 (sysid 3), 2 × 1500, depreciating over 5 years with residual 150.</summary>
    Private Sub FillCard(ByVal code As String, ByVal name As String)
        ' Starts a blank card; the values below give 2 × 1500 = 3000 as amount and 3000 as
        ' original value, with residual 150 over 5 years.
        Click(frm.btnAdd)
        With frm
            .txtTYPID.Text = "3" : .txtTYPBH.Text = "0101" : .txtTYPNAM.Text = "电脑"
            .AssetCodeBox.Text = code : .AssetNameBox.Text = name : .SpecModelBox.Text = "T480" : .UnitBox.Text = "台"
            .txtSL.Text = "2" : .UnitPriceTextBox.Text = "1500"
            ' Setting Text raises no KeyUp, so the handler is called by hand; the tests then
            ' expect txtJE to read 3000.00.
            Ui.Invoke(frm, "edtNumeric_KeyUp", .txtSL, Nothing)
            .UsageDateBox.Text = Format(Today.AddDays(10), "yyyy-MM-dd")
            .chkJTZJ.Checked = True
            ' Setting Checked does not raise Click, so the click handler is invoked directly.
            Ui.Invoke(frm, "chkJTZJ_Click", .chkJTZJ, EventArgs.Empty)
            .txtYZ.Text = "3000" : .txtYCZ.Text = "150" : .txtJGQJ.Text = "5"
            ' The years field likewise gets its KeyUp by hand, after which the tests expect
            ' DepreciationPeriodTextBox at 5 × 12 = 60 months.
            Ui.Invoke(frm, "txtSYNX_KeyUp", .txtJGQJ, Nothing)
        End With
    End Sub

    Private Function SaveCard() As String
        ' Collects the message boxes raised by the save click and returns their text, so each
        ' caller can compare it with the expected message.
        Using boxes As New MsgBoxes
            Click(frm.Button1)
            Return boxes.All
        End Using
    End Function

    ''' <summary>Double-clicks the list row of the card with this code.</summary>
    Private Sub OpenRow(ByVal code As String)
        For Each row As DataGridViewRow In frm.dgvView.Rows
            If CType(row.DataBoundItem, DataRowView)("ZCBH").ToString = code Then
                ' A DataGridView refuses a hidden cell as CurrentCell, so the first visible cell
                ' of the row is chosen.
                frm.dgvView.CurrentCell = row.Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
                ' The double-click is raised through OnDoubleClick, and DoEvents then processes
                ' pending messages before the test reads the opened card.
                Ui.Invoke(frm.dgvView, "OnDoubleClick", EventArgs.Empty)
                Application.DoEvents()
                Exit Sub
            End If
        Next
        ' A missing code fails the test here instead of leaving whatever card was current open.
        Throw New InvalidOperationException("no row " & code)
    End Sub

    <Fact>
    Public Sub OpenRegisterFromTheFaceShowsCardsTreeAndTotals()
        FillCard("A001", "笔记本电脑")
        SaveCard()
        ' B001 has DB=1, and the test expects it left out of both the list and the totals: only
        ' A001 is listed, and txt2YZ shows 3000, not 3000 + 99.
        Q("insert into tbzclist (sysbh, zcbh, zcmc, db, yz) values (900, 'B001', '采购批次', 1, 99)")
        frm.Dispose()
        ' the face's button 210010 names its form in tbsysmenusub; the main window opens it as an MDI child
        ' (the face's own click needs Form.ActiveForm, which Xvfb without a window manager never sets)
        Dim main As ufrmMain = ShowMain()
        Dim strTag As String = New ufrmsysFace().btn21_BM.Tag
        ' The form's full type name is frmnam prefixed with RALBETRA, and the button's tag is
        ' passed on as the form's tag, which the asserts below check as 210010.
        main.ShowForm(main, "RALBETRA." & Q("select frmnam from tbsysmenusub where event=" & strTag).ToString, strTag, False)
        Application.DoEvents()
        ' Single fails if the main window opened no register, or more than one.
        frm = main.MdiChildren.OfType(Of ufrmZclist).Single
        Assert.Equal("210010", frm.Tag)
        Assert.Equal("资产登记", frm.Text)
        Assert.Equal("A001", Codes())
        Assert.Equal(1, frm.dgvView.Rows.Count)
        Assert.Equal(2, frm.tvData.Nodes.Count)
        Assert.Equal(3000, CDbl(frm.txt2YZ.Text))
    End Sub

    <Fact>
    Public Sub RegisterNewCardWithLeafTypeAndSchedule()
        Click(frm.btnAdd)
        ' The type picker first tries 办公设备, which the form refuses with the leaf-only message, and
        ' then 电脑, which it accepts and fills in as type 3.
        Using dlg As New OnDialog(Of ufrmTreedlg)(Sub(f)
                                                      Dim tv As TreeView = CType(Ui.Field(f, "tvData"), TreeView)
                                                      For Each pick As String In {"办公设备", "电脑"}
                                                          tv.SelectedNode = tv.Nodes.Find("", True).Concat(Flatten(tv.Nodes)).First(Function(n) n.Text = pick)
                                                          Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty)
                                                      Next
                                                      f.Close()
                                                  End Sub), boxes As New MsgBoxes
            Ui.Invoke(frm, "txtTYPNAM_DoubleClick", frm.txtTYPNAM, EventArgs.Empty)
            Assert.Contains("只能选择最末级的类别!", boxes.All)
        End Using
        Assert.Equal("电脑", frm.txtTYPNAM.Text)
        Assert.Equal("3", frm.txtTYPID.Text)
        FillCard("A001", "笔记本电脑")
        ' 2 × 1500 gives 3000.00, and 5 years gives 60 months.
        Assert.Equal("3000.00", frm.txtJE.Text)
        Assert.Equal("60", frm.DepreciationPeriodTextBox.Text)
        Assert.Equal("数据已经成功保存!", SaveCard())
        Dim bh As Long = Sysbh("A001")
        ' After a save the label shows the new card's sysbh, the same number as its row in
        ' tbzclist.
        Assert.Equal(CStr(bh), frm.lbSysbh.Text)
        Assert.Equal(3000D, CDec(Q("select je from tbzclist where sysbh=" & bh)))
        ' A card saved through the form gets DB=0, the same value AddCard writes for the cards the
        ' filter tests list.
        Assert.Equal(0, CInt(Q("select db from tbzclist where sysbh=" & bh)))
        Using boxes As New MsgBoxes
            Click(frm.btnRecount)
            Assert.Equal("", boxes.All)
        End Using
        ' Recounting writes one monthly row per planned month (60) and one yearly row per year (5)
        ' for this card, and the monthly grid shows all 60.
        Assert.Equal(60L, CLng(Q("select count(*) from tbzclistzjbz where bh=" & bh)))
        Assert.Equal(5L, CLng(Q("select count(*) from tbzclistzjbz1 where bh=" & bh)))
        Assert.Equal(60, frm.ContactGrid.Rows.Count)
    End Sub

    Private Shared Function Flatten(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        ' Pre-order walk: each node, then all its descendants, at any depth.
        Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(Flatten(n.Nodes)))
    End Function

    <Fact>
    Public Sub SaveRulesRefuseWithTheirMessages()
        ' Each case starts from a fresh valid card A002 and breaks one rule: an empty required
        ' field, residual 3500 above original 3000, written-off 2900 above 3000 - 150 = 2850, 61
        ' accrued months above the 60 planned, or code A001, which is already saved.
        Dim cases As New List(Of Tuple(Of Action, String)) From {
            Tuple.Create(Of Action, String)(Sub() frm.txtTYPNAM.Text = "", "错误:资产类别、资产编号、资产名称项必填！"),
            Tuple.Create(Of Action, String)(Sub() frm.AssetCodeBox.Text = "", "错误:资产类别、资产编号、资产名称项必填！"),
            Tuple.Create(Of Action, String)(Sub() frm.AssetNameBox.Text = "", "错误:资产类别、资产编号、资产名称项必填！"),
            Tuple.Create(Of Action, String)(Sub() frm.txtYCZ.Text = "3500", "错误:残值不能大于原值"),
            Tuple.Create(Of Action, String)(Sub() frm.DepreciationTextBox.Text = "2900", "错误:已折旧额不能超出应折扣总额"),
            Tuple.Create(Of Action, String)(Sub() frm.txtYJTQJ.Text = "61", "错误:计划折旧月数不能小于已经计提折旧的月数！"),
            Tuple.Create(Of Action, String)(Sub() frm.AssetCodeBox.Text = "A001", "此编号现在已被占用，请手动将编号上调之后再保存！")}
        FillCard("A001", "笔记本电脑")
        SaveCard()
        For Each c In cases
            FillCard("A002", "打印机")
            c.Item1.Invoke()
            Assert.Equal(c.Item2, SaveCard())
            ' A refused save leaves the label at 0, and at the end only A001 is in the table.
            Assert.Equal("0", frm.lbSysbh.Text)
        Next
        Assert.Equal(1L, CLng(Q("select count(*) from tbzclist")))
    End Sub

    <Fact>
    Public Sub EditThenDeleteCardWithItsSchedule()
        FillCard("A001", "笔记本电脑")
        SaveCard()
        Using boxes As New MsgBoxes
            Click(frm.btnRecount)
        End Using
        Dim bh As Long = Sysbh("A001")
        ' btnAdd and the list tab come first, so the double-click below has to switch to the card
        ' tab itself, which the next assert checks.
        Click(frm.btnAdd)
        frm.tcMain.SelectedIndex = 0
        OpenRow("A001")
        Assert.Same(frm.TabPage2, frm.tcMain.SelectedTab)
        Assert.Equal("笔记本电脑", frm.AssetNameBox.Text)
        Assert.Equal(60, frm.ContactGrid.Rows.Count)
        Assert.Equal("0", frm.DepreciationTextBox.Text)
        ' three months already accrued: 3 × (3000 - 150) / 60 written off
        Q("update tbzclist set yjtqj=3")
        ' btnFind reloads the list, so the row opened next carries the changed yjtqj rather than
        ' the value loaded before the update.
        Click(frm.btnFind)
        OpenRow("A001")
        Assert.Equal("142.50", frm.DepreciationTextBox.Text)
        ' The net value is the original 3000 less the 142.50 written off.
        Assert.Equal("2857.50", frm.AssetValueTextBox.Text)
        frm.AssetNameBox.Text = "台式电脑"
        Assert.Equal("数据已经成功保存!", SaveCard())
        Assert.Equal("台式电脑", Q("select zcmc from tbzclist where sysbh=" & bh))
        ' Editing updates the same row rather than adding a second one.
        Assert.Equal(1L, CLng(Q("select count(*) from tbzclist")))
        Using boxes As New MsgBoxes
            ' The queued Yes answers the delete confirmation; the expected text lists both boxes
            ' in order, split by |.
            boxes.Answers.Enqueue(DialogResult.Yes)
            Click(frm.Button2)
            Assert.Equal("确定要删除？|已经完成删除!", boxes.All)
        End Using
        Assert.Equal(0L, CLng(Q("select count(*) from tbzclist")))
        ' Deleting the card also removes its monthly and yearly schedule rows.
        Assert.Equal(0L, CLng(Q("select count(*) from tbzclistzjbz where bh=" & bh)) + CLng(Q("select count(*) from tbzclistzjbz1 where bh=" & bh)))
        Assert.Equal("0", frm.lbSysbh.Text)
    End Sub

    <Fact>
    Public Sub NewCardAfterAnOpenedCardGetsItsOwnSchedule()
        FillCard("A001", "笔记本电脑")
        SaveCard()
        Using boxes As New MsgBoxes
            Click(frm.btnRecount)
        End Using
        Assert.Equal(60, frm.ContactGrid.Rows.Count)
        FillCard("A002", "打印机")
        ' The second card's original value differs (4000), so its schedule total can be told apart
        ' from the first card's.
        frm.txtYZ.Text = "4000"
        Assert.Equal("数据已经成功保存!", SaveCard())
        Using boxes As New MsgBoxes
            Click(frm.btnRecount)
        End Using
        ' Each card's monthly depreciation sums to its original value less the residual, 3000 -
        ' 150 = 2850 and 4000 - 150 = 3850, so A002's schedule is not a copy of the card opened
        ' before it.
        For Each c In {Tuple.Create("A001", 2850D), Tuple.Create("A002", 3850D)}
            Assert.Equal(c.Item2, CDec(Q("select sum(yzj) from tbzclistzjbz where bh=" & Sysbh(c.Item1))))
            Assert.Equal(5L, CLng(Q("select count(*) from tbzclistzjbz1 where bh=" & Sysbh(c.Item1))))
        Next
    End Sub

    <Fact>
    Public Sub CopyAsNewCardTakesNextCode()
        FillCard("A001", "笔记本电脑")
        SaveCard()
        ' Copy keeps the fields but resets sysbh to 0 and sets a different code, so the save
        ' inserts a second card with the same name.
        Click(frm.btnCopy)
        Assert.Equal("0", frm.lbSysbh.Text)
        Assert.NotEqual("A001", frm.AssetCodeBox.Text)
        Assert.Equal("数据已经成功保存!", SaveCard())
        Assert.Equal(2L, CLng(Q("select count(*) from tbzclist where zcmc='笔记本电脑'")))
    End Sub

    ''' <summary>A card written straight into the table (DB=0), then listed again.</summary>
    Private Shared Sub AddCard(ByVal bh As Integer, ByVal code As String, ByVal typid As Integer, ByVal sets As String)
        ' Writes a card straight into tbzclist with DB=0 and quantity 1; sets is a raw SQL
        ' assignment list, such as "cfdd='仓库',sl=5", applied afterwards.
        Q("insert into tbzclist (sysbh,zcbh,zcmc,typid,db,sl) values (" & bh & ",'" & code & "','资产" & code & "'," & typid & ",0,1)")
        If sets <> "" Then Q("update tbzclist set " & sets & " where sysbh=" & bh)
    End Sub

    Private Function Find() As String
        ' Clicking btnFind runs the search with the form's current filters.
        Click(frm.btnFind)
        Return Codes()
    End Function

    <Fact>
    Public Sub PhotoIsStoredReplacedAndCleared()
        Dim png As String = IO.Path.Combine(IO.Path.GetTempPath(), "tabone_photo.png")
        ' Writes a blank square PNG of the given size to one temp file. While the dialog opened by
        ' btnPic is up, its handler puts that path into ofdForm and closes it with Cancel, and the
        ' test relies on btnPic reading FileName even so.
        Dim pick As Action(Of Integer) = Sub(size)
                                             Using bmp As New Drawing.Bitmap(size, size)
                                                 bmp.Save(png, Drawing.Imaging.ImageFormat.Png)
                                             End Using
                                             Using dlg As New OnDialog(Of Form)(Sub(f)
                                                                                    frm.ofdForm.FileName = png
                                                                                    f.DialogResult = DialogResult.Cancel
                                                                                End Sub, "DialogForm")
                                                 Click(frm.btnPic)
                                             End Using
                                         End Sub
        FillCard("A001", "笔记本电脑")
        pick(8)
        Assert.NotNull(frm.picPhoto.Image)
        SaveCard()
        Dim bh As Long = Sysbh("A001")
        ' The first pass checks the 8-pixel photo saved above, and the second replaces it with a
        ' 16-pixel one. Each pass reopens a fresh form, so the width comes back from t_cusfiles,
        ' and the count stays at 1, so a replacement overwrites the stored row.
        For Each size As Integer In {8, 16}
            If size = 16 Then
                pick(16)
                SaveCard()
            End If
            Assert.Equal(1L, CLng(Q("select count(*) from t_cusfiles where filesn='GDZC' and cus='" & bh & "'")))
            frm.Dispose()
            frm = Shown(New ufrmZclist, "210010")
            OpenRow("A001")
            Assert.Equal(size, frm.picPhoto.Image.Width)
        Next
        Using boxes As New MsgBoxes
            ' Clearing only empties the picture box and warns that it takes effect on save; the
            ' stored row goes only with the SaveCard below.
            Click(frm.Button3)
            Assert.Equal("[存储]以后清除才生效", boxes.All)
        End Using
        Assert.Null(frm.picPhoto.Image)
        SaveCard()
        Assert.Equal(0L, CLng(Q("select count(*) from t_cusfiles where cus='" & bh & "'")))
    End Sub

    <Fact>
    Public Sub FiltersNarrowTheList()
        ' The three cards differ for each filter: only A001 depreciates and uses 平均年限法; locations
        ' 办公室, 仓库, 车间; uses 经营用, 非经营用, 经营用; quantities 2, 5, 1; entry dates 2013-01-05,
        ' 2012-05-01, 2013-02-01; original values 100, 200, 400.
        AddCard(901, "A001", 3, "cfdd='办公室',jjyt='经营用',jtzj=true,zjff='平均年限法',sl=2,rzrq='2013-01-05',yz=100")
        AddCard(902, "A002", 4, "cfdd='仓库',jjyt='非经营用',sl=5,zcmc='激光打印机',rzrq='2012-05-01',yz=200")
        AddCard(903, "A003", 5, "cfdd='车间',jjyt='经营用',sl=1,rzrq='2013-02-01',yz=400")
        Assert.Equal("A001,A002,A003", Find())
        ' Index 1 keeps the depreciating cards and index 2 the others, as the expected codes show.
        frm.cmb1JTZJ.SelectedIndex = 1
        Assert.Equal("A001", Find())
        frm.cmb1JTZJ.SelectedIndex = 2
        Assert.Equal("A002,A003", Find())
        frm.cmb1JTZJ.SelectedIndex = 0
        frm.DepreciationMethodCombo.SelectedItem = "平均年限法"
        Assert.Equal("A001", Find())
        ' Putting the last item back clears this filter before the next one is tried; otherwise
        ' the later results would be narrowed further.
        frm.DepreciationMethodCombo.SelectedIndex = frm.DepreciationMethodCombo.Items.Count - 1
        frm.CfddCombo.SelectedItem = "仓库"
        Assert.Equal("A002", Find())
        frm.CfddCombo.SelectedIndex = frm.CfddCombo.Items.Count - 1
        frm.ZcytCombo.SelectedItem = "经营用"
        Assert.Equal("A001,A003", Find())
        frm.ZcytCombo.SelectedIndex = frm.ZcytCombo.Items.Count - 1
        ' Quantity above 1 keeps A001 (2) and A002 (5) but not A003 (1).
        frm.FhslCombo.SelectedItem = ">"
        frm.txt1SL.Text = "1"
        Assert.Equal("A001,A002", Find())
        frm.FhslCombo.SelectedItem = ""
        ' The text 打印 matches only A002's name, 激光打印机.
        frm.TextBox1.Text = "打印"
        Assert.Equal("A002", Find())
        frm.TextBox1.Text = ""
        frm.chkDat.Checked = True
        ' January 2013 holds only A001's entry date, 2013-01-05; A003 entered on 2013-02-01.
        frm.dat1.Value = New Date(2013, 1, 1) : frm.dat2.Value = New Date(2013, 1, 31)
        Assert.Equal("A001", Find())
        frm.chkDat.Checked = False
        ' Selecting a tree node refilters without btnFind; the test expects types 3 and 4 under
        ' 办公设备 and type 5 not, so the total original value is 100 + 200 = 300.
        frm.tvData.SelectedNode = frm.tvData.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "办公设备")
        Application.DoEvents()
        Assert.Equal("A001,A002", Codes())
        Assert.Equal(300, CDbl(frm.txt2YZ.Text))
    End Sub

    <Fact>
    Public Sub QuickListsLookupListsAndDateButtons()
        ' A quoted SQL date n days from today.
        Dim d As Func(Of Integer, String) = Function(n) "'" & Format(Today.AddDays(n), "yyyy-MM-dd") & "'"
        ' A001 depreciates with 58 of 60 months accrued; A002 and A003 both have yztz=3, with jtqj
        ' 2 and 10 days ahead, and only A003 has syrq, 5 days ahead.
        AddCard(901, "A001", 3, "jtzj=true,zjqj=60,yjtqj=58")
        AddCard(902, "A002", 3, "yztz=3,jtqj=" & d(2))
        AddCard(903, "A003", 3, "yztz=3,jtqj=" & d(10) & ",syrq=" & d(5))
        Click(frm.btn1BFQL)
        Assert.Equal("A001", Codes())
        Click(frm.btn3BY)
        Assert.Equal("A002", Codes())
        Click(frm.btnAllBY)
        Assert.Equal("A002,A003", Codes())
        Click(frm.LjbxButton)
        Assert.Equal("A003", Codes())
        frm.StorageLocationCombo.SelectedItem = "仓库"
        ' While the type dialog is open, its handler adds 机房 as a storage location and closes it;
        ' afterwards the combo lists 机房 yet keeps 仓库 selected.
        Using dlg As New OnDialog(Of ufrmType)(Sub(f)
                                                   Q("insert into tbsystyp (kind,val) values ('存放位置','机房')")
                                                   f.Close()
                                               End Sub)
            Click(frm.StorageButton)
            Assert.True(dlg.Done)
        End Using
        Assert.Contains("机房", frm.StorageLocationCombo.Items.Cast(Of String))
        Assert.Equal("仓库", frm.StorageLocationCombo.Text)
        frm.tcMain.SelectedTab = frm.TabPage2
        Click(frm.EntryDateButton)
        Assert.True(frm.dat.Visible)
        frm.dat.SetDate(New Date(2013, 3, 9))
        ' SetDate raises no DateSelected, so the handler is called with the same 2013-03-09 range.
        Ui.Invoke(frm, "dat_DateSelected", frm.dat, New DateRangeEventArgs(New Date(2013, 3, 9), New Date(2013, 3, 9)))
        Assert.Equal("2013-03-09", frm.EntryDateBox.Text)
        Assert.False(frm.dat.Visible)
    End Sub

    <Fact>
    Public Sub PrintCardReport()
        FillCard("A001", "笔记本电脑")
        SaveCard()
        ' Button4 opens ufrmShowRep; the report name and data sources are read back from the
        ' shared pubStrTmp1 and pubTempHash1, where entry 1 holds DataSet1 with the card's one
        ' row.
        Click(frm.Button4)
        Dim rep As Form = Application.OpenForms.Cast(Of Form).First(Function(f) TypeOf f Is ufrmShowRep)
        Assert.Equal("repZccard", pubStrTmp1)
        Dim src As Microsoft.Reporting.WinForms.ReportDataSource = pubTempHash1(1)
        Assert.Equal("DataSet1", src.Name)
        Assert.Equal(1, CType(src.Value, DataTable).Rows.Count)
        Assert.Equal("受控", pubShareHash("prtp3"))
        rep.Close()
    End Sub

    <Fact>
    Public Sub ApprovedCardRefusesChangeUntilUnapproved()
        FillCard("A001", "笔记本电脑")
        SaveCard()
        Dim bh As Long = Sysbh("A001")
        ' The audit dialog is confirmed as soon as it opens, and the popup is closed before its
        ' item is clicked through OnClick.
        Using dlg As New OnDialog(Of ufrmAuditDlg)(Sub(f) Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty)), boxes As New MsgBoxes
            Click(CType(frm, ufrmTabOne).Button5)
            ' The item tagged A approves the card, and it must be visible for this one.
            Dim item As ToolStripItem = frm.cmsPop.Items.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = "A")
            Assert.True(item.Visible)
            frm.cmsPop.Close()
            Ui.Invoke(item, "OnClick", EventArgs.Empty)
            Application.DoEvents()
        End Using
        Assert.Equal("已审核", Q("select shzt from tbzclist where sysbh=" & bh))
        Assert.Equal("已审核", frm.ReviewStatusBox.Text)
        Assert.Equal("SYS01", Q("select shgh from tbzclist where sysbh=" & bh))
        ' An approved card refuses both saving and deleting, even after Yes to the delete
        ' confirmation.
        Assert.Equal("操作失败,本笔资料不允许被修改和存储！", SaveCard())
        Using boxes As New MsgBoxes
            boxes.Answers.Enqueue(DialogResult.Yes)
            Click(frm.Button2)
            Assert.Equal("确定要删除？|未能完成删除操作!", boxes.All)
        End Using
        Using boxes As New MsgBoxes
            Click(frm.Button6)
            ' Item E undoes the approval: afterwards the card is 待审核 again, two 审核 event rows
            ' record the approval and the undo, and the save goes through.
            Dim undo As ToolStripItem = frm.cmsPop.Items.Cast(Of ToolStripItem).First(Function(i) CStr(i.Tag) = "E")
            frm.cmsPop.Close()
            Ui.Invoke(undo, "OnClick", EventArgs.Empty)
            Application.DoEvents()
        End Using
        Assert.Equal("待审核", Q("select shzt from tbzclist where sysbh=" & bh))
        Assert.Equal(2L, CLng(Q("select count(*) from tbsysevent where sysbh=" & bh & " and shtyp like '%审核%'")))
        Assert.Equal("数据已经成功保存!", SaveCard())
    End Sub

    <Fact>
    Public Sub AdvancedSearchTrailAndGridMenu()
        AddCard(901, "A001", 3, "")
        AddCard(902, "A002", 3, "")
        ' The advanced-search handler adds one condition row, zcbh = A002, and confirms;
        ' ufrmShowtip, which btnLook opens for the opened card, is just closed.
        Using dlg As New OnDialog(Of ufrmAdvance)(Sub(f)
                                                      CType(Ui.Field(f, "dgvCond"), DataGridView).Rows.Add("zcbh", "=", "A002")
                                                      Ui.Invoke(f, "btnOK_Click", f, EventArgs.Empty)
                                                  End Sub),
              tip As New OnDialog(Of ufrmShowtip)(Sub(f) f.Close())
            Click(frm.btnAdvance)
            Assert.Equal("A002", Codes())
            OpenRow("A002")
            Click(frm.btnLook)
            Assert.True(tip.Done)
        End Using
        Using boxes As New MsgBoxes
            boxes.Answers.Enqueue(DialogResult.Yes)
            ' Remembering the layout, confirmed with Yes, writes rows for vTbzclist under bh
            ' 210010, beside the schedule layouts seeded in the constructor.
            Ui.Invoke(frm.tsmFormat, "OnClick", EventArgs.Empty)
            Assert.Equal("要記住當前的表格格式？|表格格式已被記憶！", boxes.All)
        End Using
        Assert.True(CLng(Q("select count(*) from tbsysgridfmt where bh='210010' and tabnam='vTbzclist'")) > 0)
        ' tmsFindFirst brings back the unfiltered list, A001 and A002.
        Ui.Invoke(frm.tmsFindFirst, "OnClick", EventArgs.Empty)
        Assert.Equal("A001,A002", Codes())
    End Sub
End Class
