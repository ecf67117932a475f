' Tabbed menu form whose buttons open the program's function forms and dialogs. When shown, it
' disables every direct-child Button on every tab page except tabXT, unless pubEmpTrant is "1". It
' then re-enables the buttons whose Tag matches a module granted in tbsystrant. Most function
' buttons share one click handler that resolves the Tag to a form name and has the main form open
' it. Several maintenance buttons refuse to run unless pubEmpTrant is "1".
Imports System.Windows.Forms.TabControl
Imports MicoLibrary.sysUtils
Public Class ufrmsysFace
    ''' <summary>
    ''' Runs after the form is first displayed, so the permission pass sees every designer-created
    ''' button.
    ''' </summary>
    Private Sub ufrmsysFace_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        tabMain.SelectedTab = tab6YW
        Dim ctrlBtn As Control
        ' A pubEmpTrant of "1" skips both passes, leaving every button in its designer state.
        If pubEmpTrant = "1" Then
            GoTo allok
        End If
        '全部关闭
        For Each ctrlFrm In tabMain.Controls
            ' The tabXT page is exempt from both the disable pass and the grant pass.
            If ctrlFrm.name = "tabXT" Then
                GoTo skpNorlyOpn
            End If
            For Each ctrl In ctrlFrm.Controls
                ctrlBtn = ctrl
                ' The match is on the exact type name, so a class derived from Button is skipped.
                If ctrlBtn.GetType().Name <> "Button" Then
                    GoTo skpAllCls
                End If
                ctrlBtn.Enabled = False
                ctrlBtn.Text = readValue("已被禁用", ShowTyp)
skpAllCls:
            Next
skpNorlyOpn:
        Next
        '判断权限
        ExecSQL("select modbh,show from tbsystrant where ( (( (((show=1) and (isgrp=0) and (trtid in (select grpid from tbsysuser where (yhgh=" & AddYh(pubEmpNo, 3) & ")))) and (grpusrid in (select yhid from tbsysuser where (yhgh=" & AddYh(pubEmpNo, 3) & ") and (isusrtrt=1))))    " & "or ((show=1) and (isgrp=1) and (grpusrid in (select grpid from tbsysuser where (yhgh=" & AddYh(pubEmpNo, 3) & ") and (isgrptrt=1))))) ))   order by modbh", True, pubRead1, True, pubComm1)
        While pubRead1.Read()
            ' Each returned row rescans every page, so the cost grows with rows times controls.
            For Each ctrlFrm In tabMain.Controls
                If ctrlFrm.name = "tabXT" Then
                    GoTo skpGrt
                End If
                For Each ctrl In ctrlFrm.Controls
                    ctrlBtn = ctrl
                    ' IIf evaluates every argument, so readValue runs for each control, buttons or
                    ' not. Controls that don't match keep their current Enabled value.
                    ctrlBtn.Enabled = IIf(ctrlBtn.GetType().Name = "Button" And readValue(ctrlBtn.Tag, "") = readValue(pubRead1.GetValue(0), ""), pubEmpTrant = "1" Or readValue(pubRead1.GetValue(1), ""), ctrlBtn.Enabled)
                    ' A matching granted button has its disabled label cleared to an empty string.
                    ' For example, Tag "201" against a row with modbh "201" and show 1 gives
                    ' Enabled True and Text "".
                    ctrlBtn.Text = IIf(ctrlBtn.GetType().Name = "Button" And readValue(ctrlBtn.Tag, "") = readValue(pubRead1.GetValue(0), ""), IIf(pubEmpTrant = "1" Or readValue(pubRead1.GetValue(1), ""), "", ctrlBtn.Text), ctrlBtn.Text)
                Next
skpGrt:
            Next
        End While
