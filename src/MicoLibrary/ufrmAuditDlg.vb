Namespace Global.MicoLibrary
    ''' <summary>Approve or reject with a comment: pubStrTmp1 = "Yes" / "No" ("" when cancelled), pubStrTmp2 = the comment.</summary>
    Public Class ufrmAuditDlg
        ''' <summary>
        ''' Set this before ShowDialog; the Load handler checks rbYes when it is True and rbNo when
        ''' it is False.
        ''' </summary>
        Public DefaultCheck As Boolean = True

        Private Sub ufrmAuditDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            rbYes.Checked = DefaultCheck
            rbNo.Checked = Not DefaultCheck
        End Sub

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            ' Callers such as EHandlerSH1 test for exactly "Yes" and read an empty value as a
            ' cancel.
            pubStrTmp1 = returnStr(rbYes.Checked, "Yes", "No")
            pubStrTmp2 = txtAdvice.Text.Trim
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            ' Both are cleared so that nothing from an earlier use of the dialog is read after a
            ' cancel.
            pubStrTmp1 = "" : pubStrTmp2 = ""
            Me.Close()
        End Sub
    End Class
End Namespace
