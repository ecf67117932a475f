Imports System.Drawing
Imports Microsoft.Reporting.WinForms

''' <summary>The library's rules the module framework rests on.</summary>
Public Class LibraryRuleTests
    ''' <summary>
    ''' The pairs pin down each helper's modes by example. AddYh mode 3 trims both ends and doubles
    ''' an embedded quote, so " O'Neil " gives 'O''Neil'. Mode 2 trims only the end, mode 1 only the
    ''' start, and mode 0 keeps both spaces. FormatLike also trims, and puts % on both sides for 3,
    ''' after the text for 2 and before it for 1.
    ''' </summary>
    <Fact>
    Public Sub TextAndSqlHelpers()
        Assert.Equal("'O''Neil'", AddYh(" O'Neil ", 3))
        Assert.Equal("' a'", AddYh(" a ", 2))
        Assert.Equal("'a '", AddYh(" a ", 1))
        Assert.Equal("' a '", AddYh(" a ", 0))
        Assert.Equal("'%ab%'", FormatLike(" ab ", 3))
        Assert.Equal("'ab%'", FormatLike("ab", 2))
        Assert.Equal("'%ab'", FormatLike("ab", 1))
        ' readValue turns DBNull and Nothing into an empty string whatever the mode, and renders a
        ' Boolean as "True". With "F" it turns 资产 into 資產, and with "J" it turns them back.
        Assert.Equal("", readValue(DBNull.Value, ""))
        Assert.Equal("", readValue(Nothing, "F"))
        Assert.Equal("True", readValue(True, ""))
        Assert.Equal("資產", readValue("资产", "F"))
        Assert.Equal("资产", readValue("資產", "J"))
        ' returnStr gives an empty string whenever its last argument is DBNull, whether the flag
        ' is True or False. With the flag True and a real last value it returns the second
        ' argument.
        Assert.Equal("", returnStr(True, "", DBNull.Value))
        Assert.Equal("", returnStr(False, "x", DBNull.Value))
        Assert.Equal("x", returnStr(True, "x", "y"))
        ' ParseBH splits a tag at "@": True returns the part after it and False the part before
        ' it. A Nothing tag gives an empty string instead of an error.
        Assert.Equal("5", ParseBH("0201@5", True))
        Assert.Equal("0201", ParseBH("0201@5", False))
        Assert.Equal("", ParseBH(Nothing, True))
    End Sub

    <Fact>
    Public Sub FieldValueIsEmptyWithoutRow()
        ' Each database test begins with TestDb.Fresh, and the rows it relies on, menu event
        ' 170101 and user SYS01, are present right after it.
        TestDb.Fresh()
        ' The leading 0 in the literal still matches event 170101 in the numeric comparison, the
        ' same form Open builds below. A missing row returns an empty string.
        Assert.Equal("ufrmFindOne", getFieldValue("tbsysmenusub", "frmnam", "where event=0170101"))
        Assert.Equal("", getFieldValue("tbsysmenusub", "frmnam", "where event=0999999"))
        ' SYS01's row exists, yet this field reads back as an empty string, the same as a missing
        ' row.
        Assert.Equal("", getFieldValue("employees", "離職日期", "where 員工編號='SYS01'"))
    End Sub

    ''' <summary>Administrators hold every right; others hold what their user or group grant on the module says, nothing without one.</summary>
    <Fact>
    Public Sub ModInitRightsAdminUserGroupNone()
        TestDb.Fresh()
        ' hash starts as Nothing and is filled through the calls, so its keys can be read straight
        ' after them.
        Dim hash As Hashtable = Nothing
        ModInit("170101", hash) : iniShowform(hash)
        Assert.Equal("170101", hash("BH")) : Assert.Equal("员工资料", hash("MODNAM")) : Assert.Equal("employees", hash("MASTTAB"))
        ' The default user counts as an administrator here (Dispose puts pubEmpTrant back to "1"),
        ' so all 22 flags T1 to T22 are "1" with no tbsystrant row at all.
        Assert.True(Enumerable.Range(1, 22).All(Function(i) hash("T" & i) = "1"))
        ' Step settings left blank in the menu row are present as keys, holding an empty string or
        ' "False", rather than missing.
        Assert.Equal("", hash("HJ3_PROC_F")) : Assert.Equal("False", hash("HJ1_QM"))
        ' Without administrator status and with no tbsystrant row, every right drops to "0".
        pubEmpTrant = "0"
        ModInit("170101", hash)
        Assert.True(Enumerable.Range(1, 22).All(Function(i) hash("T" & i) = "0"))
        ' A personal grant (isgrp=0) for user 1 sets t5 and t22 to '0', and those read back as "0"
        ' while T1 reads "1".
        TestDb.Scalar("insert into tbsystrant (modbh, show, isgrp, trtid, grpusrid, t5, t22) values (170101, 1, 0, 1, 1, '0', '0')")
        ModInit("170101", hash)
        Assert.Equal({"1", "0", "0"}, {hash("T1"), hash("T5"), hash("T22")})
        ' As a group grant the same row counts only for a user who follows group rights. With
        ' isgrptrt=0 it is ignored and T1 falls back to "0".
        TestDb.Scalar("update tbsystrant set isgrp=1 ; update tbsysuser set isgrptrt=0")
        ModInit("170101", hash)
        Assert.Equal("0", hash("T1"))
        ' With isgrptrt=1 the group row applies again and gives the same rights as the personal
        ' grant did.
        TestDb.Scalar("update tbsysuser set isgrptrt=1")
        ModInit("170101", hash)
        Assert.Equal({"1", "0"}, {hash("T1"), hash("T5")})
    End Sub

    ''' <summary>
    ''' Builds a grid bound to a two-row table with a Double and a Decimal column and a name holding
    ''' embedded double quotes, which the CSV test needs. The grid is shown on a form and messages
    ''' are pumped so it gets a BindingContext from its parent and the binding takes effect. The
    ''' generated columns are then cleared, so every caller starts with zero columns.
    ''' </summary>
    Private Shared Function NewGrid() As DataGridView
        Dim tab As New DataTable("t")
        tab.Columns.Add("ZCBH") : tab.Columns.Add("SL", GetType(Double)) : tab.Columns.Add("DJ", GetType(Decimal)) : tab.Columns.Add("ZCMC")
        tab.Rows.Add("A001", 2, 1500D, "电脑""甲""") : tab.Rows.Add("A002", 1, 800D, "打印机")
        Dim grid As New DataGridView With {.DataSource = tab}
        Dim frm As New Form
        frm.Controls.Add(grid) : frm.Show() : Application.DoEvents()
        grid.Columns.Clear()
        Return grid
    End Function

    ''' <summary>Without a saved layout a bound grid shows its data columns (confidential ones hidden on request); a saved
    ''' layout comes back with titles, widths, order, frozen and hidden columns, and deleting it restores the default.</summary>
    <Fact>
    Public Sub GridLayoutDefaultSaveRestoreAndDelete()
        TestDb.Fresh()
        Dim grid As DataGridView = NewGrid()
        ' With no tbsysgridfmt row the columns are built from the data columns. With these flags
        ' the default layout hides SL and DJ and keeps ZCBH and ZCMC visible.
        initGridColumns(170101, "vTest", grid, "SYS01", False, "vTest", True, True, True)
        Assert.Equal({"ZCBH", "SL", "DJ", "ZCMC"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
        Assert.Equal({True, False, False, True}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Visible))
        ' Each property changed here must come back from the saved layout: visibility both ways,
        ' title, width, position and freezing.
        grid.Columns("SL").Visible = True : grid.Columns("DJ").Visible = False
        grid.Columns("ZCMC").HeaderText = "名称" : grid.Columns("ZCMC").Width = 155 : grid.Columns("ZCMC").DisplayIndex = 0 : grid.Columns("ZCMC").Frozen = True
        ' order records the column names by display position, so the restored grid can be compared
        ' as a single string.
        Dim order As String = String.Join(",", grid.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name))
        ' With False as the last argument the call saves. It writes one tbsysgridfmt row per
        ' column, four here, keyed by module, table name and user.
        saveGridFormat("170101", "vTest", "SYS01", "dgvView", grid.Columns, False)
        Assert.Equal(4L, TestDb.Scalar("select count(*) from tbsysgridfmt where bh='170101' and tabnam='vTest' and empno='SYS01'"))
        Dim grid2 As DataGridView = NewGrid()
        ' A fresh grid is rebuilt from the four saved rows. ZCMC keeps its title, width 155,
        ' frozen state and place, DJ stays hidden and SL stays shown.
        initGridColumns(170101, "vTest", grid2, "SYS01", False, "vTest", False, False, True)
        Dim col As DataGridViewColumn = grid2.Columns("ZCMC")
        Assert.Equal({"名称", "155", "True"}, {col.HeaderText, col.Width.ToString, col.Frozen.ToString})
        Assert.Equal(order, String.Join(",", grid2.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.Name)))
        Assert.False(grid2.Columns("DJ").Visible) : Assert.True(grid2.Columns("SL").Visible)
        Dim grid3 As DataGridView = NewGrid()
        ' With "(isshow=1)" as this argument only the saved rows marked shown are used. The hidden
        ' DJ row is left out, so 3 of the 4 columns are built.
        initGridColumns(170101, "vTest", grid3, "SYS01", False, "(isshow=1)", False, False, True)
        Assert.Equal(3, grid3.Columns.Count)
        ' A bare NewGrid has no columns, so the 3 above come from the saved rows.
        Assert.Equal(0, NewGrid().Columns.Count)
        ' With True the same call deletes. The table is empty afterwards, since this user's rows
        ' for the module and table were the only ones in it.
        saveGridFormat("170101", "vTest", "SYS01", "dgvView", grid.Columns, True)
        Assert.Equal(0L, TestDb.Scalar("select count(*) from tbsysgridfmt"))
        Dim grid4 As DataGridView = NewGrid()
        ' Without saved rows the header falls back to the data column name.
        initGridColumns(170101, "vTest", grid4, "SYS01", False, "vTest", False, False, True)
        Assert.Equal("ZCBH", grid4.Columns(0).HeaderText)
    End Sub

    ''' <summary>The export writes the visible columns in display order and every row as CSV with a UTF-8 BOM.</summary>
    <Fact>
    Public Sub ExportWritesVisibleColumnsAsCsv()
        Dim grid As DataGridView = NewGrid()
        ' With AutoGenerateColumns off, the four columns added by hand are the only ones the
        ' export sees.
        grid.AutoGenerateColumns = False
        For Each name As String In {"ZCBH", "SL", "DJ", "ZCMC"}
            grid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = name, .DataPropertyName = name, .HeaderText = name})
        Next
        ' Hiding DJ checks that hidden columns are left out of the file.
        grid.Columns("DJ").Visible = False
        ' GetTempFileName creates an empty file, which the export overwrites.
        Dim file As String = IO.Path.GetTempFileName
        Using boxes As New MsgBoxes
            ' The success message containing 已导出 is captured instead of being shown.
            intoExcel(grid.FindForm, grid, "资产", file)
            Assert.Contains("已导出", boxes.All)
        End Using
        Dim bytes() As Byte = IO.File.ReadAllBytes(file)
        ' The first three bytes are the UTF-8 byte order mark EF BB BF.
        Assert.Equal({&HEF, &HBB, &HBF}, bytes.Take(3).Select(Function(b) CInt(b)))
        ' Every field is quoted and the Double 2 is written as "2". The quotes inside 电脑"甲" are
        ' doubled, the usual CSV escaping. DJ is missing from the header and from every row.
        Assert.Equal({"""ZCBH"",""SL"",""ZCMC""", """A001"",""2"",""电脑""""甲""""""", """A002"",""1"",""打印机"""}, IO.File.ReadAllLines(file))
        IO.File.Delete(file)
    End Sub

    ''' <summary>Roots come from PREID 0, children under them; a node's tag gives back its id and code.</summary>
    <Fact>
    Public Sub TypeTreeNodesAndTags()
        TestDb.Fresh()
        Dim tv As New TreeView
        ' Reading with parent id 0 fills only the two roots of vTbzctyp, in the order shown.
        ReadNode(tv.Nodes, 0, "vTbzctyp", "")
        Assert.Equal({"办公设备", "生产设备"}, tv.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' ReadChild fills children under nodes already in the collection, so it has to follow
        ' ReadNode.
        ReadChild(tv.Nodes, 0, "vTbzctyp")
        Assert.Equal({"电脑", "打印机"}, tv.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' The child's Tag joins code and id with "@": ParseBH gives the id "3" with True and the
        ' code "0101" with False.
        Assert.Equal({"3", "0101"}, {ParseBH(tv.Nodes(0).Nodes(0).Tag, True), ParseBH(tv.Nodes(0).Nodes(0).Tag, False)})
        ' Image indexes depend on the node's place: the first root uses 0 and the first child of
        ' the second root uses 2.
        Assert.Equal({0, 2}, {tv.Nodes(0).ImageIndex, tv.Nodes(1).Nodes(0).ImageIndex})
        Dim deps As New TreeView
        ' The same call works on another view; the first departments root is 总经办.
        ReadNode(deps.Nodes, 0, "vdepartments", "")
        Assert.Equal("总经办", deps.Nodes(0).Text)
    End Sub

    ''' <summary>The current row goes into tagged controls at any depth; a picture loads from its bytes and clears without them.</summary>
    <Fact>
    Public Sub ShowValueAndPicture()
        TestDb.Fresh()
        Dim grid As DataGridView = NewGrid()
        ' Module 0 with table "none" has no saved layout, so the grid gets its default columns and
        ' cells can be read by column name.
        initGridColumns(0, "none", grid, "", False, "", False, False, True)
        ' Row 1 is the second data row, A002.
        grid.CurrentCell = grid.Rows(1).Cells(0)
        ' The Tags name the grid columns to copy. lbl sits one panel deeper, so nested controls
        ' must be searched too.
        Dim pnl As New Panel, inner As New Panel, txt As New TextBox With {.Tag = "ZCBH"}, lbl As New Label With {.Tag = "ZCMC"}, chk As New CheckBox With {.Tag = "SL"}
        inner.Controls.Add(lbl) : pnl.Controls.AddRange({txt, inner, chk})
        ' The second call, with a Nothing container, must not throw and leaves the values from the
        ' first call in place.
        ShowValue(pnl, Nothing, grid, 0) : ShowValue(Nothing, Nothing, grid, 0)
        ' The CheckBox tagged SL, whose value is 1, comes out checked.
        Assert.Equal({"A002", "打印机", "True"}, {txt.Text, lbl.Text, chk.Checked.ToString})
        Dim png As New IO.MemoryStream
        ' A 3 by 2 PNG gives a known size to check after the round trip through the database.
        Using bmp As New Bitmap(3, 2) : bmp.Save(png, Imaging.ImageFormat.Png) : End Using
        ' The bytes are inserted through Npgsql as a command parameter, so the column holds the
        ' raw PNG data.
        Using conn As New Npgsql.NpgsqlConnection(TestDb.AdminConnString(TestDb.DefaultDb)), cmd As New Npgsql.NpgsqlCommand("insert into t_cusfiles (cus, filesn, files) values ('SYS01', 'QM', @f)", conn)
            conn.Open() : cmd.Parameters.AddWithValue("f", png.ToArray) : cmd.ExecuteNonQuery()
        End Using
        Dim pic As New PictureBox
        ' showPicout finds the row where cus is SYS01 and loads the image from its files column.
        showPicout(pic, "t_cusfiles", "files", "cus", "SYS01")
        Assert.Equal(New Size(3, 2), pic.Image.Size)
        ' No row has ID 0, so the picture box is emptied instead of keeping the earlier image.
        showPicout(pic, "t_cusfiles", "FILES", "ID", "0")
        Assert.Null(pic.Image)
    End Sub
End Class

''' <summary>Departments (170100) and employees (170101) in ufrmFindOne, opened as the face opens them.</summary>
Public Class FindOneTests
    Implements IDisposable
    ''' <summary>
    ''' The form under test. xUnit makes a new instance for each test and calls Dispose after it, so
    ''' each test opens its own form.
    ''' </summary>
    Private frm As ufrmFindOne

    ''' <summary>What the face's button does: look the form up in tbsysmenusub and have ufrmMain show it with the Tag.</summary>
    Private Sub Open(ByVal strTag As String)
        ' The opened module is read back below as this parent's active child.
        Dim main As ufrmMain = ShowMain()   ' the MDI parent TFrmEdit reaches through ActiveMdiChild
        ' Prefixing "0" builds the same literal that FieldValueIsEmptyWithoutRow shows still
        ' matches the event number.
        Dim frmnam As String = getFieldValue("tbsysmenusub", "frmnam", "where event=0" & strTag)
        ' The form name is qualified with the root namespace RALBETRA so ShowForm can create it
        ' from a string. strTag passes the module number on.
        main.ShowForm(main, "RALBETRA." & frmnam, strTag, False)
        ' Pumping messages lets the child finish loading before it is read back.
        Application.DoEvents()
        ' The cast throws if the active child is not a ufrmFindOne, so a wrong form fails at once.
        frm = CType(main.ActiveMdiChild, ufrmFindOne)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing and disposing the form keeps it from being the next test's active child.
        If frm IsNot Nothing Then frm.Close() : frm.Dispose()
        ' pubEmpTrant is shared state and some tests clear the administrator flag, so it is set
        ' back to "1" here.
        pubEmpTrant = "1"
    End Sub

    ''' <summary>Clicks a grid menu item as the user does after right-clicking the grid (Mono sets SourceControl on a right click only).</summary>
    Private Sub MenuClick(ByVal item As ToolStripItem)
        ' SetSourceControl is not public, so reflection is used to make the grid the menu's source
        ' control before the click.
        GetType(ContextMenuStrip).GetMethod("SetSourceControl", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.cmsMenu, {frm.dgvView})
        ' The menu is shown before PerformClick, as in real use, and closed afterwards so it does
        ' not carry into the next call.
        frm.cmsMenu.Show(frm.dgvView, Point.Empty)
        item.PerformClick()
        frm.cmsMenu.Close()
        Application.DoEvents()
    End Sub

    Private ReadOnly Property GridValues(ByVal col As String) As String()
        Get
            ' Skips the placeholder new row at the bottom and reads each cell through readValue,
            ' so DBNull comes out as an empty string.
            Return frm.dgvView.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) readValue(r.Cells(col).Value, "")).ToArray
        End Get
    End Property

    Private Sub SelectRow(ByVal col As String, ByVal value As String)
        ' First throws when no row holds the value, so the test fails here instead of later.
        Dim row As DataGridViewRow = frm.dgvView.Rows.Cast(Of DataGridViewRow).First(Function(r) readValue(r.Cells(col).Value, "") = value)
        frm.dgvView.CurrentCell = row.Cells(col)
        ' The handler is called directly instead of simulating a double click. Here it loads the
        ' row into the edit controls, as the lbSysbh check shows.
        frm.dgvView_DoubleClick(frm.dgvView, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Adds E011 (生产部, started 2012-03-01) and E012 (财务部, started 2014-05-01), which the search
    ''' test tells apart by name, department and date.
    ''' </summary>
    Private Shared Sub AddEmployees()
        TestDb.Scalar("insert into employees (sysbh, 員工編號, 員工姓名, dept, 職務, 就職日期) values " &
                      "(11, 'E011', '张三', '生产部', '工人', '2012-03-01'), (12, 'E012', '李四', '财务部', '会计', '2014-05-01')")
    End Sub

    ''' <summary>Job 1: the title comes from MODNAM, the grid holds the module's rows in the saved layout.</summary>
    <Fact>
    Public Sub OpenShowsModuleRowsInSavedLayout()
        TestDb.Fresh()
        ' Adds two departments beside the seeded 01, and a saved SYS01 layout that puts 部門名稱 first
        ' and frozen, 部門編號 second and SYSBH last and hidden.
        TestDb.Scalar("insert into departments (sysbh, 部門編號, 部門名稱) values (2, '02', '财务部'), (3, '03', '生产部');" &
                      "insert into tbsysgridfmt (bh, tabnam, empno, colnam, coltitle, colwidth, colidx, frozen, isshow) values " &
                      "('170100', 'departments', 'SYS01', '部門名稱', '名称', 150, 0, 1, 1), ('170100', 'departments', 'SYS01', '部門編號', '编号', 80, 1, 0, 1), ('170100', 'departments', 'SYS01', 'SYSBH', 'SYSBH', 50, 2, 0, 0)")
        Using boxes As New MsgBoxes
            Open("170100")
            ' No message box appears while the module opens.
            Assert.Equal("", boxes.All)
        End Using
        Assert.Equal("部门资料", frm.Text)
        Assert.Equal({"01", "02", "03"}, GridValues("部門編號"))
        Assert.Equal({"名称", "编号", "SYSBH"}, frm.dgvView.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex).Select(Function(c) c.HeaderText))
        Assert.True(frm.dgvView.Columns("部門名稱").Frozen) : Assert.False(frm.dgvView.Columns("SYSBH").Visible)
        ' Selecting the 02 row loads its sysbh 2 and its code 02 into the edit area.
        SelectRow("部門編號", "02")
        Assert.Equal({"2", "02"}, {frm.lbSysbh.Text, frm.edtForm.StrbhControl.Text})
    End Sub

    ''' <summary>Job 2: keyword over ZD1-ZD5, date range on MASTDAT, advanced query, saved 常用/首頁/限制 queries, back to the first page, module refresh.</summary>
    <Fact>
    Public Sub SearchKeywordDateAdvancedSavedQueriesFirstPageRefresh()
        TestDb.Fresh()
        AddEmployees()
        ' Sets up three saved queries: the 首頁 one excludes 财务部, the 常用 one keeps only 财务部 and the
        ' 限制 one keeps only 在职 rows. The tbsysfindyh rows give all three to SYS01.
        TestDb.Scalar("insert into tbsysfind (modbh, findtyp, findnam, findsql) values (170101, '首頁', '非财务', '(dept<>''财务部'')'), (170101, '常用', '财务', '(dept=''财务部'')'), (170101, '限制', '在职', '(zzzt=''在职'')');" &
                      "insert into tbsysfindyh (bh, gh, findnam) values (170101, 'SYS01', '非财务'), (170101, 'SYS01', '财务'), (170101, 'SYS01', '在职')")
        Open("170101")
        ' On opening, the 首頁 query applies, so E012 of 财务部 is missing.
        Assert.Equal({"E011", "SYS01"}, GridValues("員工編號"))
        frm.TextBox1.Text = "李"
        ' The keyword finds E012 even though the 首頁 query left it out, so that query shapes only
        ' the first page.
        Click(frm.btnFind)
        Assert.Equal({"E012"}, GridValues("員工編號"))
        ' Only E011's date falls in 2012.
        frm.TextBox1.Text = "" : frm.chkDat.Checked = True : frm.dat1.Value = #1/1/2012# : frm.dat2.Value = #12/31/2012#
        Click(frm.btnFind)
        Assert.Equal({"E011"}, GridValues("員工編號"))
        frm.chkDat.Checked = False
        ' Going back to the first page restores the 首頁 result. The values are sorted because the
        ' row order may differ.
        MenuClick(frm.tmsFindFirst)
        Assert.Equal({"E011", "SYS01"}, GridValues("員工編號").OrderBy(Function(v) v))
        ' The 常用 query appears under tsmFind as an item with its own name.
        MenuClick(frm.tsmFind.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "财务"))
        Assert.Equal({"E012"}, GridValues("員工編號"))
        Using dlg As New OnDialog(Of ufrmAdvance)(Sub(f)
                                                      ' The handler adds one condition row and confirms,
                                                      ' as a user would in ufrmAdvance.
                                                      CType(Ui.Field(f, "dgvCond"), DataGridView).Rows.Add("員工姓名", "=", "张三")
                                                      Ui.Invoke(f, "btnOK_Click", Nothing, EventArgs.Empty)
                                                  End Sub)
            Click(frm.btnAdvance)
        End Using
        Assert.Equal({"E011"}, GridValues("員工編號"))
        ' Once E011 is no longer 在职, a search with an empty keyword drops it, so the 限制 query
        ' still applies on top of the search.
        TestDb.Scalar("update employees set zzzt='离职' where sysbh=11")
        Click(frm.btnFind)
        Assert.Equal({"E012", "SYS01"}, GridValues("員工編號").OrderBy(Function(v) v))
        ' Renaming the module and then refreshing shows that the menu row is read again, not kept
        ' from when the module opened.
        TestDb.Scalar("update tbsysmenusub set modnam='职员资料' where event=170101")
        MenuClick(frm.tsmRefresh)
        Assert.Equal("职员资料", frm.Text)
    End Sub

    ''' <summary>Job 3: cells edited in the grid are written back by 表格更新.</summary>
    <Fact>
    Public Sub GridEditsAreWrittenBack()
        TestDb.Fresh()
        AddEmployees()
        Open("170101")
        SelectRow("員工編號", "E011")
        ' Setting the cell edits the bound row. EndCurrentEdit commits it to the data source;
        ' without it the save would find no change.
        frm.dgvView.CurrentRow.Cells("職務").Value = "组长"
        frm.BindingContext(frm.dgvView.DataSource, frm.dgvView.DataMember).EndCurrentEdit()
        MenuClick(frm.tsmiSavlist)
        ' Only the edited row changes; E012 keeps its job title.
        Assert.Equal("组长", TestDb.Scalar("select 職務 from employees where sysbh=11"))
        Assert.Equal("会计", TestDb.Scalar("select 職務 from employees where sysbh=12"))
    End Sub

    ''' <summary>Job 3: 新建 gives a grid row that 存储 writes with a new SYSBH (an employee so added can sign in); 删除 removes it.</summary>
    <Fact>
    Public Sub AddSaveAndDeleteThroughTheGrid()
        TestDb.Fresh()
        ' Each case holds a module number followed by up to three column and value pairs. The
        ' employee case also sets a password so the new employee can sign in at the end.
        For Each c As String() In {({"170100", "部門編號", "04", "部門名稱", "研发部", "", ""}), ({"170101", "員工編號", "E05", "員工姓名", "王五", "password", "5"})}
            Open(c(0))
            Click(frm.btnAdd)
            ' i takes 1, 3 and 5, so c(i) is a column name and c(i+1) its value. Empty names are
            ' skipped, as in the department case.
            For i As Integer = 1 To 5 Step 2
                If c(i) <> "" Then frm.dgvView.CurrentRow.Cells(c(i)).Value = c(i + 1)
            Next
            frm.BindingContext(frm.dgvView.DataSource, frm.dgvView.DataMember).EndCurrentEdit()
            Using boxes As New MsgBoxes
                Click(frm.Button1)
                Assert.Equal("数据已经成功保存!", boxes.All)
            End Using
            ' A new record gets a SYSBH other than "0", and the database holds that same number
            ' for the typed code and name.
            Assert.NotEqual("0", frm.lbSysbh.Text)
            Assert.Equal(frm.lbSysbh.Text, TestDb.Scalar("select sysbh from " & frm.myhashTab("MASTTAB") & " where " & c(1) & "='" & c(2) & "' and " & c(3) & "='" & c(4) & "'").ToString)
            ' Each form is closed before the next case so that Open reads the next module as the
            ' active child.
            frm.Close() : frm.Dispose()
        Next
        Open("170100")
        SelectRow("部門編號", "04")
        Using boxes As New MsgBoxes
            ' The queued Yes answers the delete confirmation.
            boxes.Answers.Enqueue(DialogResult.Yes)
            Click(frm.Button2)
            ' Captured messages come in order, joined by "|": first the confirmation, then the
            ' result.
            Assert.Equal("确定要删除？|已经完成删除!", boxes.All)
        End Using
        Assert.Equal(0L, TestDb.Scalar("select count(*) from departments where 部門編號='04'"))
        Assert.DoesNotContain("04", GridValues("部門編號"))
        Using main As New ufrmMain
            ' Signs in as the employee just added, with the password 5 set in the loop.
            SignIn(main, "E05", "5")
            Assert.Equal("E05", pubEmpNo)
        End Using
    End Sub

    ''' <summary>模块 (Button8) opens the module menu, whose 模块设置 opens ufrmSX.</summary>
    <Fact>
    Public Sub ModuleButtonOpensTheMenu()
        TestDb.Fresh()
        Open("170100")
        Click(frm.Button8)
        ' The module menu shows refresh but not export.
        Assert.True(frm.tsmRefresh.Visible And Not frm.tsmExcel.Visible)
        Using dlg As New OnDialog(Of ufrmSX)(Sub(f) f.Close())
            ' dlg.Done confirms that ufrmSX was shown; its handler closes it at once.
            frm.tsmSetup.PerformClick()
            Assert.True(dlg.Done)
        End Using
        frm.cmsMenu.Close()
    End Sub

    ''' <summary>Job 4: a department is approved (made available) and the approval undone through step A; the approved
    ''' record refuses save and delete; each step sets the status field, logs to tbsysevent and shows the step function's message.</summary>
    <Fact>
    Public Sub ApproveUndoAndLockedRecord()
        TestDb.Fresh()
        ' Sets up step 1 for departments. It moves avaid from F to T only while avaid<>'T', undoes
        ' only while avaid='T', writes into AVAID, forbids edit and delete while approved, and
        ' calls depchk both ways. depchk joins its arguments into text: with sysbh 2 first and
        ' code 02 second it gives 部门02(2)已处理.
        TestDb.Scalar("insert into departments (sysbh, 部門編號, 部門名稱, avaid) values (2, '02', '财务部', 'F');" &
                      "update tbsysmenusub set hj1_hjnam='生效', hj1_cznam='生效', hj1_cznam_f='取消生效', hj1_kszt='F', hj1_jszt='T', hj1_fdzt='F', hj1_insstafied='AVAID'," &
                      " hj1_cond='(avaid<>''T'')', hj1_cond_f='(avaid=''T'')', hj1_xglimit='(avaid=''T'')', hj1_dellimit='(avaid=''T'')', hj1_proc='depchk', hj1_proc_f='depchk' where event=170100;" &
                      "insert into tbsysfindyh (bh, gh, findnam) values (170100, 'SYS01', 'A');" &
                      "create function depchk(varchar, varchar, varchar) returns varchar language sql as $$ select '部门' || $2 || '(' || $1 || ')已处理' $$")
        Open("170100")
        SelectRow("部門編號", "02")
        Using boxes As New MsgBoxes
            ' Saving still works while avaid is F.
            Click(frm.Button1)
            Assert.Equal("数据已经成功保存!", boxes.All)
        End Using
        Using boxes As New MsgBoxes, dlg As New OnDialog(Of ufrmAuditDlg)(Sub(f)
                                                                              CType(Ui.Field(f, "txtAdvice"), TextBox).Text = "可用"
                                                                              Ui.Invoke(f, "btnOK_Click", Nothing, EventArgs.Empty)
                                                                          End Sub)
            ' Button5 opens cmsPop, and its visible item tagged A runs the approval. That opens
            ' ufrmAuditDlg, whose handler types the advice 可用 and confirms.
            Click(frm.Button5)
            frm.cmsPop.Items.Cast(Of ToolStripItem).Single(Function(i) i.Visible And CStr(i.Tag) = "A").PerformClick()
            frm.cmsPop.Close()
            ' Pump(300) lets the step finish and show its message before the captured boxes are
            ' read.
            Pump(300)
            Assert.Equal("部门02(2)已处理", boxes.All)
        End Using
        Assert.Equal("T", TestDb.Scalar("select avaid from departments where sysbh=2"))
        ' The typed advice is stored as 同意:可用, and the event type is made from 处理 and the
        ' hj1_cznam name 生效.
        Assert.Equal("同意:可用", TestDb.Scalar("select myadvice from tbsysevent where sysbh=2 and shtyp='[处理->生效]'"))
        Using boxes As New MsgBoxes
            Click(frm.Button1)
            ' The Yes is queued after the save click, so only a box from the delete can use it.
            ' The confirmation is still asked, and then the delete fails.
            boxes.Answers.Enqueue(DialogResult.Yes)
            Click(frm.Button2)
            Assert.Equal("操作失败,本笔资料不允许被修改和存储！|确定要删除？|未能完成删除操作!", boxes.All)
        End Using
        ' The approved record is still there.
        Assert.Equal(1L, TestDb.Scalar("select count(*) from departments where sysbh=2"))
        Using boxes As New MsgBoxes
            ' Button6 opens the same menu; the item tagged E runs the reverse step without an
            ' advice dialog and shows depchk's message again.
            Click(frm.Button6)
            frm.cmsPop.Items.Cast(Of ToolStripItem).Single(Function(i) i.Visible And CStr(i.Tag) = "E").PerformClick()
            frm.cmsPop.Close()
            Assert.Equal("部门02(2)已处理", boxes.All)
        End Using
        Assert.Equal("F", TestDb.Scalar("select avaid from departments where sysbh=2"))
        ' The undo is logged as 反处理 with the hj1_cznam_f name.
        Assert.Equal(1L, TestDb.Scalar("select count(*) from tbsysevent where sysbh=2 and shtyp='[反处理->取消生效]'"))
    End Sub

    ''' <summary>Job 5: the operation trail lists this record's tbsysevent rows.</summary>
    <Fact>
    Public Sub TrailShowsTheRecordsEvents()
        TestDb.Fresh()
        AddEmployees()
        ' The two events belong to different records: the save to sysbh 12 (E012) and the delete
        ' to sysbh 11 (E011).
        TestDb.Scalar("insert into tbsysevent (bh, shtyp, dat, empno, empnam, eventstr, sysbh) values (170101, '[编辑->保存]', '2013-05-01 10:00:00', 'SYS01', '系统管理员', '执行资料的更新保存操作', 12), (170101, '[编辑->删除]', '2013-05-02', 'SYS01', '系统管理员', 'x', 11)")
        Open("170101")
        SelectRow("員工編號", "E012")
        Dim shown As String() = Nothing
        Using dlg As New OnDialog(Of ufrmShowtip)(Sub(f)
                                                      ' The handler copies the 事件类别 column of the trail
                                                      ' grid and then closes the dialog so the click on
                                                      ' btnLook can return.
                                                      shown = CType(Ui.Field(f, "dgvData"), DataGridView).Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("事件类别").Value)).ToArray
                                                      f.Close()
                                                  End Sub)
            Click(frm.btnLook)
        End Using
        ' Only E012's event is listed.
        Assert.Equal({"[编辑->保存]"}, shown)
    End Sub

    ''' <summary>Job 6: ufrmFindOne defines no report, so printing is refused; with two reports (as a module form sets them)
    ''' the chooser picks one and the preview gets the master table as DataSet1.</summary>
    <Fact>
    Public Sub PrintChoosesReportAndPreviews()
        TestDb.Fresh()
        Open("170100")
        Using boxes As New MsgBoxes
            ' Button4 prints. With no report names set, the module refuses and shows a message.
            Click(frm.Button4)
            Assert.Equal("打印未成功執行!", boxes.All)
        End Using
        With frm.edtForm
            ' Two report names and file names, with repDep1 as the default, make the report
            ' chooser appear.
            .repNam1 = "repDep1" : .repfileNam1 = "部门清单" : .repNam2 = "repDep2" : .repfileNam2 = "部门卡片" : .PrintRepName = "repDep1"
        End With
        Using dlg As New OnDialog(Of ufrmPrtkind)(Sub(f)
                                                      ' Index 1 picks the second report, repDep2.
                                                      CType(Ui.Field(f, "lstRep"), ListBox).SelectedIndex = 1
                                                      Ui.Invoke(f, "btnOK_Click", Nothing, EventArgs.Empty)
                                                  End Sub)
            Click(frm.Button4)
        End Using
        Dim rep As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) TypeOf f Is ufrmShowRep)
        ' The chosen report name is placed in pubStrTmp1, and the preview title is built from the
        ' module name.
        Assert.Equal({"repDep2", "打印預覽——部门资料"}, {pubStrTmp1, rep.Text})
        ' The report is given the same DataTable object that holds the master table.
        Assert.Same(frm.edtForm.Mainds.Tables("departments"), CType(pubTempHash1(1), ReportDataSource).Value)
        rep.Close()
    End Sub

    ''' <summary>Job 7: the grid menu changes title, width, freezing and order through its input boxes, remembers and
    ''' forgets the layout, fits the columns, exports, and refuses the grid security action without T22.</summary>
    <Fact>
    Public Sub GridMenuLayoutAndSecurity()
        TestDb.Fresh()
        Open("170100")
        ' The column commands act on the current cell's column, here 部門名稱.
        frm.dgvView.CurrentCell = frm.dgvView.Rows(0).Cells("部門名稱")
        ' Each input box takes the next answer in turn: title 部门, width 123, "yes" to freeze and
        ' display position 1.
        Dim answers As New Queue(Of String)({"部门", "123", "yes", "1"})
        Using boxes As New MsgBoxes, dlg As New OnDialog(Of Form)(Sub(f)
                                                                      f.Controls.Cast(Of Control).OfType(Of TextBox).First.Text = answers.Dequeue
                                                                      f.AcceptButton.PerformClick()
                                                                  End Sub, InputBoxType)
            ' The menu items run in the same order as the queued answers.
            For Each item As ToolStripItem In {frm.tsmModTitle, frm.tsmModWidth, frm.tsmFrozen, frm.tsmShowOrder}
                MenuClick(item)
            Next
        End Using
        Dim col As DataGridViewColumn = frm.dgvView.Columns("部門名稱")
        Assert.Equal({"部门", "123", "True"}, {col.HeaderText, col.Width.ToString, col.Frozen.ToString})
        Assert.True(col.DisplayIndex < 2)
        ' a width or a position that is not a number leaves the column as it is
        Dim other As DataGridViewColumn = frm.dgvView.Columns(frm.dgvView.ColumnCount - 2)
        frm.dgvView.CurrentCell = frm.dgvView.Rows(0).Cells(other.Index)
        Dim intWas() As Integer = {other.Width, other.DisplayIndex}
        ' Both input boxes receive "abc", so width and display index must stay as recorded in
        ' intWas.
        Using boxes As New MsgBoxes, dlg As New OnDialog(Of Form)(Sub(f)
                                                                      f.Controls.Cast(Of Control).OfType(Of TextBox).First.Text = "abc"
                                                                      f.AcceptButton.PerformClick()
                                                                  End Sub, InputBoxType)
            MenuClick(frm.tsmModWidth)
            MenuClick(frm.tsmShowOrder)
        End Using
        Assert.Equal(intWas, {other.Width, other.DisplayIndex})
        Using boxes As New MsgBoxes
            boxes.Answers.Enqueue(DialogResult.Yes)
            ' tsmFormat asks before saving the layout; Yes writes the changed title into
            ' tbsysgridfmt.
            MenuClick(frm.tsmFormat)
            Assert.Equal("要記住當前的表格格式？|表格格式已被記憶！", boxes.All)
        End Using
        Assert.Equal("部门", TestDb.Scalar("select coltitle from tbsysgridfmt where bh='170100' and tabnam='departments' and empno='SYS01' and colnam='部門名稱'"))
        Using boxes As New MsgBoxes
            boxes.Answers.Enqueue(DialogResult.Yes)
            ' tsmDefShow, confirmed with Yes, removes the saved layout rows.
            MenuClick(frm.tsmDefShow)
        End Using
        Assert.Equal(0L, TestDb.Scalar("select count(*) from tbsysgridfmt"))
        ' Narrowing the column to 5 makes the fit command's widening visible.
        col.Width = 5
        MenuClick(frm.tsmiJust)
        Assert.True(col.Width > 5)
        ' The administrator flag and the form's own T22 right are both cleared before the grid
        ' security item is tried. Dispose restores pubEmpTrant afterwards.
        pubEmpTrant = "0" : frm.myhashTab("T22") = "0"
        Using boxes As New MsgBoxes
            MenuClick(frm.tsmShare)
            Assert.Equal("您没有表格安全性的权限！", boxes.All)
        End Using
    End Sub

    ''' <summary>The type name of the input box Interaction.InputBox shows under Mono (a plain Form).</summary>
    Private Const InputBoxType As String = "Form"

    ''' <summary>Job 8: an administrator changes the module's settings in ufrmSX; the row changes and the refreshed module uses it.</summary>
    <Fact>
    Public Sub ModuleSettingsAreSavedAndApplied()
        TestDb.Fresh()
        Open("170100")
        Using boxes As New MsgBoxes, dlg As New OnDialog(Of ufrmSX)(Sub(f)
                                                                        ' ufrmSX lists settings as name and value rows; the
                                                                        ' row named MODNAM gets the new module name in its
                                                                        ' second cell.
                                                                        Dim grid As DataGridView = Ui.Field(f, "dgvData")
                                                                        grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = "MODNAM").Cells(1).Value = "部门档案"
                                                                        ' btnSave_Click stores the grid's values and shows
                                                                        ' the confirmation captured below.
                                                                        Ui.Invoke(f, "btnSave_Click", Nothing, EventArgs.Empty)
                                                                    End Sub)
            MenuClick(frm.tsmSetup)
            Assert.Equal("模块设置已保存，重新打开模块后生效！", boxes.All)
        End Using
        Assert.Equal("部门档案", TestDb.Scalar("select modnam from tbsysmenusub where event=170100"))
        ' The open module's title shows the new name as well.
        Assert.Equal("部门档案", frm.Text)
    End Sub
End Class
