''' <summary>
''' The class body is empty; no fields, methods or handlers are declared.
''' </summary>
Public Class ufrmBlank

End Class
