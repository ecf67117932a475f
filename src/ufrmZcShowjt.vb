' Lists the asset depreciation totals per category and, once the user confirms, runs the
' depreciation accrual for the period passed in through the form's Tag. The Shown handler fills
' lvData from tbzclist. btnOK hands the period shown in lbZJQJ to the spZccountjz stored
' procedure. The label must already be set by the Shown handler before btnOK can pass a meaningful
' period.
Imports System.Data.OleDb
Imports MicoLibrary
Public Class ufrmZcShowjt

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub ufrmZcShowjt_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim SQL As String
        Dim iTotal As Double
        Dim lst As ListViewItem
        ' The period text comes from Tag, so the caller must set Tag before showing the form or
        ' this line throws.
        lbZJQJ.Text = Me.Tag.ToString
        ' The outer query merges the three inner branches by category and rounds each category's
        ' sum to two decimals.
        SQL = "select JFLB,round(sum(isnull(EXP4,0)),2) EXP4 from ("
        ' Rows with only one of jflb or exp3 filled put their whole exp4 under that one, and rows
        ' with both empty fall under an empty category. Rows with both filled are split by exp2:
        ' with exp4 100, exp2 0.6, jflb A and exp3 B, A gets 60 and B gets 40.
        SQL += "select (case when (isnull(jflb,N'')<>N'' and isnull(exp3,N'')=N'') then isnull(jflb,N'') " & _
            "when (isnull(jflb,N'')=N'' and isnull(exp3,N'')<>N'') then isnull(exp3,N'') else N'' end) JFLB, " & _
            "sum(isnull(exp4,0)) EXP4 from tbzclist " & _
            "where isnull(jtzj,0)=1 and ((isnull(jflb,N'')=N'') OR (isnull(exp3,N'')=N'')) " & _
            "group by (case when (isnull(jflb,N'')<>N'' and isnull(exp3,N'')=N'') then isnull(jflb,N'') " & _
            "when (isnull(jflb,N'')=N'' and isnull(exp3,N'')<>N'') then isnull(exp3,N'') else N'' end) " & _
            "union all select JFLB,sum(isnull(exp4,0)*isnull(exp2,0)) EXP4 from tbzclist " & _
            "where isnull(jtzj,0)=1 and ((isnull(jflb,N'')<>N'') and (isnull(exp3,N'')<>N'')) " & _
            "group by JFLB union all " & _
            "select EXP3,sum(isnull(exp4,0)*(1-isnull(exp2,0))) EXP4 from tbzclist " & _
            "where isnull(jtzj,0)=1 and ((isnull(jflb,N'')<>N'') and (isnull(exp3,N'')<>N'')) " & _
            "group by EXP3) a group by JFLB"
        sysUtils.ExecSQL(SQL, True, sysUtils.pubRead2, True, Nothing)
        iTotal = 0
        While sysUtils.pubRead2.Read
            lst = lvData.Items.Add(sysUtils.readValue(sysUtils.pubRead2.GetValue(0), ""))
            lst.SubItems.Add(sysUtils.readValue(sysUtils.pubRead2.GetValue(1), ""))
            ' The total adds the already rounded category values, so it matches the sum of the
            ' listed rows.
            iTotal += sysUtils.pubRead2.GetValue(1)
        End While
        ' A final summary row shows the grand total formatted to two decimals.
        lst = lvData.Items.Add(sysUtils.readValue("合计", sysUtils.ShowTyp))
        lst.SubItems.Add(Format(iTotal, "0.00"))
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If MsgBox(sysUtils.readValue("确定开始计提本期折旧?", sysUtils.ShowTyp), MsgBoxStyle.YesNo, sysUtils.readValue("提醒", sysUtils.ShowTyp)) _
                = MsgBoxResult.No Then
                Exit Sub
            End If
            ' The procedure receives the period as a VarChar input limited to 6 characters.
            Dim par1 As New OleDbParameter
            par1.ParameterName = "@NY"
            par1.Size = 6
            par1.OleDbType = OleDbType.VarChar
            par1.Direction = ParameterDirection.Input
            par1.Value = lbZJQJ.Text.Trim
            sysUtils.exeProc("spZccountjz", False, par1)
            MsgBox(sysUtils.readValue(lbZJQJ.Text & "期间的折旧计提已完成", sysUtils.ShowTyp))
            ' The form closes only on success; on an error the message is shown and the form stays
            ' open.
            Me.Close()
        Catch ex As Exception
            MsgBox(sysUtils.readValue(ex.Message, sysUtils.ShowTyp))
        End Try
    End Sub

End Class
