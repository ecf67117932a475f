Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms
Imports MicoLibrary
Imports Model

Partial Public Class ufrmFindOne
    Inherits MicoLibrary.ufrmCommon

#Region "事件"
    ''' <summary>
    ''' Runs a search in three steps: oInitData rebuilds Buildwhe and Buildord, the SELECT text is
    ''' assembled into pubStrTmp1 and pubStrTmp2, and MainAdpt refills the master table. The default
    ''' oInitData always returns True, so the search is skipped only when an override returns False.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        If oInitData() Then

            ' The WHERE text starts as "(1=1)", so every later part can be appended as " and
            ' (...)" without checking whether it is the first part. An empty Limitwhe or Buildwhe
            ' adds nothing.
            pubStrTmp2 = " where (1=1) "
            pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB")

            pubStrTmp2 += returnStr(edtForm.Limitwhe = "", "", " and (" & edtForm.Limitwhe & ")")
            pubStrTmp2 += returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
            ' When the grid table and the search table differ, the filters are moved into a
            ' subquery. For example, with MASTKEY "id", CODENAM "code" and SEARCHTABNAM "s", the
            ' result is " where (1=1) and id in (select code from s where (1=1) and (...))". An
            ' empty MASTKEY falls back to sysbh.
            If myhashTab("MGRDTAB").ToString = myhashTab("SEARCHTABNAM").ToString Then
                pubStrTmp2 = pubStrTmp2
            Else
                pubStrTmp2 = IIf(myhashTab("MASTKEY").ToString.Trim = "", " where (1=1) and sysbh", " where (1=1) and " & IIf(myhashTab("MASTKEY").ToString.Trim = "", "sysbh", myhashTab("MASTKEY").ToString.Trim)) & " in (select " & myhashTab("CODENAM") & " from " & myhashTab("SEARCHTABNAM") & pubStrTmp2 & ")"
            End If
            ' Buildord is appended with no separator. It comes from ORDERPX, so that value must
            ' carry its own leading space and ORDER BY.
            edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & pubStrTmp2 & edtForm.Buildord
            ' Replace is case-sensitive, which is why both @EMPNO and @EmpNo are listed; any other
            ' casing stays in the SQL. The values are pasted in as raw text with no quotes added.
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EMPNO", pubEmpNo)
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNo", pubEmpNo)
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNam", pubEmpNam)
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNo", pubDepNo)
            edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNam", pubDepNam)
            ' The table-name test ignores case, but the Replace calls below match only the exact
            ' spellings getYs1 and getYf1. The swap happens only when the grid already has
            ' columns. The first argument is dat1's year and month as six digits, and the second
            ' is the same year followed by 01.
            If (dgvView.ColumnCount > 0) And (sysUtils.readValue(myhashTab("MGRDTAB"), "").ToUpper = "getYs1".ToUpper Or sysUtils.readValue(myhashTab("MGRDTAB"), "").ToUpper = "getYf1".ToUpper) Then
                edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("getYs1", "getYs(" & Format(dat1.Value, "yyyyMM") & "," & (Format(dat1.Value, "yyyy") & "01").Replace(" ", "") & ")")
                edtForm.MainAdpt.SelectCommand.CommandText = edtForm.MainAdpt.SelectCommand.CommandText.Replace("getYf1", "getYf(" & Format(dat1.Value, "yyyyMM") & "," & (Format(dat1.Value, "yyyy") & "01").Replace(" ", "") & ")")
            End If
            ' The table is emptied before the fill, so a new search replaces the rows rather than
            ' adding to them. When ISBILL is "T", the table is cleared but not filled again, which
            ' leaves the grid empty.
            edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
            If myhashTab("ISBILL") <> "T" Then edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
            If chkFormat.Checked Then
                Me.dgvView.AutoResizeRows()
                Me.dgvView.AutoResizeColumns()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes the master table's grid edits back through MainAdpt. For bill modules (ISBILL "T")
    ''' nothing is written.
    ''' </summary>
    Private Sub ExceptShowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSavlist.Click
        If myhashTab("ISBILL") <> "T" Then
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
        End If
    End Sub

    ''' <summary>
    ''' Enter in the keyword box runs the same search as the Find button. The KeyEventArgs is passed
    ''' through as the event argument.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnFind_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Only the middle button does anything. pubStrTmp1 becomes "NoTrant" unless pubEmpTrant or T22
    ''' is "1", and pubStrTmp2 is set to the grid table. Both shared values are set before
    ''' dgvMouseUp is called.
    ''' </summary>
    Protected Friend Sub GridMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Middle Then
            pubStrTmp1 = IIf(Not (pubEmpTrant = "1" Or (myhashTab("T22") = "1")), "NoTrant", "") ''邮件
            pubStrTmp2 = myhashTab("MGRDTAB")
            dgvMouseUp(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Each approval number box (HJ1_GH to HJ4_GH) is tied to one signature picture box by
    ''' comparing control names. The sender must be a TextBox, or the cast throws. If names repeat,
    ''' the last match wins.
    ''' </summary>
    Private Sub PHandler(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pName As String = ""
        Dim curPic As PictureBox
        If Not edtForm.HJ1_GH Is Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ1_GH.Name Then
                pName = edtForm.HJ1_GH.Text.Trim
                curPic = picSign1
            End If
        End If

        If Not edtForm.HJ2_GH Is Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ2_GH.Name Then
                pName = edtForm.HJ2_GH.Text.Trim
                curPic = picSign2
            End If
        End If

        If Not edtForm.HJ3_GH Is Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ3_GH.Name Then
                pName = edtForm.HJ3_GH.Text.Trim
                curPic = picSign3
            End If
        End If

        If Not edtForm.HJ4_GH Is Nothing Then
            If CType(sender, TextBox).Name = edtForm.HJ4_GH.Name Then
                pName = edtForm.HJ4_GH.Text.Trim
                curPic = picSign4
            End If
        End If

        ' A sender that matches none of the four boxes leaves every picture unchanged.
        If curPic Is Nothing Then Return

        If pName.Trim = "" Then
            curPic.Image = Nothing
        Else
            '先释放，再载入，不然真的读不到数据了
            Try
                curPic.Image = Nothing
                ' The image is read from t_cusfiles using the trimmed number. If that read fails,
                ' the Catch leaves the picture blank instead of showing an error.
                sysUtils.showPicout(curPic, "t_cusfiles", "files", "cus", pName.Trim)
            Catch ex As Exception
                curPic.Image = Nothing
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Does the same as the middle-click in GridMouseUp, but for the grid the context menu was
    ''' opened on, and with no mouse arguments.
    ''' </summary>
    Private Sub tsmShare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShare.Click
        pubStrTmp1 = IIf(Not (pubEmpTrant = "1" Or (myhashTab("T22") = "1")), "NoTrant", "") ''邮件
        pubStrTmp2 = myhashTab("MGRDTAB")
        dgvMouseUp(cmsMenu.SourceControl, Nothing)
    End Sub

    ''' <summary>
    ''' Only checking the box resizes the grid. Unchecking it keeps the current sizes.
    ''' </summary>
    Private Sub chkFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFormat.Click
        If chkFormat.Checked = True Then
            Me.dgvView.AutoResizeRows()
            Me.dgvView.AutoResizeColumns()
        End If
    End Sub
#End Region

    Partial Public Class TFrmEdit
        Implements Model.IEditForm

        Friend Mainds, Detds1, Detds2, Detds3 As DataSet 'PubEdtFrm_New.vb 使用 /* 给用户代码使用 */

        Friend FormKind As Int16                    '窗体类型(null)    0:无明细 1:一个明细带表头 2:一个明细 3:有两个明细 4:有三个明细 5-有四个明细
        Friend MultiChkBox As Boolean               '多选
        ''' <summary>
        ''' AddData clears the EditContain controls and ModData fills them from the current grid
        ''' row. oInitData creates StrbhControl, puts it on TabPage2 and uses TabPage2 as
        ''' EditContain1.
        ''' </summary>
        Friend EditContain1, EditContain2, EditContain3, EditContain4, EditContain5, StrbhControl As Control
        ''' <summary>
        ''' oInitData creates this adapter only while it is Nothing, so one adapter serves every
        ''' later search.
        ''' </summary>
        Friend MainAdpt As OleDb.OleDbDataAdapter                        '主表数据适配器
        ''' <summary>
        ''' An empty value makes btnFind_Click select "*".
        ''' </summary>
        Friend Mainsel As String = ""        '主表查询语句
        Friend Limitwhe As String = ""       '主表限制条件
        Friend Firstwhe As String = ""       '主表默认选中行
        ''' <summary>
        ''' oInitData rebuilds this on each search from the keyword box and the date range, and
        ''' btnFind_Click ANDs it after Limitwhe.
        ''' </summary>
        Friend Buildwhe As String = ""       '主表查询后的限制条件
        ''' <summary>
        ''' oPrtData saves this before its report chooser and restores it afterwards, so the chooser
        ''' leaves it unchanged.
        ''' </summary>
        Friend PrintRepName As String = ""
        Friend Buildord As String = "" '查询顺序
        Friend HJ1_Stat As Control ‘审批流程
        Friend HJ2_Stat As Control ‘审批流程
        Friend HJ3_Stat As Control ‘审批流程
        Friend HJ4_Stat As Control ‘审批流程
        ''' <summary>
        ''' PHandler compares the sender's Name with these controls to choose the signature picture
        ''' to reload.
        ''' </summary>
        Friend HJ1_GH As Control ‘cursg1
        Friend HJ2_GH As Control ‘cursg2
        Friend HJ3_GH As Control ‘cursg3
        Friend HJ4_GH As Control ‘cursg4
        Friend HJ1_User As Control ‘会计审核人
        Friend HJ2_User As Control ‘采购审批人
        Friend HJ3_User As Control ‘采购审核人
        Friend HJ4_User As Control ‘营业主管
        Friend HJ1_Date As Control ‘日期
        Friend HJ2_Date As Control ‘日期
        Friend HJ3_Date As Control ‘日期
        Friend HJ4_Date As Control ‘日期

        Friend prtdetTab1 As String = "" ‘分录表
        Friend prtdetTab2 As String = "" ‘分录表
        Friend prtdetTab3 As String = "" ‘分录表
        Friend prtdetTab4 As String = "" ‘分录表
        Friend prtdetTab5 As String = "" ‘分录表
        ''' <summary>
        ''' The print chooser in oPrtData is shown only when both repNam1 and repNam2 are non-empty.
        ''' </summary>
        Friend repNam1 As String = ""            '报表名称1
        Friend repNam2 As String = ""            '报表名称2
        Friend repNam3 As String = ""            '报表名称3
        Friend repNam4 As String = ""            '报表名称4
        Friend repNam5 As String = ""            '报表名称5
        Friend repfileNam1 As String = ""      '报表文件名1
        Friend repfileNam2 As String = ""      '报表文件名2
        Friend repfileNam3 As String = ""      '报表文件名3
        Friend repfileNam4 As String = ""      '报表文件名4
        Friend repfileNam5 As String = ""      '报表文件名5
        ''' <summary>
        ''' Set by ModData to the grid row whose values were last loaded into the edit controls.
        ''' </summary>
        Friend nowGridRow As DataGridViewRow '记录DataGridView的当前行

        ''' <summary>
        ''' Like every member here, it works on the active MDI child cast to ufrmFindOne, not on a
        ''' stored form. A different child type makes the cast throw. With blCopy True, the edit
        ''' fields are kept so that a copy starts from the shown values.
        ''' </summary>
        Public Function AddData(ByVal blCopy As Boolean) As Boolean Implements Model.IEditForm.AddData
            Dim frm As Form : frm = frm
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            If Not blCopy Then
                ClearControl(EditContain1)
                ClearControl(EditContain2)
                ClearControl(EditContain3)
                ClearControl(EditContain4)
                ClearControl(EditContain5)
            End If
            ' The key label becomes "0" and the state becomes bsNew only after oAddData agrees.
            ' Otherwise the state is left as it was.
            If mainFrm.oAddData Then
                mainFrm.lbSysbh.Text = "0"
                mainFrm.BillState = ufrmFindOne.TBillState.bsNew
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' The event list is keyed on the label's sysbh text. Keys 0 and 1 are excluded, so a new,
        ''' unsaved record (label "0") lists no events.
        ''' </summary>
        Public Function LookFlow(ByVal modelBH As Long, ByVal intSYSBH As Long) As Boolean Implements Model.IEditForm.LookFlow
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            Dim frmTmp As New ufrmShowTip ''单子事件
            frmTmp.thisCheck = False
            frmTmp.thisImport = False
            frmTmp.thisCondition = False
            frmTmp.thisFilter = ""
            frmTmp.thisSql("dat 日期,empno 工号,empnam 姓名,shtyp 事件类别,eventstr 事件描述,myadvice 处理意见,sysbh", "(sysbh<>0) and (sysbh<>1) and (sysbh=" & mainFrm.lbSysbh.Text & ")", "order by dat") = "tbsysevent"
            frmTmp.Tag = mainFrm.Tag
            frmTmp.ShowDialog()
            frmTmp.Dispose()
            Return True
        End Function

        ''' <summary>
        ''' The popup opens under the given control, and then only items tagged A to D stay visible.
        ''' Every item must have a Tag, or ToString throws. UnChkData does the same for tags E to H.
        ''' </summary>
        Public Function ChkData(ByVal conTmp As System.Windows.Forms.Control) As Boolean Implements Model.IEditForm.ChkData
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            Dim nPoint As New Point
            nPoint.X = 0
            nPoint.Y = conTmp.Height
            mainFrm.cmsPop.Show(conTmp, nPoint)
            For idx As Integer = 0 To mainFrm.cmsPop.Items.Count - 1
                '所有的可以切换的按钮
                mainFrm.cmsPop.Items(idx).Visible = False
                If mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "A" Or mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "B" Or mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "C" Or mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "D" Then
                    mainFrm.cmsPop.Items(idx).Visible = True
                End If
            Next
            Return True
        End Function
        Public Function UnChkData(ByVal conTmp As System.Windows.Forms.Control) As Boolean Implements Model.IEditForm.UnChkData
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            Dim nPoint As New Point
            nPoint.X = 0
            nPoint.Y = conTmp.Height
            mainFrm.cmsPop.Show(conTmp, nPoint)
            For idx As Integer = 0 To mainFrm.cmsPop.Items.Count - 1
                '所有的可以切换的按钮
                mainFrm.cmsPop.Items(idx).Visible = False
                If mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "E" Or mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "F" Or mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "G" Or mainFrm.cmsPop.Items(idx).Tag.ToString.Trim = "H" Then
                    mainFrm.cmsPop.Items(idx).Visible = True
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' Joins the four delete limits with "or". For example, HJ1 "a" and HJ2 "b" give "(a or
        ''' (b))", and all empty gives "(1=1)". Deletion is refused when limits exist and the record
        ''' matches one of them.
        ''' </summary>
        Public Function DelData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.DelData
            Dim sqlwhe As String = ""  '从表限制
            Dim sqlwhe1 As String = ""

            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            ' Only HJ1 goes through readValue with a default. HJ2 to HJ4 call ToString directly,
            ' so those keys must be present in myhashTab.
            sqlwhe = returnStr(readValue(mainFrm.myhashTab("HJ1_DELLIMIT"), "").ToString.Trim = "", sqlwhe, readValue(mainFrm.myhashTab("HJ1_DELLIMIT"), "").ToString.Trim) ''删除限制
            sqlwhe = returnStr(mainFrm.myhashTab("HJ2_DELLIMIT").ToString.Trim = "", sqlwhe, returnStr(sqlwhe.Trim <> "", sqlwhe & " or (", "(") & mainFrm.myhashTab("HJ2_DELLIMIT").ToString.Trim & ")")
            sqlwhe = returnStr(mainFrm.myhashTab("HJ3_DELLIMIT").ToString.Trim = "", sqlwhe, returnStr(sqlwhe.Trim <> "", sqlwhe & " or (", "(") & mainFrm.myhashTab("HJ3_DELLIMIT").ToString.Trim & ")")
            sqlwhe = returnStr(mainFrm.myhashTab("HJ4_DELLIMIT").ToString.Trim = "", sqlwhe, returnStr(sqlwhe.Trim <> "", sqlwhe & " or (", "(") & mainFrm.myhashTab("HJ4_DELLIMIT").ToString.Trim & ")")
            sqlwhe = IIf(sqlwhe.Trim.Trim = "", "(1=1)", "(" & sqlwhe & ")")

            sqlwhe1 = getFieldValue(mainFrm.myhashTab("MASTTAB").ToString.Trim, mainFrm.myhashTab("MASTKEY").ToString.Trim, " where (" & mainFrm.myhashTab("MASTKEY").ToString.Trim & "=" & intBH.ToString.Trim & ") and " & sqlwhe)

            ' A non-empty key value coming back means the record falls under a delete limit, so
            ' the delete is refused.
            If sqlwhe.Trim <> "(1=1)" And sqlwhe1.Trim <> "" Then
                Return False

            ElseIf mainFrm.oDelData Then
                ' After a delete, btnAdd_Click resets the form to a blank new record and sets the
                ' key label to "0". This is why Button2 reads the number before calling DelData.
                mainFrm.btnAdd_Click(Nothing, Nothing)
                Return True
            Else
                Return False
            End If
        End Function

        Public Function ExpData(ByVal intBH As Long, ByVal grdView As System.Windows.Forms.DataGridView) As Boolean Implements IEditForm.ExpData
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)

            ' An empty path means the save dialog was cancelled, so nothing is exported and the
            ' result is False.
            Dim strFile As String = sysUtils.expFileDialog
            If strFile.Trim <> "" Then
                sysUtils.intoExcel(mainFrm, grdView, mainFrm.Text, strFile)
                Return True
            Else
                Return False
            End If
        End Function
        ''' <summary>
        ''' The grid table goes to the dialog through pubStrTmp1, and pubStrTmp2 is cleared first.
        ''' The result is pubStrTmp2 as the dialog leaves it, which is empty if the dialog does not
        ''' set it.
        ''' </summary>
        Public Function FindData(ByVal intBH As Long, Optional ByVal isMain As Boolean = True) As String Implements Model.IEditForm.FindData
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            pubStrTmp1 = mainFrm.myhashTab("MGRDTAB")
            pubStrTmp2 = ""
            Dim frmFind As New ufrmAdvance
            frmFind.Tag = mainFrm.Tag
            frmFind.ShowDialog()
            frmFind.Dispose()
            Return pubStrTmp2
        End Function
        ''' <summary>
        ''' Only forwards to the form's oImpData hook, which returns True by default.
        ''' </summary>
        Public Function ImpData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.ImpData
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            Return mainFrm.oImpData
        End Function

        ''' <summary>
        ''' Returns False when the grid has no current row. Otherwise each edit container is filled
        ''' from that row, and the key label takes the row's MASTKEY cell.
        ''' </summary>
        Public Function ModData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.ModData
            Dim frm As Form : frm = ufrmMain
            Dim mainFrm As ufrmFindOne = CType(ufrmMain.ActiveMdiChild, ufrmFindOne)
            If mainFrm.dgvView.CurrentRow Is Nothing Then Return False
            ShowValue(EditContain1, mainFrm, mainFrm.dgvView, 0)
            ShowValue(EditContain2, mainFrm, mainFrm.dgvView, 0)
            ShowValue(EditContain3, mainFrm, mainFrm.dgvView, 0)
            ShowValue(EditContain4, mainFrm, mainFrm.dgvView, 0)
            ShowValue(EditContain5, mainFrm, mainFrm.dgvView, 0)

            mainFrm.lbSysbh.Text = readValue(mainFrm.dgvView.CurrentRow.Cells.Item(mainFrm.myhashTab("MASTKEY")).Value, "")
            Me.nowGridRow = mainFrm.dgvView.CurrentRow
            Return True
        End Function
    End Class

End Class
