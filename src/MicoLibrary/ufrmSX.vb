Namespace Global.MicoLibrary
    ''' <summary>
    ''' Module settings: shows the module's configuration (pubTempHash1, a copy of its myhashTab) as
    ''' key/value rows and writes the changed values back to its tbsysmenusub row (event = Me.Tag),
    ''' where each key is a column. Keys that are no column are shown read-only.
    ''' </summary>
    Public Class ufrmSX
        ''' <summary>
        ''' Holds only the schema of tbsysmenusub, since 1=0 returns no rows; it tells which keys
        ''' are real columns and can be edited.
        ''' </summary>
        Private tabCols As New DataTable

        Private Sub ufrmSX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.Text = readValue("模块设置——", ShowTyp) & readValue(pubTempHash1("MODNAM"), "") & " (" & pubStrTmp1 & ")"
            Try
                ' If this fails, tabCols stays without columns, so every row below turns read-only
                ' and nothing can be saved.
                tabCols = SqlTable("select * from tbsysmenusub where 1=0")
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
            End Try
            Dim keys As New List(Of String)
            For Each key As Object In pubTempHash1.Keys : keys.Add(CStr(key)) : Next
            ' Sorting gives a stable alphabetical order instead of the hash's internal order.
            keys.Sort()
            For Each key As String In keys
                Dim row As DataGridViewRow = dgvData.Rows(dgvData.Rows.Add(key, readValue(pubTempHash1(key), "")))
                ' Not binds before Or, so a row is read-only when its key is no column or when it
                ' is the event key. The event value picks the row in the update's where clause.
                row.ReadOnly = Not tabCols.Columns.Contains(key) Or key.ToLower = "event"
                ' Tag keeps the value as loaded; btnSave_Click writes only rows whose text now
                ' differs from it.
                row.Tag = readValue(pubTempHash1(key), "")
            Next
        End Sub

        Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
            Dim sets As New List(Of String), vals As New List(Of Object)
            dgvData.EndEdit()
            Try
                For Each row As DataGridViewRow In dgvData.Rows
                    Dim val As String = readValue(row.Cells(1).Value, "")
                    If row.ReadOnly Or val = CStr(row.Tag) Then Continue For
                    sets.Add(CStr(row.Cells(0).Value) & "=?")
                    vals.Add(val)
                    ' pubTempHash1 takes the new value while the rows are being collected, before
                    ' the update is sent.
                    pubTempHash1(row.Cells(0).Value) = val
                Next
                If sets.Count > 0 Then
                    ' The event id goes last, so it binds to the trailing ? of the where clause;
                    ' e.g. two changed keys a and b give set a=?,b=? where event=? with three
                    ' values.
                    vals.Add(CInt(Me.Tag))
                    SqlTable("update tbsysmenusub set " & String.Join(",", sets) & " where event=?", vals.ToArray)
                    MsgBox(readValue("模块设置已保存，重新打开模块后生效！", ShowTyp))
                End If
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
                ' On an error the form stays open, so the user can correct and save again.
                Exit Sub
            End Try
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace
