' Supplies the asset form's defaults for a new record, its dropdown lists, print setup and grid
' view names. oAddData resets the input fields and stamps the user and time. oRefresh reruns the
' Load handler, which fills the combo boxes from tbsystyp. oPrtData sets two report names, may
' show a report-choice dialog, and stores values for printing in sysUtils' shared hash. initGrid
' stores a view name in each grid's Tag.
Imports MicoLibrary
Partial Public Class ufrmZclist1
    Inherits RALBETRA.ufrmTabOne

    Friend Overrides Function oAddData() As Boolean
        Dim V1, V2 As String
        ' A new asset code comes from GetNewNO(6) only when the AUTOBH setting is "1"; otherwise
        ' the box keeps its current text.
        If myhashTab("AUTOBH") = "1" Then AssetCodeBox.Text = edtForm.GetNewNO(6)
        V1 = sysUtils.readValue(sysUtils.getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
        V2 = sysUtils.readValue(sysUtils.getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
        V1 = (V1 + V2).Replace(" ", "")
        txtEXP2.Text = "0"
        txtTYPNAM.Text = ""
        txtTYPBH.Text = ""
        txtTYPID.Text = "0"
        txtSL.Text = "1"
        txtYZ.Text = "0"
        DepreciationPeriodText.Text = "0"
        txtYJTQJ.Text = "0"
        txtZJ.Text = "0"
        txtCZL.Text = "0"
        txtYCZ.Text = "0"
        txtYZTZ.Text = "0"
        AssetNetValueText.Text = "0"
        AssetAmountTextBox.Text = "0"
        txtGZLALL.Text = "0"
        WorkloadTextBox.Text = "0"
        ' txtJGQJ defaults to 12, while the other numeric fields start at 0.
        txtJGQJ.Text = "12"
        txtZJQJS.Text = "0"
        ' Each list selects its first item when it has any; an empty list keeps its current index.
        cmbCFDD.SelectedIndex = IIf(cmbCFDD.Items.Count > 0, 0, cmbCFDD.SelectedIndex)
        UsageStatusComboBox.SelectedIndex = IIf(UsageStatusComboBox.Items.Count > 0, 0, UsageStatusComboBox.SelectedIndex)
        cmbJJYT.SelectedIndex = IIf(cmbJJYT.Items.Count > 0, 0, cmbJJYT.SelectedIndex)
        ChangeModeComboBox.SelectedIndex = IIf(ChangeModeComboBox.Items.Count > 0, 0, ChangeModeComboBox.SelectedIndex)
        MastExp1.Text = V1
        txtRZRQ.Text = Format(Date.Today, "yyyy-MM-dd")
        TextBox38.Text = sysUtils.pubEmpNo
        TextBox37.Text = sysUtils.pubEmpNam
        ' The stamp is the date, one space, then the trimmed long time string.
        TextBox36.Text = Format(Date.Today, "yyyy-MM-dd") & " " & TimeOfDay.ToLongTimeString.Trim
        ApprovalStatusBox.Text = myhashTab("HJ1_KSZT")
        picPhoto.Image = Nothing
        AssetCodeBox.Focus()
        Return True
    End Function

    Friend Overrides Function oRefresh() As Boolean
        ' The Load handler ignores sender and e, so passing Nothing is enough to reload every
        ' list.
        ufrmZclist1_Load(Nothing, Nothing)
        Return True
    End Function

    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        edtForm.repNam1 = "repZcbzb"
        edtForm.repfileNam1 = sysUtils.readValue("固定资产清单(格式一)", sysUtils.ShowTyp)
        edtForm.repNam2 = "repZcbzb1" : edtForm.repfileNam2 = sysUtils.readValue("固定资产清单(格式二)", sysUtils.ShowTyp)
        sysUtils.pubStrTmp3 = edtForm.PrintRepName
        If edtForm.repNam1 <> "" And edtForm.repNam2 <> "" Then
            Dim infoDlg As ufrmPrtkind
            infoDlg = New ufrmPrtkind(edtForm.repNam1, edtForm.repfileNam1, edtForm.repNam2, edtForm.repfileNam2, edtForm.repNam3, edtForm.repfileNam3, edtForm.repNam4, edtForm.repfileNam4, edtForm.repNam5, edtForm.repfileNam5)
            infoDlg.ShowDialog()
            infoDlg.Dispose()
        End If
        edtForm.PrintRepName = sysUtils.pubStrTmp3 : sysUtils.pubStrTmp3 = ""
        ' The keys prtp1 to prtp3 carry the company name, the user name and a fixed label into the
        ' report.
        sysUtils.pubShareHash("prtp1") = sysUtils.readValue(sysUtils.getFieldValue("tbsystyp", "val", " where kind=N'公司名称'"), sysUtils.ShowTyp)
        sysUtils.pubShareHash("prtp2") = sysUtils.pubEmpNam : sysUtils.pubShareHash("prtp3") = "受控"
        Return True
    End Function

    Private Sub ufrmZclist1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each call loads one tbsystyp kind into one combo box. cmbJFLB and cmbEXP3 share a kind,
        ' and three depreciation boxes share another.
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, sysUtils.pubTempHash2, cmbCFDD)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, sysUtils.pubTempHash2, cmbJJYT)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, cmbJFLB)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, cmbEXP3)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, cmbZJFF)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, cmbZJFF1)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, DepreciationMethodBox)
        ' This item is added after the loaded values, so it is always last in
        ' DepreciationMethodBox.
        DepreciationMethodBox.Items.Add(sysUtils.readValue("全部", sysUtils.ShowTyp))
    End Sub
    Private Sub initGrid()

        ' Each Tag names the view that the grid shows.
        DepreciationGrid.Tag = "vTbzclistZJ"
        ChangeGrid.Tag = "vTbzclist2" : GridJh.Tag = "vTbzcjc" : GridWx.Tag = "vTbzcwx" : DisposalGrid.Tag = "vTbzcbf"
        CardGrid.Tag = "vTbzcdj"
    End Sub
End Class
