Public Class ufrmXBak
    Inherits Form
End Class
