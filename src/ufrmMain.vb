Imports MicoLibrary.sysUtils

Public Class ufrmMain

    ''' <summary>
    ''' Opens the login form as an MDI child once the main window is first displayed. The other menu
    ''' handlers do nothing until the login has set pubEmpNo.
    ''' </summary>
    Private Sub ufrmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim frmLogin As New ufrmLogin
        frmLogin.MdiParent = Me
        frmLogin.Show()
    End Sub

    ''' <summary>Creates the form named strForm (e.g. "RALBETRA.ufrmZclist"), gives it strTag before Load and shows it as a child of this window.</summary>
    Public Sub ShowForm(ByVal frmParent As Form, ByVal strForm As String, ByVal strTag As String, ByVal blFlag As Boolean)
        ' A child is reused only when its full type name and its Tag both match. Because `And`
        ' does not short-circuit, the Tag is read for every child, even when the type name
        ' differs.
        For Each frmChild As Form In Me.MdiChildren
            If frmChild.GetType.FullName = strForm And readValue(frmChild.Tag, "") = strTag Then
                frmChild.Activate()
                Exit Sub
            End If
        Next
        ' GetType is called with throwOnError True, so a name not found in this assembly throws
        ' here. CreateInstance also needs a parameterless constructor.
        Dim frmNew As Form = Activator.CreateInstance(Reflection.Assembly.GetExecutingAssembly().GetType(strForm, True))
        frmNew.Tag = strTag
        frmNew.MdiParent = Me
        frmNew.Show()
    End Sub

    Private Sub mnuFace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFace.Click
        If pubEmpNo = "" Then Exit Sub
        ' pubEmpTrant becomes "1" when the user has an isadmin=1 row in tbsysuser, and "0"
        ' otherwise. ufrmRepOne grants every toolbar right when it is "1".
        pubEmpTrant = returnStr(SqlTable("select yhgh from tbsysuser where isadmin=1 and yhgh=?", pubEmpNo).Rows.Count > 0, "1", "0")
        ' The status text joins the cknownian value and then the cknowyue value from tbcwparam
        ' after the label.
        tsslTemp.Text = readValue(" 折旧期间: " & getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'") & getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), ShowTyp)
        Dim frmFace As New ufrmsysFace
        frmFace.MdiParent = Me
        frmFace.Show()
    End Sub

    Private Sub mnuLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLog.Click
        If pubEmpNo = "" Then Exit Sub
        ' Clicking again while this log form with the same tag is open only activates it.
        ShowForm(Me, "RALBETRA.ufrmsysLog", "210060", False)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub
End Class
