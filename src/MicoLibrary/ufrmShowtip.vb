Namespace Global.MicoLibrary
    Public Class ufrmShowtip
        Inherits Form
        Public thisCheck, thisImport, thisCondition As Boolean
        Public thisFilter As String = "", treeView As String = "", colSYSBH As String = "", colTABLE As String = "", colTYPID As String = ""
        Public WriteOnly Property thisSql(Optional ByVal strSel As String = "", Optional ByVal strWhere As String = "", Optional ByVal strOrder As String = "") As String
            Set(value As String)
            End Set
        End Property
    End Class
End Namespace
