Public Class ufrmCwParam
    Inherits Form
End Class
