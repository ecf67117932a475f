Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

Imports MicoLibrary.Base
Imports MicoLibrary.sysUtils
Imports MicoLibrary.sysADO
Imports MicoLibrary

Partial Public Class ufrmRepOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' Runs the search for a report form and, through the nested TFrmEdit editor, carries out
    ''' toolbar actions such as add, delete, audit, export and print against whichever ufrmRepOne is
    ''' the active MDI child. Settings come from the form's myhashTab. btnFind_Click combines them
    ''' with TFrmEdit's Mainsel, Limitwhe, Buildwhe and Buildord strings into the SelectCommand of
    ''' MainAdpt, which fills the MASTTAB table of Mainds shown in ReportGrid. ModData copies the
    ''' current grid row into the edit containers and the system number label, and DelData, LookFlow
    ''' and PrtData work from that number and from Mainds. Several steps fill the shared pubStrTmp1,
    ''' pubStrTmp2 and pubTempHash1 right before a dialog or helper call.
    ''' </summary>
    Protected Friend Sub btnFind_Click(sender As Object, e As System.EventArgs) Handles btnFind.Click

        ' The search stops here when oInitData returns False, before any SQL is built or the grid
        ' table is cleared.
        If Not oInitData() Then Exit Sub

        ' pubStrTmp2 gathers the conditions, starting from the always-true (1=1) so each later
        ' part can begin with and. pubStrTmp1 holds the select on the grid table, using Mainsel as
        ' the column list, or * when Mainsel is blank.
        pubStrTmp2 = " where (1=1) "
        pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB")
        pubStrTmp2 &= returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
        pubStrTmp2 &= returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        ' The gathered conditions move into a subquery, so only grid rows whose key is among the
        ' matching CODENAM values of SEARCHTABNAM are kept. The key is MASTKEY, or sysbh when
        ' MASTKEY is blank. For example, MASTKEY id, CODENAM code, SEARCHTABNAM t, an empty
        ' Limitwhe and Buildwhe a=1 give where (1=1) and id in (select code from t where (1=1)
        ' and (a=1)). The filters therefore apply to t, not to the grid table.
        pubStrTmp2 = IIf(myhashTab("MASTKEY").ToString.Trim <> "", " where (1=1) and " & myhashTab("MASTKEY").ToString.Trim, " where (1=1) and " & IIf(myhashTab("MASTKEY").ToString.Trim = "", "sysbh", myhashTab("MASTKEY").ToString.Trim)) & _
                     " in (select " & myhashTab("CODENAM") & " from " & myhashTab("SEARCHTABNAM") & pubStrTmp2 & ")"

        ' Buildord is appended straight after the subquery with nothing in between, so any
        ' ordering text it holds is used exactly as written.
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & pubStrTmp2 & edtForm.Buildord
        ' The placeholders are plain text replacements, not bound parameters. Each value has its
        ' single quotes doubled so it can sit inside a quoted SQL literal. String.Replace is
        ' case-sensitive, which is why both @EMPNO and @EmpNo are replaced.
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EMPNO", Replace(pubEmpNo, "'", "''"))

        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNo", Replace(pubEmpNo, "'", "''"))
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNam", Replace(pubEmpNam, "'", "''"))
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNo", Replace(pubDepNo, "'", "''"))
        edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNam", Replace(pubDepNam, "'", "''"))


        ' The table is emptied first, so a form with ISBILL T shows no rows rather than the
        ' previous results.
        edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        If myhashTab("ISBILL") <> "T" Then edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))

        ' The resize runs only when automatic formatting is ticked, because sizing every row and
        ' column of a large result can be slow.
        If chkFormat.Checked Then
            ReportGrid.AutoResizeRows()
            ReportGrid.AutoResizeColumns()
        End If

    End Sub

    ''' <summary>
    ''' Writes the changes in MASTTAB back through MainAdpt, using whatever insert, update and
    ''' delete commands the adapter holds. Forms with ISBILL T skip this, just as the search never
    ''' fills them.
    ''' </summary>
    Private Sub ExceptShowToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles tsmiSavlist.Click
        If myhashTab("ISBILL") <> "T" Then edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
    End Sub

    ''' <summary>
    ''' Pressing Enter in TextBox1 runs the same search as the Find button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then Call btnFind_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Only the middle button acts. pubStrTmp1 becomes NoTrant unless pubEmpTrant or the form's T22
    ''' setting is 1, and pubStrTmp2 names the grid table. Both are set immediately before
    ''' dgvMouseUp is called.
    ''' </summary>
    Protected Friend Sub GridMouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Middle Then

            pubStrTmp1 = IIf(Not (pubEmpTrant = "1" Or myhashTab("T22") = "1"), "NoTrant", "")
            pubStrTmp2 = myhashTab("MGRDTAB")

            dgvMouseUp(sender, e)
        End If
    End Sub


    ''' <summary>
    ''' Loads a signature picture for one of the boxes HJ1_GH to HJ4_GH. The sender is matched to
    ''' them by control name, the matching box's trimmed text becomes the key, and picSign1 to
    ''' picSign4 is the target. If several names matched, the last match would win.
    ''' </summary>
    Private Sub PHandler(sender As Object, e As EventArgs)
        Dim picShowtmp As PictureBox
        Dim filKey As String = ""

        If edtForm.HJ1_GH IsNot Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ1_GH.Name Then
                filKey = edtForm.HJ1_GH.Text.Trim
                picShowtmp = picSign1
            End If
        End If

        If edtForm.HJ2_GH IsNot Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ2_GH.Name Then
                filKey = edtForm.HJ2_GH.Text.Trim
                picShowtmp = picSign2
            End If
        End If

        If edtForm.HJ3_GH IsNot Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ3_GH.Name Then
                filKey = edtForm.HJ3_GH.Text.Trim
                picShowtmp = picSign3
            End If
        End If

        If edtForm.HJ4_GH IsNot Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ4_GH.Name Then
                filKey = edtForm.HJ4_GH.Text.Trim
                picShowtmp = picSign4
            End If
        End If

        ' A sender that matches none of the boxes leaves picShowtmp as Nothing, and nothing
        ' changes.
        If picShowtmp Is Nothing Then Exit Sub
        ' A blank key clears the picture instead of running a lookup.
        If filKey.Trim = "" Then CType(picShowtmp, PictureBox).Image = Nothing : Exit Sub

        ' The picture is cleared before loading and again on any exception, so a failed lookup
        ' never leaves the image of an earlier key on screen.
        Try
            CType(picShowtmp, PictureBox).Image = Nothing
            showPicout(picShowtmp, "t_cusfiles", "files", "cus", filKey.Trim)
        Catch ex As Exception
            CType(picShowtmp, PictureBox).Image = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Resizing happens only when the box ends up checked. Unchecking keeps the current sizes.
    ''' </summary>
    Private Sub chkFormat_Click(sender As Object, e As System.EventArgs) Handles chkFormat.Click
        If chkFormat.Checked Then
            ReportGrid.AutoResizeRows()
            ReportGrid.AutoResizeColumns()
        End If
    End Sub

    ''' <summary>
    ''' Works like GridMouseUp, but is started from the context menu: the grid is taken from
    ''' cmsMenu.SourceControl and the mouse arguments are Nothing.
    ''' </summary>
    Private Sub tsmShare_Click(sender As Object, e As System.EventArgs) Handles tsmShare.Click
        pubStrTmp1 = IIf(Not (pubEmpTrant = "1" Or myhashTab("T22") = "1"), "NoTrant", "")
        pubStrTmp2 = myhashTab("MGRDTAB")
        dgvMouseUp(cmsMenu.SourceControl, Nothing)
    End Sub

    Partial Public Class TFrmEdit
        Implements Model.IEditForm

        ''' <summary>
        ''' Holds the MASTTAB table filled by btnFind_Click. PrtData also reads the detail tables
        ''' named by prtdetTab1 to prtdetTab5 from it.
        ''' </summary>
        Friend Mainds As DataSet        '主表
        Friend Detds1 As DataSet        '明細1
        Friend Detds2 As DataSet        '明細2
        Friend Detds3 As DataSet        '明細3
        Friend FormKind As Int16                                            '分類
        Friend MultiChkBox As Boolean                                       '是否允許多選操作.
        Friend EditContain1 As Control
        Friend EditContain2 As Control
        Friend EditContain3 As Control
        Friend EditContain4 As Control
        Friend EditContain5 As Control
        ''' <summary>
        ''' btnFind_Click rebuilds its SelectCommand text on every search, and the save menu item
        ''' calls Update on this same adapter.
        ''' </summary>
        Friend MainAdpt As OleDbDataAdapter
        ''' <summary>
        ''' Used as the select column list, and a blank value means *.
        ''' </summary>
        Friend Mainsel As String = ""                                       '主数据源查询语句单号
        Friend Limitwhe As String = ""                                      '客户自行添加的限制条件 '//客户在后台"功能参数管理"里面添加的, 跟FORM 无关
        Friend Firstwhe As String = ""                                      '强行回火/第一次查询时的条件.
        ''' <summary>
        ''' btnFind_Click wraps it in parentheses and adds it after Limitwhe, both inside the
        ''' search-table subquery.
        ''' </summary>
        Friend Buildwhe As String = ""                                      '建立条件 事先创立条件比较实际,添加多条件时不用另外设置条件
        ''' <summary>
        ''' PrtData returns False while this is blank.
        ''' </summary>
        Friend PrintRepName As String = ""                                  '打印使用的报表名.
        Friend Buildord As String = ""                                      '排序类型


        Friend HJ1_Stat, HJ2_Stat, HJ3_Stat, HJ4_Stat As Control             '环节状态

        ''' <summary>
        ''' PHandler compares the sender's name with these names to choose which picSign box to
        ''' fill.
        ''' </summary>
        Friend HJ1_GH, HJ2_GH, HJ3_GH, HJ4_GH As Control                      '环节工号

        Friend HJ1_User, HJ2_User, HJ3_User, HJ4_User As Control                      '环节UserName
        Friend HJ1_Date, HJ2_Date, HJ3_Date, HJ4_Date As Control                      '环节Date

        ''' <summary>
        ''' PrtData uses each nonblank name as both the ReportDataSource name and the Mainds table
        ''' name. It does so only when the matching DETTAB setting is also nonblank.
        ''' </summary>
        Friend prtdetTab1 As String = ""                                    '打印时需要附带出来的detail表的名,可能有多个
        Friend prtdetTab2 As String = ""                                    '打印时需要附带出来的detail表的名,可能有多个
        Friend prtdetTab3 As String = ""                                    '打印时需要附带出来的detail表的名,可能有多个
        Friend prtdetTab4 As String = ""                                    '打印时需要附带出来的detail表的名,可能有多个
        Friend prtdetTab5 As String = ""                                    '打印时需要附带出来的detail表的名,可能有多个


        Friend repNam1 As String = ""                                       '显示的报表名字.
        Friend repNam2 As String = ""
        Friend repNam3 As String = ""
        Friend repNam4 As String = ""
        Friend repNam5 As String = ""

        Friend repfileNam1 As String = ""                                           '显示的报表文件名字.
        Friend repfileNam2 As String = ""
        Friend repfileNam3 As String = ""
        Friend repfileNam4 As String = ""
        Friend repfileNam5 As String = ""

        ''' <summary>
        ''' ModData sets this to the grid row it last copied into the edit containers.
        ''' </summary>
        Friend nowGridRow As DataGridViewRow                                                  '当前表头行.

        ''' <summary>
        ''' Unless copying, the five edit containers are cleared first. With blCopy the shown values
        ''' stay as the start of the new record. The system number is set to 0 and the state to
        ''' bsNew only after oAddData succeeds. SavData reads 0 as a record that needs a new number.
        ''' </summary>
        Public Function AddData(ByVal blCopy As Boolean) As Boolean Implements Model.IEditForm.AddData '新增
            ' Like every method here, it works on the active MDI child of ufrmMain, and the cast
            ' needs that child to be a ufrmRepOne.
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                '当前表头对象.
                    If Not blCopy Then
                        ClearControl(EditContain1)
                        ClearControl(EditContain2)
                        ClearControl(EditContain3)
                        ClearControl(EditContain4)
                        ClearControl(EditContain5)
                    End If

                    If .oAddData() Then
                        .SystemNumberLabel.Text = "0"
                        '设置状态
                        .BillState = ufrmRepOne.TBillState.bsNew

                        Return True
                    End If
                End With
            End With

            Return False
        End Function

        ''' <summary>
        ''' Shows the approval history of the current record in a modal ufrmShowtip. It lists the
        ''' rows of tbsysevent whose sysbh equals the shown system number, excluding 0 and 1, in
        ''' date order. The number text goes straight into the condition, and the method returns
        ''' True once the dialog closes.
        ''' </summary>
        Public Function LookFlow(ByVal modelBH As Long, ByVal intSYSBH As Long) As Boolean Implements Model.IEditForm.LookFlow '审批流程
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)

                    Dim ufrmSearchFlow As New ufrmShowtip
                    ufrmSearchFlow.thisCheck = False
                    ufrmSearchFlow.thisImport = False
                    ufrmSearchFlow.thisCondition = False
                    ufrmSearchFlow.thisFilter = ""
                    ufrmSearchFlow.thisSql("dat 日期,empno 工号,empnam 姓名,shtyp 事件类别,eventstr 事件描述,myadvice 处理意见,sysbh", _
                                          "(sysbh<>0) and (sysbh<>1) and (sysbh=" & .SystemNumberLabel.Text & ")", _
                                          "order by dat") = "tbsysevent"         '查單頭

                    ufrmSearchFlow.Tag = .Tag
                    ufrmSearchFlow.ShowDialog()
                    ufrmSearchFlow.Dispose()
                    Return True

                End With
            End With
        End Function

        '-----------------------
        '審核數據功能
        '-----------------------
        Public Function ChkData(ByVal conTmp As Control) As Boolean Implements Model.IEditForm.ChkData '審核
            ' Opens cmsPop under the given control, then shows only the items tagged A, B, C or D
            ' and hides every other item. UnChkData does the same for E to H.
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                '当前表头对象.

                    '------------------------
                    '此处自動显示審核下拉菜单
                    '------------------------
                    Dim myPoint As Point

                    ' Point (0, Height) is in the control's own coordinates, so the menu opens at
                    ' the control's bottom-left corner.
                    myPoint.X = 0
                    myPoint.Y = conTmp.Height
                    .cmsPop.Show(conTmp, myPoint)
                    For iTmp As Integer = 0 To .cmsPop.Items.Count - 1
                        .cmsPop.Items(iTmp).Visible = False
                        If .cmsPop.Items(iTmp).Tag.ToString.Trim = "A" Or _
                            .cmsPop.Items(iTmp).Tag.ToString.Trim = "B" Or _
                            .cmsPop.Items(iTmp).Tag.ToString.Trim = "C" Or _
                            .cmsPop.Items(iTmp).Tag.ToString.Trim = "D" Then
                            .cmsPop.Items(iTmp).Visible = True
                        End If
                    Next
                End With
            End With

            Return True
        End Function

        Public Function UnChkData(ByVal conTmp As Control) As Boolean Implements Model.IEditForm.UnChkData '反審核
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                '当前表头对象.
                    '------------------------
                    '此处自動显示反審核下拉菜单
                    '------------------------
                    Dim myPoint As Point

                    myPoint.X = 0
                    myPoint.Y = conTmp.Height
                    .cmsPop.Show(conTmp, myPoint)
                    For iTmp As Integer = 0 To .cmsPop.Items.Count - 1
                        .cmsPop.Items(iTmp).Visible = False
                        If .cmsPop.Items(iTmp).Tag.ToString.Trim = "E" Or _
                            .cmsPop.Items(iTmp).Tag.ToString.Trim = "F" Or _
                            .cmsPop.Items(iTmp).Tag.ToString.Trim = "G" Or _
                            .cmsPop.Items(iTmp).Tag.ToString.Trim = "H" Then
                            .cmsPop.Items(iTmp).Visible = True
                        End If
                    Next
                End With
            End With

            Return True
        End Function

        ''' <summary>
        ''' Deletion returns False without a message when a delete limit is set and the record
        ''' matches it. After a successful delete, btnAdd_Click puts the form into a fresh
        ''' new-record state.
        ''' </summary>
        Public Function DelData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.DelData '删除
            '进行約束条件判断 or 数据完整性检查
            Dim sqlstr As String = ""
            Dim strTmp As String = ""

            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                '当前表头对象.

                    ' The four HJn_DELLIMIT conditions are joined with or. The first stays bare
                    ' and the later ones are put in parentheses. With HJ1 a=1 and HJ2 b=2 the
                    ' result is (a=1 or (b=2)), and with none set it is (1=1).
                    sqlstr = returnStr(readValue(.myhashTab("HJ1_DELLIMIT"), "").ToString.Trim = "", sqlstr, readValue(.myhashTab("HJ1_DELLIMIT"), "").ToString.Trim)
                    sqlstr = returnStr(.myhashTab("HJ2_DELLIMIT").ToString.Trim = "", sqlstr, returnStr(sqlstr.Trim <> "", sqlstr & " or (", "(") + .myhashTab("HJ2_DELLIMIT").ToString.Trim + ")")
                    sqlstr = returnStr(.myhashTab("HJ3_DELLIMIT").ToString.Trim = "", sqlstr, returnStr(sqlstr.Trim <> "", sqlstr & " or (", "(") + .myhashTab("HJ3_DELLIMIT").ToString.Trim + ")")
                    sqlstr = returnStr(.myhashTab("HJ4_DELLIMIT").ToString.Trim = "", sqlstr, returnStr(sqlstr.Trim <> "", sqlstr & " or (", "(") + .myhashTab("HJ4_DELLIMIT").ToString.Trim + ")")

                    sqlstr = IIf(sqlstr.Trim.Trim = "", "(1=1)", "(" & sqlstr & ")")
                    ' Returns the key only if the record with number intBH also meets the limits,
                    ' so a nonblank result means the record is locked against deletion.
                    strTmp = getFieldValue(.myhashTab("MASTTAB").ToString.Trim, .myhashTab("MASTKEY").ToString.Trim, _
                                          " where (" & .myhashTab("MASTKEY").ToString.Trim + "=" + intBH.ToString.Trim + ") and " & sqlstr)

                    If sqlstr.Trim <> "(1=1)" And strTmp.Trim <> "" Then
                        Return False
                    Else
                        If .oDelData() Then
                            .btnAdd_Click(Nothing, Nothing)
                            Return True
                        End If
                    End If

                End With
            End With

            Return False
        End Function

        ''' <summary>
        ''' A blank path from expFileDialog means the user cancelled, and False is returned without
        ''' exporting. Otherwise the given grid is written to the file, with the active form's
        ''' caption as title.
        ''' </summary>
        Public Function ExpData(ByVal intBH As Long, ByVal grdView As DataGridView) As Boolean Implements Model.IEditForm.ExpData '导出
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                       '当前表头对象.

                    Dim strFile As String
                    strFile = expFileDialog()
                    If Not strFile.Trim = "" Then
                        intoExcel(My.Forms.ufrmMain.ActiveMdiChild, grdView, My.Forms.ufrmMain.ActiveMdiChild.Text, strFile)
                        Return True
                    End If
                End With
            End With
            Return False
        End Function

        ''' <summary>
        ''' Opens ufrmAdvance modally and returns whatever pubStrTmp2 holds afterwards. pubStrTmp2
        ''' is cleared first, so a dialog that sets nothing yields an empty string. pubStrTmp1 is
        ''' set to the grid table before the dialog opens.
        ''' </summary>
        Public Function FindData(ByVal intBH As Long, Optional ByVal isMain As Boolean = True) As String Implements Model.IEditForm.FindData    '查询
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                       '当前表头对象.

                    '别的查询窗口统一了 比如：
                    'srcTab -> 表明
                    'srcFie -> 字段名 搜索该字段相关的记录.
                    pubStrTmp1 = .myhashTab("MGRDTAB")
                    pubStrTmp2 = ""

                    Dim frmAdvance As New ufrmAdvance
                    frmAdvance.Tag = .Tag
                    frmAdvance.ShowDialog()
                    frmAdvance.Dispose()
                    Return pubStrTmp2

                End With
            End With
        End Function

        ''' <summary>
        ''' Returns the result of oImpData. The record number argument is not passed on.
        ''' </summary>
        Public Function ImpData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.ImpData               '导入
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)                    '当前表头对象.
                    If .oImpData() Then Return True
                End With
            End With
            Return False
        End Function

        ''' <summary>
        ''' Returns False when the grid has no current row. Otherwise ShowValue fills each of the
        ''' five containers from that row, the system number is set from the row's MASTKEY cell
        ''' (blank if null), and the row is kept in nowGridRow.
        ''' </summary>
        Public Function ModData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.ModData               '修改//：顯示单头資料
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)            '当前表头对象.
                    If .ReportGrid.CurrentRow Is Nothing Then Return False
                    ShowValue(Me.EditContain1, My.Forms.ufrmMain.ActiveMdiChild, .ReportGrid, 0)
                    ShowValue(Me.EditContain2, My.Forms.ufrmMain.ActiveMdiChild, .ReportGrid, 0)
                    ShowValue(Me.EditContain3, My.Forms.ufrmMain.ActiveMdiChild, .ReportGrid, 0)
                    ShowValue(Me.EditContain4, My.Forms.ufrmMain.ActiveMdiChild, .ReportGrid, 0)
                    ShowValue(Me.EditContain5, My.Forms.ufrmMain.ActiveMdiChild, .ReportGrid, 0)
                    .SystemNumberLabel.Text = readValue(.ReportGrid.CurrentRow.Cells.Item(.myhashTab("MASTKEY")).Value, "")

                    '紀錄當前行
                    nowGridRow = .ReportGrid.CurrentRow
                End With
                Return True
            End With
        End Function

        ''' <summary>
        ''' Only prepares printing: the report file name goes into pubStrTmp1, the preview title
        ''' into pubStrTmp2 and the data sources into pubTempHash1. pubStrTmp3 and pubTempHash1 are
        ''' reset first. The report itself is not shown here.
        ''' </summary>
        Public Function PrtData(ByVal intBH As Long, Optional ByVal lockTab As DataTable = Nothing) As Boolean Implements Model.IEditForm.PrtData            '打印
            With My.Forms.ufrmMain
                With CType(.ActiveMdiChild, ufrmRepOne)            '当前表头对象.
                    pubStrTmp3 = ""
                    pubTempHash1.Clear()

                    ' VB Or evaluates both sides, so oPrtData(10) is called even when PrintRepName
                    ' is blank. Either a blank name or a False result returns False.
                    If PrintRepName = "" Or _
                    Not .oPrtData(10) Then Return False        '権限控管.

                    pubStrTmp1 = PrintRepName           '設定報表文件
                    pubStrTmp2 = readValue("打印預覽——", ShowTyp) & .myhashTab("MODNAM")
                    '//设置数据源.- main table.
                    Dim sDataSource As New ReportDataSource
                    ' The main table is always registered as DataSet1, so the report's dataset
                    ' must carry that name.
                    sDataSource.Name = "DataSet1"         ' 注意要加入报表 Properties\dataset1.rdlc
                    sDataSource.Value = Mainds.Tables(.myhashTab("MASTTAB"))
                    ' Keys are fixed per slot: 1 for the main table and 2 to 6 for the five
                    ' details, so skipped details leave gaps. With only the second detail set, the
                    ' keys are 1 and 3.
                    pubTempHash1.Add(1, sDataSource)

                    '//第一笔detail table.
                    If Not readValue(.myhashTab("DETTAB1"), "") = "" And Not prtdetTab1 = "" Then
                        sDataSource = New ReportDataSource
                        sDataSource.Name = prtdetTab1         ' 注意要加入报表 Properties\dataset1.rdlc
                        sDataSource.Value = Mainds.Tables(prtdetTab1)
                        pubTempHash1.Add(2, sDataSource)
                    End If
                    '//第二笔detail table.
                    If Not readValue(.myhashTab("DETTAB2"), "") = "" And Not prtdetTab2 = "" Then
                        sDataSource = New ReportDataSource
                        sDataSource.Name = prtdetTab2         ' 注意要加入报表 Properties\dataset1.rdlc
                        sDataSource.Value = Mainds.Tables(prtdetTab2)
                        pubTempHash1.Add(3, sDataSource)
                    End If

                    '//第三笔detail table.
                    If Not readValue(.myhashTab("DETTAB3"), "") = "" And Not prtdetTab3 = "" Then
                        sDataSource = New ReportDataSource
                        sDataSource.Name = prtdetTab3         ' 注意要加入报表 Properties\dataset1.rdlc
                        sDataSource.Value = Mainds.Tables(prtdetTab3)
                        pubTempHash1.Add(4, sDataSource)
                    End If
                    '//第四笔detail table.
                    If Not readValue(.myhashTab("DETTAB4"), "") = "" And Not prtdetTab4 = "" Then
                        sDataSource = New ReportDataSource
                        sDataSource.Name = prtdetTab4         ' 注意要加入报表 Properties\dataset1.rdlc
                        sDataSource.Value = Mainds.Tables(prtdetTab4)
                        pubTempHash1.Add(5, sDataSource)
                    End If
                    '//第五笔detail table.
                    If Not readValue(.myhashTab("DETTAB5"), "") = "" And Not prtdetTab5 = "" Then
                        sDataSource = New ReportDataSource
                        sDataSource.Name = prtdetTab5         ' 注意要加入报表 Properties\dataset1.rdlc
                        sDataSource.Value = Mainds.Tables(prtdetTab5)
                        pubTempHash1.Add(6, sDataSource)
                    End If

                End With
            End With
            Return True
        End Function

    End Class

End Class
