''' <summary>The library's rules the module framework rests on.</summary>
Public Class LibraryRuleTests
    <Fact>
    Public Sub TextAndSqlHelpers()
        Assert.Equal("'O''Neil'", AddYh(" O'Neil ", 3))
        Assert.Equal("' a'", AddYh(" a ", 2))
        Assert.Equal("'a '", AddYh(" a ", 1))
        Assert.Equal("' a '", AddYh(" a ", 0))
        Assert.Equal("'%ab%'", FormatLike(" ab ", 3))
        Assert.Equal("'ab%'", FormatLike("ab", 2))
        Assert.Equal("'%ab'", FormatLike("ab", 1))
        Assert.Equal("", readValue(DBNull.Value, ""))
        Assert.Equal("", readValue(Nothing, "F"))
        Assert.Equal("True", readValue(True, ""))
        Assert.Equal("資產", readValue("资产", "F"))
        Assert.Equal("资产", readValue("資產", "J"))
        Assert.Equal("", returnStr(True, "", DBNull.Value))
        Assert.Equal("", returnStr(False, "x", DBNull.Value))
        Assert.Equal("x", returnStr(True, "x", "y"))
    End Sub
End Class

Public Class FindOneTests
    Implements IDisposable
    Private frm As ufrmFindOne

    ''' <summary>The program's default ufrmMain, the MDI parent TFrmEdit reaches through ActiveMdiChild.</summary>
    Private Shared ReadOnly Property Main As ufrmMain
        Get
            Return Global.RALBETRA.My.MyProject.Forms.ufrmMain
        End Get
    End Property

    ''' <summary>Shows the main window as after a login (its own Shown, which opens ufrmLogin, is taken off: tests begin behind the login).</summary>
    Private Shared Sub ShowMain()
        If Main.Visible Then Exit Sub
        Dim m As Reflection.MethodInfo = GetType(ufrmMain).GetMethod("ufrmMain_Shown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If m IsNot Nothing Then GetType(Form).GetEvent("Shown").RemoveEventHandler(Main, [Delegate].CreateDelegate(GetType(EventHandler), Main, m))
        Main.IsMdiContainer = True
        Main.Show()
    End Sub

    Private Sub Open(ByVal strTag As String)
        ShowMain()
        frm = New ufrmFindOne With {.Tag = strTag, .MdiParent = Main}
        frm.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If frm IsNot Nothing Then frm.Dispose()
    End Sub

    <Fact>
    Public Sub OpenShowsEmployees()
        TestDb.Fresh()
        Using boxes As New MsgBoxes
            Open("170101")
            Assert.Equal("", boxes.All)
        End Using
        Assert.NotNull(frm.myhashTab) : Assert.True(frm.Visible, "vis") : Assert.True(Main.Visible, "main")
        Assert.Equal("员工资料", frm.Text)
        Assert.Same(frm, Main.ActiveMdiChild)
        Assert.True(frm.dgvView.Rows.Count > 0)
        Assert.True(frm.dgvView.Columns.Contains("員工編號"))
    End Sub
End Class
