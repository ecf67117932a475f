' Sets up a find-and-edit form once it is shown. It points the edit form's adapter at the shared
' connection, builds and runs the master query, binds the grid and enables each button and menu
' item from per-user rights flags. The grid's context menu shows or hides its items depending on
' the control that opened it. Its handlers pass the current grid column to edtForm to change that
' column's title, width, frozen state or show order. Double-clicking a row loads that record
' through edtForm.ModData and switches to the second tab.
Imports MicoLibrary
Imports Microsoft.Reporting.WinForms
Partial Public Class ufrmFindOne
    Inherits ufrmCommon

    ''' <summary>
    ''' Shown sets this to bsBrowse as its last step, unless it exits early on a Nothing sender.
    ''' </summary>
    Friend BillState As ufrmFindOne.TBillState

    ''' <summary>
    ''' Shown touches only the pictures that are not Nothing: it sets their visibility and hooks the
    ''' matching HJn_GH text box to PHandler.
    ''' </summary>
    Friend picSign1 As System.Windows.Forms.PictureBox
    Friend picSign2 As System.Windows.Forms.PictureBox
    Friend picSign3 As System.Windows.Forms.PictureBox
    Friend picSign4 As System.Windows.Forms.PictureBox

    Private Sub ufrmFindOne_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim dColArr(0) As System.Data.DataColumn
        oInitData()
        getCommFind(tsmFind)
        ' All four adapter commands share pubConn, so the Fill below and any later update, insert
        ' or delete run on the same connection.
        edtForm.MainAdpt.SelectCommand.Connection = pubConn
        edtForm.MainAdpt.UpdateCommand.Connection = pubConn
        edtForm.MainAdpt.DeleteCommand.Connection = pubConn
        edtForm.MainAdpt.InsertCommand.Connection = pubConn
        ' The "(1=1)" lets each optional filter be appended with " and " whether or not an earlier
        ' one exists. For example, Mainsel empty, MGRDTAB "T", Firstwhe "a=1", Limitwhe empty and
        ' Buildord " order by x" give "select * from T where (1=1)  and a=1 order by x". Buildord
        ' is joined with no separator, so it must carry its own leading space.
        pubStrTmp1 = "select " & returnStr((edtForm.Mainsel.Trim() = ""), "*", edtForm.Mainsel.Trim()) &
            " from " & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 &= returnStr(readValue(edtForm.Firstwhe, "").Trim() = "", "", " and " & edtForm.Firstwhe.Trim())
        pubStrTmp1 &= returnStr(readValue(edtForm.Limitwhe, "").Trim() = "", "", " and " & edtForm.Limitwhe.Trim())
        pubStrTmp1 &= edtForm.Buildord
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        ' Rows go into the dataset table named by MASTTAB, which need not match the MGRDTAB table
        ' the query reads.
        edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
        dgvView.DataSource = edtForm.Mainds
        dgvView.DataMember = myhashTab("MASTTAB")
        ' The MASTKEY column must be among the selected columns, because it becomes the table's
        ' single-column primary key here.
        dColArr(0) = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns(myhashTab("MASTKEY").ToString.Trim)
        edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).PrimaryKey = dColArr


        ' Columns created by the binding are cleared so that initGridColumns can rebuild them from
        ' the MGRDTAB layout for this user.
        dgvView.Columns.Clear()
        initGridColumns(myhashTab("BH"), myhashTab("MGRDTAB"), dgvView, pubEmpNo, edtForm.MultiChkBox,
                myhashTab("MGRDTAB"), myhashTab("T19") <> "1", myhashTab("T20") <> "1", True)
        CType(edtForm.StrbhControl, TextBox).ReadOnly = (myhashTab("MODBH") = "0")
        Me.Tag = myhashTab("BH")
        ' This runs before the rights below are applied, so it runs even when btnAdd ends up
        ' disabled.
        btnAdd_Click(sender, e)
        ' If pubEmpTrant is "1", every control is enabled. Otherwise each one follows its own Tn
        ' flag. T9 drives both tsmFormat and tsmDefShow, T15 drives both tsmFind and btnFind, and
        ' Button4 also needs CANPRT other than "N".
        btnAdd.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T1") = "1"))
        Button1.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T2") = "1"))
        Button2.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T3") = "1"))
        Button4.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T4") = "1")) And (myhashTab("CANPRT") <> "N")
        Button5.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T5") = "1"))
        Button6.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T6") = "1"))
        btnLook.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T7") = "1"))
        tsmSetup.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T8") = "1"))
        tsmFormat.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T9") = "1"))
        tsmDefShow.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T9") = "1"))
        tmsFindFirst.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T10") = "1"))
        tsmTolCount.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T11") = "1"))
        tsmDetCount.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T12") = "1"))
        tsmRefresh.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T13") = "1"))
        tsmExcel.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T14") = "1"))
        tsmFind.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T15") = "1"))
        btnFind.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T15") = "1"))
        btnAdvance.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T16") = "1"))
        tsmiSavlist.Enabled = ((pubEmpTrant = "1") Or (myhashTab("T21") = "1"))
        tsmShare.Enabled = (pubEmpTrant = "1") Or (myhashTab("T22") = "1")
        ' These hold for a user whose pubEmpTrant is not "1" when T19/T20 are anything but "0".
        ' initGridColumns received T19 <> "1", so a value such as "2" counts on both sides.
        blQTBaomi = (pubEmpTrant <> "1") And (myhashTab("T19") <> "0")
        blJGBaomi = (pubEmpTrant <> "1") And (myhashTab("T20") <> "0")
        ' Close does not leave this method, so the handler wiring and setup below still run for a
        ' form that is closing.
        If (myhashTab("T17") <> "1") And (pubEmpTrant <> "1") Then Me.Close()
        ' 绑定事件
        AddHandler dgvView.RowPostPaint, AddressOf RowPostPaint
        AddHandler dgvView.CellFormatting, AddressOf CellFormatting
        AddHandler dgvView.DataError, AddressOf grdDataError
        AddHandler dgvView.MouseUp, AddressOf GridMouseUp
        ' A call with sender Nothing stops after the grid handlers are attached. The signature,
        ' menu text, colour and BillState setup is then skipped.
        If sender Is Nothing Then Exit Sub
        If picSign1 IsNot Nothing Then
            ' The picture shows only when its HJn_QM entry compares equal to True. The text box is
            ' hooked only when both the picture and the box exist.
            picSign1.Visible = (myhashTab("HJ1_QM") = True)
            If edtForm.HJ1_GH IsNot Nothing Then
                AddHandler edtForm.HJ1_GH.TextChanged, AddressOf PHandler
            End If
        End If
        If picSign2 IsNot Nothing Then
            picSign2.Visible = (myhashTab("HJ2_QM") = True)
            If edtForm.HJ2_GH IsNot Nothing Then
                AddHandler edtForm.HJ2_GH.TextChanged, AddressOf PHandler
            End If
        End If
        If picSign3 IsNot Nothing Then
            picSign3.Visible = (myhashTab("HJ3_QM") = True)
            If edtForm.HJ3_GH IsNot Nothing Then
                AddHandler edtForm.HJ3_GH.TextChanged, AddressOf PHandler
            End If
        End If
        If picSign4 IsNot Nothing Then
            picSign4.Visible = (myhashTab("HJ4_QM") = True)
            If edtForm.HJ4_GH IsNot Nothing Then
                AddHandler edtForm.HJ4_GH.TextChanged, AddressOf PHandler
            End If
        End If
        tsmiExp1.Visible = False : tsmiExp2.Visible = False : tsmiExp3.Visible = False : tsmiExp4.Visible = False
        tsmiExp1.Text = "EXP1" : tsmiExp2.Text = "EXP2" : tsmiExp3.Text = "EXP3" : tsmiExp4.Text = "EXP4"
        dgvView.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        BillState = TBillState.bsBrowse
        chkFormat.BringToFront()
    End Sub

    ''' <summary>
    ''' An empty grid or the new-row placeholder loads nothing. Otherwise the row's MASTKEY cell
    ''' value picks the record to edit, and every path ends with closeAll.
    ''' </summary>
    Friend Sub dgvView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvView.DoubleClick
        showCursor(Me)
        If dgvView.CurrentRow Is Nothing Then
            closeAll(Me)
        ElseIf dgvView.CurrentRow.IsNewRow() Then
            closeAll(Me)
        Else
            edtForm.ModData(dgvView.CurrentRow.Cells(myhashTab("MASTKEY")).Value)
            tcMain.SelectedTab = TabPage2
            closeAll(Me)
        End If
    End Sub

    ''' <summary>
    ''' Grid items show only when the menu opens from a DataGridView or RowMergeView. Refresh and
    ''' total count show only from a Button. Both sides of each test go through readValue with
    ''' ShowTyp, so they are compared in the same form. Without a SourceControl (Mono leaves it
    ''' Nothing when Button8 shows the menu; .NET gives the button) Button8 is the source.
    ''' </summary>
    Private Sub cmsMenu_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsMenu.Opened
        Dim srcCtl As Control = If(cmsMenu.SourceControl, Button8)
        ' 示是否有格式设置
        tsmSetup.Visible = True
        tsmExcel.Visible = readValue(srcCtl.GetType().Name, ShowTyp) = readValue("DataGridView", ShowTyp) _
                        Or readValue(srcCtl.GetType().Name, ShowTyp) = readValue("RowMergeView", ShowTyp)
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
        tsmRefresh.Visible = (readValue(srcCtl.GetType().Name, ShowTyp) = readValue("Button", ShowTyp))
        tsmTolCount.Visible = (readValue(srcCtl.GetType().Name, ShowTyp) = readValue("Button", ShowTyp))
        ' From a Button source every grid item is hidden, so this line is hidden too. From a grid
        ' source tsmFormat equals tsmExcel, so the line shows.
        tsmLine1.Visible = tsmExcel.Visible And _
                (tsmModTitle.Visible Or tsmModWidth.Visible Or tsmFrozen.Visible Or tsmFormat.Visible Or tsmShowOrder.Visible)
        ' tsmSetup is always True here, so this separator depends only on tsmiExp4 or tsmExcel.
        ' Shown hides tsmiExp4.
        ToolStripSeparator1.Visible = ((tsmiExp4.Visible Or tsmExcel.Visible) And tsmSetup.Visible)
        ToolStripSeparator2.Visible = ((tsmFind.Visible Or tmsFindFirst.Visible) And _
                  (tsmModTitle.Visible Or tsmModWidth.Visible Or tsmFrozen.Visible Or tsmFormat.Visible Or tsmShowOrder.Visible))
        ToolStripSeparator3.Visible = ((tsmFormat.Visible Or tsmDefShow.Visible) And _
                       (tsmModTitle.Visible Or tsmModWidth.Visible Or tsmFrozen.Visible Or tsmFormat.Visible Or tsmShowOrder.Visible))
        ToolStripSeparator4.Visible = ( _
            tsmRefresh.Visible And (tsmFind.Visible Or tmsFindFirst.Visible))
    End Sub

    Private Sub tsmModTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmModTitle.Click
        ' These items show only for grid-sourced menus, so SourceControl is cast straight to
        ' DataGridView. A CurrentRow of Nothing means no cell is selected.
        If CType(cmsMenu.SourceControl, DataGridView).CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改標題的列", ShowTyp))
        Else
            ' The column acted on is the one holding the current cell, not a column under the
            ' mouse.
            edtForm.ModTitle(CType(cmsMenu.SourceControl, DataGridView), CType(cmsMenu.SourceControl, DataGridView).CurrentCell.ColumnIndex)
            MsgBox(readValue("标题修改成功！如果需要长久保存，可以在右击菜单中点[保存表格格式]按钮后重新打开", ShowTyp))
        End If
    End Sub

    Private Sub tsmModWidth_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmModWidth.Click
        If CType(cmsMenu.SourceControl, DataGridView).CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改列宽的列", ShowTyp))
        Else
            edtForm.ModWidth(CType(cmsMenu.SourceControl, DataGridView), CType(cmsMenu.SourceControl, DataGridView).CurrentCell.ColumnIndex)
            MsgBox(readValue("列宽修改成功！如果需要长久保存，可以在右击菜单中点[保存表格格式]按钮后重新打开", ShowTyp))
        End If
    End Sub

    Private Sub tmsFrozen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmFrozen.Click
        If CType(cmsMenu.SourceControl, DataGridView).CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要操作的列", ShowTyp))
        Else
            ' ModFrozen receives the current cell's column index, just as the title and width
            ' handlers do.
            edtForm.ModFrozen(CType(cmsMenu.SourceControl, DataGridView), CType(cmsMenu.SourceControl, DataGridView).CurrentCell.ColumnIndex)
            MsgBox(readValue("操作成功！如果需要长久保存，可以在右击菜单中点[保存表格格式]按钮后重新打开", ShowTyp))
        End If
    End Sub

    Private Sub tsmShowOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles tsmShowOrder.Click
        ' Unlike the other column items, this one always uses dgvView and ignores the menu's
        ' source control.
        If dgvView.CurrentRow Is Nothing Then
            MsgBox(readValue("先選中要修改標題的列", ShowTyp))
        Else
            ' Nothing happens unless the first tab is selected, and no message is shown in that
            ' case.
            If tcMain.SelectedIndex = 0 Then edtForm.ModShow(dgvView, dgvView.CurrentCell.ColumnIndex)
        End If
    End Sub

    Private Sub chkDat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDat.Click
        ' Both date pickers stay disabled until chkDat is checked.
        dat1.Enabled = chkDat.Checked
        dat2.Enabled = chkDat.Checked
    End Sub


    Private Sub tsmDefShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmDefShow.Click
        If MsgBox(readValue("要清除自定義的表格格式？", ShowTyp), vbYesNo, readValue("確認", ShowTyp)) = vbYes Then
            ' SavFormat is called only after a Yes answer, with True and the grid that opened the
            ' menu.
            edtForm.SavFormat(True, CType(cmsMenu.SourceControl, DataGridView))
        End If
    End Sub
End Class
