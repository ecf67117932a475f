' Stand-in for Microsoft.Reporting.WinForms (Microsoft.ReportViewer.WinForms.dll), which no registry serves.
' Only the members the program uses: ReportDataSource, ReportParameter, and a ReportViewer control whose
' LocalReport holds the report name, data sources and parameters. No .rdlc layout is read: RefreshReport
' shows the report's title and parameters, then each data source's rows in a read-only grid.
Namespace Global.Microsoft.Reporting.WinForms
    ''' <summary>A named data source of a report: a DataTable (or any list) under the name the report reads.</summary>
    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    ''' <summary>A report parameter: its name and value.</summary>
    Public Class ReportParameter
        Public Property Name As String
        Public Property Value As String
        Public Sub New(name As String, value As String)
            Me.Name = name : Me.Value = value
        End Sub
    End Class

    ''' <summary>The report a viewer shows: its name, data sources and parameters.</summary>
    Public Class LocalReport
        Public Property ReportEmbeddedResource As String = ""
        Public Property DisplayName As String = ""
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        Friend ReadOnly Parameters As New List(Of ReportParameter)
        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            Me.Parameters.AddRange(parameters)
        End Sub
    End Class

    ''' <summary>Shows a LocalReport as plain controls: a title line, a parameter line and a grid per data source.</summary>
    Public Class ReportViewer
        Inherits Panel
        Public ReadOnly Property LocalReport As New LocalReport

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Sub RefreshReport()
            Controls.Clear()
            Dim y As Integer = AddLabel(LocalReport.DisplayName & "  [" & LocalReport.ReportEmbeddedResource & "]", 4, True)
            y = AddLabel(String.Join("    ", LocalReport.Parameters.Select(Function(p) p.Name & ": " & p.Value)), y, False)
            For Each src As ReportDataSource In LocalReport.DataSources
                y = AddLabel(src.Name, y + 6, True)
                Dim grid As New DataGridView With {.Name = src.Name, .ReadOnly = True, .AllowUserToAddRows = False, .Location = New Point(4, y),
                    .Size = New Size(Math.Max(ClientSize.Width - 8, 200), 240), .Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right}
                Controls.Add(grid)
                grid.DataSource = src.Value
                y += grid.Height + 4
            Next
        End Sub

        Private Function AddLabel(text As String, y As Integer, blBold As Boolean) As Integer
            Dim lb As New Label With {.Text = text, .AutoSize = True, .Location = New Point(4, y)}
            If blBold Then lb.Font = New Font(Font, FontStyle.Bold)
            Controls.Add(lb)
            Return y + lb.PreferredHeight + 4
        End Function
    End Class
End Namespace
