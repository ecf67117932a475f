Imports MicoLibrary.sysUtils

''' <summary>
''' Edits the look-up list tbsystyp of kind SQLF (e.g. 存放位置): add, change and delete its values.
''' The value column is captioned SQLF and the memo column COL1.
''' </summary>
Public Class ufrmType
    ''' <summary>
    ''' SQLF is the kind used to filter, insert and match rows, and it is also the value caption.
    ''' COL1 is the memo caption. Both must be set before the form loads, because Load and LoadData
    ''' read them.
    ''' </summary>
    Public SQLF As String = "", COL1 As String = "", COL2 As String = "", COL3 As String = ""

    Private Sub ufrmType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = readValue("设置——", ShowTyp) & SQLF
        lbVAL.Text = SQLF & ":"
        lbMEMO.Text = COL1 & ":"
        LoadData()
    End Sub

    Private Sub LoadData()
        dgvData.AutoGenerateColumns = False
        ' AutoGenerateColumns is off, so only the designer columns show. The kind is passed as a
        ' parameter, and rows come in bh order.
        dgvData.DataSource = SqlTable("select bh,val,memo from tbsystyp where kind=? order by bh", SQLF)
        colVAL.HeaderText = SQLF
        colMEMO.HeaderText = COL1
    End Sub

    Private Sub dgvData_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvData.SelectionChanged
        If dgvData.CurrentRow Is Nothing Then Exit Sub
        ' Copies the selected row into the edit boxes, so Modify and Delete act on what the user
        ' sees.
        txtVAL.Text = readValue(dgvData.CurrentRow.Cells("colVAL").Value, "")
        txtMEMO.Text = readValue(dgvData.CurrentRow.Cells("colMEMO").Value, "")
    End Sub

    ' Runs one statement on the rows of this kind, then shows the list again.
    Private Sub ExecData(ByVal strSQL As String, ByVal ParamArray vals() As Object)
        Try
            ' On failure only the message is shown, and no rollback is done here.
            SqlTable(strSQL, vals)
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
        ' The list is reloaded after success and after failure, so the grid always shows what the
        ' table now holds.
        LoadData()
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' A blank value is refused, but the memo may be empty.
        If txtVAL.Text.Trim = "" Then
            MsgBox(readValue("内容不能为空!", ShowTyp))
            Exit Sub
        End If
        ExecData("insert into tbsystyp (kind,val,memo) values (?,?,?)", SQLF, txtVAL.Text.Trim, txtMEMO.Text.Trim)
    End Sub

    Private Sub btnMod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMod.Click
        ' Needs a selected row and a non-blank value. Matching on both bh and kind means a row of
        ' another kind is never changed.
        If dgvData.CurrentRow Is Nothing Or txtVAL.Text.Trim = "" Then Exit Sub
        ExecData("update tbsystyp set val=?,memo=? where bh=? and kind=?", txtVAL.Text.Trim, txtMEMO.Text.Trim, dgvData.CurrentRow.Cells("colBH").Value, SQLF)
    End Sub

    Private Sub btnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If dgvData.CurrentRow Is Nothing Then Exit Sub
        ' The prompt shows the edit box text, which may differ from the row if the user typed over
        ' it. The row is still chosen by bh.
        If MsgBox(readValue("确定要删除 [" & txtVAL.Text & "] 吗?", ShowTyp), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ExecData("delete from tbsystyp where bh=? and kind=?", dgvData.CurrentRow.Cells("colBH").Value, SQLF)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
