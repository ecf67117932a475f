Imports Microsoft.Win32

''' <summary>
''' Each test calls a form's private handler through Ui.Invoke, with MsgBoxes closing and recording
''' every message box it shows, then checks the collected texts and the database, registry or form
''' state left behind.
''' </summary>
Public Class SystemDialogTests
    <Fact>
    Public Sub AdminButtonsRefuseOthers()
        TestDb.Fresh()
        ' Fresh sets pubEmpTrant to "1". With "0", all four handlers must refuse, so exactly four
        ' identical admin-only texts are expected.
        pubEmpTrant = "0"
        Dim face As New ufrmsysFace
        Using boxes As New MsgBoxes
            For Each strHandler As String In {"Button55_Click", "Button57_Click", "Button58_Click", "btnParam_Click"}
                Ui.Invoke(face, strHandler, Nothing, EventArgs.Empty)
            Next
            Assert.Equal(Enumerable.Repeat("此项操作只有管理员才可以操作！管理员:SYS01", 4), boxes.Texts)
        End Using
        ' No ufrmXBak may be open afterwards, so the refused backup button opened nothing.
        Assert.Empty(Application.OpenForms.OfType(Of ufrmXBak))
    End Sub

    <Fact>
    Public Sub PasswordChangeNeedsTheOldOneAndTheNewOneTwice()
        TestDb.Fresh()
        ' Fresh signs in as SYS01, whose stored password the assertion below expects to be empty,
        ' matching this empty pubEmpPwd.
        pubEmpPwd = ""
        Dim frm As New ufrmXPwd
        Using boxes As New MsgBoxes
            ' The first attempt gives a wrong old password "x" with matching new ones.
            frm.txtOld.Text = "x" : frm.txtNew1.Text = "abc" : frm.txtNew2.Text = "abc"
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            ' The second attempt has the right (empty) old password but new passwords "abc" and
            ' "abd" that differ, so the stored password must stay empty.
            frm.txtOld.Text = "" : frm.txtNew2.Text = "abd"
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            Assert.Equal("", TestDb.Scalar("select password from employees where 員工編號='SYS01'"))
            frm.txtNew2.Text = "abc"
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            Assert.Equal({"原密码输入不正确，请重新输入！", "两次输入的新密码不一致，请重新输入！", "密码修改成功！"}, boxes.Texts)
            Assert.Equal("abc", pubEmpPwd)
            Dim main As New ufrmMain
            ' Signing in with the old empty password must open no ufrmsysFace, and signing in with
            ' "abc" exactly one, so the change reached the employees table.
            SignIn(main, "SYS01", "")
            Assert.Empty(main.MdiChildren.OfType(Of ufrmsysFace))
            SignIn(main, "SYS01", "abc")
            Assert.Single(main.MdiChildren.OfType(Of ufrmsysFace))
            main.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub LockOnlyOpensWithThePassword()
        ' No fresh database is needed here, because the lock is only checked against pubEmpPwd.
        pubEmpPwd = "abc"
        Dim frm As New ufrmXLck
        frm.Show()
        Using boxes As New MsgBoxes
            frm.txtPwd.Text = "x"
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            ' The Close after a wrong password must leave the form visible, so the lock holds
            ' itself open until btnOk accepts "abc".
            frm.Close()
            Assert.Equal("密码不正确，屏幕仍然锁定！", boxes.All)
            Assert.True(frm.Visible)
            frm.txtPwd.Text = "abc"
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            Assert.False(frm.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub BackupWritesTheDataToTheChosenFile()
        TestDb.Fresh()
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, zcmc) values (1, 'ZC001', '备份用车床')")
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "ralbetra_bak_test.bak")
        ' Deleting first makes the content check read a file written by this run. File.Delete does
        ' nothing when the file is absent.
        IO.File.Delete(strFile)
        Dim frm As New ufrmXBak
        frm.txtFile.Text = strFile
        Using boxes As New MsgBoxes
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            Assert.StartsWith("数据备份成功！", boxes.All)
        End Using
        ' The asset name inserted above must appear in the backup file's text.
        Assert.Contains("备份用车床", IO.File.ReadAllText(strFile))
        IO.File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub InitialisationClearsAssetRecordsOnlyAfterConfirming()
        TestDb.Fresh()
        TestDb.Scalar("insert into tbzclist (sysbh, zcbh, zcmc) values (1, 'ZC001', '车床');" &
                      "insert into tbzcjc (sysbh, jhbh) values (2, 'JC001');" &
                      "insert into tbzclistzjls (yer, zcid) values ('201301', 1);" &
                      "insert into t_cusfiles (cus, filesn) values ('1', 'GDZC'), ('SYS01', 'QM')")
        ' Count sums the rows of the four tables. After the inserts it is 1 + 1 + 1 + 2 = 5.
        Const Count As String = "select (select count(*) from tbzclist) + (select count(*) from tbzcjc) + (select count(*) from tbzclistzjls) + (select count(*) from t_cusfiles)"
        Dim lngTyp As Long = TestDb.Scalar("select count(*) from tbsystyp")
        Dim frm As New ufrmXCsh
        Using boxes As New MsgBoxes
            ' The first confirmation is answered No, so nothing may be cleared and Count stays 5.
            boxes.Answers.Enqueue(DialogResult.No)
            Ui.Invoke(frm, "btnInit_Click", Nothing, EventArgs.Empty)
            Assert.Equal(5L, TestDb.Scalar(Count))
            boxes.Answers.Enqueue(DialogResult.Yes)
            Ui.Invoke(frm, "btnInit_Click", Nothing, EventArgs.Empty)
            Assert.EndsWith("系统初始化完成！", boxes.All)
        End Using
        ' After Yes, only the t_cusfiles row filed under 'QM' survives (Count 1), while tbsystyp
        ' keeps its rows and employees keeps one.
        Assert.Equal(1L, TestDb.Scalar(Count))
        Assert.Equal("QM", TestDb.Scalar("select filesn from t_cusfiles"))
        Assert.Equal(lngTyp, TestDb.Scalar("select count(*) from tbsystyp"))
        Assert.Equal(1L, TestDb.Scalar("select count(*) from employees"))
        Assert.Equal("2013", TestDb.Scalar("select valstr from tbcwparam where namstr='cknownian'"))
    End Sub

    <Fact>
    Public Sub ParametersAreSavedAndShownInTheStatusBar()
        TestDb.Fresh()
        Dim main As New ufrmMain
        SignIn(main, "SYS01", "")
        Dim face As ufrmsysFace = main.MdiChildren.OfType(Of ufrmsysFace).Single
        ' OnDialog finds the ufrmCwParam that btnParam_Click shows, sets year 2014, month 3 and
        ' the company, and presses its OK so the modal call returns.
        Using boxes As New MsgBoxes,
              dlg As New OnDialog(Of ufrmCwParam)(Sub(frm)
                                                      frm.nudYear.Value = 2014 : frm.nudMonth.Value = 3 : frm.txtCompany.Text = "测试公司"
                                                      Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
                                                  End Sub)
            Ui.Invoke(face, "btnParam_Click", Nothing, EventArgs.Empty)
            Assert.Equal("操作已经成功！", boxes.All)
        End Using
        ' Month 3 is stored zero-padded as "03". The status bar joins year and month, so 2014 and
        ' 03 give 201403.
        Assert.Equal("03", TestDb.Scalar("select valstr from tbcwparam where namstr='cknowyue'"))
        Assert.Equal("测试公司", TestDb.Scalar("select val from tbsystyp where kind='公司名称'"))
        Assert.Equal(" 折旧期间: 201403", main.tsslTemp.Text)
        main.Dispose()
    End Sub

    <Fact>
    Public Sub ConnectionDialogShowsAndSavesTheServerSettings()
        Using reg As New RegKeep("LRFMES", "SERVERNAM", "SERVERPWD", "USER", "PWD", "NNET"), boxes As New MsgBoxes
            ' The values under HKCU\LRFMES are written before the form's Shown handler reads them
            ' into its controls.
            Registry.CurrentUser.CreateSubKey("LRFMES").SetValue("SERVERNAM", "srv1")
            ' NNET "F" must leave rb1 unchecked. Checking rb1 and saving is expected to write "T".
            Registry.CurrentUser.CreateSubKey("LRFMES").SetValue("NNET", "F")
            Dim frm As New ufrmConn
            Ui.Invoke(frm, "ufrmConn_Shown", frm, EventArgs.Empty)
            Assert.Equal("srv1", frm.txtNAM.Text)
            Assert.False(frm.rb1.Checked)
            frm.txtNAM1.Text = "SA"
            frm.rb1.Checked = True
            Ui.Invoke(frm, "btnOk_Click", Nothing, EventArgs.Empty)
            Assert.Equal("操作已经成功！", boxes.All)
            Assert.Equal("SA", Registry.CurrentUser.OpenSubKey("LRFMES").GetValue("USER"))
            Assert.Equal("T", Registry.CurrentUser.OpenSubKey("LRFMES").GetValue("NNET"))
        End Using
    End Sub
End Class
