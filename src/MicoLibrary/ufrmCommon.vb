Namespace Global.MicoLibrary
    ''' <summary>The base of the program's forms: the shared grid handlers.</summary>
    Public Class ufrmCommon
        Inherits System.Windows.Forms.Form

        Protected Friend Sub grdDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub

        Protected Friend Sub RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
        End Sub

        Protected Friend Sub CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        End Sub
    End Class
End Namespace
