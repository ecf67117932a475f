' Backs a module's browse-and-edit form: the handlers pass the form's button and menu actions to
' edtForm, and the Overridable o* functions give default behaviour for the module's master table.
' Load translates the menu texts and loads the module settings into myhashTab, which is then read
' throughout the class. Saving and deleting write a row to tbsysevent when the T18 setting is "1",
' and end with closeAll(Me). oInitData creates the adapter and dataset on first use and rebuilds
' the filter and sort each time. oAddData puts in a placeholder row with key 0, which oSavData
' later finds and renumbers.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports MicoLibrary
Imports Microsoft.Reporting.WinForms

Imports MicoLibrary.sysUtils

Partial Public Class ufrmFindOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' Text box named by the last showDat call.
    ''' </summary>
    Private txtDat As TextBox

    ''' <summary>
    ''' Editing engine the buttons forward to; the o* hooks work on its Mainds and MainAdpt.
    ''' </summary>
    Friend edtForm As New TFrmEdit
    ''' <summary>
    ''' Module settings such as MASTTAB, MASTKEY, ZD1 to ZD5 and T18, looked up by key; Load passes
    ''' it to ModInit before any lookup.
    ''' </summary>
    Friend myhashTab As Hashtable

    Private Sub ufrmFindOne_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer
        ' Only one level of drop-down items is translated; deeper submenus keep their design-time
        ' text.
        For i = 0 To cmsMenu.Items.Count - 1
            cmsMenu.Items(i).Text = readValue(cmsMenu.Items(i).Text, ShowTyp)
            ' Exact type-name match, so separators and other item kinds skip the drop-down pass.
            If cmsMenu.Items(i).GetType().Name = "ToolStripMenuItem" Then
                For j = 0 To CType(cmsMenu.Items(i), ToolStripMenuItem).DropDownItems.Count - 1
                    CType(cmsMenu.Items(i), ToolStripMenuItem).DropDownItems(j).Text = _
                        readValue(CType(cmsMenu.Items(i), ToolStripMenuItem).DropDownItems(j).Text.Trim(), ShowTyp)
                Next
            End If
        Next
        ' Tag must hold the module code; a form opened with no Tag throws here.
        ModInit(Me.Tag.ToString().Trim(), myhashTab)
        iniShowform(myhashTab)
        dgvView.Tag = myhashTab("MGRDTAB")
        Me.Text = readValue(myhashTab("MODNAM"), ShowTyp)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Call closeAll(Me)
        Close()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        edtForm.AddData(False)
    End Sub

    Protected Friend Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim flg As Boolean

        showCursor(Me)
        Try
            ' CInt fails on a blank or non-numeric record number, and the Catch below reports the
            ' error.
            flg = edtForm.SavData(CInt(lbSysbh.Text.Trim))
            If flg Then
                MsgBox(readValue("数据已经成功保存!", ShowTyp))
                ' A T18 of "1" turns on event logging: module BH, current date and time, employee
                ' number and name, and the record number.
                If myhashTab("T18") = "1" Then
                    ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh) values(" & myhashTab("BH") & ",N'[编辑->保存]',N" & AddYh(Format(Today(), "yyyy-MM-dd").Trim() & " " & TimeOfDay.ToLongTimeString().Trim(), 3) & "," & AddYh(pubEmpNo, 3) & ",N" & AddYh(pubEmpNam, 3) & ",N'执行资料的更新保存操作'," & lbSysbh.Text.Trim() & ")", False, Nothing, True, Nothing)
                End If
            End If
        Catch e1 As Exception
            MsgBox(readValue(e1.Message, ShowTyp))
        End Try
        ' Runs whether the save succeeded, returned False or threw.
        Call closeAll(Me)
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim flg As Boolean
        Dim bh As String
        ' Read before the delete, and used for the log row.
        bh = lbSysbh.Text.Trim()
        ' flg is True here when the user answers No, and the delete is abandoned.
        flg = MsgBox(readValue("确定要删除？", ShowTyp), MsgBoxStyle.YesNo, readValue("提醒", ShowTyp)) = MsgBoxResult.No
        If flg Then
            Exit Sub
        End If
        showCursor(Me)
        Try
            flg = edtForm.DelData(CInt(lbSysbh.Text.Trim))
            If flg = True Then
                MsgBox(readValue("已经完成删除!", ShowTyp))
                If myhashTab("T18") = "1" Then
                    ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh) values(" & myhashTab("BH") & ",N'[编辑->删除]'," & AddYh(Format(Today(), "yyyy-MM-dd").Trim() & " " & TimeOfDay.ToLongTimeString().Trim(), 3) & "," & AddYh(pubEmpNo, 3) & ",N" & AddYh(pubEmpNam, 3) & ",N'执行资料的删除操作'," & bh.Trim() & ")", False, Nothing, True, Nothing)
                End If

            Else
                MsgBox(readValue("未能完成删除操作!", ShowTyp))
            End If
        Catch e1 As Exception
            MsgBox(readValue(e1.Message, ShowTyp))
        End Try
        Call closeAll(Me)
    End Sub

    ''' <summary>
    ''' Two buttons share this handler, and both open the flow view for the current record.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click, btnLook.Click
        edtForm.LookFlow(myhashTab("BH"), lbSysbh.Text.Trim())
    End Sub


    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If edtForm.PrtData(lbSysbh.Text.Trim(), Nothing) = False Then
            MsgBox(readValue("打印未成功執行!", ShowTyp))
            Exit Sub
        End If
        ' The report window opens modeless, only after PrtData returns True.
        Dim print As New ufrmShowRep
        print.Show()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        edtForm.ChkData(Button5)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        edtForm.UnChkData(Button6)
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim docPt As New Point
        docPt.X = 0
        ' The offset sets the menu's top-left at the button's bottom edge: a button 23 high shows
        ' the menu at (0, 23) relative to it.
        docPt.Y = Button8.Height
        cmsMenu.Show(Button8, docPt)
    End Sub

    ''' <summary>
    ''' These are overridable hooks. The defaults work on the module's master table through the grid:
    ''' 新建 while browsing adds a row with key 0 for typing in the grid, 存储 gives it the number SavData
    ''' drew and writes the table, 删除 removes the record of lbSysbh.
    ''' </summary>
    Friend Overridable Function oAddData() As Boolean
        ' Outside browse state nothing is added, but the hook still returns True.
        If BillState = TBillState.bsBrowse Then
            Dim row As DataRow = edtForm.Mainds.Tables(myhashTab("MASTTAB")).NewRow
            row(myhashTab("MASTKEY")) = 0 : row.Table.Rows.Add(row)
            ' Selects the first visible cell of the grid row bound to the new row; the grid must
            ' be bound to the master table, or Last finds no match and throws.
            dgvView.CurrentCell = dgvView.Rows.Cast(Of DataGridViewRow).Last(Function(r) CType(r.DataBoundItem, DataRowView).Row Is row).Cells.Cast(Of DataGridViewCell).First(Function(c) c.Visible)
        End If
        Return True
    End Function

    Friend Overridable Function oModData() As Boolean
        Return True
    End Function

    Friend Overridable Function oDelData() As Boolean
        ' Rows.Find needs a primary key on the master table and looks up the label's record
        ' number.
        Dim row As DataRow = edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Find(lbSysbh.Text.Trim)
        If row Is Nothing Then Return False
        row.Delete()
        ' Sends the deleted row to the database through the adapter's delete command.
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        Return True
    End Function

    Friend Overridable Function oSavData() As Boolean
        ' Key 0 marks the placeholder row made by oAddData; if none exists, only the pending
        ' changes are written.
        Dim row As DataRow = edtForm.Mainds.Tables(myhashTab("MASTTAB")).Rows.Find(0)
        If row IsNot Nothing Then row(myhashTab("MASTKEY")) = lbSysbh.Text.Trim
        ' Update writes every pending insert, update and delete in the master table, not just the
        ' renumbered row.
        edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        Return True
    End Function

    Friend Overridable Function oPrtData(Optional intStart As Integer = 10) As Boolean
        ' PrintRepName is held in pubStrTmp3 during the report chooser and assigned back from it
        ' afterwards.
        pubStrTmp3 = edtForm.PrintRepName
        ' The chooser opens only when both the first and second report names are set; with one
        ' report no dialog appears.
        If edtForm.repNam1 <> "" And edtForm.repNam2 <> "" Then
            Dim prt As New ufrmPrtkind(edtForm.repNam1, edtForm.repfileNam1, edtForm.repNam2, edtForm.repfileNam2, edtForm.repNam3, edtForm.repfileNam3, edtForm.repNam4, edtForm.repfileNam4, edtForm.repNam5, edtForm.repfileNam5)
            prt.ShowDialog()
            prt.Dispose()
        End If
        edtForm.PrintRepName = pubStrTmp3
        Return True
    End Function

    Friend Overridable Function oChkData(grdRow As DataGridViewRow) As Boolean
        Return True
    End Function

    Friend Overridable Function oUnChkData() As Boolean
        Return True
    End Function

    Friend Overridable Function oRefresh() As Boolean
        Return True
    End Function

    Friend Overridable Function oImpData() As Boolean
        Return True
    End Function

    Friend Overridable Function oInitData() As Boolean
        ' On a single-line If the statements after the colon are conditional too, so the dataset
        ' is created only together with a new adapter.
        If edtForm.MainAdpt Is Nothing Then edtForm.MainAdpt = TableAdapter(myhashTab("MASTTAB"), myhashTab("MASTKEY")) : edtForm.Mainds = New DataSet
        ' The key box is tagged with MASTKEYSTR and placed on TabPage2, which becomes the edit
        ' container.
        If edtForm.StrbhControl Is Nothing Then edtForm.StrbhControl = New TextBox With {.Tag = myhashTab("MASTKEYSTR")} : edtForm.EditContain1 = TabPage2 : TabPage2.Controls.Add(edtForm.StrbhControl)
        ' With ZD1 = NAM and ZD2 = CODE and search text ab, this yields "(NAM like P) or (CODE
        ' like P)", P being AddYh of "%ab%"; blank ZD entries are dropped.
        Dim strKey As String = String.Join(" or ", From k In {"ZD1", "ZD2", "ZD3", "ZD4", "ZD5"} Where myhashTab(k) <> "" Select "(" & myhashTab(k) & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
        ' The filter starts with (1=1) so clauses can be appended with " and ". The text clause is
        ' empty when the search box is blank or no ZD column is set. The date range is added only
        ' when chkDat is checked and MASTDAT names a column.
        edtForm.Buildwhe = "(1=1)" & returnStr(TextBox1.Text.Trim = "" Or strKey = "", "", " and (" & strKey & ")") & returnStr(chkDat.Checked And myhashTab("MASTDAT") <> "", " and (" & myhashTab("MASTDAT") & " between " & AddYh(dat1.Text, 3) & " and " & AddYh(dat2.Text, 3) & ")", "") : edtForm.Buildord = myhashTab("ORDERPX")
        If edtForm.MainAdpt Is Nothing = False Then
            ' A CommandTimeout of 0 means ADO.NET waits without limit, so long queries and updates
            ' are not cut off.
            If edtForm.MainAdpt.SelectCommand Is Nothing = False Then edtForm.MainAdpt.SelectCommand.CommandTimeout = 0
            If edtForm.MainAdpt.DeleteCommand Is Nothing = False Then edtForm.MainAdpt.DeleteCommand.CommandTimeout = 0
            If edtForm.MainAdpt.UpdateCommand Is Nothing = False Then edtForm.MainAdpt.UpdateCommand.CommandTimeout = 0
            If edtForm.MainAdpt.InsertCommand Is Nothing = False Then edtForm.MainAdpt.InsertCommand.CommandTimeout = 0
        End If
        Return True
    End Function


    Private Sub tsmSetup_Click(sender As Object, e As EventArgs) Handles tsmSetup.Click
        ' The screen reloads only when SysSetup reports a change.
        If edtForm.SysSetup() Then
            tsmRefresh_Click(sender, e)
        End If
    End Sub


    Protected Friend Overridable Sub tsmiJust_Click(sender As Object, e As EventArgs) Handles tsmiJust.Click
        ' Both names pass through readValue, so the match also works for RowMergeView grids; any
        ' other source control resizes dgvView.
        If readValue(cmsMenu.SourceControl.GetType().Name, ShowTyp) = readValue("DataGridView", ShowTyp) Or readValue(cmsMenu.SourceControl.GetType().Name, ShowTyp) = readValue("RowMergeView", ShowTyp) Then
            CType(cmsMenu.SourceControl, DataGridView).AutoResizeRows()
            CType(cmsMenu.SourceControl, DataGridView).AutoResizeColumns()
        Else
            dgvView.AutoResizeRows()
            dgvView.AutoResizeColumns()
        End If
    End Sub

    Private Sub tsmRefresh_Click(sender As Object, e As EventArgs) Handles tsmRefresh.Click
        edtForm.RefreshScreen()
    End Sub

    Private Sub tsmFormat_Click(sender As Object, e As EventArgs) Handles tsmFormat.Click
        Dim flg As Boolean
        ' The menu must have been opened over a DataGridView; a grid with no columns has no format
        ' to save.
        If CType(cmsMenu.SourceControl, DataGridView).ColumnCount = 0 Then
            Exit Sub
        End If
        flg = MsgBox(readValue("要記住當前的表格格式？", ShowTyp), MsgBoxStyle.YesNo, readValue("確認", ShowTyp)) = MsgBoxResult.Yes
        If flg = False Then
            Exit Sub
        End If
        edtForm.SavFormat(False, CType(cmsMenu.SourceControl, DataGridView))
    End Sub

    Friend Sub showDat(txtRQ As TextBox)
        ' Each call flips visibility, so a second call hides the picker again.
        dat.Visible = Not dat.Visible
        txtDat = txtRQ
    End Sub

End Class
