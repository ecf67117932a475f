Public Class dsLibrary
    Inherits DataSet
End Class
Public Class ufrmBlank
    Inherits Form
End Class
Public Class ufrmType
    Inherits Form
    Public SQLF As String = "", COL1 As String = "", COL2 As String = "", COL3 As String = ""
End Class
Public Class ufrmXBak
    Inherits Form
End Class
Public Class ufrmXCsh
    Inherits Form
End Class
Public Class ufrmXLck
    Inherits Form
End Class
Public Class ufrmXPwd
    Inherits Form
End Class
Public Class ufrmCwParam
    Inherits Form
End Class
Public Class ufrmMain
    Inherits Form
    Friend WithEvents MenuStrip1 As New MenuStrip
    Friend WithEvents tsslTemp As New ToolStripStatusLabel
    Public Sub ShowForm(ByVal frmParent As Form, ByVal strForm As String, ByVal strTag As String, ByVal blFlag As Boolean)
    End Sub
End Class
