Imports MicoLibrary.sysUtils

Public Class ufrmXLck
    ''' <summary>
    ''' Set only by a correct password, and read by FormClosing to decide whether the form may
    ''' close.
    ''' </summary>
    Private blUnlock As Boolean = False

    Private Sub ufrmXLck_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lbUser.Text = readValue("当前用户: " & pubEmpNo & " " & pubEmpNam, ShowTyp)
        txtPwd.Focus()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' The trimmed entry is compared with the password held in memory, not read from the
        ' database.
        If txtPwd.Text.Trim = pubEmpPwd Then
            blUnlock = True
            Me.Close()
        Else
            MsgBox(readValue("密码不正确，屏幕仍然锁定！", ShowTyp), , readValue("提示", ShowTyp))
            txtPwd.Focus()
            txtPwd.SelectAll()
        End If
    End Sub

    Private Sub ufrmXLck_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' User closes are refused until unlocked. Me.Close() also counts as a user close, so
        ' blUnlock must be set before it is called.
        If e.CloseReason = CloseReason.UserClosing And Not blUnlock Then e.Cancel = True
    End Sub

    Private Sub txtPwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter submits the password, like the OK button.
            btnOk_Click(Nothing, e)
        End If
    End Sub
End Class
