Imports MicoLibrary.sysUtils

Partial Public Class ufrmZclist
    Inherits ufrmTabOne

    ''' <summary>
    ''' Reloads the saved card's depreciation schedules (DGRDDET2 here, DGRDDET1 through
    ''' edtYJTQJ_KeyUp), which also recomputes accumulated depreciation and net value.
    ''' </summary>
    Private Sub SysbhClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If edtForm.Mainds.Tables(myhashTab("DGRDDET2")) IsNot Nothing Then edtForm.Mainds.Tables(myhashTab("DGRDDET2")).Clear()
        adtDetn.SelectCommand.CommandText = "select * from " & myhashTab("DGRDDET2") & " where BH=" & Val(lbSysbh.Text.Trim) & IIf(myhashTab("SHOWDETWHE2") = "", " ", " and ") & myhashTab("SHOWDETWHE2")
        adtDetn.Fill(edtForm.Mainds, CStr(myhashTab("DGRDDET2")))
        edtYJTQJ_KeyUp(txtYJTQJ, Nothing)
    End Sub

    ''' <summary>The opened card shows its own schedules; a new card starts with none.</summary>
    Private Sub dgvView_DoubleClick1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvView.DoubleClick, btnAdd.Click
        SysbhClick(lbSysbh, Nothing)
    End Sub

    ''' <summary>Assets due for maintenance (next inspection date JTQJ) from yesterday to 3 days ahead.</summary>
    Private Sub btn3BY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3BY.Click
        edtForm.Buildwhe = "(isnull(YZTZ,0)>0) and isnull(BFSL,0)<isnull(SL,0) and (JTQJ>=" & AddYh(Format(Date.Today.AddDays(-1), "yyyy-MM-dd"), 3) & ")" &
            " and (JTQJ<=" & AddYh(Format(Date.Today.AddDays(3), "yyyy-MM-dd"), 3) & ")"
        FillMain(AndWhe(edtForm.Limitwhe) & AndWhe(edtForm.Buildwhe))
    End Sub

    ''' <summary>All assets due for maintenance (next inspection date after yesterday).</summary>
    Private Sub btnAllBY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllBY.Click
        edtForm.Buildwhe = "(isnull(YZTZ,0)>0) and isnull(BFSL,0)<isnull(SL,0) and (JTQJ>" & AddYh(Format(Date.Today.AddDays(-1), "yyyy-MM-dd"), 3) & ")"
        FillMain(AndWhe(edtForm.Limitwhe) & AndWhe(edtForm.Buildwhe))
    End Sub

    ''' <summary>Assets whose warranty (SYRQ) ends within 20 days.</summary>
    Private Sub btnLJBX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LjbxButton.Click
        edtForm.Buildwhe = " ((isnull(SL,0)>isnull(BFSL,0)) and (isnull(SYRQ,'')<>'') and (isnull(SYRQ,'')<=" + AddYh(Format(Date.Today.AddDays(21), "yyyy-MM-dd"), 3) + ") and (isnull(SYRQ,'')>=" + AddYh(Format(Date.Today, "yyyy-MM-dd"), 3) + "))"
        FillMain(AndWhe(edtForm.Limitwhe) & AndWhe(edtForm.Buildwhe))
    End Sub

    Private Sub btnJTQJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JtqjButton.Click
        showDat(JtqjDateBox)
    End Sub

    ''' <summary>
    ''' 初始化折旧: saves the card, rebuilds its schedules with proc spcomputerZJ, reloads them and
    ''' saves again (FormKind 999: no success message).
    ''' </summary>
    Private Sub btnRecount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecount.Click
        Dim strMsg As String = ""
        If Not chkJTZJ.Checked Then
            strMsg = "本资产已设置为不计提折旧费"
        ElseIf readValue(lbSysbh.Text, "") = "" Or readValue(lbSysbh.Text, "") = "0" Then
            strMsg = "请先点击工具栏中[存储]按钮保存后再执行本操作!"
        ElseIf readValue(cmbZJFF.Text, ShowTyp) = readValue("工作量法", ShowTyp) Then
            strMsg = "工作量法不需要初始化折旧"
        ElseIf Val(txtYZ.Text) = 0 Then
            strMsg = "资产原值不能为0"
        ElseIf Val(DepreciationPeriodTextBox.Text) = 0 Then
            strMsg = "计划折旧月数不能为0"
        End If
        If strMsg <> "" Then MsgBox(readValue(strMsg, ShowTyp)) : Exit Sub
        If ContactGrid.Rows.Count > 0 Then
            If MsgBox(readValue("表格中原有的折旧将被更新，是否继续?", ShowTyp), MsgBoxStyle.YesNo, readValue("提醒", ShowTyp)) = MsgBoxResult.No Then Exit Sub
            DsMain.Tables(readValue(myhashTab("DGRDDET1"), "")).Clear()
            DsMain.Tables(readValue(myhashTab("DGRDDET2"), "")).Clear()
        End If
        Dim tmpn As Short = edtForm.FormKind
        Try
            edtForm.FormKind = 999
            Button1_Click(Button1, e)
            exeProc("spcomputerZJ", False, NewPar(CInt(Val(lbSysbh.Text))), NewPar(pubEmpNo), NewPar(""))
            SysbhClick(lbSysbh, Nothing)
            Button1_Click(Button1, e)
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
        edtForm.FormKind = tmpn
    End Sub
End Class
