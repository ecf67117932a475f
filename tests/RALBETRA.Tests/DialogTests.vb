Imports Microsoft.Reporting.WinForms

''' <summary>The library dialogs (pickers, list editor, tree, advanced query, module settings, print) through their own handlers.</summary>
Public Class DialogTests
    ''' <summary>
    ''' Every database call in this class passes this name explicitly.
    ''' </summary>
    Private Shared ReadOnly Db As String = TestDb.DefaultDb

    Private Shared Sub AddAssets()
        ' Cards 11 and 12 are type 0101 (typid 3) with sl 1 and 3, and card 13 is type 0201 (typid
        ' 5) with sl 5. The tree and query tests depend on this split.
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, typid, typbh, typnam, zcmc, sl, db) values " &
                      "(11, 'A001', 3, '0101', '电脑', '电脑甲', 1, 0), (12, 'A002', 3, '0101', '电脑', '电脑乙', 3, 0), (13, 'B001', 5, '0201', '机床', '机床丙', 5, 0)", Db)
    End Sub

    <Fact>
    Public Sub ShowtipImportPutsChosenRowInTempHash2WithAliasCells()
        TestDb.Fresh(Db)
        TestDb.Scalar("insert into employees (sysbh, 員工編號, 員工姓名, 部門, dept, pwdvaliddays) values (2, 'Z02', '张三', '01', '总经办', 1)", Db)
        pubTempHash2.Clear()
        Using frm = Shown(New ufrmShowtip With {.thisImport = True, .thisCondition = True,
            .thisSql = "員工編號 编号,員工姓名 姓名,DEPT 部门名称,部門 部门编号,isnull(PwdValidDays,0) 部门序号,sysbh" & Chr(tcSep) & "(部門<>'away')" & Chr(tcSep) & "order by 員工編號" & Chr(tcSep) & "employees"})
            Dim grid As DataGridView = Ui.Field(frm, "dgvData")
            Assert.Equal(2, grid.Rows.Count)
            grid.CurrentCell = grid.Rows(1).Cells(0)
            ' OK stores the current DataGridViewRow in pubTempHash2 under key 1, so its cells are
            ' read by alias. The unaliased sysbh column appears as SYSBH.
            Ui.Invoke(frm, "btnOK_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1, pubTempHash2.Count)
            Dim row As DataGridViewRow = pubTempHash2(1)
            Assert.Equal("张三", row.Cells("姓名").Value)
            Assert.Equal("总经办", row.Cells("部门名称").Value)
            Assert.Equal("2", row.Cells("SYSBH").Value.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub ShowtipTreeNodeLimitsRowsToItsTypeAndChildren()
        TestDb.Fresh(Db)
        AddAssets()
        Dim pick As New ufrmShowtip With {.thisImport = True, .treeView = "vTbzctyp", .colTABLE = "vTbzclist", .colTYPID = "TYPID", .colSYSBH = "SYSBH"}
        ' The parameterized property takes the select list, the condition and the order clause as
        ' arguments, and the table as the assigned value.
        pick.thisSql("ZCBH 资产编号,ZCMC 资产名称,SYSBH", "(DB=0)", "order by ZCBH") = "vtbzclist"
        Using frm = Shown(pick)
            Dim tree As TreeView = Ui.Field(frm, "tvData"), grid As DataGridView = Ui.Field(frm, "dgvData")
            ' Each node limits rows to its own type and its children. 生产设备 yields card 13 only,
            ' and 办公设备 yields 11 and 12 through child type 0101.
            tree.SelectedNode = tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Contains("生产设备"))
            Assert.Equal({"机床丙"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("资产名称").Value)))
            tree.SelectedNode = tree.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Contains("办公设备"))
            Assert.Equal({"电脑甲", "电脑乙"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("资产名称").Value)))
        End Using
    End Sub

    <Fact>
    Public Sub TypeAddsChangesAndDeletesRowsOfItsKindOnly()
        TestDb.Fresh(Db)
        ' This count proves later that only rows of kind 存放位置 are touched.
        Dim others As Object = TestDb.Scalar("select count(*) from tbsystyp where kind<>'存放位置'", Db)
        Using boxes As New MsgBoxes, frm = Shown(New ufrmType With {.SQLF = "存放位置", .COL1 = "备注", .Tag = "100100"})
            Dim grid As DataGridView = Ui.Field(frm, "dgvData"), txtVAL As TextBox = Ui.Field(frm, "txtVAL")
            Assert.Equal(3, grid.Rows.Count)
            txtVAL.Text = "会议室"
            Ui.Invoke(frm, "btnAdd_Click", Nothing, EventArgs.Empty)
            Assert.Equal(4L, TestDb.Scalar("select count(*) from tbsystyp where kind='存放位置'", Db))
            ' Row 3 is the newly added fourth row. It is renamed and then deleted after a queued
            ' Yes.
            grid.CurrentCell = grid.Rows(3).Cells("colVAL")
            txtVAL.Text = "会议室二"
            Ui.Invoke(frm, "btnMod_Click", Nothing, EventArgs.Empty)
            Assert.Equal(1L, TestDb.Scalar("select count(*) from tbsystyp where kind='存放位置' and val='会议室二'", Db))
            grid.CurrentCell = grid.Rows(3).Cells("colVAL")
            boxes.Answers.Enqueue(DialogResult.Yes)
            Ui.Invoke(frm, "btnDel_Click", Nothing, EventArgs.Empty)
            Assert.Equal(3L, TestDb.Scalar("select count(*) from tbsystyp where kind='存放位置'", Db))
            Assert.Equal(0L, TestDb.Scalar("select count(*) from tbsystyp where val like '会议室%'", Db))
            Assert.Equal(others, TestDb.Scalar("select count(*) from tbsystyp where kind<>'存放位置'", Db))
        End Using
    End Sub

    <Fact>
    Public Sub TreedlgRefusesNonLeafAndReturnsLeafIdCodeName()
        TestDb.Fresh(Db)
        ' pubStrTmp3 names the tree source. Results come back as id, code and name in pubStrTmp1,
        ' pubStrTmp2 and pubStrTmp3.
        pubStrTmp1 = "" : pubStrTmp2 = "" : pubStrTmp3 = "vTbzctyp"
        Using boxes As New MsgBoxes, frm = Shown(New ufrmTreedlg With {.lastNod = True})
            Dim tree As TreeView = Ui.Field(frm, "tvData")
            ' The list holds the root nodes plus their direct children only.
            Dim nodes = tree.Nodes.Cast(Of TreeNode).Concat(tree.Nodes.Cast(Of TreeNode).SelectMany(Function(n) n.Nodes.Cast(Of TreeNode))).ToList
            tree.SelectedNode = nodes.First(Function(n) n.Text.Contains("办公设备"))
            ' 办公设备 has children, so it is refused with one message and pubStrTmp1 stays empty.
            Ui.Invoke(frm, "btnOK_Click", Nothing, EventArgs.Empty)
            Assert.Equal("", pubStrTmp1)
            Assert.Single(boxes.Texts)
            tree.SelectedNode = nodes.First(Function(n) n.Text.Contains("电脑"))
            Ui.Invoke(frm, "btnOK_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"3", "0101"}, {pubStrTmp1, pubStrTmp2})
            Assert.Contains("电脑", pubStrTmp3)
        End Using
    End Sub

    <Fact>
    Public Sub AdvanceBuildsWhereThatRuns()
        TestDb.Fresh(Db)
        AddAssets()
        pubStrTmp1 = "vTbzclist" : pubStrTmp2 = ""
        Using frm = Shown(New ufrmAdvance)
            Dim grid As DataGridView = Ui.Field(frm, "dgvCond")
            ' zcmc containing 电脑 gives cards 11 and 12, and sl >= 2 keeps only 12. The quoted
            ' value checks that the built condition still runs. Exactly one row, A002, matches.
            grid.Rows.Add("zcmc", "包含", "电脑")
            grid.Rows.Add("sl", ">=", "2")
            grid.Rows.Add("zcbh", "<>", "O'Neil")
            Ui.Invoke(frm, "btnOK_Click", Nothing, EventArgs.Empty)
        End Using
        Assert.Equal("A002", getFieldValue("vtbzclist", "zcbh", "where " & pubStrTmp2))
        Assert.Equal("1", getFieldValue("vtbzclist", "count(*)", "where " & pubStrTmp2))
    End Sub

    <Fact>
    Public Sub SXSavesChangedKeyToMenusubRow()
        TestDb.Fresh(Db)
        pubTempHash1.Clear()
        ' pubTempHash1 holds the module's settings as shown. Only ORDERPX is edited below.
        pubTempHash1("MODNAM") = "资产登记" : pubTempHash1("ORDERPX") = " order by ZCBH" : pubTempHash1("T1") = "1"
        pubStrTmp1 = "vTbzclist"
        Using boxes As New MsgBoxes, frm = Shown(New ufrmSX With {.Tag = "210010"})
            Dim grid As DataGridView = Ui.Field(frm, "dgvData")
            Dim row = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "ORDERPX")
            row.Cells(1).Value = " order by ZCMC"
            Ui.Invoke(frm, "btnSave_Click", Nothing, EventArgs.Empty)
            Assert.Single(boxes.Texts)
        End Using
        ' Only the row for event 210010 changes, and 210020 keeps its own order.
        Assert.Equal(" order by ZCMC", TestDb.Scalar("select orderpx from tbsysmenusub where event=210010", Db))
        Assert.Equal("资产登记", TestDb.Scalar("select modnam from tbsysmenusub where event=210010", Db))
        Assert.Equal(" order by ZCBH", TestDb.Scalar("select orderpx from tbsysmenusub where event=210020", Db))
    End Sub

    <Fact>
    Public Sub PrtkindReturnsChosenNameAndKeepsItOnCancel()
        For Each blOK As Boolean In {True, False}
            pubStrTmp3 = "repZczjb"
            ' The constructor takes pairs of report name and caption, and the empty pairs add no
            ' list entries.
            Using frm = Shown(New ufrmPrtkind("repZczjb", "表一", "repZczjb1", "表二", "", "", "", "", "", ""))
                Dim lst As ListBox = Ui.Field(frm, "lstRep")
                Assert.Equal({"表一", "表二"}, lst.Items.Cast(Of String))
                Assert.Equal(0, lst.SelectedIndex)
                lst.SelectedIndex = 1
                Ui.Invoke(frm, If(blOK, "btnOK_Click", "btnCancel_Click"), Nothing, EventArgs.Empty)
            End Using
            ' OK returns the chosen name. Cancel puts back the "repZczjb" that was set before the
            ' dialog, even though index 1 was selected.
            Assert.Equal(If(blOK, "repZczjb1", "repZczjb"), pubStrTmp3)
        Next
    End Sub

    <Fact>
    Public Sub AuditDlgGivesYesWithCommentOrEmptyOnCancel()
        Using frm = Shown(New ufrmAuditDlg With {.DefaultCheck = True})
            CType(Ui.Field(frm, "txtAdvice"), TextBox).Text = "同意 "
            Ui.Invoke(frm, "btnOK_Click", Nothing, EventArgs.Empty)
            ' OK gives "Yes" and the trimmed comment. Cancel then clears pubStrTmp1.
            Assert.Equal({"Yes", "同意"}, {pubStrTmp1, pubStrTmp2})
            Ui.Invoke(frm, "btnCancel_Click", Nothing, EventArgs.Empty)
            Assert.Equal("", pubStrTmp1)
        End Using
    End Sub

    <Fact>
    Public Sub ShowRepShowsDataSet1RowsAndParameters()
        Dim tab As New DataTable
        tab.Columns.Add("ZCBH") : tab.Rows.Add("A001") : tab.Rows.Add("A002")
        pubTempHash1.Clear()
        ' The viewer reads its data source from pubTempHash1 key 1, its parameters from prtp1 to
        ' prtp3, and the report name and caption from pubStrTmp1 and pubStrTmp2.
        pubTempHash1.Add(1, New ReportDataSource With {.Name = "DataSet1", .Value = tab})
        pubShareHash("prtp1") = "本公司" : pubShareHash("prtp2") = "系统管理员" : pubShareHash("prtp3") = "受控"
        pubStrTmp1 = "repZccard" : pubStrTmp2 = "打印預覽——资产登记"
        Using frm = Shown(New ufrmShowRep)
            Dim viewer As ReportViewer = Ui.Field(frm, "ReportViewer1")
            Assert.Equal("打印預覽——资产登记", frm.Text)
            Dim grid As DataGridView = viewer.Controls("DataSet1")
            ' The viewer exposes the data as a grid named after the data source, and each
            ' parameter as a label "name: value".
            Assert.Equal({"A001", "A002"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ZCBH").Value)))
            Assert.Contains(viewer.Controls.OfType(Of Label), Function(l) l.Text.Contains("prtp1: 本公司") And l.Text.Contains("prtp3: 受控"))
        End Using
    End Sub
End Class
