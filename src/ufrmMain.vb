Public Class ufrmMain
    Inherits Form
    Friend WithEvents MenuStrip1 As New MenuStrip
    Friend WithEvents tsslTemp As New ToolStripStatusLabel
    Public Sub ShowForm(ByVal frmParent As Form, ByVal strForm As String, ByVal strTag As String, ByVal blFlag As Boolean)
    End Sub
End Class
