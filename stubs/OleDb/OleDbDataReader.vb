' Stand-in for System.Data.OleDb.OleDbDataReader: the rows a command returned from PostgreSQL,
' read in full when it ran (so further commands can use the connection while it is open, as
' SQLOLEDB allowed) and handed out through a DataTableReader. Column names come back as
' PostgreSQL gives them (lower case); look-ups by name ignore case.
Imports System.Data.Common

Namespace Global.System.Data.OleDb
    Public Class OleDbDataReader
        Inherits DbDataReader
        Friend ReadOnly Tables As New List(Of DataTable)
        Private ReadOnly pNames As New List(Of String())
        Private ReadOnly pAffected As Integer = -1
        Private ReadOnly rd As DataTableReader
        Private pTab As Integer

        Friend Sub New(ByVal src As DbDataReader)
            If src IsNot Nothing Then
                Do
                    If src.FieldCount > 0 Then
                        Dim tab As New DataTable, names(src.FieldCount - 1) As String, vals(src.FieldCount - 1) As Object
                        For i As Integer = 0 To src.FieldCount - 1
                            names(i) = src.GetName(i)
                            Dim typ As Type = src.GetFieldType(i)
                            ' Where the source gives no type, or gives DBNull, the column is typed
                            ' Object, and GetFieldType then reports Object for it.
                            If typ Is Nothing OrElse typ Is GetType(DBNull) Then typ = GetType(Object)
                            ' A DataTable refuses two columns of one name, so a repeat gets its
                            ' ordinal appended (a second "id" at ordinal 2 becomes "id2"). GetName
                            ' still returns "id" from pNames, and look-ups by "id" reach the first
                            ' column as in OleDbDataReader, but "id2" also resolves here.
                            tab.Columns.Add(If(tab.Columns.Contains(names(i)), names(i) & i, names(i)), typ)
                        Next
                        Do While src.Read()
                            src.GetValues(vals)
                            tab.Rows.Add(vals)
                        Loop
                        Tables.Add(tab) : pNames.Add(names)
                    End If
                Loop While src.NextResult()
                src.Close()
                pAffected = src.RecordsAffected
            End If
            If Tables.Count = 0 Then Tables.Add(New DataTable) : pNames.Add(New String() {})
            rd = New DataTableReader(Tables.ToArray)
        End Sub

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return pAffected
            End Get
        End Property

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return pNames(pTab)(ordinal)
        End Function

        Public Overrides Function NextResult() As Boolean
            If Not rd.NextResult() Then Return False
            pTab += 1
            Return True
        End Function

        Public Overrides Sub Close()
            rd.Close()
        End Sub

        Public Overrides Function GetSchemaTable() As DataTable
            Return rd.GetSchemaTable()
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return 0
            End Get
        End Property
        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return rd.FieldCount
            End Get
        End Property
        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return rd.HasRows
            End Get
        End Property
        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return rd.IsClosed
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return rd(ordinal)
            End Get
        End Property
        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rd(name)
            End Get
        End Property

        Public Overrides Function Read() As Boolean
            Return rd.Read()
        End Function
        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return rd.GetValue(ordinal)
        End Function
        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return rd.GetValues(values)
        End Function
        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return rd.IsDBNull(ordinal)
        End Function
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return rd.GetOrdinal(name)
        End Function
        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return rd.GetFieldType(ordinal)
        End Function
        ''' <summary>
        ''' Gives the DataTableReader's answer, the .NET type name such as Int32, not the OLE DB
        ''' type name such as DBTYPE_I4 that OleDbDataReader reports.
        ''' </summary>
        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return rd.GetDataTypeName(ordinal)
        End Function
        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return rd.GetBoolean(ordinal)
        End Function
        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return rd.GetByte(ordinal)
        End Function
        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return rd.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return rd.GetChar(ordinal)
        End Function
        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return rd.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function
        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As Date
            Return rd.GetDateTime(ordinal)
        End Function
        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return rd.GetDecimal(ordinal)
        End Function
        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return rd.GetDouble(ordinal)
        End Function
        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return rd.GetFloat(ordinal)
        End Function
        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return rd.GetGuid(ordinal)
        End Function
        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return rd.GetInt16(ordinal)
        End Function
        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return rd.GetInt32(ordinal)
        End Function
        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return rd.GetInt64(ordinal)
        End Function
        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return rd.GetString(ordinal)
        End Function
    End Class
End Namespace
