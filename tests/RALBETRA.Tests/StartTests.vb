Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>What a desktop session gives the program, played for the tests under Xvfb.</summary>
Friend Module Desk
    ''' <summary>
    ''' Xlib entry points, used only to set the root window property that marks the active window.
    ''' </summary>
    <DllImport("libX11.so.6")> Private Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XDefaultRootWindow(ByVal dpy As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XInternAtom(ByVal dpy As IntPtr, ByVal name As String, ByVal onlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Function XChangeProperty(ByVal dpy As IntPtr, ByVal wnd As IntPtr, ByVal prop As IntPtr, ByVal typ As IntPtr, ByVal format As Integer, ByVal mode As Integer, ByRef data As IntPtr, ByVal count As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Function XCloseDisplay(ByVal dpy As IntPtr) As Integer
    End Function

    ''' <summary>Marks frm as the active window the way a window manager does (Xvfb has none), so Form.ActiveForm finds it.</summary>
    Friend Sub Activate(ByVal frm As Form)
        ' A null display name makes Xlib use the DISPLAY environment variable.
        Dim dpy As IntPtr = XOpenDisplay(IntPtr.Zero)
        ' Writes the form's native handle as the single 32-bit item of _NET_ACTIVE_WINDOW on the
        ' root window.
        XChangeProperty(dpy, XDefaultRootWindow(dpy), XInternAtom(dpy, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0, frm.Handle, 1)
        XCloseDisplay(dpy)
        ' Pumps messages so the program sees the new active window before the caller goes on.
        Pump()
    End Sub

    ''' <summary>A form that refuses to close on Application.Exit; opened before any other, it stops Exit from closing the test's forms.</summary>
    Friend Function ExitGuard() As Form
        Dim frm As New Form With {.ShowInTaskbar = False, .Size = New Drawing.Size(10, 10)}
        ' Cancels only closes caused by Application.Exit. Dispose and other closes still go
        ' through.
        AddHandler frm.FormClosing, Sub(s, e) e.Cancel = (e.CloseReason = CloseReason.ApplicationExitCall)
        frm.Show()
        Return frm
    End Function

    ''' <summary>Signs in through ufrmLogin's own OK handler, the login hosted in main as the program hosts it.</summary>
    Friend Function SignIn(ByVal main As ufrmMain, ByVal strUser As String, ByVal strPwd As String) As ufrmLogin
        ' Creates the key the login handler works with, in case it does not exist.
        Registry.CurrentUser.CreateSubKey("JRFZC")
        Dim frm As New ufrmLogin With {.MdiParent = main}
        frm.txtUser.Text = strUser
        frm.txtPwd.Text = strPwd
        ' The OK handler is called with the button as sender, as a real click would send it.
        Ui.Invoke(frm, "btnSure_Click", frm.btnSure, EventArgs.Empty)
        Return frm
    End Function

    ''' <summary>A signed-in employee who is no administrator and may open the asset register (210010) only.</summary>
    Friend Sub AddClerk()
        ' Employee 2 signs in as zhang with password 123. The tbsysuser row marks this user as no
        ' administrator, and the tbsystrant row grants the single module 210010.
        TestDb.Scalar("insert into employees (sysbh, 員工編號, 員工姓名, username, 工號, password, 部門, dept) values (2, 'E01', '张三', 'zhang', 'E01', '123', '01', '总经办');" &
                      "insert into tbsysuser (yhid, grpid, yhgh, isusrtrt, isgrptrt, isadmin) values (2, 2, 'E01', 1, 0, 0);" &
                      "insert into tbsystrant (modbh, show, isgrp, trtid, grpusrid) values (210010, 1, 0, 2, 2)")
    End Sub

    ''' <summary>Keeps the given values of HKCU\key and puts them back when disposed. The key is opened anew
    ''' each time: under Mono, the program closing its own handle of the key closes every open one.</summary>
    Friend Class RegKeep
        Implements IDisposable
        Private ReadOnly strKey As String
        Private ReadOnly old As New Dictionary(Of String, Object)
        Public Sub New(ByVal strKey As String, ByVal ParamArray names() As String)
            Me.strKey = strKey
            Using rgKey As RegistryKey = Registry.CurrentUser.CreateSubKey(strKey)
                For Each n As String In names : old(n) = rgKey.GetValue(n) : Next
            End Using
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Using rgKey As RegistryKey = Registry.CurrentUser.CreateSubKey(strKey)
                For Each kv In old
                    ' A value that was absent at the start comes back as Nothing, so it is deleted
                    ' rather than set. The False argument keeps that from throwing when the value
                    ' is already gone.
                    If kv.Value Is Nothing Then rgKey.DeleteValue(kv.Key, False) Else rgKey.SetValue(kv.Key, kv.Value)
                Next
            End Using
        End Sub
    End Class

    ''' <summary>The program started as it starts (main window, login and its start checks) on a machine whose server is set up; disposing ends it.</summary>
    Friend Class Started
        Implements IDisposable
        ''' <summary>
        ''' Field initializers run in declaration order before the constructor. The guard therefore
        ''' exists before the main window, and reg keeps the registry values before the constructor
        ''' overwrites them.
        ''' </summary>
        Private ReadOnly guard As Form = ExitGuard()
        Private ReadOnly reg As New RegKeep("JRFZC", "SERVERNAM", "USER", "PWD")
        Public ReadOnly Boxes As New MsgBoxes
        Public ReadOnly Main As New ufrmMain

        Public Sub New()
            ' The connection string is kept and put back at the end, because startup may change
            ' pubConn.
            Dim strConn As String = pubConn.ConnectionString
            Dim key As RegistryKey = Registry.CurrentUser.CreateSubKey("JRFZC")
            key.SetValue("SERVERNAM", TestDb.Host) : key.SetValue("USER", "SA") : key.SetValue("PWD", "SA")
            Dim strVersion As Object = pubShareHash("version")
            Main.Show()
            ' Waits up to 10 seconds until the login child exists. Outside the year the condition
            ' names, it also waits for the first message box.
            Dim tmEnd As Date = Now.AddSeconds(10)
            Do
                Pump()
            Loop Until Now > tmEnd OrElse (Main.MdiChildren.OfType(Of ufrmLogin).Any AndAlso (Today.Year = 2013 OrElse Boxes.Texts.Count > 0))
            Pump()
            pubConn.ConnectionString = strConn
        End Sub

        ''' <summary>
        ''' Disposed in reverse order of creation, so the exit guard stays open until the main
        ''' window is gone.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Main.Dispose()
            Boxes.Dispose()
            reg.Dispose()
            guard.Dispose()
        End Sub
    End Class
End Module

Public Class StartTests
    Private Const TrialText As String = "已到试用期限，请联系本公司客服(http://www.softvendor.example)"

    <Fact>
    Public Sub StartShowsLoginInMainWindowAndEndsTheTrialOutside2013()
        TestDb.Fresh()
        Using s As New Started
            Assert.True(s.Main.IsMdiContainer)
            Assert.Single(s.Main.MdiChildren.OfType(Of ufrmLogin))
            ' The trial message is expected exactly when the current year is not the one the start
            ' check accepts.
            Assert.Equal(Today.Year <> 2013, s.Boxes.Texts.Contains(TrialText))
        End Using
    End Sub

    <Fact>
    Public Sub SignInByNameNumberOrUserNameCountsLogsAndOpensTheFace()
        TestDb.Fresh()
        ' Gives SYS01 a user name, so it can sign in by display name, by number or by user name.
        TestDb.Scalar("update employees set username='admin' where 員工編號='SYS01'")
        Dim main As New ufrmMain
        Dim boxes As New MsgBoxes
        Dim n As Integer = 0
        For Each strUser As String In {"系统管理员", "SYS01", "admin"}
            ' Clears the signed-in globals and the remembered login, so each round starts as a
            ' first sign-in.
            pubEmpTrant = "" : pubEmpNo = "" : pubShareHash.Clear()
            Registry.CurrentUser.CreateSubKey("JRFZC").SetValue("LOGIN", "")
            Dim frm As ufrmLogin = SignIn(main, strUser, "")
            n += 1
            Assert.Equal("SYS01", pubEmpNo)
            Assert.Equal("1", pubEmpTrant)
            ' The mpsdatstyle value counts successful sign-ins, so after round n it reads n. The
            ' sign-in log grows by one entry per round as well.
            Assert.Equal(CStr(n), TestDb.Scalar("select pval from tbsysparam where pnam='mpsdatstyle'"))
            Assert.Equal(CLng(n), TestDb.Scalar("select count(*) from tbsysevent where shtyp='[系统->登入]' and empno='SYS01'"))
            Assert.Equal("SYS01", Registry.CurrentUser.OpenSubKey("JRFZC").GetValue("LOGIN"))
            ' A face window is added on each sign-in and none is closed, so n rounds leave n
            ' faces.
            Assert.Equal(n, main.MdiChildren.OfType(Of ufrmsysFace).Count)
        Next
        Assert.Equal(" 折旧期间: 201301", main.tsslTemp.Text)
        Assert.Empty(boxes.Texts)
        boxes.Dispose()
        main.Dispose()
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsTheMessageAndKeepsTheLogin()
        TestDb.Fresh()
        Dim main As New ufrmMain
        Using boxes As New MsgBoxes
            Dim frm As ufrmLogin = SignIn(main, "SYS01", "wrong")
            Assert.Equal("用户名或密码输入不正确，请重新输入！", boxes.All)
            Assert.False(frm.IsDisposed)
            Assert.Empty(main.MdiChildren.OfType(Of ufrmsysFace))
            ' A refused sign-in leaves the sign-in counter at 0 and keeps the login window open.
            Assert.Equal("0", TestDb.Scalar("select pval from tbsysparam where pnam='mpsdatstyle'"))
        End Using
        main.Dispose()
    End Sub

    <Fact>
    Public Sub EmptyUserDoesNothing()
        TestDb.Fresh()
        Dim main As New ufrmMain
        Using boxes As New MsgBoxes
            ' A user name of only spaces is ignored: no message, no face and no log entry.
            SignIn(main, "  ", "")
            Assert.Empty(boxes.Texts)
            Assert.Empty(main.MdiChildren.OfType(Of ufrmsysFace))
            Assert.Equal(0L, TestDb.Scalar("select count(*) from tbsysevent"))
        End Using
        main.Dispose()
    End Sub

    <Fact>
    Public Sub LanguageSwitchRelabelsTheLogin()
        Dim frm As New ufrmLogin
        ' Index 1 relabels the login in traditional characters, and index 0 switches it back.
        frm.cmbDataYear.SelectedIndex = 1
        Assert.Equal("1.本軟件爲試用版,若試用滿意請購正版", frm.lb_2.Text)
        frm.cmbDataYear.SelectedIndex = 0
        Assert.Equal("输入密码：", frm.lbPwd.Text)
        Assert.Equal("1.本软件为试用版,若试用满意请购正版", frm.lb_2.Text)
    End Sub

    <Fact>
    Public Sub HiddenMultiUserButtonNamesTheNetworkEdition()
        Using boxes As New MsgBoxes
            ' The handler is called on a fresh login with no sender, and all it does is show the
            ' message.
            Ui.Invoke(New ufrmLogin, "btnYS_Click", Nothing, EventArgs.Empty)
            Assert.Equal("只有网络版才允许多用户联网操作.", boxes.All)
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunSetupAttachesTheDatabase()
        ' sp_attach_db names JTERP1 itself: a JTERP1 already there is moved aside meanwhile and put back after.
        TestDb.Fresh()
        ' The setup attaches a database that must be named jterp1, so an existing one is renamed
        ' aside and renamed back in Finally.
        Dim blHad As Boolean = TestDb.Scalar("select count(*) from pg_database where datname='jterp1'") > 0
        If blHad Then TestDb.Scalar("alter database jterp1 rename to jterp1_kept")
        Try
            Using reg As New RegKeep("JRFZC", "SERVERNAM", "USER", "PWD"), boxes As New MsgBoxes
                Dim frm As New ufrmLogin
                frm.txtS1.Text = TestDb.Host : frm.txtS2.Text = "SA" : frm.txtS3.Text = "SA"
                frm.txtS4.Text = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
                ' The setup ends with Application.Restart, which a test host cannot do (the program itself is restarted).
                Dim ex As Exception = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() Ui.Invoke(frm, "btnSetup_Click", frm.btnSetup, EventArgs.Empty))
                Assert.IsType(Of NotSupportedException)(ex.InnerException)
                Assert.Empty(boxes.Texts)
                Assert.Equal(TestDb.Host, Registry.CurrentUser.OpenSubKey("JRFZC").GetValue("SERVERNAM"))
                ' The version row is read from the attached database, showing that the attach
                ' worked.
                Assert.Equal("2012.01.01", TestDb.Scalar("select pval from tbsysparam where pnam='version'", "jterp1"))
            End Using
        Finally
            ' Closes the program's connection and clears Npgsql's pools so that no open connection
            ' holds jterp1. The drop is then forced from the postgres database.
            If pubConn.State <> ConnectionState.Closed Then pubConn.Close()
            Npgsql.NpgsqlConnection.ClearAllPools()
            TestDb.Scalar("drop database if exists jterp1 with (force)", "postgres")
            If blHad Then TestDb.Scalar("alter database jterp1_kept rename to jterp1", "postgres")
        End Try
    End Sub

    <Fact>
    Public Sub FaceEnablesEverythingForTheAdminAndOnlyGrantedButtonsForOthers()
        TestDb.Fresh()
        AddClerk()
        Using s As New Started
            SignIn(s.Main, "SYS01", "")
            Dim face As ufrmsysFace = s.Main.MdiChildren.OfType(Of ufrmsysFace).Last
            ' The administrator gets every face button enabled, with an empty text.
            Assert.True(face.btn21_BM.Enabled And face.Button3.Enabled)
            Assert.Equal("", face.Button3.Text)
            SignIn(s.Main, "zhang", "123")
            ' The clerk is not an administrator. Only the granted button stays enabled, and an
            ' ungranted one is disabled and labelled 已被禁用. btnParam stays enabled for the clerk
            ' too.
            Assert.Equal("0", pubEmpTrant)
            face = s.Main.MdiChildren.OfType(Of ufrmsysFace).Last
            Assert.True(face.btn21_BM.Enabled)
            Assert.Equal("", face.btn21_BM.Text)
            Assert.False(face.Button3.Enabled)
            Assert.Equal("已被禁用", face.Button3.Text)
            Assert.True(face.btnParam.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub GrantedFaceButtonOpensItsFormThroughTheMenuTable()
        TestDb.Fresh()
        Using s As New Started
            SignIn(s.Main, "SYS01", "")
            Dim face As ufrmsysFace = s.Main.MdiChildren.OfType(Of ufrmsysFace).Single
            ' The main window is marked active so Form.ActiveForm finds it when the face opens its
            ' form.
            Activate(s.Main)
            ' The button is passed as sender, and the form it opens carries the same module tag.
            Ui.Invoke(face, "btnFunc_DoubleClick", face.btn21_BM, EventArgs.Empty)
            Assert.Equal("210010", s.Main.MdiChildren.OfType(Of ufrmZclist).Single.Tag)
        End Using
    End Sub

    <Fact>
    Public Sub LogMenuOpensTheOperationLog()
        TestDb.Fresh()
        Dim main As New ufrmMain
        ' The log menu opens ufrmsysLog without anyone signing in first.
        Ui.Invoke(main, "mnuLog_Click", Nothing, EventArgs.Empty)
        Assert.Equal("210060", main.MdiChildren.OfType(Of ufrmsysLog).Single.Tag)
        main.Dispose()
    End Sub
End Class
