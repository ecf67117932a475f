' Stand-in for Microsoft.Reporting.WinForms (Microsoft.ReportViewer.WinForms.dll), which no registry serves.
Namespace Global.Microsoft.Reporting.WinForms
    ''' <summary>A named data source of a report: a DataTable (or any list) under the name the report reads.</summary>
    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
        Public Sub New()
        End Sub
        Public Sub New(name As String, value As Object)
            Me.Name = name : Me.Value = value
        End Sub
    End Class
End Namespace
