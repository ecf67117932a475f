Namespace Global.MicoLibrary
    Public Class ufrmTreedlg
        Inherits Form
        Public lastNod As Boolean = True
    End Class
End Namespace