allok:

    End Sub


    Private Sub tvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)

    End Sub

    Private Sub btnFunc_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn22_RY.Click, btn21_BM.Click, Button1.Click, Button7.Click, Button4.Click, Button5.Click, Button6.Click, Button9.Click, Button10.Click, btn52_KMZB.Click, Button3.Click, Button46.Click, Button44.Click, Button51.Click, Button52.Click, Button54.Click

        ' Assumes the active form is ufrmMain; if it is another form, the cast in the With block
        ' fails.
        Dim frm As Form = Form.ActiveForm
        Dim frmnam As String
        If readValue(CType(sender, Button).Tag, "") = "" Then
            Exit Sub
        Else

            ' The Tag is appended directly after "event=0", so a Tag of "15" produces "where
            ' event=015".
            frmnam = getFieldValue("tbsysmenusub", "frmnam", "where event=0" & readValue(CType(sender, Button).Tag, ""))

            If frmnam.Trim = "" Then
                MsgBox(readValue("执行功能时出错！", ShowTyp))
            Else
                With CType(frm, ufrmMain)
                    ' The form name is qualified with the RALBETRA namespace, and the Tag is
                    ' passed on as the module key.
                    .ShowForm(frm, "RALBETRA." & frmnam, readValue(CType(sender, Button).Tag, ""), False)
                End With


            End If
        End If
    End Sub

    Private Sub btnHelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp1.Click
        tabMain.Focus()
        System.Diagnostics.Process.Start("http://www.downloads.example/shipin/jc_gdzc.zip")
    End Sub

    Private Sub btnHelp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp4.Click
        tabMain.Focus()
        System.Diagnostics.Process.Start("mailto:support@helpdesk.example?subject=有问题需要咨询,请尽快回复")
    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click

        ' Same guard as the other maintenance buttons: anyone whose pubEmpTrant is not "1" gets a
        ' message and nothing opens.
        If pubEmpTrant <> "1" Then
            MsgBox(readValue("此项操作只有管理员才可以操作！管理员:SYS01", ShowTyp))
            Exit Sub
        End If

        Dim objFrm As New ufrmXBak()
        objFrm.ShowDialog()
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        If pubEmpTrant <> "1" Then
            MsgBox(readValue("此项操作只有管理员才可以操作！管理员:SYS01", ShowTyp))
            Exit Sub
        End If

        Dim objFrm As New ufrmConn()
        objFrm.ShowDialog()
    End Sub

    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        If pubEmpTrant <> "1" Then
            MsgBox(readValue("此项操作只有管理员才可以操作！管理员:SYS01", ShowTyp))
            Exit Sub
        End If

        Dim objFrm As New ufrmXCsh()
        objFrm.ShowDialog()
    End Sub

    Private Sub btnHelp2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp2.Click
        tabMain.Focus()
        ' Restarts the whole application, which ends this session.
        Application.Restart()
    End Sub

    Private Sub btnHelp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp3.Click
        tabMain.Focus()
        Dim objUfrmLck As New ufrmXLck
        objUfrmLck.ShowDialog()
    End Sub

    Private Sub btnModPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModPWD.Click
        Dim objUfrmPwd As New ufrmXPwd
        objUfrmPwd.ShowDialog()
    End Sub


    Private Sub btnParam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParam.Click
        If pubEmpTrant <> "1" Then
            MsgBox(readValue("此项操作只有管理员才可以操作！管理员:SYS01", ShowTyp))
            Exit Sub
        End If


        ' Modal, so the parameter reload below runs only after the dialog closes.
        Dim objfrmConf As New ufrmCwParam
        objfrmConf.ShowDialog()
        ' Without a parent form the status text is left alone. With one, the parent is assumed to
        ' be ufrmMain.
        Dim frm = Me.ParentForm()
        If Not frm Is Nothing Then
            Dim t = readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
            t = t & readValue(getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
            ' Spaces are removed after joining the two values, so "12 " and "7" display as "127".
            t = t.Replace(" ", "")
            CType(frm, ufrmMain).tsslTemp.Text = readValue(" 折旧期间: " & t, ShowTyp)
        End If
    End Sub

End Class
