' Stand-in for System.Data.OleDb.OleDbCommand: runs the program's SQL Server statements on
' PostgreSQL through Npgsql with the small translation the given SQL needs: `?` markers bound by
' position, the N of N'…' dropped, `select top n` → `limit n`, LIKE without regard to case (ilike),
' a plain one-table SELECT in its primary-key order (as SQL Server returns its clustered key),
' EXEC proc / CommandType.StoredProcedure → `select * from proc(inputs)` whose one returned row fills
' the Output parameters in order, `EXEC sp_attach_db` (creates the database and loads the .sql
' script shipped beside the .mdf name) and `BACKUP DATABASE … TO DISK='file'` (pg_dump).
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace Global.System.Data.OleDb
    Public Class OleDbCommand
        Inherits DbCommand
        Private pConn As OleDbConnection
        Private ReadOnly pPars As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal text As String, Optional ByVal conn As OleDbConnection = Nothing)
            CommandText = text : pConn = conn
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.None
        Protected Overrides Property DbTransaction As DbTransaction

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return pConn
            End Get
            Set(ByVal value As DbConnection)
                pConn = CType(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return pPars
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return pPars
            End Get
        End Property

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Using rd As OleDbDataReader = Run()
                Return rd.RecordsAffected
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using rd As OleDbDataReader = Run()
                If rd.FieldCount > 0 AndAlso rd.Read() Then Return rd.GetValue(0)
                Return Nothing
            End Using
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return Run()
        End Function

        ''' <summary>Runs the statement and returns its rows read in full, so the connection is free again
        ''' at once (SQLOLEDB opened a second connection for that instead). Output parameters are filled.</summary>
        Private Function Run() As OleDbDataReader
            If RunSpecial() Then Return New OleDbDataReader(Nothing)
            Dim outs As New List(Of OleDbParameter), ins As New List(Of OleDbParameter)
            Dim sql As String
            If CommandType = CommandType.StoredProcedure Then
                For Each p As OleDbParameter In pPars
                    If p.Direction = ParameterDirection.Input OrElse p.Direction = ParameterDirection.InputOutput Then ins.Add(p)
                    If p.Direction <> ParameterDirection.Input Then outs.Add(p)
                Next
                sql = "select * from " & CommandText & "(" & String.Join(",", ins.Select(Function(p, k) "@p" & (k + 1))) & ")"
            Else
                sql = CommandText
                Dim m As Match = Regex.Match(sql, "^\s*exec(?:ute)?\s+([\w.]+)\s*(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                If m.Success Then sql = "select * from " & m.Groups(1).Value & "(" & Regex.Replace(m.Groups(2).Value, "@\w+\s*=\s*", "") & ")" Else sql = KeyOrder(sql)
                sql = ToPg(sql)
                ins.AddRange(pPars.Cast(Of OleDbParameter))
            End If
            Dim rd As OleDbDataReader
            Using npg As New NpgsqlCommand(sql, pConn.Npg)
                npg.CommandTimeout = CommandTimeout
                For k As Integer = 0 To ins.Count - 1
                    npg.Parameters.Add(ins(k).ToNpg("p" & (k + 1)))
                Next
                Using src As NpgsqlDataReader = npg.ExecuteReader()
                    rd = New OleDbDataReader(src)
                End Using
            End Using
            Dim tab As DataTable = rd.Tables(0)
            If outs.Count > 0 AndAlso tab.Rows.Count > 0 Then
                For k As Integer = 0 To Math.Min(outs.Count, tab.Columns.Count) - 1
                    outs(k).Value = tab.Rows(0)(k)
                Next
            End If
            Return rd
        End Function

        ''' <summary>Primary-key columns by database and table, looked up once each.</summary>
        Private Shared ReadOnly pKeys As New Dictionary(Of String, String)

        ''' <summary>A SELECT of plain columns from one table without ORDER BY gets `order by` the table's primary key:
        ''' SQL Server returns such a scan in the order of its clustered key, and the code relies on it. Views,
        ''' joins, groups, DISTINCT and ordered queries are left as they are.</summary>
        Private Function KeyOrder(ByVal sql As String) As String
            Dim m As Match = Regex.Match(sql, "^\s*select\s+(?:top\s+\d+\s+)?[^()]*?\sfrom\s+(\w+)\s*(?:\swhere\s.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success OrElse Regex.IsMatch(sql, "\b(order|group)\s+by\b|\bunion\b|\bjoin\b|^\s*select\s+distinct\b", RegexOptions.IgnoreCase) Then Return sql
            Dim strKey As String = pConn.Npg.Database & "." & m.Groups(1).Value.ToLower
            If Not pKeys.ContainsKey(strKey) Then
                Using npg As New NpgsqlCommand("select string_agg(a.attname, ',' order by array_position(i.indkey::int2[], a.attnum)) from pg_index i " &
                                               "join pg_attribute a on a.attrelid = i.indrelid and a.attnum = any(i.indkey) where i.indisprimary and i.indrelid = to_regclass(@t)", pConn.Npg)
                    npg.Parameters.AddWithValue("t", m.Groups(1).Value)
                    pKeys(strKey) = If(TryCast(npg.ExecuteScalar(), String), "")
                End Using
            End If
            Return If(pKeys(strKey) = "", sql, sql.TrimEnd & " order by " & pKeys(strKey))
        End Function

        ''' <summary>The statement with `?` → @p1.., N'…' → '…', like → ilike and a leading `select top n`
        ''' moved to the end as `limit n`; string literals and quoted names are left alone.</summary>
        Friend Shared Function ToPg(ByVal sql As String) As String
            Dim strLimit As String = ""
            Dim m As Match = Regex.Match(sql, "^\s*select\s+top\s+(\d+)\s", RegexOptions.IgnoreCase)
            If m.Success Then sql = "select " & sql.Substring(m.Length) : strLimit = " limit " & m.Groups(1).Value
            Dim sb As New StringBuilder, i As Integer = 0, n As Integer = 0
            Do While i < sql.Length
                Dim c As Char = sql(i)
                If c = "'"c OrElse c = """"c Then
                    Dim j As Integer = sql.IndexOf(c, i + 1)
                    If j < 0 Then j = sql.Length - 1
                    sb.Append(sql, i, j - i + 1) : i = j + 1
                ElseIf c = "?"c Then
                    n += 1 : sb.Append("@p" & n) : i += 1
                ElseIf Char.IsLetter(c) OrElse c = "_"c Then
                    Dim j As Integer = i
                    Do While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c)
                        j += 1
                    Loop
                    Dim w As String = sql.Substring(i, j - i)
                    If w.ToLower = "like" Then
                        sb.Append("ilike")
                    ElseIf Not ((w = "N" OrElse w = "n") AndAlso j < sql.Length AndAlso sql(j) = "'"c) Then
                        sb.Append(w)
                    End If
                    i = j
                Else
                    sb.Append(c) : i += 1
                End If
            Loop
            Return sb.ToString.TrimEnd.TrimEnd(";"c) & strLimit
        End Function

        ''' <summary>sp_attach_db and BACKUP DATABASE, which are no SQL for PostgreSQL; True when handled.</summary>
        Private Function RunSpecial() As Boolean
            If Not Regex.IsMatch(CommandText, "^\s*(exec|backup)", RegexOptions.IgnoreCase) Then Return False
            Dim b As New NpgsqlConnectionStringBuilder(pConn.PgString())
            Dim m As Match = Regex.Match(CommandText, "^\s*exec(?:ute)?\s+sp_attach_db\s+@dbname\s*=\s*N?'([^']+)'\s*,\s*@filename1\s*=\s*N?'((?:[^']|'')+)'", RegexOptions.IgnoreCase)
            If m.Success Then
                Dim strFile As String = IO.Path.ChangeExtension(m.Groups(2).Value.Replace("''", "'").Replace("\", "/"), ".sql")
                Dim strScript As String = IO.File.ReadAllText(strFile)
                b.Database = m.Groups(1).Value.ToLower
                Using npg As New NpgsqlCommand("create database """ & b.Database.Replace("""", """""") & """ encoding 'UTF8' template template0", pConn.Npg)
                    npg.ExecuteNonQuery()
                End Using
                Using conn As New NpgsqlConnection(b.ConnectionString), npg As New NpgsqlCommand(strScript, conn)
                    conn.Open()
                    npg.CommandTimeout = 0
                    npg.ExecuteNonQuery()
                End Using
                Return True
            End If
            m = Regex.Match(CommandText, "^\s*backup\s+database\s+\[?(\w+)\]?\s+to\s+disk\s*=\s*N?'((?:[^']|'')+)'", RegexOptions.IgnoreCase)
            If m.Success Then
                Dim psi As New ProcessStartInfo("pg_dump", "-f """ & m.Groups(2).Value.Replace("''", "'").Replace("\", "/") & """ """ & m.Groups(1).Value.ToLower & """")
                psi.UseShellExecute = False : psi.RedirectStandardError = True
                psi.EnvironmentVariables("PGHOST") = b.Host
                psi.EnvironmentVariables("PGPORT") = b.Port.ToString
                psi.EnvironmentVariables("PGUSER") = b.Username
                psi.EnvironmentVariables("PGPASSWORD") = b.Password
                Using p As Process = Process.Start(psi)
                    Dim strErr As String = p.StandardError.ReadToEnd()
                    p.WaitForExit()
                    If p.ExitCode <> 0 Then Throw New Exception(strErr)
                End Using
                Return True
            End If
            Return False
        End Function
    End Class
End Namespace
