''' <summary>
''' Derives from DataSet and declares nothing beyond that base here.
''' </summary>
Public Class dsLibrary
    Inherits DataSet
End Class
