Imports MicoLibrary
Imports MicoLibrary.sysUtils

Public Class ufrmZcgetzj
    Dim strDefsel As String
    ''' <summary>
    ''' Sets up edtForm for a report-style form and rebuilds Buildwhe from the current filter
    ''' controls. tvData_AfterSelect calls this right before it composes the select command, so the
    ''' filters come from the controls as they are at that moment. The function always returns True.
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Me.edtForm.FormKind = 1
        Me.edtForm.MultiChkBox = False
        Me.edtForm.PrintRepName = "repZczjb"
        Me.edtForm.MainAdpt = adtMain
        Me.edtForm.Mainds = DsMain
        Me.edtForm.Mainsel = "*"
        Dim strSql As String = ""
        ' Buildwhe is reset to "(1=1)" on every call. Each active filter can then be appended as "
        ' and (...)" without checking whether an earlier clause exists, and filters from a
        ' previous call never build up.
        Me.edtForm.Buildwhe = "(1=1)"
        ' For each of the hashtable entries ZD1 to ZD5 that names a non-blank column, the keyword
        ' adds " or (column like N" followed by what AddYh returns for the text wrapped in %
        ' signs. An entry that is blank adds nothing.
        If Me.TextBox1.Text.Trim <> "" Then
            strSql = strSql & _
                    returnStr(Me.myhashTab("ZD1").ToString.Trim <> "", " or (" & Me.myhashTab("ZD1").ToString.Trim & " like N" & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            strSql = strSql & _
                    returnStr(Me.myhashTab("ZD2").ToString.Trim <> "", " or (" & Me.myhashTab("ZD2").ToString.Trim & " like N" & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            strSql = strSql & _
                    returnStr(Me.myhashTab("ZD3").ToString.Trim <> "", " or (" & Me.myhashTab("ZD3").ToString.Trim & " like N" & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            strSql = strSql & _
                    returnStr(Me.myhashTab("ZD4").ToString.Trim <> "", " or (" & Me.myhashTab("ZD4").ToString.Trim & " like N" & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            strSql = strSql & _
                    returnStr(Me.myhashTab("ZD5").ToString.Trim <> "", " or (" & Me.myhashTab("ZD5").ToString.Trim & " like N" & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            ' Every fragment begins with " or ", so removing the first three characters drops the
            ' leading " or". For example, " or (A like …) or (B like …)" becomes " (A like …) or
            ' (B like …)".
            If strSql.Trim <> "" Then strSql = strSql.Substring(3, strSql.Length - 3)
        End If
        ' The OR terms are wrapped in one parenthesised group before being ANDed on, so they
        ' cannot bind with the other clauses. A blank keyword adds nothing here.
        Me.edtForm.Buildwhe = Me.edtForm.Buildwhe & returnStr(strSql.Trim = "", "", " and (" & strSql & ")")

        strSql = ""
        ' The range is applied only when chkDat is ticked and MASTDAT names a column. It uses the
        ' pickers' Text, which follows the custom yyyyMM format that the Shown handler sets for
        ' views other than vTbzclistz.
        If Me.chkDat.Checked And myhashTab("MASTDAT").ToString <> "" Then
            strSql = "(" & Me.myhashTab("MASTDAT").ToString.Trim & " between " & AddYh(StartDatePicker.Text, 3) & " and "
            strSql = strSql & AddYh(EndDatePicker.Text, 3) & ")"
        End If
        Me.edtForm.Buildwhe = Me.edtForm.Buildwhe & returnStr(strSql.Trim = "", "", " and (" & strSql & ")")

        ' Load adds the items in a fixed order: 是 at index 0, 否 at index 1, then a blank item.
        ' Index 0 keeps rows with JTZJ = 1, and index 1 keeps rows with JTZJ = 0 or null, because
        ' isnull maps null to 0. The blank item, or no selection (-1), adds no clause.
        If cmbCX_SFJT.SelectedIndex = 0 Then
            strSql = "(isnull(JTZJ,0)=1)"
        ElseIf cmbCX_SFJT.SelectedIndex = 1 Then
            strSql = "(isnull(JTZJ,0)=0)"
        Else
            strSql = ""
        End If
        Me.edtForm.Buildwhe = Me.edtForm.Buildwhe & returnStr(strSql = "", "", " and (" & strSql & ")")

        ' The chosen method matches either ZJFF or ZJFF1, with nulls compared as empty strings.
        ' Choosing the blank item that Load appends turns this filter off.
        If cmbCX_ZJFF.Text <> "" Then
            strSql = "((isnull(ZJFF,N'')=N" & AddYh(cmbCX_ZJFF.Text, 3) & ") or " & _
                        "(isnull(ZJFF1,N'')=N" & AddYh(cmbCX_ZJFF.Text, 3) & "))"
        Else
            strSql = ""
        End If
        Me.edtForm.Buildwhe = Me.edtForm.Buildwhe & returnStr(strSql = "", "", " and (" & strSql & ")")

        ' Matches JFLB or EXP3 in the same way, with nulls compared as empty strings. A blank
        ' selection adds no clause.
        If cmbJFFX.Text <> "" Then
            strSql = "((isnull(JFLB,N'')=N" & AddYh(cmbJFFX.Text, 3) & ") or " & _
                        "(isnull(EXP3,N'')=N" & AddYh(cmbJFFX.Text, 3) & "))"
        Else
            strSql = ""
        End If
        Me.edtForm.Buildwhe = Me.edtForm.Buildwhe & returnStr(strSql = "", "", " and (" & strSql & ")")

        ' Buildord is appended directly after the WHERE text in tvData_AfterSelect, with no
        ' separator. ORDERPX must therefore carry its own leading space and ORDER BY keyword.
        Me.edtForm.Buildord = myhashTab("ORDERPX")

        Return True
    End Function

    ''' <summary>
    ''' Re-runs the Load handler, which rereads the current period, resets both pickers and refills
    ''' the filter lists. It does not refill the grid.
    ''' </summary>
    Friend Overrides Function oRefresh() As Boolean
        Call ufrmZcgetzj_Load(Nothing, Nothing)
        Return True
    End Function

    ''' <summary>
    ''' Both report names are set just above, so the ufrmPrtkind chooser is shown here. PrintRepName
    ''' is parked in the shared pubStrTmp3 during the dialog and restored afterwards, and pubStrTmp3
    ''' is then emptied.
    ''' </summary>
    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        Me.edtForm.repNam1 = "repZczjb"
        Me.edtForm.repfileNam1 = readValue("固定资产折旧明细(表一)", ShowTyp)
        Me.edtForm.repNam2 = "repZczjb1"
        Me.edtForm.repfileNam2 = readValue("固定资产折旧明细(表二)", ShowTyp)
        pubStrTmp3 = Me.edtForm.PrintRepName
        If Me.edtForm.repNam1 <> "" And Me.edtForm.repNam2 <> "" Then
            Dim frm As New ufrmPrtkind(Me.edtForm.repNam1, Me.edtForm.repfileNam1, Me.edtForm.repNam2, Me.edtForm.repfileNam2, Me.edtForm.repNam3, Me.edtForm.repfileNam3, Me.edtForm.repNam4, Me.edtForm.repfileNam4, Me.edtForm.repNam5, Me.edtForm.repfileNam5)
            frm.ShowDialog()
        End If
        Me.edtForm.PrintRepName = pubStrTmp3
        pubStrTmp3 = ""

        ' prtp1 to prtp3 in pubShareHash carry header values for printing: the company name looked
        ' up in tbsystyp, pubEmpNam, and a period text.
        pubShareHash("prtp1") = readValue(getFieldValue("tbsystyp", "val", " where kind=N'公司名称'"), ShowTyp)
        pubShareHash("prtp2") = pubEmpNam
        ' IIf evaluates both branches, so Substring(5, 6) always runs and needs lbQJ.Text to have
        ' at least 11 characters. For example, if readValue returns the five-character label
        ' unchanged and the period is "202403", the result is "202403".
        pubShareHash("prtp3") = IIf((chkDat.Visible And chkDat.Checked), EndDatePicker.Text.Trim, lbQJ.Text.Substring(5, 6))
        Return True
    End Function

    ''' <summary>
    ''' Returns False without touching any data.
    ''' </summary>
    Friend Overrides Function oDelData() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Writes the master table back through MainAdpt only when it has rows. With
    ''' ContinueUpdateOnError False, the first failing row raises an exception and oSavData does not
    ''' reach its Return.
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        If Me.edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Count > 0 Then
            Me.edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).GetChanges()
            Me.edtForm.MainAdpt.ContinueUpdateOnError = False
            Me.edtForm.MainAdpt.Update(Me.edtForm.Mainds, myhashTab("MASTTAB").ToString.Trim)
        End If
        ' txtJFHJ shows the sum of EXP5 and txtDFHJ the sum of EXP4, computed by DataTable.Compute
        ' over every row of the master table. The same pair of lines is repeated after each action
        ' that can change those rows.
        Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
        Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
        Return True
    End Function

    ''' <summary>
    ''' ReportGrid.CellValueChanged has two handlers in this class; this one and
    ''' dgvMain_CellValueChanged both refresh the totals. If Compute throws, the pending grid edit
    ''' is cancelled.
    ''' </summary>
    Private Sub dgvView_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ReportGrid.CellValueChanged
        Try
            Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
            Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
        Catch ex As Exception
            Me.ReportGrid.CancelEdit()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the type tree from vtbZctyp, first the top level and then its children, and expands
    ''' the top node when any nodes exist.
    ''' </summary>
    Private Sub ufrmZcgetzj_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.tvData.Nodes.Clear()
        Call sysUtils.ReadNode(Me.tvData.Nodes, 0, "vtbZctyp", "")
        If Me.tvData.GetNodeCount(True) > 0 Then
            Call sysUtils.ReadChild(Me.tvData.Nodes, 0, "vtbZctyp")
            If Not Me.tvData.TopNode Is Nothing Then
                Me.tvData.TopNode.Expand()
            End If
        End If
        ' From here on, a failing statement is skipped and the next one runs. For example, a
        ' master table that cannot be found leaves both totals unchanged and the rest of the setup
        ' still happens.
        On Error Resume Next
        Me.txtJFHJ.Text = Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", "")
        Me.txtDFHJ.Text = Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", "")
        ' Merging of the JFLB and TYPNAM columns works together with isMergeModel, which Load
        ' switches on. Load runs before Shown.
        ReportGrid.MergeColumnNames.Add("JFLB")
        ReportGrid.MergeColumnNames.Add("TYPNAM")
        ' For any grid source other than vTbzclistz, the recalculation buttons are disabled. The
        ' pickers are also switched to year-month text, which is the text oInitData compares
        ' against MASTDAT.
        If myhashTab("MGRDTAB").ToString.Trim <> "vTbzclistz" Then
            Me.Button1.Enabled = False
            Me.Button2.Enabled = False
            Me.Button5.Enabled = False
            Me.Button6.Enabled = False
            Me.StartDatePicker.Format = DateTimePickerFormat.Custom
            Me.StartDatePicker.CustomFormat = "yyyyMM"
            Me.EndDatePicker.Format = DateTimePickerFormat.Custom
            Me.EndDatePicker.CustomFormat = "yyyyMM"
        End If
        ' The date-range controls appear only when BH is "210050". oPrtData checks chkDat.Visible
        ' to decide which date to print.
        Me.chkDat.Visible = (myhashTab("BH").ToString = "210050")
        Me.lbTo.Visible = (myhashTab("BH").ToString = "210050")
        Me.StartDatePicker.Visible = (myhashTab("BH").ToString = "210050")
        Me.EndDatePicker.Visible = (myhashTab("BH").ToString = "210050")
        Me.chkHide.Checked = False
        ' Button6 and btnAdd are disabled for every view, regardless of the branch above.
        Me.Button6.Enabled = False
        Me.btnAdd.Enabled = False
        Me.tvData.SendToBack()
        Call addCount()
    End Sub

    ''' <summary>
    ''' The period comes from two tbcwparam rows, cknownian and cknowyue, with spaces removed. For
    ''' example, "2024" and "3" give the label and Tag "20243" and set both pickers to 1 March 2024.
    ''' CDate throws if the two values do not form a valid date.
    ''' </summary>
    Private Sub ufrmZcgetzj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strTemp As String = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
        Dim strTemp1 As String = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
        Dim strQJ As String = (strTemp & strTemp1).Replace(" ", "")
        Me.lbQJ.Text = readValue("当前期间:", ShowTyp) & strQJ
        Me.lbQJ.Tag = strQJ
        Me.StartDatePicker.Value = CDate((strTemp & "-" & strTemp1 & "-01").Replace(" ", ""))
        Me.EndDatePicker.Value = CDate((strTemp & "-" & strTemp1 & "-01").Replace(" ", ""))

        ' The item order matters because oInitData tests SelectedIndex 0 and 1. The third, blank
        ' item means no filter.
        Me.cmbCX_SFJT.Items.Clear()
        Me.cmbCX_SFJT.Items.Add(readValue("是", ShowTyp))
        Me.cmbCX_SFJT.Items.Add(readValue("否", ShowTyp))
        Me.cmbCX_SFJT.Items.Add(readValue("", ShowTyp))
        ' Both lists are filled from tbsystyp by kind, and a blank item is appended to each so the
        ' user can clear that filter.
        getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, pubTempHash2, Me.cmbCX_ZJFF)
        Me.cmbCX_ZJFF.Items.Add("")
        getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, pubTempHash2, Me.cmbJFFX)
        Me.cmbJFFX.Items.Add("")

        ReportGrid.isMergeModel = True  '合并的model
        Me.SystemNumberLabel.Text = ""
    End Sub

    Private Sub addCount()
    End Sub

    ''' <summary>
    ''' Only the totals are refreshed here.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
        Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
        Call addCount()
    End Sub

    Private Sub btnAdvance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvance.Click
        Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
        Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
        Call addCount()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the keyword box refreshes the totals.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
            Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
            Call addCount()
        End If
    End Sub

    ''' <summary>
    ''' Formatting is skipped while the grid has fewer than two rows. Rows with JTZJ null or false
    ''' turn khaki and read-only. Rows with JTZJ true, method 工作量法 and GZLALL equal to GZL (compared
    ''' as text) also turn khaki and read-only. Any other row with an empty or zero EXP4 turns sky
    ''' blue.
    ''' </summary>
    Private Sub dgvHint_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles ReportGrid.CellFormatting
        If Me.ReportGrid.Rows.Count < 2 Then
        Else
            If Me.ReportGrid.Rows(e.RowIndex).Cells("JTZJ") IsNot Nothing And _
                Me.ReportGrid.Rows(e.RowIndex).Cells("EXP4") IsNot Nothing And _
                Me.ReportGrid.Rows(e.RowIndex).Cells("ZJFF") IsNot Nothing And _
                Me.ReportGrid.Rows(e.RowIndex).Cells("GZL") IsNot Nothing And _
                Me.ReportGrid.Rows(e.RowIndex).Cells("GZLALL") IsNot Nothing Then
                If IsDBNull(Me.ReportGrid.Rows(e.RowIndex).Cells("JTZJ").Value) OrElse Not Me.ReportGrid.Rows(e.RowIndex).Cells("JTZJ").Value Then
                    e.CellStyle.BackColor = Color.Khaki
                    Me.ReportGrid.Rows(e.RowIndex).ReadOnly = True
                ElseIf Me.ReportGrid.Rows(e.RowIndex).Cells("JTZJ").Value And (readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("ZJFF").Value, ShowTyp) = readValue("工作量法", ShowTyp)) And _
                    (readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("GZLALL").Value, "") = readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("GZL").Value, "")) Then
                    e.CellStyle.BackColor = Color.Khaki
                    Me.ReportGrid.Rows(e.RowIndex).ReadOnly = True
                ElseIf readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("EXP4").Value, "") = "" Then
                    e.CellStyle.BackColor = Color.SkyBlue
                ElseIf Me.ReportGrid.Rows(e.RowIndex).Cells("EXP4").Value = 0 Then
                    e.CellStyle.BackColor = Color.SkyBlue
                End If
            End If
        End If
    End Sub

    '主窗体数据改变 
    Private Sub dgvMain_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ReportGrid.CellValueChanged
        ' EXP4 is recalculated only when EXP6 is edited on a row whose method is exactly 工作量法. Any
        ' other method exits before the totals below are refreshed; the other CellValueChanged
        ' handler still refreshes them.
        If Me.ReportGrid.Rows.Count <= 0 Then
        Else
            Try
                If Me.ReportGrid.Columns(e.ColumnIndex).Name = "EXP6" Then
                    If readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("ZJFF").Value, "") <> "工作量法" Then
                        Exit Sub
                    ElseIf (readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("EXP6").Value, "") = "" Or _
                            readValue(Me.ReportGrid.Rows(e.RowIndex).Cells("GZLALL").Value, "") = "") OrElse _
                            Me.ReportGrid.Rows(e.RowIndex).Cells("GZLALL").Value = 0 Then
                        Me.ReportGrid.Rows(e.RowIndex).Cells("EXP4").Value = "0"
                    Else
                        ' EXP4 = EXP6 × (YZ − YCZ) / GZLALL. For example, EXP6 = 100, YZ = 10000,
                        ' YCZ = 500 and GZLALL = 1000 give 100 × 9500 / 1000 = 950.
                        Me.ReportGrid.Rows(e.RowIndex).Cells("EXP4").Value = _
                        Me.ReportGrid.Rows(e.RowIndex).Cells("EXP6").Value * (Me.ReportGrid.Rows(e.RowIndex).Cells("YZ").Value - Me.ReportGrid.Rows(e.RowIndex).Cells("YCZ").Value) / Me.ReportGrid.Rows(e.RowIndex).Cells("GZLALL").Value
                    End If
                End If

                Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
                Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
            Catch ex As Exception
                ' On any failure the edit is cancelled, and the totals are still recomputed from
                ' the table as it now stands.
                Me.ReportGrid.CancelEdit()
                Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
                Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")
            End Try
        End If
    End Sub

    Private Sub chkHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHide.Click
        ' The tree's visibility follows chkHide, which the Shown handler starts unchecked.
        Me.tvData.Visible = Me.chkHide.Checked
        If Not Me.tvData.TopNode Is Nothing Then
            Me.tvData.TopNode.Expand()
        End If
    End Sub

    Private Sub tvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        If Not Me.tvData.SelectedNode Is Nothing Then
            Dim intLevel As Integer
            ' A leaf gives level 0. A node with children gives the level difference between the
            ' node and its last child.
            If Me.tvData.SelectedNode.GetNodeCount(True) <= 0 Then
                intLevel = 0
            ElseIf Not Me.tvData.SelectedNode.LastNode Is Nothing Then
                intLevel = Me.tvData.SelectedNode.LastNode.Level - Me.tvData.SelectedNode.Level
            Else
                intLevel = 2
            End If

            ' Only selections with a level of 1 or less rebuild the query.
            If intLevel <= 1 Then
                ' The text from ParseBH is appended directly after the literal 0 in both
                ' comparisons. This matches assets whose typid equals the selected type, or whose
                ' type's preid does, so types one level below are included.
                Dim strSelect As String = ParseBH(Me.tvData.SelectedNode.Tag, True)
                strSelect = "( (typid=0" & strSelect & ") or (typid in ( select sysid from TBZCTYP where preid=0" & strSelect & ")) )"
                If Me.oInitData() Then
                    pubStrTmp2 = " where " & strSelect
                    ' The resulting command text is "select Mainsel from MGRDTAB where (1=1) and
                    ' KEY in (select CODENAM from SEARCHTABNAM where TYPE-FILTER and Limitwhe and
                    ' (Buildwhe))" followed by Buildord. KEY is MASTKEY, or sysbh when MASTKEY is
                    ' blank. The shared pubStrTmp1 and pubStrTmp2 are overwritten along the way.
                    pubStrTmp1 = "select " & returnStr(Me.edtForm.Mainsel.Trim = "", "*", Me.edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB")
                    pubStrTmp2 = pubStrTmp2 & returnStr(Me.edtForm.Limitwhe = "", "", " and " & Me.edtForm.Limitwhe)
                    pubStrTmp2 = pubStrTmp2 & returnStr(Me.edtForm.Buildwhe.ToString.Trim = "", "", " and (" & Me.edtForm.Buildwhe.ToString.Trim & ")")
                    pubStrTmp2 = IIf(myhashTab("MASTKEY").ToString.Trim = "", " where (1=1) and sysbh", " where (1=1) and " & IIf(myhashTab("MASTKEY").ToString.Trim = "", "sysbh", myhashTab("MASTKEY").ToString.Trim)) & _
                                    " in (select " & myhashTab("CODENAM") & " from " & myhashTab("SEARCHTABNAM") & pubStrTmp2 & ")"
                    Me.edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & pubStrTmp2 & Me.edtForm.Buildord
                    Me.edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
                    ' When ISBILL is "T", the table is cleared but not refilled.
                    If myhashTab("ISBILL") <> "T" Then
                        Me.edtForm.MainAdpt.Fill(Me.edtForm.Mainds, myhashTab("MASTTAB"))
                        Call addCount()
                    End If
                    If chkFormat.Checked Then
                        ReportGrid.AutoResizeRows()
                        ReportGrid.AutoResizeColumns()
                    End If
                End If
            End If
        End If
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '询问是否重新计算本期折旧
        Try
            Dim k As Integer
            ' Answering No leaves the data and the totals untouched.
            k = MsgBox(readValue("是否重新计算本期折旧?", ShowTyp), MsgBoxStyle.YesNo, readValue("提醒", ShowTyp))
            If k = MsgBoxResult.No Then
                Exit Sub
            End If

            ' spChk1Countzj is run through exeProc with @did = 0, @pno = "" and @str = "".
            Dim pdid As New OleDb.OleDbParameter()
            pdid.ParameterName = "@did"
            pdid.Size = 10
            pdid.OleDbType = OleDb.OleDbType.Integer
            pdid.Direction = ParameterDirection.Input
            pdid.Value = 0

            Dim pno As New OleDb.OleDbParameter()
            pno.ParameterName = "@pno"
            pno.Size = 10
            pno.OleDbType = OleDb.OleDbType.VarChar
            pno.Direction = ParameterDirection.Input
            pno.Value = ""

            Dim pstr As New OleDb.OleDbParameter()
            pstr.ParameterName = "@str"
            pstr.Size = 10
            pstr.OleDbType = OleDb.OleDbType.VarChar
            pstr.Direction = ParameterDirection.Input
            pstr.Value = ""
            Call sysUtils.exeProc("spChk1Countzj", False, pdid, pno, pstr)

            ' The refill reuses the adapter's current SelectCommand, which the last tree selection
            ' set. Any exception from the procedure or the refill is shown in a message box.
            Me.edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
            Me.edtForm.MainAdpt.Fill(Me.edtForm.Mainds, myhashTab("MASTTAB"))

            Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
            Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")

        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button2's confirmation runs first. Answering No skips only the recalculation; the
        ' ufrmZcShowjt dialog and the reload below still follow.
        Call Me.Button2_Click(sender, e)

        Dim frm As New ufrmZcShowjt
        ' The dialog receives the current period through its Tag.
        frm.Tag = Me.lbQJ.Tag
        frm.ShowDialog()
        frm.Dispose()

        ' After the dialog closes, the period is read again from tbcwparam. The label, the Tag and
        ' the status text on ufrmMain then show the stored value, and the master table and totals
        ' are reloaded.
        Dim strTemp As String = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
        strTemp = strTemp + readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
        Me.lbQJ.Text = readValue("折旧期间:", ShowTyp) & strTemp
        Me.lbQJ.Tag = strTemp
        ufrmMain.tsslTemp.Text = " 折旧期间: " & strTemp

        Me.edtForm.Mainds.Tables(myhashTab("MASTTAB")).Clear()
        Me.edtForm.MainAdpt.Fill(Me.edtForm.Mainds, myhashTab("MASTTAB"))

        Me.txtJFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP5)", ""), "")
        Me.txtDFHJ.Text = readValue(Me.DsMain.Tables(myhashTab("MASTTAB").ToString).Compute("sum(EXP4)", ""), "")

    End Sub

End Class
