Imports MicoLibrary.sysUtils

Public Class ufrmsysLog

    Friend Overrides Function oInitData() As Boolean
        With edtForm
            .FormKind = 1
            .MultiChkBox = False
            .PrintRepName = "" '报表参数名(带扩展名)
            .MainAdpt = adtMain
            .Mainds = DsMain
            .Mainsel = "*"
        End With

        ' Up to five column names, ZD1 to ZD5 from myhashTab, are each matched against the search
        ' text with LIKE and joined with " or "; a blank column name adds nothing.
        Dim strHpsIN As String = "" '包含条件
        ' "(1=1)" lets every later condition be appended as " and (...)" without checking whether
        ' a condition already exists.
        edtForm.Buildwhe = "(1=1)" '添加过滤语句

        If TextBox1.Text.Trim <> "" Then
            ' The trimmed TextBox1 text is wrapped in % wildcards, so it matches anywhere in the
            ' column value.
            strHpsIN = strHpsIN + returnStr(myhashTab("ZD1").ToString.Trim <> "", " or (" + myhashTab("ZD1").ToString.Trim + " like N" + AddYh("%" + TextBox1.Text.Trim + "%", 3) + ")", "")
            strHpsIN = strHpsIN + returnStr(myhashTab("ZD2").ToString.Trim <> "", " or (" + myhashTab("ZD2").ToString.Trim + " like N" + AddYh("%" + TextBox1.Text.Trim + "%", 3) + ")", "")
            strHpsIN = strHpsIN + returnStr(myhashTab("ZD3").ToString.Trim <> "", " or (" + myhashTab("ZD3").ToString.Trim + " like N" + AddYh("%" + TextBox1.Text.Trim + "%", 3) + ")", "")
            strHpsIN = strHpsIN + returnStr(myhashTab("ZD4").ToString.Trim <> "", " or (" + myhashTab("ZD4").ToString.Trim + " like N" + AddYh("%" + TextBox1.Text.Trim + "%", 3) + ")", "")
            strHpsIN = strHpsIN + returnStr(myhashTab("ZD5").ToString.Trim <> "", " or (" + myhashTab("ZD5").ToString.Trim + " like N" + AddYh("%" + TextBox1.Text.Trim + "%", 3) + ")", "")
            If strHpsIN.Trim <> "" Then
                ' Drops the leading three characters " or". For example, " or (A like ...) or (B
                ' like ...)" becomes " (A like ...) or (B like ...)".
                strHpsIN = strHpsIN.Substring(3, strHpsIN.Length - 3)
            End If
        End If
        ' Appended only when at least one search column produced a condition.
        edtForm.Buildwhe = edtForm.Buildwhe + returnStr(strHpsIN.Trim = "", "", " and (" & strHpsIN & ")") '查询条件

        '创建日期
        strHpsIN = ""
        ' The date filter applies only when chkDat is checked and a MASTDAT column name is
        ' configured. BETWEEN includes both the start and end dates.
        If chkDat.Checked And myhashTab("MASTDAT").ToString <> "" Then
            strHpsIN = "(" + myhashTab("MASTDAT").ToString.Trim + " between " + AddYh(StartDatePicker.Text, 3) + " and "
            strHpsIN = strHpsIN + AddYh(EndDatePicker.Text, 3) + ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe + returnStr(strHpsIN.Trim = "", "", " and (" & strHpsIN & ")") '查询条件

        ' The sort order comes straight from the ORDERPX entry.
        edtForm.Buildord = myhashTab("ORDERPX") '排序条件 

        Return True
    End Function

    Friend Overrides Function oRefresh() As Boolean
        ' Refreshing re-runs the Load handler, which only sets the grid's merge mode.
        ufrmCwKmye_Load(Nothing, Nothing)
        Return True
    End Function

    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        edtForm.repNam1 = "" '定制报表名称
        edtForm.repfileNam1 = readValue("", ShowTyp) '定制报表名称
        MyBase.oPrtData(10)

        edtForm.PrintRepName = IIf(edtForm.PrintRepName.Trim = "", "", edtForm.PrintRepName.Trim) '处理一下带扩展名的报表名
        ' pubStrTmp3 is cleared after the base class prints.
        pubStrTmp3 = ""
        Return True
    End Function

    Friend Overrides Function oDelData() As Boolean

        ' Returns False without touching any data, so this form performs no delete.
        Return False
    End Function

    Friend Overrides Function oSavData() As Boolean
        ' The save is skipped when the MASTTAB table has no rows.
        If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Count > 0 Then
            edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).GetChanges()
            ' With this set to False, the first row that fails to update raises an error and stops
            ' the rest of the update.
            edtForm.MainAdpt.ContinueUpdateOnError = False
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB").ToString.Trim)
        End If
        Return True
    End Function

    Private Sub ufrmCwKmye_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Disabling these buttons when the form first appears leaves it for viewing the log only.
        btnAdd.Enabled = False '增加
        Button1.Enabled = False '修改
        Button2.Enabled = False '打印预览
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
    End Sub

    Private Sub ufrmCwKmye_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReportGrid.isMergeModel = True
    End Sub

End Class
