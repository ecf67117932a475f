Imports MicoLibrary
Imports MicoLibrary.sysUtils

Public Class ufrmLogin

    ''' <summary>
    ''' Steps run in this order: expiry check, registry and connection setup, command-line parsing,
    ''' update and version checks, then the login counter label. The first-run branch exits early,
    ''' so none of the later checks run before setup restarts the application.
    ''' </summary>
    Private Sub ufrmLogin_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        '检查是否到期
        If Today.Year <> 2013 Then
            MsgBox(readValue("已到试用期限，请联系本公司客服(http://www.softvendor.example)", ShowTyp))
            Application.Exit()
        End If
        Dim rg1 As Microsoft.Win32.RegistryKey


        rg1 = My.Computer.Registry.CurrentUser
        Dim rg2 As Microsoft.Win32.RegistryKey = rg1.OpenSubKey("JRFZC", True)
        ' Creating the key when it is absent lets the GetValue calls below return Nothing instead
        ' of failing on a null key.
        If rg2 Is Nothing Then rg2 = rg1.CreateSubKey("JRFZC")
        '显示登录用户
        If rg2.GetValue("LOGIN") IsNot Nothing Then
            txtUser.Text = readValue(rg2.GetValue("LOGIN"), "")
        End If
        Try
            txtS1.Text = My.Computer.Name & "\" & "ZC"
            txtS2.Text = "SA"
            txtS3.Text = "SA"
            txtS4.Text = Application.StartupPath

            ' Or, not OrElse, is used, so both sides are always evaluated, including the readValue
            ' call on a missing value.
            If rg2.GetValue("SERVERNAM") Is Nothing Or readValue(rg2.GetValue("SERVERNAM"), "") = "" Then
                MsgBox(readValue("首次登陆系统需要初始化，大概需要等待1分钟左右！", ShowTyp))
                rg2.Close()
                ' On first run, setup is driven directly with the defaults placed in txtS1 to
                ' txtS4 above. The key is closed first because btnSetup_Click opens it again to
                ' write.
                btnSetup_Click(btnSetup, Nothing)
                Exit Sub
            End If
            MicoLibrary.sysUtils.pubConn.ConnectionString = "Provider=SQLOLEDB;Data Source=" & readValue(rg2.GetValue("SERVERNAM"), "") & ";Password=" & readValue(rg2.GetValue("PWD"), "") & ";User ID=" & readValue(rg2.GetValue("USER"), "") & ";Initial Catalog=JTERP1;ConnectionTimeout=0"
            sysUtils.pubConn.ConnectionString = "Provider=SQLOLEDB;Data Source=" & readValue(rg2.GetValue("SERVERNAM"), "") & ";Password=" & readValue(rg2.GetValue("PWD"), "") & ";User ID=" & readValue(rg2.GetValue("USER"), "") & ";Initial Catalog=JTERP1;ConnectionTimeout=0"
            rg2.Close()

        Catch ex As Exception
            ' pnlInfo is made visible here. btnSure_Click later reads its visibility to tell that
            ' the connection settings are not usable.
            pnlInfo.Visible = True
            MsgBox(readValue("连接未能成功，请重新启动操作系统后再试！", ShowTyp))
            Application.Exit()
            Exit Sub
        End Try
        Dim sLoadSysName As String = ""
        ' Every argument is joined with a leading "|", so a launch of "app.exe /autoboot" gives
        ' "|app.exe|/autoboot". The /autoboot test below is a plain substring match over all of
        ' them.
        Dim sArg() As String = Environment.GetCommandLineArgs()

        For II As Integer = 0 To UBound(sArg)
            sLoadSysName &= "|" & sArg(II).ToString()
        Next

        cmbZT.SelectedIndex = 0
        cmbDataYear.SelectedIndex = 0
        txtPwd.Focus()
        txtPwd.SelectAll()

        ' The "upnow" flag in pubShareHash asks the user to update through bootSoft.exe, unless
        ' that boot program already started this process with /autoboot.
        If pubShareHash("upnow").ToString.Trim = "1" And sLoadSysName.IndexOf("/autoboot") < 0 Then
            MsgBox(readValue("为了获取最新版本，请运行启动引导程序 (如果启动失败请手动将最新程序拷贝到本机相应目录亦可)！", ShowTyp))

            Try
                Shell("bootSoft.exe", AppWinStyle.NormalFocus)

            Catch FNE As IO.FileNotFoundException
                MsgBox(readValue("系统不存在！ ", ShowTyp), MsgBoxStyle.Critical)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
            Application.ExitThread()
            Application.Exit()

        End If

        ' Any version text in pubShareHash other than the literal expected here stops the program
        ' with an update notice.
        If pubShareHash("version").ToString.Trim <> "2012.01.01" Then
            MsgBox(readValue("程序有更新，请索取最新版本！", ShowTyp), , readValue("提醒", ShowTyp))
            Application.ExitThread()
            Application.Exit()
        End If

        ' The label shows the stored login count. btnSure_Click increments it in tbsysparam under
        ' the same "mpsdatstyle" name.
        Me.lb_7.Text = readValue("登录次数:" & pubShareHash("mpsdatstyle").ToString(), ShowTyp)

        Me.pnlInfo.BringToFront()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
        Application.Exit()
    End Sub

    Private Sub txtUser_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtUser.KeyDown
        If (e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down) And Me.txtUser.Text.Trim <> "" Then
            Me.txtPwd.Focus()
            Me.txtPwd.SelectAll()
        End If
    End Sub

    Private Sub txtPwd_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPwd.KeyDown
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Down Then
            ' The key event args stand in for the click args. btnSure_Click uses neither its
            ' sender nor its args.
            btnSure_Click(Nothing, e)
            Exit Sub
        End If
        ' Up moves back to the user box, mirroring Enter and Down in txtUser_KeyDown.
        If e.KeyCode = Keys.Up Then
            Me.txtUser.Focus()
            Me.txtUser.SelectAll()
        End If
    End Sub

    Private Sub btnSure_Click(sender As System.Object, e As System.EventArgs) Handles btnSure.Click
        Try
            ' A visible pnlInfo means the connection could not be built at startup. The user is
            ' told to enter server settings, and the application restarts.
            If (pnlInfo.Visible = True) Then
                MsgBox(readValue("设置数据库服务器IP地址、用户、密码后点[设定OK]按钮", ShowTyp))
                Application.Restart()
            End If
            If Me.txtUser.Text.Trim = "" Then Exit Sub
            ' The typed text may match the employee name, employee number, username or work
            ' number. isnull(password,'') makes a NULL password match an empty entry.
            Dim sSQL As String = "where ((員工姓名=N" & AddYh(txtUser.Text, 0) & ") or (員工編號=" & AddYh(txtUser.Text, 0) & ") or (username=N" & AddYh(txtUser.Text.Trim, 3) & ") or (工號=" & AddYh(txtUser.Text.Trim, 3) & ")) and (isnull(password,'')=" & AddYh(txtPwd.Text.Trim, 3) & ")"
            ' ShowTyp is set before the lookup, so every message from here on uses the chosen
            ' mode.
            ShowTyp = returnStr(cmbDataYear.SelectedIndex = 1, "F", "J")
            sSQL = returnStr(txtPwd.Text.Trim = "", sSQL & " and (1=1)", sSQL & " and isnull(password,'')=" & AddYh(txtPwd.Text.Trim, 0))
            pubEmpNam = readValue(getFieldValue("employees", "員工姓名", sSQL), "")
            ' A non-empty name is the only success test. Any matching row logs in.
            If pubEmpNam <> "" Then
                ' The box is replaced with the employee number. That number, not the typed name,
                ' is what gets saved as LOGIN below.
                txtUser.Text = readValue(getFieldValue("employees", "員工編號", sSQL), "")
                pubEmpNo = txtUser.Text.Trim
                pubEmpPwd = txtPwd.Text.Trim
                '账套    
                pubMyDesk = cmbZT.SelectedIndex = 0  'True:多用户联网操作;False:单客户本机操作
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                If Not Me.MdiParent Is Nothing Then
                    Dim tmChlMI As ToolStripMenuItem
                    Dim tmDetMI As ToolStripMenuItem
                    ' In each top-level menu of ufrmMain, the first drop-down item with MergeIndex
                    ' 8 is clicked. Exit For only leaves the inner loop, so each top menu can fire
                    ' one item. If MdiParent is not a ufrmMain, CType throws into the Catch below.
                    For Each tmChlMI In CType(MdiParent, ufrmMain).MenuStrip1.Items
                        For Each tmDetMI In tmChlMI.DropDownItems
                            If tmDetMI.MergeIndex = 8 Then
                                tmDetMI.PerformClick()
                                Exit For
                            End If
                        Next
                    Next
                End If
                pubDepNo = readValue(getFieldValue("employees", "部門", "where 員工編號=N" & AddYh(pubEmpNo, 3)), "")
                pubDepNam = readValue(getFieldValue("employees", "DEPT", "where 員工編號=N" & AddYh(pubEmpNo, 3)), "")

                Dim sCount As String = readValue(pubShareHash("mpsdatstyle"), "")

                ' An empty count starts at 1, and "41" becomes "42". A non-numeric value makes
                ' CInt throw into the Catch, after DialogResult is already OK.
                If sCount = "" Then
                    sCount = "1"
                Else
                    sCount = (CInt(sCount) + 1).ToString()
                End If
                ExecSQL("update tbsysparam set pval=" & sCount & " where pnam='mpsdatstyle'", False, Nothing, True, Nothing)
                Dim rg1 As Microsoft.Win32.RegistryKey
                rg1 = My.Computer.Registry.CurrentUser
                Dim rg2 As Microsoft.Win32.RegistryKey = rg1.OpenSubKey("JRFZC", True)
                If rg2 Is Nothing Then rg2 = rg1.CreateSubKey("LOGIN")
                Call rg2.SetValue("LOGIN", txtUser.Text.Trim)
                rg2.Close()
                ' The event time is the date in yyyy-MM-dd form, then a space, then the long time
                ' string of the current time.
                ExecSQL("insert into tbsysevent (bh,shtyp,dat,empno,empnam,eventstr,sysbh) values(0,N'[系统->登入]'," & AddYh(Format(Today, "yyyy-MM-dd").Trim & " " & TimeOfDay.ToLongTimeString.Trim, 3) & "," & AddYh(pubEmpNo, 3) & ",N" & AddYh(pubEmpNam, 3) & ",N'[SEP]登入精益生产管理系统',0)", False, Nothing, True, Nothing)
                Me.Close()
            Else
                MsgBox(readValue("用户名或密码输入不正确，请重新输入！", ShowTyp), , readValue("提示", ShowTyp))
                Me.txtPwd.Focus()
                Me.txtPwd.SelectAll()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        closeAll(Me)
    End Sub

    Private Sub cmbDataYear_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbDataYear.SelectedIndexChanged
        ' Each caption is run back through readValue with "F" when the second item of cmbDataYear
        ' is selected and "J" otherwise. The visible text follows the selection without a restart.
        lb_2.Text = readValue(lb_2.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_3.Text = readValue(lb_3.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_4.Text = readValue(lb_4.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_5.Text = readValue(lb_5.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_6.Text = readValue(lb_6.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_7.Text = readValue(lb_7.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_8.Text = readValue(lb_8.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_9.Text = readValue(lb_9.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_10.Text = readValue(lb_10.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_ts1.Text = readValue(lb_ts1.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lb_ts2.Text = readValue(lb_ts2.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))

        lbData.Text = readValue(lbData.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lbUser.Text = readValue(lbUser.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lbPwd.Text = readValue(lbPwd.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        lbTitle.Text = readValue(lbTitle.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        Me.btnSure.Text = readValue(btnSure.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        Me.btnCancel.Text = readValue(Me.btnCancel.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))

        Me.lbZT.Text = readValue(lbZT.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))
        Me.Text = readValue(Me.Text, returnStr(cmbDataYear.SelectedIndex = 1, "F", "J"))

    End Sub
    Private Sub btnSetup_Click(sender As System.Object, e As System.EventArgs) Handles btnSetup.Click
        Dim rs As String = ""
        Dim sCmd As String = ""
        Try
            ' The first attempt goes to the master catalog with a 20-second timeout, so a stopped
            ' server fails fast. That failure leads to the service start below.
            pubConn.ConnectionString = "Provider=SQLOLEDB;Data Source=" & txtS1.Text.Trim & ";Password=" & txtS3.Text.Trim & ";User ID=" & txtS2.Text.Trim & ";Initial Catalog=master;ConnectionTimeout=20"
            pubConn.Open()
            sCmd = "1.连接master成功!"
        Catch ex As Exception
            Dim rr As New Process()
            Dim psi As New ProcessStartInfo()
            psi.FileName = "cmd.exe"
            ' If master cannot be reached, the named SQL Server service is started through cmd.
            ' Its output is captured because the success check reads it.
            psi.Arguments = "/c net start mssql$zc"
            psi.UseShellExecute = False
            psi.RedirectStandardInput = False
            psi.RedirectStandardOutput = True
            psi.CreateNoWindow = True
            rr.StartInfo = psi
            '开始执行命令
            Try
                Dim f As Boolean = rr.Start()
                If (f) Then
                    '全部命令与结果返回之前一直等待
                    rr.WaitForExit(30000)
                    '获取命令结果
                    rs = rr.StandardOutput.ReadToEnd()
                    ' Success is judged only by the success text appearing in the net start
                    ' output. Without it, the application exits.
                    If (readValue(rs, "J").IndexOf("启动成功") < 0) Then
                        MsgBox(readValue("连接未能成功，请重新启动操作系统后再试！", ShowTyp))
                        rr.Close()
                        Application.Exit()
                        Exit Sub
                    End If
                End If
                rr.Close()

            Catch ex2 As Exception
                rr.Close()
                If (readValue(rs, "J").IndexOf("启动成功") < 0) Then
                    MsgBox(readValue("连接未能成功，请重新启动操作系统后再试！", ShowTyp))
                    rr.Close()
                    Application.Exit()
                    Exit Sub
                End If
            End Try
        End Try
        Try
            pubConn.Close()
            ' The data and log files are expected in txtS4, which is the startup folder by
            ' default. Single quotes in the path are doubled so the T-SQL literal stays intact.
            rs = "EXEC sp_attach_db @dbname = N'JTERP1', @filename1 = N'" & Replace(txtS4.Text.Trim, "'", "''") & "\JTERP_Data.mdf', @filename2 = N'" & Replace(txtS4.Text.Trim, "'", "''") & "\JTERP_Log.LDF'"
            pubComm1 = New OleDb.OleDbCommand(rs, pubConn)
            ' The connection is opened only here, so this step covers both paths: the first open
            ' succeeding and the service having just been started.
            pubConn.Open()
            pubComm1.ExecuteNonQuery()
            sCmd &= " 2.附加数据成功!"
        Catch ex As Exception
            MsgBox(readValue("附加数据库失败，请重新启动操作系统后再试!", ShowTyp), , readValue("提醒", ShowTyp))
            Application.Exit()
            Exit Sub
        End Try

        Try
            Dim rg1 As Microsoft.Win32.RegistryKey
            rg1 = My.Computer.Registry.CurrentUser
            Dim rg2 As Microsoft.Win32.RegistryKey = rg1.OpenSubKey("JRFZC", True)
            If rg2 Is Nothing Then rg2 = rg1.CreateSubKey("JRFZC")
            ' The server, user and password are stored only after the attach succeeds. Because of
            ' that, a failed setup leaves SERVERNAM empty, and the next launch tries first-run
            ' setup again.
            Call rg2.SetValue("SERVERNAM", txtS1.Text.Trim)
            Call rg2.SetValue("USER", txtS2.Text.Trim)
            Call rg2.SetValue("PWD", txtS3.Text.Trim)
            rg2.Flush()
            rg2.Close()

            pubConn.Close()
            pubConn.ConnectionString = "Provider=SQLOLEDB;Data Source=" & txtS1.Text.Trim & ";Password=" & txtS3.Text.Trim & ";User ID=" & txtS2.Text.Trim & ";Initial Catalog=JRFZC;ConnectionTimeout=0"
            sCmd &= " 3.注册完成!"
        Catch ex3 As Exception
            MsgBox(readValue("注册失败,请重新启动操作系统后再试.(错码:" & ex3.Message & ")", ShowTyp), , readValue("提醒", ShowTyp))
            Application.Exit()
            Exit Sub
        End Try
        ' The restart makes ufrmLogin_Shown run again. It now finds SERVERNAM and builds the
        ' connection from the stored values.
        Application.Restart()
    End Sub

    Private Sub btnYS_Click(sender As System.Object, e As System.EventArgs) Handles btnYS.Click
        ' Only a notice is shown. No setting changes.
        MsgBox(readValue("只有网络版才允许多用户联网操作.", ShowTyp), , readValue("提示", ShowTyp))
    End Sub

    Private Sub cmbZT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbZT.SelectedIndexChanged

    End Sub
End Class
