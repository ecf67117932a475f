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
    Public Class ufrmPrtkind
        Inherits Form
        Public Sub New(n1 As String, f1 As String, n2 As String, f2 As String, n3 As String, f3 As String, n4 As String, f4 As String, n5 As String, f5 As String)
        End Sub
    End Class
    Public Class ufrmAuditDlg
        Inherits Form
        Public DefaultCheck As Boolean = True
    End Class
    Public Class ufrmTreedlg
        Inherits Form
        Public lastNod As Boolean = True
    End Class
    Public Class ufrmSX
        Inherits Form
    End Class
    Public Class ufrmAdvance
        Inherits Form
    End Class
    Public Class ufrmShowRep
        Inherits Form
    End Class
End Namespace
