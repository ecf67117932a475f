Imports MicoLibrary.sysUtils

Partial Public Class AssetInspectionForm2
    Inherits RALBETRA.ufrmTabOne

    ''' <summary>
    ''' Prepares the form for a new record: an automatic number is issued only when the AUTOBH
    ''' setting is exactly "1", then the numeric fields are zeroed so they hold a number rather than
    ''' a blank.
    ''' </summary>
    Friend Overrides Function oAddData() As Boolean
        If myhashTab("AUTOBH") = "1" Then
            edtForm.StrbhControl.Text = edtForm.GetNewNO(6)
        End If

        BorrowedCountBox.Text = "0"
        txtSJRQ.Text = "0"
        txtEMPID.Text = "0"
        txtTYPID.Text = "0"
        txtBMID.Text = "0"
        txtDJ.Text = "0"
        txtJE.Text = "0"

        ' Both dates use the yyyy-MM-dd text format; the second one defaults to ten years from
        ' today.
        txtJYRQ.Text = Format(Today, "yyyy-MM-dd")
        txtGHRQ.Text = Format(Today.AddYears(10), "yyyy-MM-dd")
        TextBox38.Text = pubEmpNo
        TextBox37.Text = pubEmpNam
        ' The timestamp combines today's date with the current time of day.
        TextBox36.Text = Format(Today, "yyyy-MM-dd") & " " & TimeOfDay.ToLongTimeString.Trim
        txtSHZT.Text = myhashTab("HJ1_KSZT")
        picPhoto.Image = Nothing
        txtJHBH.Focus()


        Return True
    End Function
    Friend Overrides Function oRefresh() As Boolean
        ' Refresh just re-runs the load handler, so the department list is repopulated and the
        ' selection reset to its last entry.
        OnFormLoad(Nothing, Nothing)
        Return True
    End Function
    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean

        Return True
    End Function

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        getFieldValues("departments", "部門名稱", "where (AVAID='T')", True, pubTempHash2, DepartmentComboBox)
        ' "全部" is appended after the queried departments and selected, so by default oInitData
        ' adds no department condition.
        DepartmentComboBox.Items.Add("全部")
        DepartmentComboBox.SelectedIndex = DepartmentComboBox.Items.Count - 1
    End Sub

    ''' <summary>
    ''' On first display the base initialisation runs first, then the type tree is filled from
    ''' vTbzctyp; children are read and the top node expanded only when at least one node was
    ''' loaded.
    ''' </summary>
    Private Sub ufrmZcjc_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        MyBase.oInitData()
        ReadNode(tvData.Nodes, 0, "vTbzctyp", "")
        If tvData.GetNodeCount(True) > 0 Then
            ReadChild(tvData.Nodes, 0, "vTbzctyp")
            If tvData.TopNode IsNot Nothing Then
                tvData.TopNode.Expand()
            End If
        End If
        AssetCodeBox.ReadOnly = True
        ' SendToBack changes the z-order, which WinForms uses to decide the layout order of docked
        ' controls.
        tvData.SendToBack()
        pnlBottom.SendToBack()
        pnlBottomts.SendToBack()
    End Sub

    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AssetCodeBox.KeyDown, AssetNameBox.KeyDown, txtDW.KeyDown, txtGGXH.KeyDown, txtMEMO.KeyDown
        Try
            ' Enter (13) and Down (40) move focus forward through the tab order, and Up (38) moves
            ' it back.
            If e.KeyValue = 13 Or e.KeyValue = 40 Then
                Me.SelectNextControl(CType(sender, Control), True, True, True, False)
            ElseIf e.KeyValue = 38 Then
                Me.SelectNextControl(CType(sender, Control), False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub

    Private Sub tvData_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim StrTmp As String = "0"
        If tvData.SelectedNode Is Nothing Then
            Exit Sub
        End If
        showCursor(Me)
        ' oInitData wires up the adapter, dataset, column list and sort order used below; the tree
        ' condition then replaces the Buildwhe it composed.
        If oInitData() = True Then
            StrTmp = ParseBH(tvData.SelectedNode.Tag, True)
            ' Matches the selected type, its direct children and its grandchildren; the "0" prefix
            ' turns an empty StrTmp into TYPID=0.
            edtForm.Buildwhe = " ((TYPID=0" & StrTmp & ") OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" &
                StrTmp & ")) OR ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" &
                StrTmp & "))) ))"
            ' A blank Mainsel falls back to "*", and Limitwhe and Buildwhe are appended only when
            ' non-empty.
            pubStrTmp1 = "select " & returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab("MGRDTAB") & " where (1=1) "
            pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Limitwhe = "", "", " and " & edtForm.Limitwhe)
            pubStrTmp1 = pubStrTmp1 & returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
            edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
            ' The master table is cleared before Fill so rows from the previous node don't stay
            ' mixed with the new result.
            edtForm.Mainds.Tables.Item(myhashTab("MASTTAB")).Clear()
            edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab("MASTTAB"))
        End If
        closeAll(Me)
    End Sub

    Friend Overrides Function oInitData() As Boolean
        Dim strwhe As String = ""
        edtForm.FormKind = 99
        edtForm.HJ1_Stat = txtSHZT
        edtForm.HJ1_User = txtSHNAM
        edtForm.HJ1_Date = txtSHDAT
        edtForm.HJ1_GH = txtSHGH
        edtForm.MultiChkBox = False
        edtForm.StrbhControl = txtJHBH
        edtForm.EditContain1 = pnlCheck
        edtForm.EditContain2 = TabPage2
        edtForm.PrintRepName = ""
        edtForm.MainAdpt = adtMain
        edtForm.Mainds = DsMain
        edtForm.Mainsel = "*"
        edtForm.Buildwhe = "(1=1)"
        ' Each configured search column ZD1 to ZD5 contributes an OR'ed LIKE on the search text;
        ' unset columns are skipped.
        If MyBase.TextBox1.Text.Trim <> "" Then
            strwhe = strwhe & returnStr(myhashTab("ZD1").ToString.Trim = "", "", " or (" & myhashTab("ZD1").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strwhe = strwhe & returnStr(myhashTab("ZD2").ToString.Trim = "", "", " or (" & myhashTab("ZD2").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strwhe = strwhe & returnStr(myhashTab("ZD3").ToString.Trim = "", "", " or (" & myhashTab("ZD3").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strwhe = strwhe & returnStr(myhashTab("ZD4").ToString.Trim = "", "", " or (" & myhashTab("ZD4").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            strwhe = strwhe & returnStr(myhashTab("ZD5").ToString.Trim = "", "", " or (" & myhashTab("ZD5").ToString.Trim & " like " & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")")
            If strwhe.Trim <> "" Then
                ' Drops the leading " or" (three characters), so " or (A like x) or (B like x)"
                ' becomes " (A like x) or (B like x)".
                strwhe = strwhe.Substring(3, strwhe.Length - 3)
            End If
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strwhe.Trim = "", "", " and (" & strwhe & ")")
        strwhe = ""
        ' The date range applies only when the box is ticked and the MASTDAT column is configured.
        If chkDat.Checked And myhashTab("MASTDAT").ToString <> "" Then
            strwhe = "(" & myhashTab("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            strwhe = strwhe & AddYh(dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strwhe.Trim = "", "", " and (" & strwhe & ")")
        strwhe = ""
        ' Compares trimmed department names as a Unicode literal (the N prefix).
        If DepartmentComboBox.Text.Trim <> "全部" Then
            strwhe = "(" & "rtrim(ltrim(BMMC))=N" & AddYh(DepartmentComboBox.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strwhe.Trim = "", "", " and (" & strwhe & ")")
        strwhe = ""
        ' The operator and value are joined directly into the SQL after IsSafeNumericFilter
        ' accepts them; the "0" prefix makes ">" with "12.5" read JYSL>012.5, and "<" with "-3"
        ' read JYSL<0-3, evaluated as minus three.
        If txt1SL.Text.Trim <> "" And QuantityComboBox.Text <> "" And IsSafeNumericFilter(QuantityComboBox.Text.Trim, txt1SL.Text.Trim) Then
            strwhe = "(" & "JYSL" & QuantityComboBox.Text.Trim & "0" & txt1SL.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strwhe.Trim = "", "", " and (" & strwhe & ")")
        strwhe = ""
        If txt1DJ.Text.Trim <> "" And UnitPriceComboBox.Text <> "" And IsSafeNumericFilter(UnitPriceComboBox.Text.Trim, txt1DJ.Text.Trim) Then
            strwhe = "(" & "DJ" & UnitPriceComboBox.Text.Trim & "0" & txt1DJ.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strwhe.Trim = "", "", " and (" & strwhe & ")")
        strwhe = ""
        If txt1JE.Text.Trim <> "" And AmountComboBox.Text <> "" And IsSafeNumericFilter(AmountComboBox.Text.Trim, txt1JE.Text.Trim) Then
            strwhe = "(" & "JE" & AmountComboBox.Text.Trim & "0" & txt1JE.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(strwhe.Trim = "", "", " and (" & strwhe & ")")
        edtForm.Buildord = myhashTab("ORDERPX")
        picSign1 = picSH
        Return True
    End Function

    ''' <summary>
    ''' Accepts exactly one of the seven comparison operators and an optionally negative number with
    ''' digits on both sides of any decimal point: "-3.5" passes, "12." and "1e3" fail.
    ''' </summary>
    Private Function IsSafeNumericFilter(ByVal strOp As String, ByVal strValue As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(strOp, "^(=|<>|!=|<|>|<=|>=)$") AndAlso
            System.Text.RegularExpressions.Regex.IsMatch(strValue, "^-?\d+(\.\d+)?$")
    End Function

    Friend Overrides Function oDelData() As Boolean
        Dim drstmp As DataRow

        ' Rows.Find looks up the row by the table's primary key using the id shown in lbSysbh;
        ' with no match nothing is deleted and False is returned.
        drstmp = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        If drstmp IsNot Nothing Then
            drstmp.Delete()
            ' Update sends the deletion to the database before AcceptChanges removes the row from
            ' the dataset's pending changes.
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab("MASTTAB"))
            edtForm.Mainds.Tables.Item(myhashTab("MASTTAB")).AcceptChanges()
            dgvView.Refresh()
            dgvView.Update()
            Return True
        Else
            Return False
        End If
    End Function
End Class
