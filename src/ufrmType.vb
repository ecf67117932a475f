Public Class ufrmType
    Inherits Form
    Public SQLF As String = "", COL1 As String = "", COL2 As String = "", COL3 As String = ""
End Class
