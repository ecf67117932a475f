Public Class ufrmXPwd
    Inherits Form
End Class
