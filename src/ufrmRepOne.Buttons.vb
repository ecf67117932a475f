' Runs a report-style module form: module settings are loaded into myhashTab, a master grid is
' bound to a dataset filled by a query built from edtForm's settings, and toolbar buttons and
' context-menu items hand their work to edtForm. Load must run before Shown, because Shown and the
' handlers read myhashTab and the record number in SystemNumberLabel. Shown sets the adapter
' connections, runs the query, keys the table, builds the grid columns, then enables controls from
' the T1–T21 flags unless pubEmpTrant is "1". The Overridable o* functions return True by default
' so a subclass can override each one.
Imports System.Data.OleDb
Imports MicoLibrary
Imports MicoLibrary.sysUtils

Partial Public Class ufrmRepOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' Holds the adapter, dataset, query parts and data operations that every button handler calls.
    ''' </summary>
    Friend edtForm As New TFrmEdit
    ''' <summary>
    ''' Stays Nothing until ModInit fills it in Load; values are compared as strings such as "1",
    ''' "0" and "N".
    ''' </summary>
    Friend myhashTab As System.Collections.Hashtable
    Friend BillState As TBillState
    ''' <summary>
    ''' Shown checks each picture box for Nothing before use, so a form that never assigns one skips
    ''' its signature setup.
    ''' </summary>
    Friend picSign1 As System.Windows.Forms.PictureBox
    Friend picSign2 As System.Windows.Forms.PictureBox
    Friend picSign3 As System.Windows.Forms.PictureBox
    Friend picSign4 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Translates menu captions through readValue with ShowTyp, one dropdown level deep, then loads
    ''' the module settings keyed by the trimmed Tag, so Tag must be set before Load or ToString
    ''' throws.
    ''' </summary>
    Private Sub ufrmRepOne_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim j As Integer

        For i = 0 To cmsMenu.Items.Count - 1
            cmsMenu.Items(i).Text = readValue(cmsMenu.Items(i).Text, ShowTyp)
            ' The check matches the exact type name, so separators and other item types keep their
            ' dropdowns untranslated.
            If cmsMenu.Items(i).GetType().Name = "ToolStripMenuItem" Then
                For j = 0 To DirectCast(cmsMenu.Items(i), ToolStripMenuItem).DropDownItems.Count - 1
                    DirectCast(cmsMenu.Items(i), ToolStripMenuItem).DropDownItems(j).Text = _
                      readValue(DirectCast(cmsMenu.Items(i), ToolStripMenuItem).DropDownItems(j).Text.Trim(), ShowTyp)
                Next
            End If
        Next i
        ModInit(Me.Tag.ToString.Trim, myhashTab)
        iniShowform(myhashTab)

        ReportGrid.Tag = myhashTab("MGRDTAB")
        Me.Text = readValue(myhashTab("MODNAM"), ShowTyp)
        ' The hidden label's text is the current record number; the save, look and print handlers
        ' parse it with CInt, which throws on blank or non-numeric text.
        SystemNumberLabel.Visible = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        closeAll(Me)
        Me.Close()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        edtForm.AddData(False)
    End Sub

    ''' <summary>
    ''' The Catch shows the error message instead of rethrowing, so closeAll runs after both success
    ''' and failure.
    ''' </summary>
    Protected Friend Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        showCursor(Me)
        Try
            If edtForm.SavData(CInt(SystemNumberLabel.Text.Trim)) Then
                MsgBox(readValue("数据已经成功保存!", ShowTyp))
                ' The event row is written only after a successful save and only when T18 is "1".
                If myhashTab("T18") = "1" Then
                    ' BH and the record number are concatenated unquoted as numbers; the timestamp
                    ' is yyyy-MM-dd plus the long time, and each text value passes through AddYh
                    ' with 3.
                    ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh) values(" & _
                            myhashTab("BH") & ",N'[编辑->保存]',N" & _
                            AddYh(Format(Today(), "yyyy-MM-dd").Trim & " " & TimeOfDay.ToLongTimeString.Trim, 3) & "," & AddYh(pubEmpNo, 3) & ",N" & AddYh(pubEmpNam, 3) & ",N'执行资料的更新保存操作'," & SystemNumberLabel.Text.Trim & ")", _
                            False, Nothing, True, Nothing)
                End If
            End If
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
        closeAll(Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    End Sub

    ''' <summary>
    ''' Handles both Button3 and btnLook with the module BH and the current record number.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, btnLook.Click
        edtForm.LookFlow(CLng(myhashTab("BH")), CInt(SystemNumberLabel.Text.Trim))
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim repForm As ufrmShowRep
        ' A False result shows a failure message; on success a new ufrmShowRep opens without
        ' blocking this form.
        If edtForm.PrtData(CInt(SystemNumberLabel.Text.Trim), Nothing) = False Then
            MsgBox(readValue("打印未成功執行!", ShowTyp))
        Else
            repForm = New ufrmShowRep
            repForm.Show()
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        edtForm.ChkData(Button5)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        edtForm.UnChkData(Button6)
    End Sub

    ''' <summary>
    ''' Y equals the button height, so the menu's top edge sits at the button's bottom edge; for a
    ''' 23-pixel button the menu opens at (0, 23) relative to it.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim Pointx As Point

        With Pointx
            .X = 0
            .Y = Button8.Height
        End With

        cmsMenu.Show(Button8, Pointx)
    End Sub

    Friend Overridable Function oAddData() As Boolean
        oAddData = True
    End Function

    Friend Overridable Function oModData() As Boolean
        oModData = True
    End Function

    Friend Overridable Function oDelData() As Boolean
        oDelData = True
    End Function

    Friend Overridable Function oSavData() As Boolean
        oSavData = True
    End Function

    ''' <summary>
    ''' PrintRepName is stashed in the shared pubStrTmp3 and written back from it after the chooser
    ''' closes; intStart is not read.
    ''' </summary>
    Friend Overridable Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        Dim PrtkindForm As ufrmPrtkind

        pubStrTmp3 = edtForm.PrintRepName
        ' The chooser appears only when the first two report names are both non-empty; with one
        ' report, no dialog shows and True is still returned.
        If edtForm.repNam1 <> "" And edtForm.repNam2 <> "" Then
            PrtkindForm = New ufrmPrtkind(edtForm.repNam1, edtForm.repfileNam1, edtForm.repNam2, edtForm.repfileNam2, edtForm.repNam3, edtForm.repfileNam3, edtForm.repNam4, edtForm.repfileNam4, edtForm.repNam5, edtForm.repfileNam5)
            PrtkindForm.ShowDialog()
            PrtkindForm.Dispose()
        End If
        edtForm.PrintRepName = pubStrTmp3
        Return True
    End Function

    Friend Overridable Function oChkData(ByVal grdRow As DataGridViewRow, ByVal chkFlag As String, _
                                           Optional ByVal chkFlagNam As String = "") As Boolean
        Return True
    End Function

    Friend Overridable Function oUnChkData(ByVal chkFlag As String, Optional ByVal chkFlagNam As String = "") As Boolean
        Return True
    End Function

    Friend Overridable Function oRefresh() As Boolean
        Return True
    End Function

    Friend Overridable Function oImpData() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Sets CommandTimeout to 0, which ADO.NET treats as no time limit, on each adapter command
    ''' that exists.
    ''' </summary>
    Friend Overridable Function oInitData() As Boolean
        If Not edtForm.MainAdpt Is Nothing Then
            If Not edtForm.MainAdpt.SelectCommand Is Nothing Then
                edtForm.MainAdpt.SelectCommand.CommandTimeout = 0
            End If

            If Not edtForm.MainAdpt.DeleteCommand Is Nothing Then
                edtForm.MainAdpt.DeleteCommand.CommandTimeout = 0
            End If

            If Not edtForm.MainAdpt.UpdateCommand Is Nothing Then
                edtForm.MainAdpt.UpdateCommand.CommandTimeout = 0
            End If

            If Not edtForm.MainAdpt.InsertCommand Is Nothing Then
                edtForm.MainAdpt.InsertCommand.CommandTimeout = 0
            End If
        End If

        Return True
    End Function

    Private Sub tsmSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSetup.Click
        ' The grid is refreshed only when SysSetup returns True; Shown disables tsmSetup.
        If edtForm.SysSetup() Then
            tsmRefresh_Click(sender, e)
        End If
    End Sub

    Protected Friend Overridable Sub tsmiJust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiJust.Click
        ' Both sides of each type-name comparison pass through readValue; a DataGridView or
        ' RowMergeView source is resized itself, and any other source falls back to ReportGrid.
        If readValue(cmsMenu.SourceControl.GetType.Name, ShowTyp) = _
                readValue("DataGridView", ShowTyp) Or _
                readValue(cmsMenu.SourceControl.GetType.Name, ShowTyp) = readValue("RowMergeView", ShowTyp) Then
            CType(cmsMenu.SourceControl, DataGridView).AutoResizeRows()
            CType(cmsMenu.SourceControl, DataGridView).AutoResizeColumns()
        Else
            ReportGrid.AutoResizeRows()
            ReportGrid.AutoResizeColumns()
        End If
    End Sub

    Private Sub tsmRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmRefresh.Click
        edtForm.RefreshScreen()
    End Sub

    Private Sub tsmFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFormat.Click
        ' Casts the menu's source control to DataGridView; a grid with no columns exits before the
        ' prompt, and the format is saved only on Yes.
        If CType(cmsMenu.SourceControl, DataGridView).ColumnCount = 0 Then Exit Sub

        If MsgBox(readValue("要記住當前的表格格式？", ShowTyp), MsgBoxStyle.YesNo, readValue("確認", ShowTyp)) = MsgBoxResult.Yes Then
            edtForm.SavFormat(False, CType(cmsMenu.SourceControl, DataGridView))
        End If
    End Sub

    ''' <summary>
    ''' Order matters: timeouts, connections, query text, fill, primary key, columns, then
    ''' permissions and handlers.
    ''' </summary>
    Private Sub ufrmRepOne_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim colKey(0) As DataColumn

        oInitData()
        '2014-01-16增加查询功能(可过滤简单条件数据)
        getCommFind(tsmFind)
        ' Each of the four adapter commands must exist here; unlike oInitData, these lines do not
        ' check for Nothing.
        edtForm.MainAdpt.SelectCommand.Connection = pubConn
        edtForm.MainAdpt.UpdateCommand.Connection = pubConn
        edtForm.MainAdpt.DeleteCommand.Connection = pubConn
        edtForm.MainAdpt.InsertCommand.Connection = pubConn
        ' "where (1=1)" lets each optional filter append as " and ...". With Mainsel blank,
        ' MGRDTAB tbA, Firstwhe x=1 and Limitwhe blank, the text is "select * from tbA where (1=1)
        ' and x=1" followed by Buildord as given, so Buildord must carry its own leading space.
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", Trim(edtForm.Mainsel)) & " from " _
                 & myhashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 = pubStrTmp1 & returnStr(readValue(edtForm.Firstwhe, "").Trim = "", "", " and " & Trim(edtForm.Firstwhe))
        pubStrTmp1 = pubStrTmp1 & returnStr(readValue(edtForm.Limitwhe, "").Trim = "", "", " and " & Trim(edtForm.Limitwhe))
        pubStrTmp1 = pubStrTmp1 & edtForm.Buildord
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        ' The fill table and the grid's DataMember share the MASTTAB name, which keeps the binding
        ' pointed at the filled table.
        edtForm.MainAdpt.Fill(edtForm.Mainds, CStr(myhashTab("MASTTAB")))
        ReportGrid.DataSource = edtForm.Mainds
        ReportGrid.DataMember = CStr(myhashTab("MASTTAB"))
        ' A single-column primary key from MASTKEY lets the table's Rows.Find look up records by
        ' key.
        colKey(0) = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns(myhashTab("MASTKEY").ToString.Trim)
        edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).PrimaryKey = colKey
        ReportGrid.Columns.Clear()
        initGridColumns(CLng(myhashTab("BH")), CStr(myhashTab("MGRDTAB")), ReportGrid, pubEmpNo, edtForm.MultiChkBox, CStr(myhashTab("MGRDTAB")), _
                        myhashTab("T19") <> "1", myhashTab("T20") <> "1", True)

        ' Replaces the Tag used in Load with the module BH.
        Me.Tag = myhashTab("BH")
        ' AddData(False) runs here whatever T1 allows, before the buttons are enabled or disabled.
        btnAdd_Click(sender, e)
        ' When pubEmpTrant is "1", every control set this way is enabled; otherwise each needs its
        ' flag to be "1". Button4 also needs CANPRT other than "N", even when pubEmpTrant is "1".
        btnAdd.Enabled = (pubEmpTrant = "1" Or myhashTab("T1") = "1")
        Button1.Enabled = (pubEmpTrant = "1" Or myhashTab("T2") = "1")
        Button2.Enabled = (pubEmpTrant = "1" Or myhashTab("T3") = "1")
        Button4.Enabled = (pubEmpTrant = "1" Or myhashTab("T4") = "1") And (myhashTab("CANPRT") <> "N")
        Button5.Enabled = (pubEmpTrant = "1" Or myhashTab("T5") = "1")
        Button6.Enabled = (pubEmpTrant = "1" Or myhashTab("T6") = "1")
        ' Button8, tsmSetup and tsmShare are always disabled here, whatever the flags.
        Button8.Enabled = False
        btnLook.Enabled = (pubEmpTrant = "1" Or myhashTab("T7") = "1")
        tsmSetup.Enabled = False
        tsmFormat.Enabled = (pubEmpTrant = "1" Or myhashTab("T9") = "1")
        tsmDefShow.Enabled = (pubEmpTrant = "1" Or myhashTab("T9") = "1")
        tmsFindFirst.Enabled = (pubEmpTrant = "1" Or myhashTab("T10") = "1")
        tsmTolCount.Enabled = (pubEmpTrant = "1" Or myhashTab("T11") = "1")
        tsmDetCount.Enabled = (pubEmpTrant = "1" Or myhashTab("T12") = "1")
        tsmRefresh.Enabled = (pubEmpTrant = "1" Or myhashTab("T13") = "1")
        tsmExcel.Enabled = (pubEmpTrant = "1" Or myhashTab("T14") = "1")
        tsmFind.Enabled = (pubEmpTrant = "1" Or myhashTab("T15") = "1")
        btnFind.Enabled = (pubEmpTrant = "1" Or myhashTab("T15") = "1")
        btnAdvance.Enabled = (pubEmpTrant = "1" Or myhashTab("T16") = "1")
        tsmiSavlist.Enabled = (pubEmpTrant = "1" Or myhashTab("T21") = "1")
        tsmShare.Enabled = False

        ' True only when pubEmpTrant is not "1" and the flag is not "0"; these flags are tested
        ' against "0" here but against "1" in the initGridColumns call.
        blQTBaomi = (pubEmpTrant <> "1") And (myhashTab("T19") <> "0")
        blJGBaomi = (pubEmpTrant <> "1") And (myhashTab("T20") <> "0")
        ' Close does not leave this Sub, so the handler wiring and the setup below still run after
        ' it.
        If myhashTab("T17") <> "1" And pubEmpTrant <> "1" Then Me.Close()
        AddHandler ReportGrid.RowPostPaint, AddressOf RowPostPaint
        AddHandler ReportGrid.CellFormatting, AddressOf CellFormatting
        AddHandler ReportGrid.DataError, AddressOf grdDataError
        AddHandler ReportGrid.MouseUp, AddressOf GridMouseUp

        ' A caller that passes Nothing as sender gets the grid and permission setup but skips the
        ' signature, menu, date and layout steps below.
        If sender Is Nothing Then Exit Sub
        If Not (picSign1 Is Nothing) Then
            ' The box shows when HJ1_QM compares equal to True; PHandler then follows text changes
            ' in the matching HJ1_GH control, and the same pattern repeats for 2 to 4.
            picSign1.Visible = (myhashTab("HJ1_QM") = True)
            If Not (edtForm.HJ1_GH Is Nothing) Then
                AddHandler edtForm.HJ1_GH.TextChanged, AddressOf PHandler
            End If
        End If

        If Not (picSign2 Is Nothing) Then
            picSign2.Visible = (myhashTab("HJ2_QM") = True)
            If Not (edtForm.HJ2_GH Is Nothing) Then
                AddHandler edtForm.HJ2_GH.TextChanged, AddressOf PHandler
            End If
        End If

        If Not (picSign3 Is Nothing) Then
            picSign3.Visible = (myhashTab("HJ3_QM") = True)
            If Not (edtForm.HJ3_GH Is Nothing) Then
                AddHandler edtForm.HJ3_GH.TextChanged, AddressOf PHandler
            End If
        End If

        If Not (picSign4 Is Nothing) Then
            picSign4.Visible = (myhashTab("HJ4_QM") = True)
            If Not (edtForm.HJ4_GH Is Nothing) Then
                AddHandler edtForm.HJ4_GH.TextChanged, AddressOf PHandler
            End If
        End If

        tsmiExp1.Visible = False
        tsmiExp2.Visible = False
        tsmiExp3.Visible = False
        tsmiExp4.Visible = False
        tsmiExp1.Text = "EXP1"
        tsmiExp2.Text = "EXP2"
        tsmiExp3.Text = "EXP3"
        tsmiExp4.Text = "EXP4"
        ' The default range runs one day, from midnight today to midnight tomorrow.
        StartDatePicker.Value = Today.Date
        EndDatePicker.Value = Today().Date.AddDays(1)
        ReportGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue

        ' The form finishes in browse state with the display panel brought to the front of the
        ' toolbar and bottom panels.
        BillState = TBillState.bsBrowse
        chkFormat.BringToFront()
        pnlBottom.SendToBack()
        pnlToolBar.SendToBack()
        pnlShowClient.BringToFront()
    End Sub
End Class
