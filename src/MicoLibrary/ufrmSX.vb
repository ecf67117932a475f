Namespace Global.MicoLibrary
    Public Class ufrmSX
        Inherits Form
    End Class
End Namespace
