Imports System.Data.OleDb
Imports System.Windows.Forms
Imports MicoLibrary.sysUtils
Partial Public Class ufrmFindOne
    Inherits MicoLibrary.ufrmCommon

#Region "   变量定义栏    "

#End Region

#Region "    一般事件处理"

    Private Sub btnAdvance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        pubStrTmp2 = edtForm.FindData(CInt(lbSysbh.Text.Trim), True)
        '查询
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp3 = " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(pubStrTmp2 = "", "", " and (" & pubStrTmp2 & ")")
        pubStrTmp3 = pubStrTmp3 & returnStr(pubStrTmp2 = "", "", " and (" & pubStrTmp2 & ")")
        '---加入“限制设置”
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and (" & edtForm.Limitwhe & ")")
        pubStrTmp3 = pubStrTmp3 & returnStr(edtForm.Limitwhe = "", "", " and (" & edtForm.Limitwhe & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EMPNO", pubEmpNo)
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNo", pubEmpNo)
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNam", pubEmpNam)
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNo", pubDepNo)
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNam", pubDepNam)
        '替换掉getYs1
        If dgvView.ColumnCount > 0 And (readValue(myhashTab("MGRDTAB"), "").ToUpper = "getYs1".ToUpper Or readValue(myhashTab("MGRDTAB"), "").ToUpper = "getYf1".ToUpper) Then
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("getYs1", "getYs(" + (Format(dat1.Value, "yyyyMM")) + "," + ((Format(dat1.Value, "yyyy") + "01")).Replace(" ", "") + ")")
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("getYf1", "getYf(" + (Format(dat1.Value, "yyyyMM")) + "," + ((Format(dat1.Value, "yyyy") + "01")).Replace(" ", "") + ")")
        End If
        ' Fill adds rows to whatever the table already holds, so the master table is cleared
        ' first; otherwise each search would stack its results on top of the previous ones.
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        ' When ISBILL is "T" the table is cleared but not refilled, so the grid is left empty.
        If myhashTab("ISBILL") <> "T" Then edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
        If chkFormat.Checked = True Then
            dgvView.AutoResizeRows()              '重新“自动调整行高”
            dgvView.AutoResizeColumns()          '重新“自动调整列宽”
        End If
    End Sub

    ''' <summary>
    ''' excel导出
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tsmExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExcel.Click
        ' The test compares only the runtime type name of the control the menu was opened on. Any
        ' control whose type is not named exactly DataGridView or RowMergeView is refused, which
        ' also guards the cast on the export call.
        If cmsMenu.SourceControl.GetType().Name <> "DataGridView" And cmsMenu.SourceControl.GetType().Name <> "RowMergeView" Then
            MsgBox(readValue("本操作只有在表格中操作才有效(在要导出的表格上右击后点击导出excel操作)", ShowTyp))
            Exit Sub
        End If
        showCursor(Me)
        ' The same lbSysbh text is parsed as Long here, where the search button parses it as
        ' Integer.
        edtForm.ExpData(CLng(lbSysbh.Text.Trim), CType(cmsMenu.SourceControl, DataGridView))
        closeAll(Me)
    End Sub

    ''' <summary>
    ''' 常用查询
    ''' </summary>
    ''' <param name="mm"></param>
    ''' <remarks></remarks>
    Private Sub getCommFind(ByVal mm As ToolStripMenuItem)
        Dim mm1 As ToolStripItem
        ' Loads this user's 常用 saved queries for the module, matched by modbh and by the user's
        ' employee number in tbsysfindyh. Each one becomes a dropdown item whose Tag holds its
        ' findsql condition, which EHandler later applies.
        ExecSQL("select findnam,findsql from tbsysfind where (modbh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (findtyp=N'常用') and (findnam in " & _
        "(select findnam from tbsysfindyh where gh=N" & AddYh(pubEmpNo, 3) & "))", True, pubRead1, True, Nothing)
        While pubRead1.Read
            mm1 = mm.DropDownItems.Add(readValue(pubRead1.GetValue(0), "")) '增加一个菜单项
            mm1.Tag = readValue(pubRead1.GetValue(1), "")
            AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandler
        End While
        ' pubStrTmp1 is shared and was set elsewhere, so it is reset before the 限制 conditions are
        ' collected into it.
        pubStrTmp1 = ""
        '--2.2 **检查“限制设置”**
        ExecSQL("select findnam,findsql from tbsysfind where (modbh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (findtyp=N'限制') and (findnam in " & _
        "(select findnam from tbsysfindyh where gh=N" & AddYh(pubEmpNo, 3) & "))", True, pubRead1, True, Nothing)
        While pubRead1.Read
            ' Conditions are joined with " and ". For rows "x=1" and "y=2" this gives "x=1 and
            ' y=2", which the next step wraps as "(x=1 and y=2)". With no rows it becomes "(1=1)".
            pubStrTmp1 = returnStr(pubStrTmp1.ToString.Trim = "", "", pubStrTmp1 & " and ") & readValue(pubRead1.GetValue(1), "")
        End While
        edtForm.Limitwhe = returnStr(pubStrTmp1.ToString.Trim = "", "(1=1)", "(" & pubStrTmp1 & ")")
        ' DEFWHERE is joined after " and " with no emptiness check, so the module setting is
        ' expected to hold a condition. Limitwhe must be built here before either the search
        ' button or EHandler uses it.
        edtForm.Limitwhe = edtForm.Limitwhe & " and " & myhashTab("DEFWHERE").ToString.Trim
        ' Only the employee-number placeholder is resolved at this point; the search button later
        ' resolves the remaining placeholders on the full command text.
        edtForm.Limitwhe = edtForm.Limitwhe.Replace("@EmpNo", pubEmpNo)

        '--2.3 **检查“首页设置”**
        pubStrTmp1 = ""
        ' The findtyp literal is matched exactly, so it must equal the stored text character for
        ' character.
        ExecSQL("select findnam,findsql from tbsysfind where (modbh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (findtyp=N'首頁') and (findnam in " & _
        "(select findnam from tbsysfindyh where gh=N" & AddYh(pubEmpNo, 3) & "))", True, pubRead1, True, Nothing)
        While pubRead1.Read
            pubStrTmp1 = returnStr(pubStrTmp1.ToString.Trim = "", "", pubStrTmp1 & " and ") & readValue(pubRead1.GetValue(1), "")
        End While
        ' Firstwhe follows the same rule as Limitwhe: matching conditions are joined with " and "
        ' and wrapped, or it falls back to "(1=1)" when none exist.
        edtForm.Firstwhe = returnStr(pubStrTmp1.ToString.Trim = "", "(1=1)", "(" & pubStrTmp1 & ")")

        '--2.4 **检查“首页设置”中的审批**
        pubStrTmp1 = ""
        ' The popup is emptied so that calling this method again does not add duplicate items.
        cmsPop.Items.Clear()
        ' Here the user's tbsysfindyh rows are matched on the bh column rather than modbh, and
        ' only the fixed names A, B, C and D are read.
        ExecSQL("select findnam from tbsysfindyh where (bh=" & AddYh(myhashTab("BH").ToString, 3) & ") and (gh=N" & AddYh(pubEmpNo, 3) & ") and ((findnam=N'A') " & _
                "or (findnam=N'B') or (findnam=N'C') or (findnam=N'D'))", True, pubRead1, True, Nothing)
        While pubRead1.Read
            ' Each letter adds a pair of items, but only if the matching HJn_HJNAM setting is
            ' non-empty. The first item goes to EHandlerSH1 and keeps the letter as its Tag. The
            ' second goes to EHandlerSH2 with a shifted tag: A→E, B→F, C→G, D→H.
            If readValue(pubRead1.GetValue(0), "") = "A" And readValue(myhashTab("HJ1_HJNAM"), "") <> "" Then
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ1_CZNAM"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH1 : mm1.Tag = "A"
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ1_CZNAM_F"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH2 : mm1.Tag = "E"
            ElseIf readValue(pubRead1.GetValue(0), "") = "B" And readValue(myhashTab("HJ2_HJNAM"), "") <> "" Then
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ2_CZNAM"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH1 : mm1.Tag = "B"
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ2_CZNAM_F"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH2 : mm1.Tag = "F"
            ElseIf readValue(pubRead1.GetValue(0), "") = "C" And readValue(myhashTab("HJ3_HJNAM"), "") <> "" Then
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ3_CZNAM"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH1 : mm1.Tag = "C"
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ3_CZNAM_F"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH2 : mm1.Tag = "G"
            ElseIf readValue(pubRead1.GetValue(0), "") = "D" And readValue(myhashTab("HJ4_HJNAM"), "") <> "" Then
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ4_CZNAM"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH1 : mm1.Tag = "D"
                mm1 = cmsPop.Items.Add(readValue(myhashTab("HJ4_CZNAM_F"), "")) : AddHandler CType(mm1, System.Windows.Forms.ToolStripMenuItem).Click, AddressOf EHandlerSH2 : mm1.Tag = "H"
            End If
        End While
    End Sub

    ''' <summary>
    ''' Runs the saved condition of the clicked menu item together with Limitwhe. It skips FindData
    ''' criteria, placeholder replacement and the ISBILL check that the search button applies.
    ''' </summary>
    Private Sub EHandler(ByVal sender As Object, ByVal e As EventArgs)
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
        ' Limitwhe is appended as it stands here, whereas the search button wraps it in another
        ' pair of parentheses.
        pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        ' The Tag is the findsql value stored when the item was created. An empty Tag returns only
        ' the rows allowed by Limitwhe.
        pubStrTmp1 = pubStrTmp1 & returnStr(sender.tag.ToString.Trim = "", "", " and (" & sender.tag.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        ' The table is cleared first because Fill appends to existing rows.
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

#End Region

End Class
