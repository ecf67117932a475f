Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports MicoLibrary

Partial Public Class ufrmZclist
    Inherits ufrmTabOne

    ''' <summary>
    ''' Accepts an optional minus sign followed by digits with an optional fraction, or a fraction
    ''' alone. "12", "-3.5", "7." and ".25" pass, while "", "+4", "1e3" and "1,000" fail. Only text
    ''' that passes is later joined into the filter.
    ''' </summary>
    Private Shared Function IsPlainNumber(ByVal value As String) As Boolean
        Return Regex.IsMatch(value, "^-?(\d+(\.\d*)?|\.\d+)$")
    End Function

    ''' <summary>
    ''' FindStringExact ignores case, and the text is tried both as typed and trimmed. So an
    ''' operator counts only when it matches an item already in the list, and free text typed into
    ''' the combo is rejected.
    ''' </summary>
    Private Shared Function IsListedOperator(ByVal combo As System.Windows.Forms.ComboBox) As Boolean
        Return combo.FindStringExact(combo.Text) >= 0 OrElse combo.FindStringExact(combo.Text.Trim) >= 0
    End Function

    ''' <summary>
    ''' Each filter block below resets WhereCon, builds at most one condition and appends " and
    ''' (...)" to Buildwhe only when that condition is non-empty, so unused filters leave "(1=1)"
    ''' alone.
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Dim WhereCon As String = ""
        edtForm.FormKind = 99
        edtForm.HJ1_Stat = ReviewStatusBox
        edtForm.HJ1_User = txtSHNAM
        edtForm.HJ1_Date = txtSHDAT
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False
        edtForm.StrbhControl = AssetCodeBox
        edtForm.EditContain1 = pnlCheck
        edtForm.EditContain2 = TabPage2
        edtForm.EditContain3 = tabD1
        edtForm.PrintRepName = "repZccard"

        edtForm.MainAdpt = adtMain
        edtForm.Mainds = DsMain
        edtForm.Mainsel = "*" ''取数选择字段
        edtForm.Buildwhe = "(1=1)"

        ' The search text is tried against each configured ZD1 to ZD5 column, and a column whose
        ' name is blank is skipped.
        If TextBox1.Text.Trim <> "" Then
            WhereCon = WhereCon & sysUtils.returnStr(myhashTab.Item("ZD1").ToString.Trim <> "", " or (" & myhashTab.Item("ZD1").ToString.Trim & " like " & sysUtils.AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WhereCon = WhereCon & sysUtils.returnStr(myhashTab.Item("ZD2").ToString.Trim <> "", " or (" & myhashTab.Item("ZD2").ToString.Trim & " like " & sysUtils.AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WhereCon = WhereCon & sysUtils.returnStr(myhashTab.Item("ZD3").ToString.Trim <> "", " or (" & myhashTab.Item("ZD3").ToString.Trim & " like " & sysUtils.AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WhereCon = WhereCon & sysUtils.returnStr(myhashTab.Item("ZD4").ToString.Trim <> "", " or (" & myhashTab.Item("ZD4").ToString.Trim & " like " & sysUtils.AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WhereCon = WhereCon & sysUtils.returnStr(myhashTab.Item("ZD5").ToString.Trim <> "", " or (" & myhashTab.Item("ZD5").ToString.Trim & " like " & sysUtils.AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            ' Drops the leading " or" (3 characters). For example, " or (A like ...) or (B like
            ' ...)" becomes " (A like ...) or (B like ...)".
            If WhereCon.Trim <> "" Then WhereCon = WhereCon.Substring(3, WhereCon.Length - 3)
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")

        WhereCon = ""
        ' The date filter applies only when the box is ticked and a MASTDAT column is configured.
        ' BETWEEN includes both end dates.
        If chkDat.Checked And myhashTab.Item("MASTDAT").ToString <> "" Then
            WhereCon = "(" & myhashTab.Item("MASTDAT").ToString.Trim & " between " & sysUtils.AddYh(dat1.Text, 3) & " and "
            WhereCon = WhereCon + sysUtils.AddYh(dat2.Text, 3) + ")"
        End If

        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")


        WhereCon = ""
        ' Index 1 keeps only rows with depreciation on, and index 2 keeps only rows with it off.
        ' isnull counts NULL as off, and any other index adds no filter.
        If cmb1JTZJ.SelectedIndex = 1 Then
            WhereCon = "(isnull(JTZJ,0)=1)"
        ElseIf cmb1JTZJ.SelectedIndex = 2 Then
            WhereCon = "(isnull(JTZJ,0)=0)"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")

        WhereCon = ""
        ' No selection and the last item both mean no filter. A match on either ZJFF or ZJFF1
        ' keeps the row.
        If DepreciationMethodCombo.SelectedIndex >= 0 And DepreciationMethodCombo.SelectedIndex <> DepreciationMethodCombo.Items.Count - 1 Then
            WhereCon = "((ZJFF=" & sysUtils.AddYh(DepreciationMethodCombo.Text.Trim, 3) & ") or (ZJFF1=" & sysUtils.AddYh(DepreciationMethodCombo.Text.Trim, 3) & "))"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")

        WhereCon = ""
        ' The same last-item rule applies to the storage-location and usage filters.
        If CfddCombo.SelectedIndex >= 0 And CfddCombo.SelectedIndex <> CfddCombo.Items.Count - 1 Then
            WhereCon = "(CFDD=N" & sysUtils.AddYh(CfddCombo.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")

        WhereCon = ""
        If ZcytCombo.SelectedIndex >= 0 And ZcytCombo.SelectedIndex <> ZcytCombo.Items.Count - 1 Then
            WhereCon = "(JJYT=N" & sysUtils.AddYh(ZcytCombo.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")


        WhereCon = ""
        ' If the value or the operator fails its check, the condition is dropped without a
        ' message.
        If txt1SL.Text.Trim <> "" And FhslCombo.Text <> "" And IsPlainNumber(txt1SL.Text.Trim) And IsListedOperator(FhslCombo) Then
            ' The "0" prefix keeps the number valid. Operator ">" with "5" gives "(SL>05)", ".5"
            ' gives "(SL>0.5)", and "-3" gives "(SL>0-3)", which evaluates as SL > -3.
            WhereCon = "(SL" & FhslCombo.Text.Trim & "0" + txt1SL.Text.Trim & ")"
        End If

        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")

        WhereCon = ""
        ' The unit-price, amount and net-value filters repeat the quantity filter's checks and
        ' prefix.
        If txt1DJ.Text.Trim <> "" And FhdjCombo.Text <> "" And IsPlainNumber(txt1DJ.Text.Trim) And IsListedOperator(FhdjCombo) Then
            WhereCon = "(DJ" & FhdjCombo.Text.Trim & "0" + txt1DJ.Text.Trim & ")"
        End If

        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")


        WhereCon = ""
        If txt1JE.Text.Trim <> "" And FhjeCombo.Text <> "" And IsPlainNumber(txt1JE.Text.Trim) And IsListedOperator(FhjeCombo) Then
            WhereCon = "(JE" & FhjeCombo.Text.Trim & "0" + txt1JE.Text.Trim & ")"
        End If

        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")

        WhereCon = ""
        If txt1JZ.Text.Trim <> "" And FhjzCombo.Text <> "" And IsPlainNumber(txt1JZ.Text.Trim) And IsListedOperator(FhjzCombo) Then
            WhereCon = "(ZCJZ" & FhjzCombo.Text.Trim & "0" + txt1JZ.Text.Trim & ")"
        End If

        edtForm.Buildwhe = edtForm.Buildwhe & sysUtils.returnStr(WhereCon.Trim = "", "", " and (" + WhereCon + ")")



        ' The sort order comes from the ORDERPX configuration entry.
        edtForm.Buildord = myhashTab.Item("ORDERPX")
        picSign1 = ReviewPictureBox
        oInitData = True
    End Function

    Friend Overrides Function oDelData() As Boolean
        Dim tmprw As DataRow
        ' Any non-digit text returns False before anything is deleted.
        If Not Regex.IsMatch(lbSysbh.Text, "^\d*$") Then Return False
        Try
            ' The "0" prefix turns "12" into "=012", which compares as 12. If either delete
            ' throws, False is returned before the master row is touched.
            sysUtils.ExecSQL("delete from tbzclistzjbz where isnull(BH,0)=0" & lbSysbh.Text, False, Nothing, True, sysUtils.pubComm1)
            sysUtils.ExecSQL("delete from tbzclistzjbz1 where isnull(BH,0)=0" & lbSysbh.Text, False, Nothing, True, sysUtils.pubComm1)
        Catch ex As Exception
            Return False
        End Try
        ' Rows.Find needs a primary key. If the row is not in the loaded table, the card is
        ' reloaded and False is returned, even though the detail deletes above have already run.
        tmprw = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        If tmprw IsNot Nothing Then
            ' Delete only marks the row. Update then sends the delete, and AcceptChanges removes
            ' the row from the local table so it is not sent again.
            tmprw.Delete()
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab.Item("MASTTAB"))
            edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).AcceptChanges()
            dgvView.Refresh()
            dgvView.Update()
            SysbhClick(lbSysbh, Nothing)
            oDelData = True
        Else
            SysbhClick(lbSysbh, Nothing)
            oDelData = False
        End If

    End Function

End Class
