Public Class ufrmXLck
    Inherits Form
End Class
