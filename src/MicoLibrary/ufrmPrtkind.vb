Namespace Global.MicoLibrary
    Public Class ufrmPrtkind
        Inherits Form
        Public Sub New(n1 As String, f1 As String, n2 As String, f2 As String, n3 As String, f3 As String, n4 As String, f4 As String, n5 As String, f5 As String)
        End Sub
    End Class
End Namespace
