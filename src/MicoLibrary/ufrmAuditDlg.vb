Namespace Global.MicoLibrary
    Public Class ufrmAuditDlg
        Inherits Form
        Public DefaultCheck As Boolean = True
    End Class
End Namespace
