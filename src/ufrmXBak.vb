Imports System.Data.OleDb
Imports MicoLibrary.sysUtils

Public Class ufrmXBak

    Private Sub ufrmXBak_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The default file sits in the program folder and is named with today's date as yyyyMMdd.
        txtFile.Text = IO.Path.Combine(Application.StartupPath, "JTERP1_" & Format(Today, "yyyyMMdd") & ".bak")
    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = readValue("备份文件(*.bak)|*.bak|所有文件(*.*)|*.*", ShowTyp)
        dlgSave.FileName = txtFile.Text.Trim
        If dlgSave.ShowDialog() = DialogResult.OK Then txtFile.Text = dlgSave.FileName
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        If txtFile.Text.Trim = "" Then
            ' An empty path opens the save dialog. If the user cancels and the path is still
            ' empty, nothing runs.
            btnFile_Click(btnFile, e)
            If txtFile.Text.Trim = "" Then Exit Sub
        End If
        Try
            showCursor(Me)
            If pubConn.State <> ConnectionState.Open Then pubConn.Open()
            ' Runs BACKUP DATABASE on the open database, so the server writes the file to a path
            ' on its own disk. Single quotes in the path are doubled so they stay inside the N''
            ' literal.
            pubComm1 = New OleDbCommand("BACKUP DATABASE " & pubConn.Database & " TO DISK=N'" & Replace(txtFile.Text.Trim, "'", "''") & "'", pubConn)
            pubComm1.ExecuteNonQuery()
            MsgBox(readValue("数据备份成功！", ShowTyp) & vbCrLf & txtFile.Text.Trim, , readValue("提示", ShowTyp))
            Me.Close()
        Catch ex As Exception
            MsgBox(readValue("数据备份失败！", ShowTyp) & vbCrLf & ex.Message, , readValue("提示", ShowTyp))
        Finally
            ' Runs whether the backup succeeded or failed.
            closeAll(Me)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
