Imports System.Data.OleDb

Namespace Global.MicoLibrary
    ''' <summary>
    ''' Module settings: shows the module's configuration (pubTempHash1, a copy of its myhashTab) as
    ''' key/value rows and writes the changed values back to its tbsysmenusub row (event = Me.Tag),
    ''' where each key is a column. Keys that are no column are shown read-only.
    ''' </summary>
    Public Class ufrmSX
        Private tabCols As New DataTable

        Private Sub ufrmSX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.Text = readValue("模块设置——", ShowTyp) & readValue(pubTempHash1("MODNAM"), "") & " (" & pubStrTmp1 & ")"
            Try
                    Using adp As New OleDbDataAdapter("select * from tbsysmenusub where 1=0", pubConn)
                        adp.Fill(tabCols)
                    End Using
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
            End Try
            Dim keys As New List(Of String)
            For Each key As Object In pubTempHash1.Keys : keys.Add(CStr(key)) : Next
            keys.Sort()
            For Each key As String In keys
                Dim row As DataGridViewRow = dgvData.Rows(dgvData.Rows.Add(key, readValue(pubTempHash1(key), "")))
                row.ReadOnly = Not tabCols.Columns.Contains(key) Or key.ToLower = "event"
                row.Tag = readValue(pubTempHash1(key), "")
            Next
        End Sub

        Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
            Dim sets As New List(Of String)
            Dim comm As New OleDbCommand("", pubConn)
            dgvData.EndEdit()
            Try
                For Each row As DataGridViewRow In dgvData.Rows
                    Dim val As String = readValue(row.Cells(1).Value, "")
                    If row.ReadOnly Or val = CStr(row.Tag) Then Continue For
                    Dim col As DataColumn = tabCols.Columns(CStr(row.Cells(0).Value))
                    sets.Add(col.ColumnName & "=?")
                    Dim par As New OleDbParameter
                    par.Value = If(val = "" And col.DataType IsNot GetType(String), DBNull.Value, System.Convert.ChangeType(val, col.DataType))
                    comm.Parameters.Add(par)
                    pubTempHash1(row.Cells(0).Value) = val
                Next
                If sets.Count > 0 Then
                    Dim parEvent As New OleDbParameter
                    parEvent.Value = CInt(Me.Tag)
                    comm.Parameters.Add(parEvent)
                    comm.CommandText = "update tbsysmenusub set " & String.Join(",", sets) & " where event=?"
                    If pubConn.State <> ConnectionState.Open Then pubConn.Open()
                    comm.ExecuteNonQuery()
                    MsgBox(readValue("模块设置已保存，重新打开模块后生效！", ShowTyp))
                End If
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
                Exit Sub
            End Try
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace
