Imports MicoLibrary.sysUtils

''' <summary>
''' Edits the year and month values stored in tbcwparam and the company name row of tbsystyp.
''' </summary>
Public Class ufrmCwParam

    Private Sub ufrmCwParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strYear As String = getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'").Trim
        Dim strMonth As String = getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'").Trim
        ' An empty or non-numeric stored value falls back to today's year and month.
        nudYear.Value = IIf(IsNumeric(strYear), Val(strYear), Today.Year)
        nudMonth.Value = IIf(IsNumeric(strMonth), Val(strMonth), Today.Month)
        txtCompany.Text = getFieldValue("tbsystyp", "val", " where kind=N'公司名称'")
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            showCursor(Me)
            ' Values are saved zero-padded, four digits for the year and two for the month; e.g.
            ' month 3 is written as "03".
            SqlTable("update tbcwparam set valstr=? where namstr='cknownian'", nudYear.Value.ToString("0000"))
            SqlTable("update tbcwparam set valstr=? where namstr='cknowyue'", nudMonth.Value.ToString("00"))
            ' The company name is trimmed before saving, unlike in the Load handler, which shows
            ' the stored text as it is.
            SqlTable("update tbsystyp set val=? where kind='公司名称'", txtCompany.Text.Trim)
            MsgBox(readValue("操作已经成功！", ShowTyp), MsgBoxStyle.OkOnly)
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Runs after success and after failure alike, pairing with showCursor at the start of
            ' the Try.
            closeAll(Me)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
