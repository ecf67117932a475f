Imports MicoLibrary.sysUtils

Public Class ufrmXPwd

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The trimmed old password must match the one held in memory.
        If txtOld.Text.Trim <> pubEmpPwd Then
            MsgBox(readValue("原密码输入不正确，请重新输入！", ShowTyp), , readValue("提示", ShowTyp))
            txtOld.Focus()
            txtOld.SelectAll()
            Exit Sub
        End If
        ' The new entries are compared after trimming. A blank new password passes both checks.
        If txtNew1.Text.Trim <> txtNew2.Text.Trim Then
            MsgBox(readValue("两次输入的新密码不一致，请重新输入！", ShowTyp), , readValue("提示", ShowTyp))
            txtNew2.Focus()
            txtNew2.SelectAll()
            Exit Sub
        End If
        Try
            showCursor(Me)
            SqlTable("update employees set password=? where 員工編號=?", txtNew1.Text.Trim, pubEmpNo)
            ' The in-memory password changes only after the update succeeds. Later checks, such as
            ' the lock screen, then use the new value.
            pubEmpPwd = txtNew1.Text.Trim
            MsgBox(readValue("密码修改成功！", ShowTyp), , readValue("提示", ShowTyp))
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

    Private Sub txtOld_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOld.KeyDown, txtNew1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control in tab order, wrapping at the end.
            Me.SelectNextControl(sender, True, True, True, True)
        End If
    End Sub

    Private Sub txtNew2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNew2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the confirm box submits the change.
            btnOk_Click(Nothing, e)
        End If
    End Sub
End Class
