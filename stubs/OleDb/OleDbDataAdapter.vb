' Stand-in for System.Data.OleDb.OleDbDataAdapter and OleDbCommandBuilder. The adapter is the
' framework's DbDataAdapter over the OleDbCommand stand-in (Fill, Update with each row's
' SourceColumn/SourceVersion values, TableMappings, ContinueUpdateOnError). The command builder
' gives an adapter whose select reads one table the INSERT that Update needs for added rows.
Imports System.Data.Common
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb
    Public Class OleDbDataAdapter
        Inherits DbDataAdapter
        Friend blBuilder As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectText As String, ByVal conn As OleDbConnection)
            SelectCommand = New OleDbCommand(selectText, conn)
        End Sub

        ''' <summary>With a command builder attached, first writes the INSERT into the selected table
        ''' with the rows' columns, each bound from its own column.</summary>
        Protected Overrides Function Update(ByVal dataRows() As DataRow, ByVal tableMapping As DataTableMapping) As Integer
            If blBuilder AndAlso InsertCommand Is Nothing AndAlso dataRows.Length > 0 Then
                Dim cols() As String = dataRows(0).Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray
                Dim strTab As String = Regex.Match(SelectCommand.CommandText, "\bfrom\s+([\w.]+)", RegexOptions.IgnoreCase).Groups(1).Value
                InsertCommand = New OleDbCommand("insert into " & strTab & " (" & String.Join(",", cols) & ") values (" &
                                                 String.Join(",", cols.Select(Function(c) "?")) & ")", SelectCommand.Connection)
                For Each c As String In cols
                    InsertCommand.Parameters.Add(New OleDbParameter With {.ParameterName = c, .SourceColumn = c})
                Next
            End If
            Return MyBase.Update(dataRows, tableMapping)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            adapter.blBuilder = True
        End Sub
    End Class
End Namespace
