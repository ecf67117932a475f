Imports MicoLibrary.sysUtils

Partial Public Class ufrmFindOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' Handles the approve menu items. The sender's Tag A to D picks the HJ1 to HJ4 settings; after
    ''' the audit dialog, it checks the record against the condition and updates the status, date,
    ''' user, code, flag and comment columns of the master table. It then logs a row in tbsysevent,
    ''' refreshes the matching edit-form controls and shows what the configured procedure returns.
    ''' </summary>
    Private Sub EHandlerSH1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim qDelId As String = "", qtmp As String = ""
        Dim ShtypWord As String = "", FieldSts As String = ""
        Dim FieldDate As String = "", FieldNam As String = "", FieldGh As String = ""
        Dim FieldAdvice As String = ""
        Dim FieldProc As String = "", FieldPic As String = ""
        Dim stsToday As String = "", EnvAdvice As String = ""

        ' The later Is Nothing checks allow for an edit form whose HJ controls are Nothing.
        Dim dp As Control, du As Control, dg As Control, ds As Control

        ' Cleared first because closing the dialog other than with its buttons sets nothing, and
        ' the empty check below must not see an older value.
        pubStrTmp1 = ""
        Dim au As New MicoLibrary.ufrmAuditDlg
        au.DefaultCheck = True
        au.ShowDialog()
        au.Dispose()
        ' An empty result means the dialog was cancelled or closed, so the record is left
        ' unchanged.
        If pubStrTmp1 = "" Then Exit Sub
        ' Copied at once because pubStrTmp1 and pubStrTmp2 are reused below for the states.
        stsToday = pubStrTmp1 : EnvAdvice = pubStrTmp2

        ' The Tag must be A, B, C or D; any other Tag leaves through the final Else without any
        ' change.
        ShtypWord = CType(sender, ToolStripMenuItem).Tag.ToString.Trim
        If ShtypWord = "A" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ1_KSZT").ToString.Trim
            ' pubStrTmp2 becomes the JSZT value on approval and the FDZT value on rejection; it is
            ' written to the status column and shown in ds. IIf evaluates both branches, so both
            ' values are read.
            pubStrTmp2 = IIf(stsToday.Trim = "Yes", _
                       Me.myhashTab.Item("HJ1_JSZT").ToString.Trim, _
                       Me.myhashTab.Item("HJ1_FDZT").ToString.Trim)

            ' Each Field variable holds a column name from the settings; an empty one leaves that
            ' column out of the update.
            FieldSts = Me.myhashTab.Item("HJ1_INSSTAFIED").ToString.Trim
            ' qDelId is an extra SQL condition that the record must meet before anything is
            ' written.
            qDelId = Me.myhashTab.Item("HJ1_COND").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ1_INSNAMFIED").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ1_INSGHFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ1_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ1_PROC").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ1_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ1_PIC_F").ToString.Trim

            ' These edit-form controls mirror the updated columns and are refreshed after the
            ' write.
            ds = Me.edtForm.HJ1_Stat : du = Me.edtForm.HJ1_Date
            dp = Me.edtForm.HJ1_User : dg = Me.edtForm.HJ1_GH
        ElseIf ShtypWord = "B" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ2_KSZT").ToString.Trim
            pubStrTmp2 = IIf(stsToday.Trim = "Yes", _
                       Me.myhashTab.Item("HJ2_JSZT").ToString.Trim, _
                       Me.myhashTab.Item("HJ2_FDZT").ToString.Trim)

            FieldSts = Me.myhashTab.Item("HJ2_INSSTAFIED").ToString.Trim
            qDelId = Me.myhashTab.Item("HJ2_COND").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ2_INSNAMFIED").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ2_INSGHFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ2_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ2_PROC").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ2_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ2_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ2_Stat : du = Me.edtForm.HJ2_Date
            dp = Me.edtForm.HJ2_User : dg = Me.edtForm.HJ2_GH
        ElseIf ShtypWord = "C" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ3_KSZT").ToString.Trim
            pubStrTmp2 = IIf(stsToday.Trim = "Yes", _
                       Me.myhashTab.Item("HJ3_JSZT").ToString.Trim, _
                       Me.myhashTab.Item("HJ3_FDZT").ToString.Trim)

            FieldSts = Me.myhashTab.Item("HJ3_INSSTAFIED").ToString.Trim
            qDelId = Me.myhashTab.Item("HJ3_COND").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ3_INSNAMFIED").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ3_INSGHFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ3_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ3_PROC").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ3_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ3_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ3_Stat : du = Me.edtForm.HJ3_Date
            dp = Me.edtForm.HJ3_User : dg = Me.edtForm.HJ3_GH
        ElseIf ShtypWord = "D" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ4_KSZT").ToString.Trim
            pubStrTmp2 = IIf(stsToday.Trim = "Yes", _
                       Me.myhashTab.Item("HJ4_JSZT").ToString.Trim, _
                       Me.myhashTab.Item("HJ4_FDZT").ToString.Trim)

            FieldSts = Me.myhashTab.Item("HJ4_INSSTAFIED").ToString.Trim
            qDelId = Me.myhashTab.Item("HJ4_COND").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ4_INSNAMFIED").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ4_INSGHFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ4_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ4_PROC").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ4_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ4_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ4_Stat : du = Me.edtForm.HJ4_Date
            dp = Me.edtForm.HJ4_User : dg = Me.edtForm.HJ4_GH
        Else
            Exit Sub
        End If

        'qDelId为空表示直接更新
        qtmp = "" : qtmp = getFieldValue(Me.myhashTab.Item("MASTTAB").ToString.Trim, "sysbh", _
               " where (SYSBH=" + Me.lbSysbh.Text.Trim + ") " + _
               returnStr(qDelId.Trim = "", "", " and " + qDelId.Trim))
        ' qtmp stays empty unless a row has this SYSBH and also meets qDelId; in that case nothing
        ' is written.
        If (qtmp.ToString.Trim = "") Then
            MsgBox(readValue("处理未能执行！", ShowTyp))
            Exit Sub
        End If
        '用流程条件检查完毕
        FieldSts = "update " + Me.myhashTab.Item("MASTTAB").ToString.Trim + " set " + FieldSts + "=N" + AddYh(pubStrTmp2, 0)
        ' FieldSts now builds the update statement. E.g. status column st and date column dt, with
        ' the others empty, give "update T set st=N… ,dt=N… where K=12" for sysbh 12.
        FieldSts = FieldSts + returnStr(FieldDate.Trim = "", "", "," + FieldDate + "=N" + _
                      AddYh(Format(Date.Today(), "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString.Trim, 3))
        FieldSts = FieldSts + returnStr(FieldNam.Trim = "", "", "," + FieldNam + "=N" + AddYh(pubEmpNam, 3))
        FieldSts = FieldSts + returnStr(FieldGh.Trim = "", "", "," + FieldGh + "=N" + AddYh(pubEmpNo, 3))
        ' The flag column gets 1 on approval and 0 on rejection; EHandlerSH2 sets it to 3.
        FieldSts = FieldSts + returnStr(FieldPic.Trim = "", "", "," + FieldPic + "=N" + _
                                AddYh(IIf(stsToday = "Yes", "1", "0"), 3))
        FieldSts = FieldSts + returnStr(FieldAdvice.Trim = "", "", "," + FieldAdvice + "=N" + _
                                         AddYh(EnvAdvice, 3))
        ' The where clause uses MASTKEY, while the check above used SYSBH; both compare against
        ' lbSysbh.
        FieldSts = FieldSts + _
                      " where " + Me.myhashTab.Item("MASTKEY").ToString.Trim + "=" + Me.lbSysbh.Text.Trim
        ' The update runs before the log insert below.
        ExecSQL(FieldSts, False, Nothing, True)
        ' The log row holds BH from the settings, the menu item's text, the current time, the
        ' employee and a fixed description. It also holds the record's sysbh and the comment,
        ' prefixed with an agree or disagree label, or a fixed text when no comment was given.
        ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh,myadvice) values(" & _
                Me.myhashTab.Item("BH") & ",N'[处理->" & CType(sender, ToolStripMenuItem).Text.Trim & "]',N" & AddYh(Format(Today(), "yyyy-MM-dd").Trim + " " + TimeOfDay.ToLongTimeString.Trim, 3) & _
                "," & AddYh(pubEmpNo, 3) & _
                ",N" & AddYh(pubEmpNam, 3) & ",N'执行资料的处理操作',0" & _
                Me.lbSysbh.Text.Trim & _
                ",N" & AddYh( _
                IIf(stsToday.Trim = "Yes", "同意:", "不同意:") & _
                     IIf(EnvAdvice.Trim = "", "照此执行!", EnvAdvice), 3) & _
                ")", False, Nothing, True)
        ' The screen fields get the same values so the form matches the record without a reload;
        ' the time is read again here, so it can differ slightly from the stored one.
        If Not du Is Nothing Then du.Text = Format(Date.Today(), "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString.Trim
        If Not dp Is Nothing Then dp.Text = pubEmpNam
        If Not dg Is Nothing Then dg.Text = pubEmpNo
        If Not ds Is Nothing Then ds.Text = pubStrTmp2
        ' Passes the stage's procedure setting, the sysbh and the StrbhControl text to ExeCheck,
        ' and shows its result.
        MsgBox(readValue(ExeCheck(FieldProc, Me.lbSysbh.Text.Trim, Me.edtForm.StrbhControl.Text.Trim, ""), ShowTyp))
    End Sub

    '反过来
    Private Sub EHandlerSH2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Reverses an approval for the tags E to H, using the HJ1 to HJ4 settings. It checks the
        ' COND_F condition, sets the status back to the KSZT value, blanks the code, date, name
        ' and comment columns and sets the flag to 3. It then logs the reversal and shows what the
        ' PROC_F procedure returns.
        Dim qDelId As String = "", qtmp As String = ""
        Dim ShtypWord As String = "", FieldSts As String = ""
        Dim FieldDate As String = "", FieldNam As String = "", FieldGh As String = ""
        Dim FieldAdvice As String = ""
        Dim FieldProc As String = "", FieldPic As String = ""

        Dim dp As Control, du As Control, dg As Control, ds As Control

        ' No dialog is shown here; pubStrTmp1 and pubStrTmp2 come straight from the settings.
        ShtypWord = CType(sender, ToolStripMenuItem).Tag.ToString.Trim
        If ShtypWord = "E" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ1_KSZT").ToString.Trim      '原状态
            pubStrTmp2 = Me.myhashTab.Item("HJ1_JSZT").ToString.Trim       '新状态
            FieldSts = Me.myhashTab.Item("HJ1_INSSTAFIED").ToString.Trim
            ' COND_F and PROC_F are the reversal's own condition and procedure; the column
            ' settings are the same ones the approval uses.
            qDelId = Me.myhashTab.Item("HJ1_COND_F").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ1_INSNAMFIED").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ1_INSGHFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ1_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ1_PROC_F").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ1_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ1_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ1_Stat : du = Me.edtForm.HJ1_Date
            dp = Me.edtForm.HJ1_User : dg = Me.edtForm.HJ1_GH
        ElseIf ShtypWord = "F" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ2_KSZT").ToString.Trim     '原状态
            pubStrTmp2 = Me.myhashTab.Item("HJ2_JSZT").ToString.Trim       '新状态
            FieldSts = Me.myhashTab.Item("HJ2_INSSTAFIED").ToString.Trim
            qDelId = Me.myhashTab.Item("HJ2_COND_F").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ2_INSGHFIED").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ2_INSNAMFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ2_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ2_PROC_F").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ2_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ2_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ2_Stat : du = Me.edtForm.HJ2_Date
            dp = Me.edtForm.HJ2_User : dg = Me.edtForm.HJ2_GH
        ElseIf ShtypWord = "G" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ3_KSZT").ToString.Trim      '原状态
            pubStrTmp2 = Me.myhashTab.Item("HJ3_JSZT").ToString.Trim       '新状态
            FieldSts = Me.myhashTab.Item("HJ3_INSSTAFIED").ToString.Trim
            qDelId = Me.myhashTab.Item("HJ3_COND_F").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ3_INSGHFIED").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ3_INSNAMFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ3_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ3_PROC_F").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ3_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ3_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ3_Stat : du = Me.edtForm.HJ3_Date
            dp = Me.edtForm.HJ3_User : dg = Me.edtForm.HJ3_GH
        ElseIf ShtypWord = "H" Then
            pubStrTmp1 = Me.myhashTab.Item("HJ4_KSZT").ToString.Trim      '原状态
            pubStrTmp2 = Me.myhashTab.Item("HJ4_JSZT").ToString.Trim       '新状态
            FieldSts = Me.myhashTab.Item("HJ4_INSSTAFIED").ToString.Trim
            qDelId = Me.myhashTab.Item("HJ4_COND_F").ToString.Trim
            FieldGh = Me.myhashTab.Item("HJ4_INSGHFIED").ToString.Trim
            FieldNam = Me.myhashTab.Item("HJ4_INSNAMFIED").ToString.Trim
            FieldDate = Me.myhashTab.Item("HJ4_INSDATFIED").ToString.Trim
            FieldProc = Me.myhashTab.Item("HJ4_PROC_F").ToString.Trim
            FieldPic = Me.myhashTab.Item("HJ4_PIC").ToString.Trim
            FieldAdvice = Me.myhashTab.Item("HJ4_PIC_F").ToString.Trim

            ds = Me.edtForm.HJ4_Stat : du = Me.edtForm.HJ4_Date
            dp = Me.edtForm.HJ4_User : dg = Me.edtForm.HJ4_GH
        Else
            Exit Sub
        End If

        qtmp = "" : qtmp = getFieldValue(Me.myhashTab.Item("MASTTAB").ToString.Trim, "sysbh", _
               " where (SYSBH=" + Me.lbSysbh.Text.Trim + ") " + _
               returnStr(qDelId.Trim = "", "", " and " + qDelId.Trim))
        ' This is the same guard as in EHandlerSH1, but it uses the reversal condition.
        If (qtmp.ToString.Trim = "") Then
            MsgBox(readValue("处理未能执行！", ShowTyp))
            Exit Sub
        End If
        '用流程条件检查完毕
        FieldSts = "update " + Me.myhashTab.Item("MASTTAB").ToString.Trim + " set " + FieldSts + "=N" + AddYh(pubStrTmp1, 0)
        ' Empty strings, not NULL, are written to the code, date and name columns.
        FieldSts = FieldSts + returnStr(FieldGh.Trim = "", "", "," + FieldGh + "='' ") + _
                              returnStr(FieldDate.Trim = "", "", "," + FieldDate + "='' ") + _
                              returnStr(FieldNam.Trim = "", "", "," + FieldNam + "=''")
        ' The value 3 sets a reversed record apart from the 1 or 0 that an approval writes.
        FieldSts = FieldSts + returnStr(FieldPic.Trim = "", "", "," + FieldPic + "=3")
        FieldSts = FieldSts + returnStr(FieldAdvice.Trim = "", "", "," + FieldAdvice + "=''")
        FieldSts = FieldSts + _
                      " where " + Me.myhashTab.Item("MASTKEY").ToString.Trim + "=" + Me.lbSysbh.Text.Trim
        ExecSQL(FieldSts, False, Nothing, True)
        ' The log uses a fixed reason text, since no comment was asked for.
        ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh,myadvice) values(" & _
                Me.myhashTab.Item("BH") & "," & "N'[反处理->" & CType(sender, ToolStripMenuItem).Text.Trim & "]',N" & AddYh(Format(Today(), "yyyy-MM-dd").Trim + " " + TimeOfDay.ToLongTimeString.Trim, 3) & _
                "," & AddYh(pubEmpNo, 3) & _
                ",N" & AddYh(pubEmpNam, 3) & ",N'执行本笔资料的反处理操作'," & _
                Me.lbSysbh.Text.Trim & _
                ",N'撤消前一次处理')", False, Nothing, True)
        ' Clears the screen fields and shows the restored start status.
        If Not du Is Nothing Then du.Text = ""
        If Not dp Is Nothing Then dp.Text = ""
        If Not dg Is Nothing Then dg.Text = ""
        If Not ds Is Nothing Then ds.Text = pubStrTmp1
        MsgBox(readValue(ExeCheck(FieldProc, Me.lbSysbh.Text.Trim, Me.edtForm.StrbhControl.Text.Trim, ""), ShowTyp))
    End Sub

    ''' <summary>
    ''' Reloads the master table with the first-open conditions: the Mainsel columns, or * when
    ''' Mainsel is empty, from the MGRDTAB view, filtered by Firstwhe and Limitwhe.
    ''' </summary>
    Private Sub tmsFindFirst_Click(sender As Object, e As EventArgs) Handles tmsFindFirst.Click
        pubStrTmp1 = _
            "select " + returnStr(Me.edtForm.Mainsel.Trim = "", "*", Me.edtForm.Mainsel.Trim) + " from " & Me.myhashTab.Item("MGRDTAB") & " where (1=1) "
        pubStrTmp1 = pubStrTmp1 + returnStr(Me.edtForm.Firstwhe = "", "", " and " + Me.edtForm.Firstwhe)
        pubStrTmp1 = pubStrTmp1 + returnStr(Me.edtForm.Limitwhe = "", "", " and " + Me.edtForm.Limitwhe)
        ' This overwrites the shared pubStrTmp1; the finished text lives on in the adapter's
        ' SelectCommand.
        Me.edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1
        ' Placeholders in the conditions are replaced with the current user's values before the
        ' query runs. Replace is case-sensitive, so both @EMPNO and @EmpNo are handled; e.g.
        ' empno='@EMPNO' becomes the user's number.
        Me.edtForm.MainAdpt.SelectCommand.CommandText = Me.edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EMPNO", pubEmpNo)
        Me.edtForm.MainAdpt.SelectCommand.CommandText = Me.edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNo", pubEmpNo)
        Me.edtForm.MainAdpt.SelectCommand.CommandText = Me.edtForm.MainAdpt.SelectCommand.CommandText.Replace("@EmpNam", pubEmpNam)
        Me.edtForm.MainAdpt.SelectCommand.CommandText = Me.edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNo", pubDepNo)
        Me.edtForm.MainAdpt.SelectCommand.CommandText = Me.edtForm.MainAdpt.SelectCommand.CommandText.Replace("@DepNam", pubDepNam)
        ' The table is cleared first, so it holds only the new query's rows after Fill.
        Me.edtForm.Mainds.Tables.Item(Me.myhashTab.Item("MASTTAB")).Clear()
        Me.edtForm.MainAdpt.Fill(Me.edtForm.Mainds, Me.myhashTab.Item("MASTTAB"))
    End Sub
End Class
