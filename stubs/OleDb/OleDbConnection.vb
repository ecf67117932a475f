' Stand-in for System.Data.OleDb.OleDbConnection (Mono's throws "not implemented"): it takes the
' SQLOLEDB connection string the program builds and opens a PostgreSQL connection through Npgsql.
' Data Source host[\instance] -> Host (the environment variable PGHOST, when set, overrides it),
' User ID -> Username in lower case, Password, Initial Catalog -> Database in lower case
' (master -> the maintenance database postgres). Other keys are ignored.
Imports System.Data.Common
Imports Npgsql

Namespace Global.System.Data.OleDb
    Public Class OleDbConnection
        Inherits DbConnection
        Private pConnStr As String = ""
        Friend Npg As NpgsqlConnection

        Public Overrides Property ConnectionString As String
            Get
                Return pConnStr
            End Get
            Set(ByVal value As String)
                pConnStr = If(value, "")
            End Set
        End Property

        ''' <summary>The Npgsql connection string the SQLOLEDB string stands for.</summary>
        Friend Function PgString() As String
            Dim src As New DbConnectionStringBuilder With {.ConnectionString = pConnStr}
            Dim b As New NpgsqlConnectionStringBuilder
            b.Host = readKey(src, "data source").Split("\"c)(0).Trim
            If Environment.GetEnvironmentVariable("PGHOST") <> "" Then b.Host = Environment.GetEnvironmentVariable("PGHOST")
            b.Username = readKey(src, "user id").ToLower
            b.Password = readKey(src, "password")
            Dim db As String = readKey(src, "initial catalog").ToLower
            b.Database = If(db = "master", "postgres", db)
            Return b.ConnectionString
        End Function

        Private Shared Function readKey(ByVal src As DbConnectionStringBuilder, ByVal key As String) As String
            Dim v As Object = Nothing
            If src.TryGetValue(key, v) Then Return CStr(v)
            Return ""
        End Function

        Public Overrides Sub Open()
            ' Opening an already open connection disposes the old Npgsql connection and opens a
            ' new one, where OleDbConnection throws InvalidOperationException.
            If Npg IsNot Nothing Then Npg.Dispose()
            Npg = New NpgsqlConnection(PgString())
            Npg.Open()
        End Sub

        Public Overrides Sub Close()
            If Npg IsNot Nothing Then Npg.Close()
        End Sub

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Npg IsNot Nothing AndAlso Npg.State = ConnectionState.Open, ConnectionState.Open, ConnectionState.Closed)
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                ' Worked out from the connection string on each call, so after ChangeDatabase this
                ' still names the string's catalog, while OleDbConnection reports the database now
                ' in use.
                Return New NpgsqlConnectionStringBuilder(PgString()).Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return New NpgsqlConnectionStringBuilder(PgString()).Host
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return Npg.ServerVersion
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Npg.ChangeDatabase(databaseName.ToLower)
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return Npg.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso Npg IsNot Nothing Then Npg.Dispose() : Npg = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
