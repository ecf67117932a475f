Imports System.Data.OleDb
Imports MicoLibrary.sysUtils

Public Class ufrmCwParam

    Private Sub ufrmCwParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strYear As String = getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'").Trim
        Dim strMonth As String = getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'").Trim
        nudYear.Value = IIf(IsNumeric(strYear), Val(strYear), Today.Year)
        nudMonth.Value = IIf(IsNumeric(strMonth), Val(strMonth), Today.Month)
        txtCompany.Text = getFieldValue("tbsystyp", "val", " where kind=N'公司名称'")
    End Sub

    ''' <summary>Sets the value column of the row whose key column is strKey; adds the row when there is none.</summary>
    Private Sub SaveValue(ByVal strTab As String, ByVal strKeyCol As String, ByVal strValCol As String, ByVal strKey As String, ByVal strVal As String)
        pubComm1 = New OleDbCommand("update " & strTab & " set " & strValCol & "=? where " & strKeyCol & "=?", pubConn)
        Dim parVal As New OleDbParameter("val", OleDbType.VarChar, 200)
        parVal.Value = strVal
        pubComm1.Parameters.Add(parVal)
        Dim parKey As New OleDbParameter("key", OleDbType.VarChar, 50)
        parKey.Value = strKey
        pubComm1.Parameters.Add(parKey)
        If pubComm1.ExecuteNonQuery() = 0 Then
            pubComm1.CommandText = "insert into " & strTab & " (" & strValCol & "," & strKeyCol & ") values (?,?)"
            pubComm1.ExecuteNonQuery()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            showCursor(Me)
            If pubConn.State <> ConnectionState.Open Then pubConn.Open()
            SaveValue("tbcwparam", "namstr", "valstr", "cknownian", nudYear.Value.ToString("0000"))
            SaveValue("tbcwparam", "namstr", "valstr", "cknowyue", nudMonth.Value.ToString("00"))
            SaveValue("tbsystyp", "kind", "val", "公司名称", txtCompany.Text.Trim)
            MsgBox(readValue("操作已经成功！", ShowTyp), MsgBoxStyle.OkOnly)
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
