' Builds the filter, sort and data bindings that the shared edit helper edtForm uses to load this
' asset list, and deletes the record currently shown. oInitData hands form controls, the adapter
' and the dataset to edtForm. It then grows edtForm.Buildwhe from "(1=1)" by appending one " and
' (...)" clause per active filter, so any filter left blank simply adds nothing. Field and table
' names come from myhashTab. oDelData locates the row by the key in lbSysbh, deletes it and writes
' the change back through the same adapter.
Imports MicoLibrary.sysUtils

Partial Public Class ufrmZclist2
    Inherits RALBETRA.ufrmTabOne

    Friend Overrides Function oInitData() As Boolean
        Dim WherTxt As String = ""
        Dim numVal As Decimal

        edtForm.FormKind = 99

        edtForm.HJ1_Stat = Me.txtSHZT
        edtForm.HJ1_User = Me.txtSHNAM
        edtForm.HJ1_Date = Me.txtSHDAT
        edtForm.HJ1_GH = Me.txtSHGH

        edtForm.MultiChkBox = False

        edtForm.StrbhControl = Me.txtZCBH
        edtForm.EditContain1 = Me.pnlCheck
        edtForm.EditContain2 = Me.TabPage2

        edtForm.EditContain3 = Me.tabD1

        edtForm.PrintRepName = "repZccard"
        edtForm.MainAdpt = Me.adtMain
        edtForm.Mainds = Me.DsMain

        edtForm.Mainsel = "*"

        edtForm.Buildwhe = "(1=1)"
        ' Keyword search ORs a LIKE test over up to five configured fields (ZD1 to ZD5), skipping
        ' any whose mapping is blank.
        If Me.TextBox1.Text.Trim <> "" Then
            WherTxt = WherTxt & _
            returnStr((myhashTab.Item("ZD1").ToString.Trim <> ""), " or (" & myhashTab.Item("ZD1").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            WherTxt = WherTxt & _
            returnStr((myhashTab.Item("ZD2").ToString.Trim <> ""), " or (" & myhashTab.Item("ZD2").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            WherTxt = WherTxt & _
            returnStr((myhashTab.Item("ZD3").ToString.Trim <> ""), " or (" & myhashTab.Item("ZD3").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            WherTxt = WherTxt & _
            returnStr((myhashTab.Item("ZD4").ToString.Trim <> ""), " or (" & myhashTab.Item("ZD4").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            WherTxt = WherTxt & _
            returnStr((myhashTab.Item("ZD5").ToString.Trim <> ""), " or (" & myhashTab.Item("ZD5").ToString.Trim & " like " & AddYh("%" & Me.TextBox1.Text.Trim & "%", 3) & ")", "")
            If WherTxt.Trim <> "" Then
                ' Each piece starts with " or (", so dropping the first three characters removes
                ' the leading " or". For example, " or (A like x) or (B like x)" becomes " (A like
                ' x) or (B like x)".
                WherTxt = WherTxt.Substring(3, WherTxt.Length - 3)
            End If
        End If
        ' The OR group is wrapped in its own parentheses so it combines as a single condition with
        ' the AND chain.
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        WherTxt = ""
        ' The date range applies only when the box is ticked and a MASTDAT field is configured.
        ' The bounds are the raw texts of dat1 and dat2.
        If Me.chkDat.Checked And myhashTab.Item("MASTDAT").ToString <> "" Then
            WherTxt = "(" & myhashTab.Item("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            WherTxt = WherTxt & AddYh(dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        WherTxt = ""
        ' Index 1 keeps rows with JTZJ = 1 and index 2 keeps rows with JTZJ = 0. Because of
        ' isnull, NULL counts as 0 and matches index 2. Any other index adds no clause.
        If Me.cmb1JTZJ.SelectedIndex = 1 Then
            WherTxt = "(isnull(JTZJ,0)=1)"
        ElseIf Me.cmb1JTZJ.SelectedIndex = 2 Then
            WherTxt = "(isnull(JTZJ,0)=0)"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        WherTxt = ""
        ' No selection (-1) and the last list entry both mean no filter. Any other choice matches
        ' rows whose ZJFF or ZJFF1 equals the chosen text.
        If Me.DepreciationComboBox.SelectedIndex >= 0 And Me.DepreciationComboBox.SelectedIndex <> Me.DepreciationComboBox.Items.Count - 1 Then
            WherTxt = "((ZJFF=" & AddYh(Me.DepreciationComboBox.Text.Trim, 3) & ") or (ZJFF1=" & AddYh(Me.DepreciationComboBox.Text.Trim, 3) & "))"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        WherTxt = ""
        ' Same rule as above: the last entry or no selection leaves the storage-location filter
        ' off.
        If Me.cmb1CFDD.SelectedIndex >= 0 And Me.cmb1CFDD.SelectedIndex <> Me.cmb1CFDD.Items.Count - 1 Then
            WherTxt = "(CFDD=N" & AddYh(Me.cmb1CFDD.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        WherTxt = ""
        If Me.cmb1ZCYT.SelectedIndex >= 0 And Me.cmb1ZCYT.SelectedIndex <> Me.cmb1ZCYT.Items.Count - 1 Then
            WherTxt = "(JJYT=N" & AddYh(Me.cmb1ZCYT.Text.Trim, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        WherTxt = ""
        ' The clause is added only when there is a value, the operator text equals one of the
        ' combo's own items, and the value parses as an invariant-culture number. numVal is used
        ' only for that check. The SQL is built from the typed text, so operator ">=" and value
        ' "5" give "(SL>=05)".
        If Me.txt1SL.Text.Trim <> "" And Me.cmb1FHSL.Text <> "" And IsListedOperator(Me.cmb1FHSL) And Decimal.TryParse(Me.txt1SL.Text.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numVal) Then
            WherTxt = "(SL" & Me.cmb1FHSL.Text.Trim & "0" & Me.txt1SL.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")


        WherTxt = ""
        If Me.txt1DJ.Text.Trim <> "" And Me.cmb1FHDJ.Text <> "" And IsListedOperator(Me.cmb1FHDJ) And Decimal.TryParse(Me.txt1DJ.Text.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numVal) Then
            WherTxt = "(DJ" & Me.cmb1FHDJ.Text.Trim & "0" & Me.txt1DJ.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")


        WherTxt = ""
        If Me.txt1JE.Text.Trim <> "" And Me.cmb1FHJE.Text <> "" And IsListedOperator(Me.cmb1FHJE) And Decimal.TryParse(Me.txt1JE.Text.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numVal) Then
            WherTxt = "(JE" & Me.cmb1FHJE.Text.Trim & "0" & Me.txt1JE.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")


        WherTxt = ""
        If Me.txt1JZ.Text.Trim <> "" And Me.cmb1FHJZ.Text <> "" And IsListedOperator(Me.cmb1FHJZ) And Decimal.TryParse(Me.txt1JZ.Text.Trim, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numVal) Then
            WherTxt = "(ZCJZ" & Me.cmb1FHJZ.Text.Trim & "0" & Me.txt1JZ.Text.Trim & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr((WherTxt.Trim = ""), "", " and (" & WherTxt & ")")

        ' Sort order is taken directly from the ORDERPX mapping.
        edtForm.Buildord = myhashTab.Item("ORDERPX")

        Me.picSign1 = Me.picSH

        Return True
    End Function
    ''' <summary>
    ''' Returns True at the first item whose trimmed display text equals the trimmed combo text. It
    ''' returns False when there is no match or the list is empty.
    ''' </summary>
    Private Function IsListedOperator(ByVal cmb As System.Windows.Forms.ComboBox) As Boolean
        Dim opText As String = cmb.Text.Trim
        For Each item As Object In cmb.Items
            If cmb.GetItemText(item).Trim = opText Then
                Return True
            End If
        Next
        Return False
    End Function
    Friend Overrides Function oDelData() As Boolean
        ' DataRowCollection.Find needs a primary key on the master table. It returns Nothing when
        ' no row has that key.
        Dim drFind As DataRow = _
        edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).Rows.Find(Me.lbSysbh.Text.Trim)
        If Not drFind Is Nothing Then
            drFind.Delete()
            ' The adapter must run before AcceptChanges. AcceptChanges drops rows marked deleted,
            ' after which Update would have no delete to send.
            edtForm.MainAdpt.Update(edtForm.Mainds, myhashTab.Item("MASTTAB"))
            edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).AcceptChanges()
            Me.dgvView.Refresh()
            Me.dgvView.Update()
            Return True
        Else
            ' Nothing was found for the key, so no delete is attempted.
            Return False
        End If
    End Function
End Class
