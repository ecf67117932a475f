Imports MicoLibrary

Partial Public Class ufrmRepOne
    Inherits MicoLibrary.ufrmCommon


    ''' <summary>
    ''' Runs one approval step. The menu item's Tag letter picks level 1 to 4, and the level's
    ''' settings are read from myhashTab. A matching record is checked for, and the master row's
    ''' status and sign-off columns are updated. The action is logged to tbsysevent, the on-screen
    ''' fields are updated, and the level's procedure and the oChkData hook are run.
    ''' </summary>
    Private Sub EHandlerSH1(ByVal sender As Object, ByVal e As System.EventArgs) '审核操作

        Dim lc_AuditFlag As String = ""
        Dim lc_ShenheFlag As String = ""
        Dim lc_ResultStr As String = ""
        Dim lc_ShenheCondition As String = ""

        Dim lc_ChkInsNamFied As String = ""
        Dim lc_ChkInsGhFied As String = ""
        Dim lc_ChkInsDatFied As String = ""
        Dim lc_ChkInsProc As String = ""
        Dim lc_HJPIC As String = ""
        Dim lc_thisprompt As String = ""
        Dim lc_myadvice As String = ""
        Dim lc_AuditResult As String = ""
        Dim lc_AuditAdvice As String = ""
        Dim lc_User As Control
        Dim lc_Date As Control
        Dim lc_grid As Control
        Dim lc_stateins As Control

        ' pubStrTmp1 is cleared first so that an empty value after the dialog means no choice was
        ' made. The dialog reports its result through pubStrTmp1 and pubStrTmp2, not through a
        ' return value.
        sysUtils.pubStrTmp1 = ""
        Dim lc_dlog As MicoLibrary.ufrmAuditDlg
        lc_dlog = New MicoLibrary.ufrmAuditDlg
        lc_dlog.DefaultCheck = True
        lc_dlog.ShowDialog()
        lc_dlog.Dispose()

        If sysUtils.pubStrTmp1 = "" Then
            Exit Sub
        End If

        ' The result and advice are copied out at once, because the Select below reuses pubStrTmp1
        ' and pubStrTmp2 for the start and end states.
        lc_AuditResult = sysUtils.pubStrTmp1
        lc_AuditAdvice = sysUtils.pubStrTmp2

        ' The cast assumes the sender is a ToolStripMenuItem with a non-empty Tag. Tags A to D map
        ' to the HJ1_ to HJ4_ key sets, and any other tag leaves without doing anything.
        lc_AuditFlag = CType(sender, ToolStripMenuItem).Tag.ToString.Trim
        Select Case lc_AuditFlag
            Case "A"
                ' A missing Hashtable key yields Nothing, and ToString on it throws, so every HJn_
                ' key read here must exist. IIf evaluates both arms, so both JSZT and FDZT are
                ' read whichever result was chosen.
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ1_KSZT").ToString.Trim
                ' The new status is the level's JSZT value when the user answered "Yes" and its
                ' FDZT value otherwise.
                sysUtils.pubStrTmp2 = IIf(lc_AuditResult.Trim = "Yes", myhashTab.Item("HJ1_JSZT").ToString.Trim _
                                          , myhashTab.Item("HJ1_FDZT").ToString.Trim)
                lc_ShenheFlag = myhashTab.Item("HJ1_INSSTAFIED").ToString.Trim
                lc_ShenheCondition = myhashTab.Item("HJ1_COND").ToString.Trim

                lc_ChkInsNamFied = myhashTab.Item("HJ1_INSNAMFIED").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ1_INSGHFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ1_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ1_PROC").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ1_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ1_PIC_F").ToString.Trim
                lc_myadvice = myhashTab.Item("HJ1_HJNAM").ToString.Trim

                ' These edtForm controls may be Nothing. Each one is checked before it is written
                ' after the update.
                lc_stateins = edtForm.HJ1_Stat
                lc_Date = edtForm.HJ1_Date
                lc_User = edtForm.HJ1_User
                lc_grid = edtForm.HJ1_GH


            Case "B"
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ2_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = IIf(lc_AuditResult.Trim = "Yes", myhashTab.Item("HJ2_JSZT").ToString.Trim _
                                          , myhashTab.Item("HJ2_FDZT").ToString.Trim)
                lc_ShenheFlag = myhashTab.Item("HJ2_INSSTAFIED").ToString.Trim
                lc_ShenheCondition = myhashTab.Item("HJ2_COND").ToString.Trim

                lc_ChkInsNamFied = myhashTab.Item("HJ2_INSNAMFIED").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ2_INSGHFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ2_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ2_PROC").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ2_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ2_PIC_F").ToString.Trim
                lc_myadvice = myhashTab.Item("HJ2_HJNAM").ToString.Trim

                lc_stateins = edtForm.HJ2_Stat
                lc_Date = edtForm.HJ2_Date
                lc_User = edtForm.HJ2_User
                lc_grid = edtForm.HJ2_GH

            Case "C"
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ3_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = IIf(lc_AuditResult.Trim = "Yes", myhashTab.Item("HJ3_JSZT").ToString.Trim _
                                          , myhashTab.Item("HJ3_FDZT").ToString.Trim)
                lc_ShenheFlag = myhashTab.Item("HJ3_INSSTAFIED").ToString.Trim
                lc_ShenheCondition = myhashTab.Item("HJ3_COND").ToString.Trim

                lc_ChkInsNamFied = myhashTab.Item("HJ3_INSNAMFIED").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ3_INSGHFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ3_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ3_PROC").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ3_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ3_PIC_F").ToString.Trim
                lc_myadvice = myhashTab.Item("HJ3_HJNAM").ToString.Trim

                lc_stateins = edtForm.HJ3_Stat
                lc_Date = edtForm.HJ3_Date
                lc_User = edtForm.HJ3_User
                lc_grid = edtForm.HJ3_GH

            Case "D"
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ4_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = IIf(lc_AuditResult.Trim = "Yes", myhashTab.Item("HJ4_JSZT").ToString.Trim _
                                          , myhashTab.Item("HJ4_FDZT").ToString.Trim)
                lc_ShenheFlag = myhashTab.Item("HJ4_INSSTAFIED").ToString.Trim
                lc_ShenheCondition = myhashTab.Item("HJ4_COND").ToString.Trim

                lc_ChkInsNamFied = myhashTab.Item("HJ4_INSNAMFIED").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ4_INSGHFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ4_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ4_PROC").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ4_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ4_PIC_F").ToString.Trim
                lc_myadvice = myhashTab.Item("HJ4_HJNAM").ToString.Trim

                lc_stateins = edtForm.HJ4_Stat
                lc_Date = edtForm.HJ4_Date
                lc_User = edtForm.HJ4_User
                lc_grid = edtForm.HJ4_GH

            Case Else
                Exit Sub
        End Select

        lc_ResultStr = ""
        ' This checks that the record exists and meets the level's precondition. For example, a
        ' system number of 25 and COND "zt='1'" give " where (SYSBH=25)  and zt='1'". When COND is
        ' empty, only the SYSBH test applies.
        lc_ResultStr = sysUtils.getFieldValue(myhashTab.Item("MASTTAB").ToString.Trim, "sysbh", _
                                              " where (SYSBH=" & Me.SystemNumberLabel.Text.Trim & ") " + sysUtils.returnStr(lc_ShenheCondition.Trim = "", "", " and " + lc_ShenheCondition.Trim))
        ' An empty result means the record is missing or not in a state for this level, so nothing
        ' is written.
        If lc_ResultStr.ToString.Trim = "" Then
            MsgBox(sysUtils.readValue("处理未能执行！", sysUtils.ShowTyp), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' The status column named by HJn_INSSTAFIED is always set. The date, name, staff number,
        ' PIC and advice columns that follow are added only when their field names are configured.
        lc_ShenheFlag = "update " & (myhashTab.Item("MASTTAB").ToString.Trim) & " set " _
        + lc_ShenheFlag & "=N" & sysUtils.AddYh(sysUtils.pubStrTmp2, 0)

        ' The timestamp is today's date as yyyy-MM-dd plus the long time string, and the same
        ' format is later shown in lc_Date.
        lc_ShenheFlag = lc_ShenheFlag + sysUtils.returnStr(lc_ChkInsDatFied.Trim = "", "", _
                                                           "," + lc_ChkInsDatFied + "=N" + sysUtils.AddYh(Format(Today(), "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString.Trim, 3))
        lc_ShenheFlag = lc_ShenheFlag + sysUtils.returnStr(lc_ChkInsNamFied.Trim = "", "", _
                                                           "," + lc_ChkInsNamFied + "=N" + sysUtils.AddYh(sysUtils.pubEmpNam, 3))
        lc_ShenheFlag = lc_ShenheFlag + sysUtils.returnStr(lc_ChkInsGhFied.Trim = "", "", _
                                                           "," + lc_ChkInsGhFied + "=N" + sysUtils.AddYh(sysUtils.pubEmpNo, 3))
        ' The PIC column is written as "1" for an agreed result and "0" otherwise. EHandlerSH2
        ' later sets it to 3.
        lc_ShenheFlag = lc_ShenheFlag + sysUtils.returnStr(lc_HJPIC.Trim = "", "", _
                                                           "," + lc_HJPIC + "=N" + sysUtils.AddYh(IIf(lc_AuditResult = "Yes", "1", "0"), 3))
        ' lc_thisprompt holds a column name (HJn_PIC_F), and the user's advice text goes there.
        ' The undo handler clears that same column.
        lc_ShenheFlag = lc_ShenheFlag + sysUtils.returnStr(lc_thisprompt.Trim = "", "", _
                                                           "," + lc_thisprompt + "=N" + sysUtils.AddYh(lc_AuditAdvice, 3))
        ' The row is matched on MASTKEY, while the check above used SYSBH. The system number is
        ' inserted unquoted, so it must be numeric.
        lc_ShenheFlag = lc_ShenheFlag + " where " + (myhashTab.Item("MASTKEY").ToString.Trim) & "=" & Me.SystemNumberLabel.Text.Trim

        sysUtils.ExecSQL(lc_ShenheFlag)
        ' The event row stores the menu item's text in the shtyp tag, the user, the time and a
        ' myadvice text. That text starts with the agree or disagree prefix and falls back to a
        ' fixed sentence when the advice is empty.
        sysUtils.ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh,myadvice) values(" _
                            & "" & myhashTab.Item("BH") & "," + "N'[处理->" & CType(sender, ToolStripMenuItem).Text.Trim + "]'" _
                            & ",N" & sysUtils.AddYh(Format(Today(), "yyyy-MM-dd").Trim + " " + TimeOfDay.ToLongTimeString.Trim, 3) _
                            & "," & sysUtils.AddYh(sysUtils.pubEmpNo, 3) _
                            & "," & "N" + sysUtils.AddYh(sysUtils.pubEmpNam, 3) _
                            & ",N" + "'执行资料的处理操作',0" _
                            & Me.SystemNumberLabel.Text.Trim _
                            & ",N" + sysUtils.AddYh(IIf(lc_AuditResult.Trim = "Yes", "同意:", "不同意:") & IIf(lc_AuditAdvice.Trim = "", "照此执行!", lc_AuditAdvice), 3) & ")")
        ' The screen fields are updated to match what was just written, so the form shows the new
        ' sign-off without being reloaded.
        If Not (lc_Date Is Nothing) Then
            lc_Date.Text = Format(Today(), "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString.Trim
        End If
        If Not (lc_User Is Nothing) Then
            lc_User.Text = sysUtils.pubEmpNam
        End If
        If Not (lc_grid Is Nothing) Then
            lc_grid.Text = sysUtils.pubEmpNo
        End If
        If Not (lc_stateins Is Nothing) Then
            lc_stateins.Text = sysUtils.pubStrTmp2
        End If

        ' ExeCheck runs the level's HJn_PROC with the system number, and the string it returns is
        ' shown translated through readValue.
        MsgBox(sysUtils.readValue(sysUtils.ExeCheck(lc_ChkInsProc, Me.SystemNumberLabel.Text.Trim, "", ""), sysUtils.ShowTyp), MsgBoxStyle.OkOnly)
        ' oChkData is an overridable hook that receives the level letter and the HJn_HJNAM value.
        ' The base version only returns True.
        Me.oChkData(Nothing, CType(sender, ToolStripMenuItem).Tag.ToString.Trim, lc_myadvice)
    End Sub
    ''' <summary>
    ''' Undoes one approval level. Tags E to H map to levels 1 to 4, and the status is reset to the
    ''' level's start state (KSZT). The sign-off columns are blanked, the action is logged and the
    ''' oUnChkData hook is called. The dialog is not shown, so no result or advice is asked for.
    ''' </summary>
    Private Sub EHandlerSH2(ByVal sender As Object, ByVal e As System.EventArgs) '反审核操作

        Dim lc_ChkTyp As String = ""
        Dim lc_ChkCond As String = "" '反核的基本条件
        Dim lc_ResultStr As String = ""
        Dim lc_ChkInsStatFied As String = ""
        Dim lc_ChkInsGhFied As String = ""
        Dim lc_ChkInsNamFied As String = ""
        Dim lc_ChkInsDatFied As String = ""
        Dim lc_ChkInsProc As String = ""
        Dim lc_HJPIC As String = ""
        Dim lc_thisprompt As String = ""
        Dim lc_myadvice As String = ""

        Dim lc_User As Control
        Dim lc_Date As Control
        Dim lc_grid As Control
        Dim lc_stateins As Control

        lc_ChkTyp = ""
        lc_ChkTyp = CType(sender, ToolStripMenuItem).Tag.ToString.Trim

        Select Case lc_ChkTyp
            Case "E" '反1
                ' pubStrTmp1 holds the start state that the status column and lc_stateins are
                ' reset to.
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ1_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = myhashTab.Item("HJ1_JSZT").ToString.Trim
                lc_ChkInsStatFied = myhashTab.Item("HJ1_INSSTAFIED").ToString.Trim
                ' HJn_COND_F is the undo precondition. It is separate from the approval's
                ' HJn_COND.
                lc_ChkCond = myhashTab.Item("HJ1_COND_F").ToString.Trim
                lc_ChkInsNamFied = myhashTab.Item("HJ1_INSNAMFIED").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ1_INSGHFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ1_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ1_PROC_F").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ1_PIC").ToString.Trim
                ' In this handler lc_thisprompt holds HJn_CZNAM_F, which is only passed to
                ' oUnChkData. lc_myadvice holds the advice column name, HJn_PIC_F.
                lc_thisprompt = myhashTab.Item("HJ1_CZNAM_F").ToString.Trim

                lc_stateins = edtForm.HJ1_Stat
                lc_Date = edtForm.HJ1_Date
                lc_User = edtForm.HJ1_User
                lc_grid = edtForm.HJ1_GH
                lc_myadvice = myhashTab.Item("HJ1_PIC_F").ToString.Trim

            Case "F" '反2
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ2_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = myhashTab.Item("HJ2_JSZT").ToString.Trim
                lc_ChkInsStatFied = myhashTab.Item("HJ2_INSSTAFIED").ToString.Trim
                lc_ChkCond = myhashTab.Item("HJ2_COND_F").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ2_INSGHFIED").ToString.Trim
                lc_ChkInsNamFied = myhashTab.Item("HJ2_INSNAMFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ2_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ2_PROC_F").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ2_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ2_CZNAM_F").ToString.Trim

                lc_stateins = edtForm.HJ2_Stat
                lc_Date = edtForm.HJ2_Date
                lc_User = edtForm.HJ2_User
                lc_grid = edtForm.HJ2_GH
                lc_myadvice = myhashTab.Item("HJ2_PIC_F").ToString.Trim

            Case "G" '反3
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ3_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = myhashTab.Item("HJ3_JSZT").ToString.Trim
                lc_ChkInsStatFied = myhashTab.Item("HJ3_INSSTAFIED").ToString.Trim
                lc_ChkCond = myhashTab.Item("HJ3_COND_F").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ3_INSGHFIED").ToString.Trim
                lc_ChkInsNamFied = myhashTab.Item("HJ3_INSNAMFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ3_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ3_PROC_F").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ3_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ3_CZNAM_F").ToString.Trim

                lc_stateins = edtForm.HJ3_Stat
                lc_Date = edtForm.HJ3_Date
                lc_User = edtForm.HJ3_User
                lc_grid = edtForm.HJ3_GH
                lc_myadvice = myhashTab.Item("HJ3_PIC_F").ToString.Trim

            Case "H" '反4
                sysUtils.pubStrTmp1 = myhashTab.Item("HJ4_KSZT").ToString.Trim
                sysUtils.pubStrTmp2 = myhashTab.Item("HJ4_JSZT").ToString.Trim
                lc_ChkInsStatFied = myhashTab.Item("HJ4_INSSTAFIED").ToString.Trim
                lc_ChkCond = myhashTab.Item("HJ4_COND_F").ToString.Trim
                lc_ChkInsGhFied = myhashTab.Item("HJ4_INSGHFIED").ToString.Trim
                lc_ChkInsNamFied = myhashTab.Item("HJ4_INSNAMFIED").ToString.Trim
                lc_ChkInsDatFied = myhashTab.Item("HJ4_INSDATFIED").ToString.Trim
                lc_ChkInsProc = myhashTab.Item("HJ4_PROC_F").ToString.Trim
                lc_HJPIC = myhashTab.Item("HJ4_PIC").ToString.Trim
                lc_thisprompt = myhashTab.Item("HJ4_CZNAM_F").ToString.Trim

                lc_stateins = edtForm.HJ4_Stat
                lc_Date = edtForm.HJ4_Date
                lc_User = edtForm.HJ4_User
                lc_grid = edtForm.HJ4_GH
                lc_myadvice = myhashTab.Item("HJ4_PIC_F").ToString.Trim

            Case Else
                Exit Sub
        End Select

        '判条件，是否已经过最后一次审核......
        lc_ResultStr = ""
        ' Unlike the approval check, the result is passed through readValue with a "" default
        ' before the emptiness test.
        lc_ResultStr = sysUtils.readValue(sysUtils.getFieldValue(myhashTab.Item("MASTTAB").ToString.Trim, "sysbh", _
        " where (SYSBH=" & Me.SystemNumberLabel.Text.Trim & ") " + sysUtils.returnStr(lc_ChkCond.Trim = "", "", " and " + lc_ChkCond.Trim)), "")
        If lc_ResultStr.ToString.Trim = "" Then
            MsgBox(sysUtils.readValue("处理未能执行！", sysUtils.ShowTyp), MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' The status column is put back to the start state from pubStrTmp1, not to the approval's
        ' end state.
        lc_ChkInsStatFied = "update " & (myhashTab.Item("MASTTAB").ToString.Trim) & " set " _
        + lc_ChkInsStatFied & "=N" & sysUtils.AddYh(sysUtils.pubStrTmp1, 0)

        ' Each configured sign-off column is emptied. For example, a GH field "empgh", an empty
        ' DAT field and a NAM field "empnam" add ",empgh='' ,empnam=''".
        lc_ChkInsStatFied = lc_ChkInsStatFied + sysUtils.returnStr(lc_ChkInsGhFied.Trim = "", "", _
                                                                   "," + lc_ChkInsGhFied + "='' ") + sysUtils.returnStr(lc_ChkInsDatFied.Trim = "", "", _
                                                                                                                        "," + lc_ChkInsDatFied + "='' ") _
        + sysUtils.returnStr(lc_ChkInsNamFied.Trim = "", "", _
                                                           "," + lc_ChkInsNamFied + "=''")

        ' PIC is set to 3, which differs from the 1 or 0 that approval writes.
        lc_ChkInsStatFied = lc_ChkInsStatFied + sysUtils.returnStr(lc_HJPIC.Trim = "", "", _
                                                           "," + lc_HJPIC + "=3")

        ' This empties the advice column that EHandlerSH1 filled through its lc_thisprompt.
        lc_ChkInsStatFied = lc_ChkInsStatFied + sysUtils.returnStr(lc_myadvice.Trim = "", "", _
                                                           "," + lc_myadvice + "=''")

        ' Rows are matched on MASTKEY with the unquoted system number, the same as in the approval
        ' update.
        lc_ChkInsStatFied = lc_ChkInsStatFied + " where " + (myhashTab.Item("MASTKEY").ToString.Trim) & "=" & Me.SystemNumberLabel.Text.Trim

        sysUtils.ExecSQL(lc_ChkInsStatFied)

        ' The undo is logged with fixed eventstr and myadvice texts, because no advice is
        ' collected here.
        sysUtils.ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh,myadvice) values(" _
                            & "" & myhashTab.Item("BH") & "," + "N" + "'[反处理->" + CType(sender, ToolStripMenuItem).Text.Trim + "]'" _
                            & ",N" & sysUtils.AddYh(Format(Today(), "yyyy-MM-dd").Trim + " " + TimeOfDay.ToLongTimeString.Trim, 3) _
                            & "," & sysUtils.AddYh(sysUtils.pubEmpNo, 3) _
                            & "," & "N" + sysUtils.AddYh(sysUtils.pubEmpNam, 3) _
                            & ",N" + "'执行本笔资料的反处理操作'," _
                            & Me.SystemNumberLabel.Text.Trim _
                            & ",N'撤消前一次处理')")

        ' The screen's sign-off fields are cleared and the status field shows the restored start
        ' state, to match the update.
        If Not (lc_Date Is Nothing) Then
            lc_Date.Text = ""
        End If
        If Not (lc_User Is Nothing) Then
            lc_User.Text = ""
        End If
        If Not (lc_grid Is Nothing) Then
            lc_grid.Text = ""
        End If
        If Not (lc_stateins Is Nothing) Then
            lc_stateins.Text = sysUtils.pubStrTmp1
        End If

        MsgBox(sysUtils.readValue(sysUtils.ExeCheck(lc_ChkInsProc, Me.SystemNumberLabel.Text.Trim, "", ""), sysUtils.ShowTyp), MsgBoxStyle.OkOnly)

        ' oUnChkData is passed the level letter and HJn_CZNAM_F. The base version only returns
        ' True.
        Me.oUnChkData(CType(sender, ToolStripMenuItem).Tag.ToString.Trim, lc_thisprompt)
    End Sub
    Private Sub tmsFindFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmsFindFirst.Click
        ' This builds the same "where (1=1)" query as the Shown handler, minus Buildord, so the
        ' reloaded rows carry no ordering clause from Buildord.
        sysUtils.pubStrTmp1 = "select " & sysUtils.returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab.Item("MGRDTAB") & " where (1=1) "
        sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 + sysUtils.returnStr(edtForm.Firstwhe = "", "", " and " + edtForm.Firstwhe)
        sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 + sysUtils.returnStr(edtForm.Limitwhe = "", "", " and " + edtForm.Limitwhe)
        edtForm.MainAdpt.SelectCommand.CommandText = sysUtils.pubStrTmp1
        ' The table is cleared before Fill so that rows no longer matching the filters drop out.
        ' Fill alone would keep them and only add or refresh matching rows.
        edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, CType(myhashTab.Item("MASTTAB"), String))

    End Sub

End Class
