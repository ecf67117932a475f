Imports System.Reflection
Imports Npgsql

''' <summary>A fresh PostgreSQL database made from the shipped schema, and the program's connection pointed at it.</summary>
Public Module TestDb
    Public ReadOnly Property Host As String
        Get
            Return If(Environment.GetEnvironmentVariable("PGHOST"), "localhost")
        End Get
    End Property

    ''' <summary>The test database: RALBETRA_TESTDB, or jterp1_test.</summary>
    Public ReadOnly DefaultDb As String = If(Environment.GetEnvironmentVariable("RALBETRA_TESTDB"), "jterp1_test")

    Public Function AdminConnString(ByVal db As String) As String
        Return "Host=" & Host & ";Username=sa;Password=SA;Database=" & db & ";Pooling=false"
    End Function

    ''' <summary>Drops and re-creates the database from JTERP_Data.sql, then points pubConn at it.</summary>
    Public Sub Fresh(Optional ByVal db As String = Nothing)
        If db Is Nothing Then db = DefaultDb
        If pubConn.State <> ConnectionState.Closed Then pubConn.Close()
        NpgsqlConnection.ClearAllPools()
        Using conn As New NpgsqlConnection(AdminConnString("postgres"))
            conn.Open()
            Using cmd As New NpgsqlCommand("drop database if exists " & db & " with (force)", conn)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New NpgsqlCommand("create database " & db & " encoding 'UTF8' template template0", conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Using conn As New NpgsqlConnection(AdminConnString(db))
            conn.Open()
            Using cmd As New NpgsqlCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JTERP_Data.sql")), conn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        pubConn.ConnectionString = "Provider=SQLOLEDB;Data Source=" & Host & ";Password=SA;User ID=SA;Initial Catalog=" & db & ";ConnectionTimeout=0"
        pubShareHash.Clear()
        pubEmpNo = "SYS01" : pubEmpNam = "系统管理员" : pubEmpTrant = "1" : ShowTyp = ""
    End Sub

    ''' <summary>First column of the first row of a query, run straight on the test database.</summary>
    Public Function Scalar(ByVal sql As String, Optional ByVal db As String = Nothing) As Object
        If db Is Nothing Then db = DefaultDb
        Using conn As New NpgsqlConnection(AdminConnString(db))
            conn.Open()
            Using cmd As New NpgsqlCommand(sql, conn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module

''' <summary>While alive, closes every message box the code shows and keeps its text; answers come from Answers.</summary>
Public Class MsgBoxes
    Implements IDisposable
    Public ReadOnly Texts As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New()
        tmr.Start()
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If frm.GetType.Name.StartsWith("MessageBox") Then
                Dim fld As FieldInfo = frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Texts.Add(If(fld Is Nothing, frm.Text, CStr(fld.GetValue(frm))))
                frm.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    Public ReadOnly Property All As String
        Get
            Return String.Join("|", Texts)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class

''' <summary>Reaches the program's own forms as the user would: private handlers and controls, clicks, the main window.</summary>
Public Module Ui
    Public Function Invoke(ByVal target As Object, ByVal method As String, ParamArray args() As Object) As Object
        Dim t As Type = target.GetType
        Do While t IsNot Nothing
            Dim m As MethodInfo = t.GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If m IsNot Nothing Then Return m.Invoke(target, args)
            t = t.BaseType
        Loop
        Throw New MissingMethodException(target.GetType.Name, method)
    End Function

    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim t As Type = target.GetType
        Do While t IsNot Nothing
            Dim f As FieldInfo = t.GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If f Is Nothing Then f = t.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        Loop
        Throw New MissingFieldException(target.GetType.Name, name)
    End Function

    ''' <summary>Clicks a control as the user does (every Click handler runs), then lets the form catch up.</summary>
    Public Sub Click(ByVal ctl As Control)
        Invoke(ctl, "OnClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    ''' <summary>Lets the message loop run for ms milliseconds (so timers answer dialogs meanwhile).</summary>
    Public Sub Pump(Optional ByVal ms As Integer = 100)
        Dim tmEnd As Date = Now.AddMilliseconds(ms)
        Do While Now < tmEnd : Application.DoEvents() : Threading.Thread.Sleep(10) : Loop
    End Sub

    ''' <summary>Shows a form (with the face button's Tag, if given) and lets it load.</summary>
    Public Function Shown(Of T As Form)(ByVal frm As T, Optional ByVal tag As String = Nothing) As T
        If tag IsNot Nothing Then frm.Tag = tag
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>The program's default ufrmMain, shown as after a login: its own Shown, which opens ufrmLogin, is taken off
    ''' (tests begin behind the login).</summary>
    Public Function ShowMain() As ufrmMain
        Dim frm As ufrmMain = Global.RALBETRA.My.MyProject.Forms.ufrmMain
        If frm.Visible Then Return frm
        Dim m As MethodInfo = GetType(ufrmMain).GetMethod("ufrmMain_Shown", BindingFlags.NonPublic Or BindingFlags.Instance)
        GetType(Form).GetEvent("Shown").RemoveEventHandler(frm, [Delegate].CreateDelegate(GetType(EventHandler), frm, m))
        frm.Show()
        Return frm
    End Function
End Module

''' <summary>While alive, answers each visible T (named strName, if given) once, from a timer, while the code waits in ShowDialog.</summary>
Public Class OnDialog(Of T As Form)
    Implements IDisposable
    Private ReadOnly act As Action(Of T), strName As String, seen As New List(Of Form)
    Private WithEvents tmr As New Timer With {.Interval = 50}

    Public Sub New(ByVal act As Action(Of T), Optional ByVal strName As String = Nothing)
        Me.act = act : Me.strName = strName : tmr.Start()
    End Sub

    ''' <summary>How many dialogs were answered.</summary>
    Public ReadOnly Property Count As Integer
        Get
            Return seen.Count
        End Get
    End Property

    Public ReadOnly Property Done As Boolean
        Get
            Return seen.Count > 0
        End Get
    End Property

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        tmr.Stop()
        For Each frm As T In Application.OpenForms.OfType(Of T).ToList
            If frm.Visible AndAlso Not seen.Contains(frm) AndAlso (strName Is Nothing OrElse frm.GetType.Name = strName) AndAlso TryAct(frm, act) Then seen.Add(frm)
        Next
        tmr.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Dispose()
    End Sub
End Class

''' <summary>Runs a test's answer on a dialog the code under test shows; a dialog not ready yet is tried again on the next tick,
''' and one that keeps failing is closed, so a modal loop never hangs the run nor throws through it.</summary>
Public Module DialogTries
    Private ReadOnly fails As New Dictionary(Of Form, Integer)

    ''' <summary>True when the dialog is done with (answered, or given up and closed); False to try again later.</summary>
    Public Function TryAct(Of T As Form)(ByVal frm As T, ByVal act As Action(Of T)) As Boolean
        Try
            act(frm)
            fails.Remove(frm)
            Return True
        Catch ex As Exception
            fails(frm) = If(fails.ContainsKey(frm), fails(frm), 0) + 1
            If fails(frm) < 60 Then Return False
            fails.Remove(frm)
            Console.WriteLine("dialog " & frm.GetType.Name & " closed unanswered: " & ex.Message)
            frm.Close()
            Return True
        End Try
    End Function
End Module
