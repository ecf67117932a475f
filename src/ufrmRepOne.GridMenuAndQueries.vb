Option Strict Off

Imports MicoLibrary.sysUtils
Imports System.Data.OleDb

Partial Public Class ufrmRepOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' Menu items and separators are switched on or off each time the menu opens, based on which
    ''' control was right-clicked. The Excel item's visibility acts as the single flag that every
    ''' grid-only item copies below.
    ''' </summary>
    Private Sub cmsMenu_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsMenu.Opened
        tsmSetup.Visible = True
        ' Both sides go through readValue with ShowTyp, so the right-clicked control's type name
        ' is compared in the same form as the literals. For example, a right-click on a Button
        ' makes this False, which hides every grid-only item.
        tsmExcel.Visible = readValue(cmsMenu.SourceControl.GetType.Name, ShowTyp) = readValue("DataGridView", ShowTyp) Or readValue(cmsMenu.SourceControl.GetType.Name, ShowTyp) = readValue("RowMergeView", ShowTyp)

        tsmFormat.Visible = tsmExcel.Visible
        tsmDefShow.Visible = tsmExcel.Visible
        tsmFind.Visible = tsmExcel.Visible
        tsmiJust.Visible = tsmExcel.Visible
        tsmModTitle.Visible = tsmExcel.Visible
        tsmModWidth.Visible = tsmExcel.Visible
        tsmFrozen.Visible = tsmExcel.Visible
        tsmShowOrder.Visible = tsmExcel.Visible
        tsmShare.Visible = tsmExcel.Visible
        tsmiSavlist.Visible = tsmExcel.Visible
        tmsFindFirst.Visible = tsmExcel.Visible
        tsmDetCount.Visible = tsmExcel.Visible

        ' Refresh and total count are shown only when the menu was opened from a Button, which is
        ' the opposite case from the grid items above.
        tsmRefresh.Visible = (readValue(cmsMenu.SourceControl.GetType.Name, ShowTyp) = readValue("Button", ShowTyp))
        tsmTolCount.Visible = (readValue(cmsMenu.SourceControl.GetType.Name, ShowTyp) = readValue("Button", ShowTyp))
        ' Every item in the bracket was just set equal to tsmExcel, so this line reduces to
        ' tsmExcel.Visible.
        tsmLine1.Visible = tsmExcel.Visible And (tsmModTitle.Visible Or tsmModWidth.Visible Or tsmFrozen.Visible Or tsmFormat.Visible Or tsmShowOrder.Visible)
        ' tsmSetup was set to True at the top, so this separator depends only on tsmiExp4 or
        ' tsmExcel being visible.
        ToolStripSeparator1.Visible = (tsmiExp4.Visible Or tsmExcel.Visible) And (tsmSetup.Visible)
        ' A separator is shown only when items on both sides of it are visible, which avoids a
        ' separator sitting next to nothing.
        ToolStripSeparator2.Visible = (tsmFind.Visible Or tmsFindFirst.Visible) And (tsmModTitle.Visible Or tsmModWidth.Visible Or tsmFrozen.Visible Or tsmFormat.Visible Or tsmShowOrder.Visible)
        ToolStripSeparator3.Visible = (tsmFormat.Visible Or tsmDefShow.Visible) And (tsmModTitle.Visible Or tsmModWidth.Visible Or tsmFrozen.Visible Or tsmFormat.Visible Or tsmShowOrder.Visible)
        ToolStripSeparator4.Visible = tsmRefresh.Visible And (tsmFind.Visible Or tmsFindFirst.Visible)

    End Sub

    Private Sub tsmModTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModTitle.Click
        ' The cast assumes the source control is a grid; the item is only visible for DataGridView
        ' or RowMergeView sources. The CurrentRow check guards the CurrentCell.ColumnIndex read
        ' that follows.
        If CType(cmsMenu.SourceControl, DataGridView).CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改標題的列", ShowTyp))
        Else
            ' The title change runs only while the first tab is selected. On any other tab the
            ' click does nothing and shows no message.
            If tcMain.SelectedIndex = 0 Then
                edtForm.ModTitle(cmsMenu.SourceControl, CType(cmsMenu.SourceControl, DataGridView).CurrentCell.ColumnIndex)
            End If
        End If
    End Sub

    Private Sub tsmModWidth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmModWidth.Click
        If CType(cmsMenu.SourceControl, DataGridView).CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改列宽的列", ShowTyp))
        Else
            ' The width change applies to the current cell's column. The following message says
            ' the change lasts only until the grid format is saved from the right-click menu.
            edtForm.ModWidth(CType(cmsMenu.SourceControl, DataGridView), CType(cmsMenu.SourceControl, DataGridView).CurrentCell.ColumnIndex)
            MsgBox(readValue("列宽修改成功！如果需要长久保存，可以在右击菜单中点[保存表格格式]按钮后重新打开", ShowTyp))
        End If
    End Sub

    Private Sub tmsFrozen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFrozen.Click
        If CType(cmsMenu.SourceControl, DataGridView).CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改標題的列", ShowTyp))
        Else
            ' Freezing works on the current cell's column in the same way as the width change, and
            ' is likewise not kept until the format is saved.
            edtForm.ModFrozen(cmsMenu.SourceControl, CType(cmsMenu.SourceControl, DataGridView).CurrentCell.ColumnIndex)
            MsgBox(readValue("操作成功！如果需要长久保存，可以在右击菜单中点[保存表格格式]按钮后重新打开", ShowTyp))
        End If
    End Sub

    Private Sub tsmShowOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowOrder.Click
        ' This handler works on ReportGrid directly rather than on the control that opened the
        ' menu.
        If ReportGrid.CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改显示顺序的列", ShowTyp))
        Else
            edtForm.ModShow(ReportGrid, ReportGrid.CurrentCell.ColumnIndex)
            MsgBox(readValue("列顺序修改成功！如果需要长久保存，可以在右击菜单中点[保存表格格式]按钮后重新打开", ShowTyp))
        End If
    End Sub

    Private Sub chkDat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDat.Click
        ' Both date pickers follow the checkbox, so the date range can only be edited while it is
        ' checked.
        StartDatePicker.Enabled = chkDat.Checked
        EndDatePicker.Enabled = chkDat.Checked
    End Sub

    Private Sub tsmDefShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmDefShow.Click
        ' SavFormat is called with True only after the user answers Yes to the clear-format
        ' prompt; a No answer changes nothing.
        If MsgBox(readValue("要清除自定義的表格格式？", ShowTyp), MsgBoxStyle.YesNo, readValue("確認", ShowTyp)) = MsgBoxResult.Yes Then
            edtForm.SavFormat(True, cmsMenu.SourceControl)
        End If
    End Sub

    Private Sub btnAdvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        ' This builds a full select into pubStrTmp1 and the same conditions without the select
        ' part into pubStrTmp3. For example, with Mainsel empty, FindData returning "a=1" and
        ' Limitwhe "(1=1) and x", the select becomes "select * from T where (1=1)  and a=1 and
        ' (1=1) and x".
        pubStrTmp2 = edtForm.FindData(SystemNumberLabel.Text.Trim, True)
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp3 = " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(pubStrTmp2 = "", "", " and " & pubStrTmp2)
        pubStrTmp3 = pubStrTmp3 & returnStr(pubStrTmp2 = "", "", " and " & pubStrTmp2)
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp3 = pubStrTmp3 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        ' The table is cleared before filling so results do not pile up across searches. When
        ' ISBILL is "T" the fill is skipped and the table is left empty.
        edtForm.Mainds.Tables.Item(myhashTab("MASTTAB")).Clear()
        If myhashTab("ISBILL") <> "T" Then edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
        ' Rows and columns are resized only when chkFormat is checked, since resizing a large grid
        ' costs time.
        If chkFormat.Checked Then
            ReportGrid.AutoResizeRows()
            ReportGrid.AutoResizeColumns()
        End If
    End Sub

    Private Sub tsmExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmExcel.Click
        ' Unlike cmsMenu_Opened, this compares the raw type names directly, without readValue.
        If cmsMenu.SourceControl.GetType.Name <> "DataGridView" And cmsMenu.SourceControl.GetType.Name <> "RowMergeView" Then
            MsgBox(readValue("本操作只有在表格中操作才有效(在要导出的表格上右击后点击导出excel操作)", ShowTyp))
        Else
            showCursor(Me)
            ' The cursor change before the export and closeAll after it bracket the export. CLng
            ' throws if the label text is not numeric.
            edtForm.ExpData(CLng(SystemNumberLabel.Text.Trim), cmsMenu.SourceControl)
            closeAll(Me)
        End If
    End Sub

    '菜单下拉中附加常用查询菜单
    Private Sub getCommFind(ByVal mm As ToolStripMenuItem)
        ' Four queries run in turn on the shared reader pubRead1, each filtered by this module's
        ' BH and the current employee number. Each loop reads its rows before the next ExecSQL
        ' reuses the reader.
        Dim pubStr As String
        Dim pubMenu As ToolStripItem

        ' Rows of type 常用 become dropdown items whose Tag holds the findsql condition; EHandler
        ' later appends that Tag to the query.
        pubStr = "select findnam,findsql from tbsysfind where (modbh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (findtyp=N'常用') and (findnam in (select findnam from tbsysfindyh where gh=N" & AddYh(pubEmpNo, 3) & "))"
        ExecSQL(pubStr, True, pubRead1, True)
        While pubRead1.Read
            pubMenu = mm.DropDownItems.Add(readValue(pubRead1.GetValue(0), ""))
            pubMenu.Tag = readValue(pubRead1.GetValue(1), "")
            AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandler
        End While

        ' Rows of type 限制 are joined with " and ". For example, two rows "a=1" and "b=2" give
        ' "(a=1 and b=2)", and no rows give "(1=1)". DEFWHERE is then appended and @EmpNo is
        ' replaced by the employee number.
        pubStrTmp1 = ""
        pubStr = "select findnam,findsql from tbsysfind where (modbh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (findtyp=N'限制') and (findnam in (select findnam from tbsysfindyh where gh=N" & AddYh(pubEmpNo, 3) & "))"
        ExecSQL(pubStr, True, pubRead1, True)
        While pubRead1.Read
            pubStrTmp1 = returnStr(pubStrTmp1.ToString().Trim() = "", "", pubStrTmp1 & " and ") & readValue(pubRead1.GetValue(1), "")
        End While
        edtForm.Limitwhe = returnStr(pubStrTmp1.ToString().Trim() = "", "(1=1)", "(" & pubStrTmp1 & ")")
        edtForm.Limitwhe = edtForm.Limitwhe & " and " & myhashTab("DEFWHERE").ToString.Trim
        edtForm.Limitwhe = edtForm.Limitwhe.Replace("@EmpNo", pubEmpNo)
        pubStrTmp1 = ""
        ' Rows of type 首頁 are joined the same way into Firstwhe, but without DEFWHERE or the
        ' @EmpNo substitution.
        pubStr = "select findnam,findsql from tbsysfind where (modbh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (findtyp=N'首頁') and (findnam in (select findnam from tbsysfindyh where gh=N" & AddYh(pubEmpNo, 3) & "))"
        ExecSQL(pubStr, True, pubRead1, True)
        While pubRead1.Read
            pubStrTmp1 = returnStr(pubStrTmp1.ToString().Trim() = "", "", pubStrTmp1 & " and ") & readValue(pubRead1.GetValue(1), "")
        End While
        edtForm.Firstwhe = returnStr(pubStrTmp1.ToString().Trim() = "", "(1=1)", "(" & pubStrTmp1 & ")")
        pubStrTmp1 = ""
        ' cmsPop is emptied first so that building it again does not duplicate items.
        cmsPop.Items.Clear()
        ' Only the codes A to D granted to this user are read. Each code whose HJn_HJNAM setting
        ' is non-empty adds two items: one for EHandlerSH1 tagged with the code itself, and one
        ' for EHandlerSH2 tagged with its pair (A→E, B→F, C→G, D→H).
        pubStr = "select findnam from tbsysfindyh where (bh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (gh=N" & AddYh(pubEmpNo, 3) & ") and ((findnam=N'A') or (findnam=N'B') or (findnam=N'C') or (findnam=N'D'))"
        ExecSQL(pubStr, True, pubRead1, True)
        While pubRead1.Read
            If readValue(pubRead1.GetValue(0), "") = "A" And readValue(myhashTab("HJ1_HJNAM"), "") <> "" Then
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ1_CZNAM"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH1
                pubMenu.Tag = "A"
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ1_CZNAM_F"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH2
                pubMenu.Tag = "E"
            ElseIf readValue(pubRead1.GetValue(0), "") = "B" And readValue(myhashTab("HJ2_HJNAM"), "") <> "" Then
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ2_CZNAM"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH1
                pubMenu.Tag = "B"
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ2_CZNAM_F"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH2
                pubMenu.Tag = "F"
            ElseIf readValue(pubRead1.GetValue(0), "") = "C" And readValue(myhashTab("HJ3_HJNAM"), "") <> "" Then
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ3_CZNAM"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH1
                pubMenu.Tag = "C"
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ3_CZNAM_F"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH2
                pubMenu.Tag = "G"
            ElseIf readValue(pubRead1.GetValue(0), "") = "D" And readValue(myhashTab("HJ4_HJNAM"), "") <> "" Then
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ4_CZNAM"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH1
                pubMenu.Tag = "D"
                pubMenu = cmsPop.Items.Add(readValue(myhashTab("HJ4_CZNAM_F"), ""))
                AddHandler CType(pubMenu, ToolStripMenuItem).Click, AddressOf EHandlerSH2
                pubMenu.Tag = "H"
            End If
        End While

    End Sub

    '按照常用菜单中的条件搜索
    Private Sub EHandler(ByVal sender As Object, ByVal e As EventArgs)
        ' The select is built the same way as in btnAdvance, but the menu item's Tag condition is
        ' wrapped in parentheses. There is no ISBILL check, so the fill here always runs.
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        ' sender.tag is read late-bound, which Option Strict Off allows; the Tag holds the findsql
        ' text set in getCommFind.
        pubStrTmp1 = pubStrTmp1 & returnStr(sender.tag.ToString.Trim = "", "", " and (" & sender.tag.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        edtForm.Mainds.Tables.Item(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

End Class
