Partial Class ufrmZclist
    Private Sub SysbhClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
