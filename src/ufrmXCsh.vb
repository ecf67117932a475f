Public Class ufrmXCsh
    Inherits Form
End Class
