Namespace Global.MicoLibrary
    Public Class ufrmAdvance
        Inherits Form
    End Class
End Namespace
