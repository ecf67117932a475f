Namespace Global.MicoLibrary
    Public Class ufrmShowRep
        Inherits Form
    End Class
End Namespace
