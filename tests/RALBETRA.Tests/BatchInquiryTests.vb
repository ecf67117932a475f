''' <summary>Purchase batches (ufrmZclist2, face Tag 210020), asset inquiry (ufrmZclist1, 210025) and spcomputerZJ.</summary>
Public Class BatchInquiryTests
    Private Const Db As String = "jterp1_test"
    ''' <summary>While alive, runs an action on the first dialog of type T that opens (a picker shown with ShowDialog).</summary>
    Private Class OnDialog(Of T As Form)
        Implements IDisposable
        Private ReadOnly act As Action(Of T)
        Private WithEvents tmr As New Timer With {.Interval = 50}
        Public Done As Boolean

        Public Sub New(ByVal action As Action(Of T))
            act = action
            tmr.Start()
        End Sub

        Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
            Dim frm As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible)
            If frm Is Nothing Or Done Then Exit Sub
            Done = True
            act(frm)
            If frm.Visible Then frm.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            tmr.Stop()
            tmr.Dispose()
        End Sub
    End Class

    ''' <summary>An asset card A100 (SYSBH 11, type 电脑) and an employee 张三 to buy it.</summary>
    Private Shared Sub Fresh()
        TestDb.Fresh(Db)
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, typid, typbh, typnam, zcmc, ggxh, dw, sl, db, zcid, jtzj, zjff, jflb, jjyt) values " &
                      "(11, 'A100', 3, '0101', '电脑', '笔记本电脑', 'i5/8G', '台', 1, 0, 0, true, '平均年限法', '制造费用', '经营用')", Db)
        TestDb.Scalar("insert into employees (sysbh, 員工編號, 員工姓名, 部門, dept, pwdvaliddays) values (2, 'Z02', '张三', '01', '总经办', 1)", Db)
    End Sub

    Private Shared Function Open(Of T As ufrmTabOne)(ByVal frm As T, ByVal tag As String) As T
        frm.Tag = tag
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function Txt(ByVal frm As Form, ByVal name As String) As Control
        Return CType(Ui.Field(frm, name), Control)
    End Function

    ''' <summary>Clicks a button as the user does: every Click handler runs.</summary>
    Private Shared Sub Click(ByVal frm As Form, ByVal button As String)
        Ui.Invoke(Ui.Field(frm, button), "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Types a value into a grid cell and moves on to the next row, which commits the edit.</summary>
    Private Shared Sub EditCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal col As String, ByVal value As Object)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.CurrentCell.Value = value
        grid.CurrentCell = grid.Rows((row + 1) Mod grid.Rows.Count).Cells(col)
    End Sub

    ''' <summary>Picks the row whose column col is val in the picker that the handler opens.</summary>
    Private Shared Sub PickIn(ByVal frm As Form, ByVal button As String, ByVal col As String, ByVal val As String)
        Using pick As New OnDialog(Of ufrmShowtip)(Sub(dlg)
                                                        Dim grid As DataGridView = Ui.Field(dlg, "dgvData")
                                                        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(col).Value) = val).Cells(0)
                                                        Ui.Invoke(dlg, "btnOK_Click", Nothing, EventArgs.Empty)
                                                    End Sub)
            Click(frm, button)
            Assert.True(pick.Done)
        End Using
    End Sub

    ''' <summary>New, pick card A100 and buyer 张三, quantity and price, value and years of use, Save.</summary>
    Private Shared Sub NewBatch(ByVal frm As ufrmZclist2, ByVal sl As String, ByVal dj As String, ByVal yz As String, ByVal ycz As String, ByVal years As String)
        Click(frm, "btnAdd")
        PickIn(frm, "btnCopy", "资产编号", "A100")
        PickIn(frm, "btnXcg", "員工姓名", "张三")
        Txt(frm, "txtSL").Text = sl
        Txt(frm, "txtDJ").Text = dj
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
        Using boxes As New MsgBoxes, frm = Open(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            Assert.Contains("数据已经成功保存", boxes.All)
            Assert.Equal("A100.001|笔记本电脑|1|11|张三|3|4500|13500.00",
                         TestDb.Scalar("select zcbh||'|'||zcmc||'|'||db||'|'||zcid||'|'||cd||'|'||sl||'|'||dj||'|'||to_char(je,'FM99990.00') from tbzclist where db=1", Db))
        End Using
    End Sub

    <Fact>
    Public Sub InitialiseScheduleThenAdjustItByHand()
        Fresh()
        Using boxes As New MsgBoxes, frm = Open(New ufrmZclist2, "210020")
            NewBatch(frm, "3", "4500", "13500", "500", "3")
            boxes.Texts.Clear()
            Click(frm, "btnRecount")
            Assert.Equal("", boxes.All)
            Dim bh As Long = TestDb.Scalar("select sysbh from tbzclist where db=1", Db)
            Assert.Equal(36L, TestDb.Scalar("select count(*) from tbzclistzjbz where bh=" & bh, Db))
            Assert.Equal("4333.33|4333.33|4333.34", TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh, Db))
            Dim grid As DataGridView = Ui.Field(frm, "DsDataGrid")
            Assert.Equal(3, grid.Rows.Count)
            EditCell(grid, 0, "YZJ", 4000D)
            Assert.Contains("差额为:-333.33", boxes.All)
            boxes.Texts.Clear()
            Click(frm, "Button1")
            Assert.Equal("错误:计划计提折旧总额与资产原值扣减残值不相等，差额为:-333.33", boxes.All)
            Assert.Equal("4333.33|4333.33|4333.34", TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh, Db))
            EditCell(grid, 1, "YZJ", 4666.66D)
            boxes.Texts.Clear()
            Click(frm, "Button1")
            Assert.Equal("数据已经成功保存!", boxes.All)
            Assert.Equal("4000.00|4666.66|4333.34", TestDb.Scalar("select string_agg(to_char(yzj,'FM99990.00'),'|' order by n) from tbzclistzjbz1 where bh=" & bh, Db))
        End Using
    End Sub
End Class
