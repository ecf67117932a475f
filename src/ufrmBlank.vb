Public Class ufrmBlank
    Inherits Form
End Class
