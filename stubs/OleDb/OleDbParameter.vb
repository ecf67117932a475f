' Stand-in for System.Data.OleDb.OleDbType, OleDbParameter and OleDbParameterCollection: the
' parameters the program builds (designer adapters, exeProc calls, `?` markers). They are bound by
' position; each one hands on to an NpgsqlParameter typed from its OleDbType (text types go as
' "unknown", so PostgreSQL infers them from where they stand, as literals would).
Imports System.Data.Common
Imports Npgsql
Imports NpgsqlTypes

Namespace Global.System.Data.OleDb
    ''' <summary>
    ''' Only ten of OleDbType's members are declared, so code naming any other member will not
    ''' compile against this stub.
    ''' </summary>
    Public Enum OleDbType
        [Integer] = 3
        [Currency] = 6
        [Boolean] = 11
        [BigInt] = 20
        [Double] = 5
        [Char] = 129
        [Numeric] = 131
        [VarChar] = 200
        [VarWChar] = 202
        [LongVarWChar] = 203
    End Enum

    Public NotInheritable Class OleDbParameter
        Inherits DbParameter
        Private pType As OleDbType = OleDbType.VarWChar
        Private blTyped As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, Optional ByVal size As Integer = 0, Optional ByVal srcColumn As String = Nothing)
            ParameterName = name : OleDbType = dataType : Me.Size = size : SourceColumn = srcColumn
        End Sub

        Public Sub New(ByVal name As String, ByVal dataType As OleDbType, ByVal size As Integer, ByVal dir As ParameterDirection, ByVal isNullable As Boolean,
                       ByVal precision As Byte, ByVal scale As Byte, ByVal srcColumn As String, ByVal srcVersion As DataRowVersion, ByVal value As Object)
            ' Precision and scale are taken but dropped, since this stub keeps neither;
            ' OleDbParameter stores both.
            Me.New(name, dataType, size, srcColumn)
            Direction = dir : Me.IsNullable = isNullable : SourceVersion = srcVersion : Me.Value = value
        End Sub

        Public Property OleDbType As OleDbType
            Get
                Return pType
            End Get
            Set(ByVal value As OleDbType)
                pType = value : blTyped = True
            End Set
        End Property

        ''' <summary>
        ''' Kept apart from OleDbType: setting either leaves the other as it was, and ToNpg never
        ''' reads DbType, while OleDbParameter keeps the two in step.
        ''' </summary>
        Public Overrides Property DbType As DbType = DbType.String

        Public Overrides Sub ResetDbType()
            ' Only forgets that a type was set, so ToNpg sends the value untyped while OleDbType
            ' still returns the last type; OleDbParameter instead infers both types again from
            ' Value.
            blTyped = False
        End Sub

        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        ''' <summary>The Npgsql parameter that carries this one's value under the given name.</summary>
        Friend Function ToNpg(ByVal name As String) As NpgsqlParameter
            Dim p As New NpgsqlParameter With {.ParameterName = name}
            Dim v As Object = If(Value, DBNull.Value)
            If blTyped Then
                Dim t As Type = Nothing
                Select Case pType
                    Case OleDbType.Integer : p.NpgsqlDbType = NpgsqlDbType.Integer : t = GetType(Integer)
                    Case OleDbType.BigInt : p.NpgsqlDbType = NpgsqlDbType.Bigint : t = GetType(Long)
                    Case OleDbType.Double : p.NpgsqlDbType = NpgsqlDbType.Double : t = GetType(Double)
                    Case OleDbType.Currency, OleDbType.Numeric : p.NpgsqlDbType = NpgsqlDbType.Numeric : t = GetType(Decimal)
                    Case OleDbType.Boolean : p.NpgsqlDbType = NpgsqlDbType.Boolean : t = GetType(Boolean)
                    Case Else : p.NpgsqlDbType = NpgsqlDbType.Unknown : t = GetType(String)
                End Select
                If Not IsDBNull(v) AndAlso Not t.IsInstanceOfType(v) Then v = Convert.ChangeType(v, t)
            End If
            p.Value = v
            Return p
        End Function
    End Class

    Public NotInheritable Class OleDbParameterCollection
        Inherits DbParameterCollection
        Private ReadOnly lst As New List(Of OleDbParameter)

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            lst.Add(value)
            Return value
        End Function

        Public Overloads Function Add(ByVal name As String, ByVal dataType As OleDbType) As OleDbParameter
            Return Add(New OleDbParameter(name, dataType))
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            lst.Add(CType(value, OleDbParameter))
            Return lst.Count - 1
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each p As OleDbParameter In values
                lst.Add(p)
            Next
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return lst.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return lst
            End Get
        End Property

        Public Overrides Sub Clear()
            lst.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return lst.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            CType(lst, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return lst.GetEnumerator()
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return lst.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return lst.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            lst.Insert(index, CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            lst.Remove(CType(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            lst.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            ' A name not in the list gives IndexOf -1 and so an ArgumentOutOfRangeException from
            ' List, where OleDbParameterCollection throws IndexOutOfRangeException.
            lst.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return lst(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return lst(IndexOf(parameterName))
        End Function

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            lst(index) = CType(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            lst(IndexOf(parameterName)) = CType(value, OleDbParameter)
        End Sub
    End Class
End Namespace
