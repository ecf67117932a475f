Option Explicit On
Imports Microsoft.Win32
Imports MicoLibrary.sysUtils

Public Class ufrmConn

    Private Sub ufrmConn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub

    Private Sub ufrmConn_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With My.Computer.Registry.CurrentUser
            ' Opens HKCU\LRFMES for writing; if it is absent it is created, and the text boxes
            ' keep their designer values.
            Dim rgKey1 As RegistryKey = .OpenSubKey("LRFMES", True)
            If rgKey1 Is Nothing Then
                rgKey1 = .CreateSubKey("LRFMES")
            Else
                ' Each stored value passes through readValue with an empty default, filling the
                ' server and user name and password boxes.
                txtNAM.Text = readValue(rgKey1.GetValue("SERVERNAM"), "")
                txtPWD.Text = readValue(rgKey1.GetValue("SERVERPWD"), "")
                txtNAM1.Text = readValue(rgKey1.GetValue("USER"), "")
                txtPWD1.Text = readValue(rgKey1.GetValue("PWD"), "")
                ' rb1 is checked only when NNET holds exactly "T"; "F", a missing value or any
                ' other text leaves it unchecked.
                rb1.Checked = (readValue(rgKey1.GetValue("NNET"), "") = "T")
            End If
            ' Both branches leave an open key, so it is closed here once.
            rgKey1.Close()
        End With

    End Sub

    Private Sub txtOld_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            showCursor(Me)
            With My.Computer.Registry.CurrentUser
                Dim rgKey1 As RegistryKey = .OpenSubKey("LRFMES", True)
                If rgKey1 Is Nothing Then
                    ' Creating the key when it is missing guarantees rgKey1 is non-null for the
                    ' writes below.
                    rgKey1 = .CreateSubKey("LRFMES")
                End If
                Try
                    rgKey1.SetValue("SERVERNAM", txtNAM.Text.Trim)
                    rgKey1.SetValue("SERVERPWD", txtPWD.Text.Trim)
                    rgKey1.SetValue("USER", txtNAM1.Text.Trim)
                    rgKey1.SetValue("PWD", txtPWD1.Text.Trim)
                    ' Stores "T" or "F", the form the Shown handler compares against.
                    rgKey1.SetValue("NNET", IIf(rb1.Checked, "T", "F"))
                Finally
                    ' Closes the key even when a write throws, so the message box appears only
                    ' after every write succeeds.
                    rgKey1.Close()
                End Try
                MsgBox(readValue("操作已经成功！", ShowTyp), MsgBoxStyle.OkOnly)
            End With

        Finally
            ' closeAll runs on every exit, including a failed write.
            closeAll(Me)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        closeAll(Me)
        Me.Close()
    End Sub

    Private Sub txtNew2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            ' Enter saves exactly as clicking OK does, since btnOk_Click ignores both arguments.
            btnOk_Click(Nothing, e)
            btnOk.Focus()
        End If
    End Sub
End Class
