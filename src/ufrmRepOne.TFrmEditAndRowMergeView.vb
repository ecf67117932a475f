' Connects the report and entry form to the shared edit-form callbacks, and supplies a grid that
' draws runs of equal values as one merged cell. Each TFrmEdit method acts on whatever form is the
' active MDI child of ufrmMain, cast to ufrmRepOne, so it must only be called while such a form is
' active. The form's settings are read by key from its myhashTab, such as MASTTAB, MASTKEY, BH and
' the HJn_XGLIMIT conditions. Work is handed on to shared helpers and globals such as
' getFieldValue, exeProc, pubComm1 and pubTempHash1. RowMergeView takes over cell painting only
' when isMergeModel is set.
Imports System.Collections.Generic

Imports Model
Imports System.Data.OleDb

Imports System.Drawing
Imports System.Data

Imports MicoLibrary
Imports MicoLibrary.sysUtils

Partial Public Class ufrmRepOne

    Inherits MicoLibrary.ufrmCommon


    ''' <summary>
    ''' SavData moves the form to bsBrowse after a successful save.
    ''' </summary>
    Public Enum TBillState
        bsNew
        bsBrowse
    End Enum


    ''' <summary>
    ''' Every member resolves its form afresh from ufrmMain.ActiveMdiChild instead of holding a
    ''' reference, so it always works on the form that is active at the moment of the call.
    ''' </summary>
    Public Class TFrmEdit
        Implements Model.IEditForm

        ''' <summary>
        ''' Refuses the save when the stored record intBH matches any of the form's edit-lock
        ''' conditions. Otherwise it gives a new record a number and saves it through the form's
        ''' oSavData.
        ''' </summary>
        Public Function SavData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.SavData
            Dim oAppForm As System.Windows.Forms.Form = ufrmMain
            Dim oForm As ufrmRepOne = CType(ufrmMain.ActiveMdiChild, ufrmRepOne)

            Dim reStr As String = ""
            Dim strTmp As String = ""

            ' Joins the non-empty HJ1..HJ4 limits with "or". HJ1 is added bare and the others in
            ' parentheses. For example, HJ1 "A=1" and HJ2 "B=2" give "A=1 or (B=2)", which is then
            ' wrapped as "(A=1 or (B=2))". When all four are empty the clause becomes "(1=1)".
            reStr = returnStr(readValue((oForm.myhashTab.Item("HJ1_XGLIMIT")), "").ToString.Trim = "", reStr, (readValue((oForm.myhashTab.Item("HJ1_XGLIMIT")), "").ToString.Trim))
            reStr = returnStr(oForm.myhashTab.Item("HJ2_XGLIMIT").ToString.Trim = "", reStr, returnStr(reStr.Trim = "", reStr & " (", reStr & " or (") & oForm.myhashTab.Item("HJ2_XGLIMIT").ToString.Trim & ")")
            reStr = returnStr(oForm.myhashTab.Item("HJ3_XGLIMIT").ToString.Trim = "", reStr, returnStr(reStr.Trim = "", reStr & " (", reStr & " or (") & oForm.myhashTab.Item("HJ3_XGLIMIT").ToString.Trim & ")")
            reStr = returnStr(oForm.myhashTab.Item("HJ4_XGLIMIT").ToString.Trim = "", reStr, returnStr(reStr.Trim = "", reStr & " (", reStr & " or (") & oForm.myhashTab.Item("HJ4_XGLIMIT").ToString.Trim & ")")
            reStr = IIf(reStr.Trim.Trim = "", "(1=1)", "(" & reStr & ")")
            ' Looks up the key of the master-table row with this number that also meets the
            ' combined condition. A non-empty result means the record is locked.
            strTmp = getFieldValue(oForm.myhashTab.Item("MASTTAB").ToString.Trim, oForm.myhashTab.Item("MASTKEY").ToString.Trim, " where (" & oForm.myhashTab.Item("MASTKEY").ToString.Trim & "=" & intBH.ToString.Trim & ") and " & reStr)


            ' The "(1=1)" test lets a form with no limits save, even though every row matches that
            ' clause.
            If (reStr.Trim <> "(1=1)") And Not (strTmp.Trim = "") Then
                MsgBox(readValue("操作失败,本笔资料不允许被修改和存储！", ShowTyp))
                Return False
            End If


            ' The current number is kept so it can be put back if the save fails.
            strTmp = oForm.SystemNumberLabel.Text.Trim
            If oForm.SystemNumberLabel.Text.Trim = "0" Or oForm.SystemNumberLabel.Text.Trim = "" Then
                ' "0" or blank marks a record not yet numbered. GetNewNO(0) asks the getNumber
                ' procedure for a number on the MASTKEY column.
                oForm.SystemNumberLabel.Text = GetNewNO(0)
            End If

            If oForm.oSavData Then
                oForm.BillState = TBillState.bsBrowse
                Return True
            Else
                ' Putting back the old number leaves a failed new record unnumbered, so the next
                ' attempt asks for a fresh number again.
                oForm.SystemNumberLabel.Text = strTmp

                Return False
            End If

        End Function

        ''' <summary>
        ''' Copies every myhashTab entry into the shared pubTempHash1, after clearing it, and puts
        ''' the MGRDTAB value in pubStrTmp1. Both are filled before the ufrmSX dialog opens modally
        ''' with this form's Tag. Always returns True.
        ''' </summary>
        Public Function SysSetup() As Boolean Implements Model.IEditForm.SysSetup

            Dim oAppForm As System.Windows.Forms.Form = ufrmMain
            Dim oForm As ufrmRepOne = CType(ufrmMain.ActiveMdiChild, ufrmRepOne)

            Dim oSetup As ufrmSX
            pubTempHash1.Clear()
            For i As Integer = 0 To oForm.myhashTab.Count - 1
                pubTempHash1.Add(oForm.myhashTab.Keys(i), oForm.myhashTab.Values(i))
            Next

            pubStrTmp1 = oForm.myhashTab("MGRDTAB")

            oSetup = New ufrmSX
            oSetup.Tag = oForm.Tag
            oSetup.ShowDialog()

            Return True

        End Function

        Public Function SavFormat(ByVal blDel As Boolean, ByVal grdView As DataGridView) As Boolean Implements Model.IEditForm.SavFormat
            Dim oAppForm As System.Windows.Forms.Form = ufrmMain
            Dim oForm As ufrmRepOne = CType(ufrmMain.ActiveMdiChild, ufrmRepOne)

            ' The shared readers are closed before saveGridFormat runs.
            If Not (pubRead1 Is Nothing) Then pubRead1.Close()
            If Not (pubRead2 Is Nothing) Then pubRead2.Close()
            ' The format key is normally the form's BH. When BH is "190100" and the grid is not
            ' ReportGrid, the record's system number is used instead, so each record keeps its own
            ' layout for that grid. blDel chooses between removing and storing the layout.
            saveGridFormat(IIf((oForm.myhashTab.Item("BH") = "190100" And grdView.Name <> "ReportGrid"), oForm.SystemNumberLabel.Text.Trim, oForm.myhashTab.Item("BH")), grdView.Tag.ToString.Trim, pubEmpNo, grdView.Name, grdView.Columns, blDel)

            MsgBox(returnStr(blDel, readValue("自定義的格式已被撤消！", ShowTyp), readValue("表格格式已被記憶！", ShowTyp)))
            Return True
        End Function

        Public Function RefreshScreen() As Boolean Implements Model.IEditForm.RefreshScreen
            Dim oAppForm As System.Windows.Forms.Form = ufrmMain
            Dim oForm As ufrmRepOne = CType(ufrmMain.ActiveMdiChild, ufrmRepOne)

            ' Runs the form's load handler again with no sender before oRefresh, so settings are
            ' reloaded before the data is refreshed.
            oForm.ufrmRepOne_Load(Nothing, Nothing)
            oForm.oRefresh()

            Return True

        End Function

        Friend Function GetNewNO(ByVal blNum As Integer) As String
            Dim oAppForm As System.Windows.Forms.Form = ufrmMain
            Dim oForm As ufrmRepOne = CType(ufrmMain.ActiveMdiChild, ufrmRepOne)

            Dim sqcP As New OleDbParameter
            Dim sqcP_1 As New OleDbParameter, sqcP_2 As New OleDbParameter, sqcP_3 As New OleDbParameter, sqcP_4 As New OleDbParameter
            Dim strTmp As String

            sqcP.ParameterName = "@P1"
            sqcP.Size = 20
            sqcP.OleDbType = OleDbType.VarChar
            sqcP.Direction = ParameterDirection.Input
            sqcP.Value = oForm.myhashTab.Item("MASTTAB")

            sqcP_1.ParameterName = "@P2"
            sqcP_1.Size = 20
            sqcP_1.OleDbType = OleDbType.VarChar
            sqcP_1.Direction = ParameterDirection.Input
            If blNum = 0 Then
                sqcP_1.Value = oForm.myhashTab.Item("MASTKEY")
            Else
                sqcP_1.Value = oForm.myhashTab.Item("MAXKEY")
            End If

            sqcP_2.ParameterName = "@P3"
            sqcP_2.OleDbType = OleDbType.Integer
            sqcP_2.Direction = ParameterDirection.Input
            sqcP_2.Value = blNum

            sqcP_3.ParameterName = "@P4"
            sqcP_3.Size = 500
            sqcP_3.OleDbType = OleDbType.VarChar
            sqcP_3.Direction = ParameterDirection.Input
            If blNum = 0 Then
                sqcP_3.Value = "(1=1)"
            Else
                sqcP_3.Value = oForm.myhashTab.Item("MAXCON")
            End If

            sqcP_4.ParameterName = "@P5"
            sqcP_4.Size = 20
            sqcP_4.OleDbType = OleDbType.VarChar
            ' @P5 is the output. Its value is read back from pubComm1 after exeProc runs, not from
            ' sqcP_4.
            sqcP_4.Direction = ParameterDirection.Output
            sqcP_4.Value = ""

            exeProc("getNumber", False, sqcP, sqcP_1, sqcP_2, sqcP_3, sqcP_4)
            ' A DBNull result becomes an empty string.
            strTmp = returnStr(IsDBNull(pubComm1.Parameters("@P5").Value), "", pubComm1.Parameters("@P5").Value)
            Return strTmp
        End Function

        Friend Function ModTitle(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim strTitle As String

            ' The prompt starts with the current header. A blank entry, or a cancel, keeps the old
            ' header and returns False.
            strTitle = InputBox(readValue("請輸入新標題：", ShowTyp), readValue("輸入", ShowTyp), dgvTmp.Columns.Item(intCol).HeaderText)
            If ((strTitle.Trim) <> "") Then
                dgvTmp.Columns.Item(intCol).HeaderText = strTitle.Trim
                Return True
            Else
                Return False
            End If
        End Function

        Friend Function ModWidth(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim strTitle As String

            ' InputBox returns "" when cancelled, so the width stays unchanged, as it does for any
            ' non-numeric entry.
            strTitle = InputBox(readValue("請輸入新列寬：", ShowTyp), readValue("輸入", ShowTyp), dgvTmp.Columns.Item(intCol).Width.ToString)
            If IsNumeric(strTitle.Trim) Then
                dgvTmp.Columns.Item(intCol).Width = CInt(strTitle.Trim)
                Return True
            Else
                Return False
            End If
        End Function

        Friend Function ModFrozen(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim strTitle As String

            ' The prompt starts with the column's current frozen state. Only "yes" or "no" is
            ' accepted, in any case and with spaces trimmed. Any other entry changes nothing.
            strTitle = returnStr(dgvTmp.Columns.Item(intCol).Frozen, "Yes", "No")
            strTitle = InputBox(readValue("凍結請輸入Yes 反凍結請輸入No     ：", ShowTyp), readValue("輸入", ShowTyp), strTitle)
            If ((strTitle.ToUpper.Trim = "YES") Or (strTitle.ToUpper.Trim = "NO")) Then
                dgvTmp.Columns.Item(intCol).Frozen = (strTitle.ToUpper.Trim = "YES")
                Return True
            Else
                Return False
            End If
        End Function

        Friend Function ModShow(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim strTitle As String

            ' The user gives a 1-based position and DisplayIndex is 0-based, so an entry of 3
            ' becomes 2. A value outside the column range is held to the first or last position,
            ' and a non-numeric one changes nothing.
            strTitle = InputBox(readValue("請輸入列顯示的新順序號(比如想顯示為第3列，則在下面輸入數字3即可)：", ShowTyp), readValue("輸入", ShowTyp), (dgvTmp.Columns.Item(intCol).DisplayIndex + 1).ToString)
            If IsNumeric(strTitle.Trim) Then
                dgvTmp.Columns.Item(intCol).DisplayIndex = Math.Min(Math.Max(CInt(strTitle) - 1, 0), dgvTmp.ColumnCount - 1)
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Resets only the direct children of EditContain; nested containers are not searched.
        ''' Controls are matched by exact type name, so a subclass with a different name is skipped.
        ''' Dates are reset to today.
        ''' </summary>
        Private Sub ClearControl(ByVal EditContain As Control)

            If Not EditContain Is Nothing Then
                For Each cctl As Control In EditContain.Controls
                    If cctl.GetType.Name = "TextBox" Then
                        cctl.Text = ""
                    ElseIf cctl.GetType.Name = "ComboBox" Then
                        CType(cctl, ComboBox).SelectedIndex = -1
                    ElseIf cctl.GetType.Name = "DateTimePicker" Then
                        CType(cctl, DateTimePicker).Value = Today
                    ElseIf cctl.GetType.Name = "CheckBox" Then
                        CType(cctl, CheckBox).Checked = False
                    End If
                Next
            End If

        End Sub

    End Class
    ''' <summary>
    ''' When isMergeModel is True, cells in the columns listed in MergeColumnNames that hold the
    ''' same value as their neighbours above and below are drawn as one block, with the text placed
    ''' once across the whole run.
    ''' </summary>
    Public Class RowMergeView
        Inherits DataGridView


        Private _mergecolumnname As New List(Of String)()
        Private blMerge As Boolean = False

        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' 需要合并的列集合
        ''' </summary>
        Public Property MergeColumnNames() As List(Of String)
            Get
                Return _mergecolumnname
            End Get
            Set(ByVal value As List(Of String))
                _mergecolumnname = value
            End Set
        End Property

        ''' <summary>
        ''' 是否自动判断合并 true为自动判断 
        ''' </summary>
        Public Property isMergeModel() As Boolean
            Get
                Return blMerge
            End Get
            Set(ByVal value As Boolean)
                blMerge = value
            End Set
        End Property

        ''' <summary>
        '''  CellPainting 单元格进程绘图事件
        ''' </summary>
        Protected Overrides Sub OnCellPainting(ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs)
            ' Calls the base method only here. In merge mode the base method is skipped, so
            ' CellPainting event handlers are not raised.
            If Not isMergeModel Then
                MyBase.OnCellPainting(e)
                Return
            Else
                ' Header cells and empty cells are not handled, so the grid paints them in the
                ' usual way.
                If e.RowIndex > -1 And e.ColumnIndex > -1 And e.Value IsNot Nothing Then

                    Me.DrawCell(e)
                End If

            End If
        End Sub
        ''' <summary>
        ''' CellPrinting 绘制单元格内容以外的单元格的其他所有内容
        ''' </summary>
        Private Sub DrawCell(ByVal e As DataGridViewCellPaintingEventArgs)

            ' Changing the style here also sets the alignment PaintingFont uses. Cells with no
            ' alignment set are centered across the run.
            If e.CellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            End If

            Dim backBrush As SolidBrush = New SolidBrush(Me.GridColor)
            Dim backBrush2 As SolidBrush = New SolidBrush(Color.White)
            Dim foreBrush As SolidBrush = New SolidBrush(e.CellStyle.ForeColor)
            Dim i As Integer = 0
            Dim singleHeight As Integer
            Dim cellwidth As Integer = 0
            Dim count As Integer = 0
            If MergeColumnNames.Contains(Me.Columns(e.ColumnIndex).Name) And Not e.RowIndex = -1 Then


                Dim rect As Rectangle = e.CellBounds
                cellwidth = rect.Width

                Dim linepen As New Pen(backBrush)
                Dim cellContent As String = CType(e.Value, String)
                Dim previewContent As String = CType(Me.CurrentRow?.Cells(e.ColumnIndex).Value, String)

                ' Counts equal values downward from this row, including the row itself. The count
                ' stops at a null or a different value. For example, rows "A","A","A" painted at
                ' the middle row give count 2 here and i 2 below.
                For RowIndex As Integer = e.RowIndex To Rows.Count - 1

                    If Me.Rows(RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
                        Exit For
                    End If
                    If Me.Rows(RowIndex).Cells(e.ColumnIndex).Value.ToString.Equals(cellContent) Then

                        count += 1
                        If Not e.RowIndex = RowIndex Then
                            cellwidth = cellwidth
                            IIf(cellwidth < Me.Rows(RowIndex).Cells(e.ColumnIndex).Size.Width, cellwidth, Me.Rows(RowIndex).Cells(e.ColumnIndex).Size.Width)

                        End If

                    Else

                        Exit For
                    End If

                Next
                ' Counts equal values upward from this row, including the row itself, and stops
                ' at a null or a different value.
                For RowIndex As Integer = e.RowIndex To 0 Step -1

                    If Me.Rows(RowIndex).Cells(e.ColumnIndex).Value Is Nothing Then
                        Exit For
                    End If
                    If Me.Rows(RowIndex).Cells(e.ColumnIndex).Value.ToString.Equals(cellContent) Then
                        i += 1
                        If Not e.RowIndex = RowIndex Then
                            cellwidth = cellwidth
                            IIf(cellwidth < Me.Rows(RowIndex).Cells(e.ColumnIndex).Size.Width, cellwidth, Me.Rows(RowIndex).Cells(e.ColumnIndex).Size.Width)
                        End If

                    Else

                        Exit For

                    End If

                Next

                ' Both counts include the current row, so the run length is count + i - 1. In the
                ' example that is 2 + 2 - 1 = 3. A run of one is left to the default painting
                ' because Handled stays False.
                singleHeight = count + i - 1
                If singleHeight < 2 Then
                    Exit Sub
                End If
                If Me.Rows(e.RowIndex).Selected Then
                    backBrush2.Color = e.CellStyle.SelectionBackColor
                    foreBrush.Color = e.CellStyle.SelectionForeColor
                End If
                ' The cell is filled so the grid line between rows of the run is covered. Selected
                ' rows use the selection back color.
                e.Graphics.FillRectangle(backBrush2, e.CellBounds)

                ' The arguments are passed in this order: the upward count as UpRows, the downward
                ' count as DownRows, and the run length as count.
                PaintingFont(e, cellwidth, i, count, singleHeight)


                ' Only the last row of a run (downward count 1) draws the bottom line, so the run
                ' reads as one block. The right edge line is drawn on every row.
                If count = 1 Then
                    e.Graphics.DrawLine(linepen, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                    singleHeight = 0
                End If

                e.Graphics.DrawLine(linepen, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                e.Handled = True ' handled表示对图形绘制的操作已经完成

            End If


        End Sub

        ''' <summary>
        ''' Places the text relative to the whole run, not the single cell, assuming all rows share
        ''' this cell's height. Each row of the run works out the same position from its own bounds.
        ''' </summary>
        Private Sub PaintingFont(ByVal e As DataGridViewCellPaintingEventArgs, ByVal cellwidth As Integer, ByVal UpRows As Integer, ByVal DownRows As Integer, ByVal count As Integer)

            Dim foreBrush As SolidBrush = New SolidBrush(e.CellStyle.ForeColor)

            Dim singleHeight As Integer = e.Graphics.MeasureString(e.Value.ToString, e.CellStyle.Font).Height ' 单个的单元格内容高度
            Dim singleWidth As Integer = e.Graphics.MeasureString(e.Value.ToString, e.CellStyle.Font).Width
            Dim cellHeight As Integer = e.CellBounds.Height
            If e.CellStyle.Alignment = DataGridViewContentAlignment.BottomCenter Then
                ' Bottom alignments measure from the run's bottom, Y + cellHeight * DownRows. For
                ' the middle row at Y=40 with DownRows 2 and height 20, that is 80 - 14 = 66.
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + (cellwidth - singleWidth) / 2), CSng(e.CellBounds.Y + cellHeight * DownRows - singleHeight))
            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.BottomLeft Then
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X), CSng(e.CellBounds.Y + cellHeight * DownRows - singleHeight))

            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.BottomRight Then
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + cellwidth - singleWidth), CSng(e.CellBounds.Y + cellHeight * DownRows - singleHeight))

            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                ' Middle alignments step back UpRows - 1 rows to the run's top, then center within
                ' count rows. For rows of height 20, the middle of a 3-row run at Y=40, and text
                ' height 14: 40 - 20 + (60 - 14) / 2 = 43.
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + (cellwidth - singleWidth) / 2), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1) + (cellHeight * count - singleHeight) / 2))
            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft Then
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1) + (cellHeight * count - singleHeight) / 2))


            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + cellwidth - singleWidth), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1) + (cellHeight * count - singleHeight) / 2))

            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.TopCenter Then
                ' Top alignments place the text at the top of the run's first row.
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + (cellwidth - singleWidth) / 2), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1)))

            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.TopLeft Then
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1)))

            ElseIf e.CellStyle.Alignment = DataGridViewContentAlignment.TopRight Then
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + cellwidth - singleWidth), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1)))

            Else
                ' Any other alignment falls back to centering across the run.
                e.Graphics.DrawString(CType(e.Value, String), e.CellStyle.Font, foreBrush, CSng(e.CellBounds.X + (cellwidth - singleWidth) / 2), CSng(e.CellBounds.Y - cellHeight * (UpRows - 1) + (cellHeight * count - singleHeight) / 2))
            End If

        End Sub

    End Class

End Class
