Imports MicoLibrary.sysUtils

Public Class ufrmXCsh

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        ' Only an explicit Yes goes on. Any other answer leaves the data untouched.
        If MsgBox(readValue("初始化将清除全部资产业务数据且不能恢复，确定要初始化吗？", ShowTyp), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, readValue("提醒", ShowTyp)) <> MsgBoxResult.Yes Then
            Exit Sub
        End If
        Try
            showCursor(Me)
            ' Each table is emptied in turn with no enclosing transaction here. If one fails, the
            ' tables before it stay empty and the Catch shows the error.
            For Each strTab As String In New String() {"TBZCLIST", "TBZCLISTZJBZ", "TBZCLISTZJBZ1", "TBZCJC", "TBZCWX", "TBZCBF", "TBZCDJ", "TBZCUPDATE", "TBZCLISTZJLS"}
                ExecSQL("delete from " & strTab, False, Nothing, True, Nothing)
            Next
            ' Only GDZC rows are removed from the shared files table. Other kinds are kept.
            ExecSQL("delete from t_cusfiles where filesn='GDZC'", False, Nothing, True, Nothing)
            MsgBox(readValue("系统初始化完成！", ShowTyp), , readValue("提示", ShowTyp))
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            closeAll(Me)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
