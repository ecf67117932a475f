Namespace Global.MicoLibrary
    ''' <summary>
    ''' Advanced query over the columns of view pubStrTmp1 (MGRDTAB): each row is column, operator, value;
    ''' OK hands the rows back joined with "and" as SQL text in pubStrTmp2 ("" when there is none).
    ''' </summary>
    Public Class ufrmAdvance
        ''' <summary>
        ''' Holds only the view's schema, since the 1=0 query returns no rows; btnOK_Click reads
        ''' each chosen column's data type from it.
        ''' </summary>
        Private tabCols As New DataTable

        Private Sub ufrmAdvance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Try
                ' If the query fails, the message is shown and tabCols stays empty, which leaves
                ' the column list empty.
                tabCols = SqlTable("select * from " & pubStrTmp1 & " where 1=0")
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
            End Try
            For Each col As DataColumn In tabCols.Columns
                colFIELD.Items.Add(col.ColumnName)
            Next
            ' The last item is the contains operator, which btnOK_Click turns into a LIKE instead
            ' of a comparison.
            colOPER.Items.AddRange("=", "<>", ">", ">=", "<", "<=", readValue("包含", ShowTyp))
        End Sub

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            Dim conds As New List(Of String)
            ' Commits the cell that is still being edited, so its value is read in the loop below.
            dgvCond.EndEdit()
            For Each row As DataGridViewRow In dgvCond.Rows
                Dim fld As String = readValue(row.Cells(0).Value, ""), opr As String = readValue(row.Cells(1).Value, "")
                Dim val As String = readValue(row.Cells(2).Value, "")
                ' Skips the new-row placeholder and rows that lack a column or an operator; an
                ' empty value is still used.
                If row.IsNewRow Or fld = "" Or opr = "" Then Continue For
                If opr = readValue("包含", ShowTyp) Then
                    ' LIKE needs text, so a non-string column is cast first; e.g. qty becomes
                    ' cast(qty as varchar(100)).
                    If tabCols.Columns(fld).DataType IsNot GetType(String) Then fld = "cast(" & fld & " as varchar(100))"
                    ' The value is trimmed and wrapped in % only here, so " ab " matches any value
                    ' that contains ab.
                    conds.Add("(" & fld & " like " & AddYh("%" & val.Trim & "%", 0) & ")")
                Else
                    ' The operator goes straight between column and value; e.g. the row qty, >=, 5
                    ' gives (qty>= followed by the value as AddYh renders it.
                    conds.Add("(" & fld & opr & AddYh(val, 3) & ")")
                End If
            Next
            pubStrTmp2 = String.Join(" and ", conds)
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
            dgvCond.Rows.Clear()
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            ' Clearing the result keeps the caller from reusing the text of an earlier query.
            pubStrTmp2 = ""
            Me.Close()
        End Sub
    End Class
End Namespace
