Namespace Global.MicoLibrary
    ''' <summary>The base of the program's forms: the shared grid handlers.</summary>
    Public Class ufrmCommon
        Inherits System.Windows.Forms.Form

        ''' <summary>Bad cell values (e.g. text in a number column) are not thrown at the user.</summary>
        Protected Friend Sub grdDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        ''' <summary>Draws the row number in the row header.</summary>
        Protected Friend Sub RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
            Dim grid As DataGridView = CType(sender, DataGridView)
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, grid.RowHeadersDefaultCellStyle.Font, _
                New Rectangle(e.RowBounds.Left, e.RowBounds.Top, grid.RowHeadersWidth - 4, e.RowBounds.Height), _
                grid.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.Right Or TextFormatFlags.VerticalCenter)
        End Sub

        ''' <summary>Masks quantity/price cells (sysUtils.BaomiKind) while blQTBaomi/blJGBaomi are set.</summary>
        Protected Friend Sub CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
            If e.ColumnIndex < 0 Then Exit Sub
            Dim intKind As Integer = BaomiKind(CType(sender, DataGridView).Columns(e.ColumnIndex).Name)
            If (blQTBaomi And intKind = 1) Or (blJGBaomi And intKind = 2) Then
                e.Value = "***"
                e.FormattingApplied = True
            End If
        End Sub
    End Class
End Namespace
