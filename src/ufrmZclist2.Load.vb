' Loads lookup lists, a category tree and two detail grids for an editing form, and keeps summary
' totals of the master table in step with the selected category. The load handler fills combo
' boxes from tbsystyp rows. The Shown handler then builds the tree from vTbzctyp, attaches the
' grids to empty schema-only tables and selects the appended all-entries, so it relies on Load
' having already run. Selecting a tree node rebuilds the master query from edtForm parts and
' refills it. oAddData resets the inputs for a new record, oRefresh reruns the load handler, and
' oPrtData sets report names and shares print values through sysUtils.pubShareHash.
Imports Microsoft.VisualBasic
Imports MicoLibrary
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class ufrmZclist2
    Inherits RALBETRA.ufrmTabOne

    ''' <summary>
    ''' Resets the inputs to defaults for a new record. txtZCBH is cleared only when the AUTOBH
    ''' setting is "1"; otherwise its current text stays.
    ''' </summary>
    Friend Overrides Function oAddData() As Boolean
        If myhashTab.Item("AUTOBH") = "1" Then txtZCBH.Text = ""
        Dim kz1, kz2, mm As String
        kz1 = sysUtils.readValue(sysUtils.getFieldValue("tbcwparam", "valstr", " where namstr='cknownian'"), "")
        kz2 = sysUtils.readValue(sysUtils.getFieldValue("tbcwparam", "valstr", " where namstr='cknowyue'"), "")
        ' MastExp1 gets both tbcwparam values joined with all spaces removed, e.g. "A " and " B"
        ' give "AB".
        mm = kz1 + kz2
        mm = mm.Replace(" ", "")
        firstID = ""
        firstPH = ""
        txtEXP2.Text = "0"
        txtTYPNAM.Text = ""
        txtTYPBH.Text = ""
        txtTYPID.Text = "0"
        txtSL.Text = "1"
        txtYZ.Text = "0"
        txtZJQJ.Text = "0"
        txtYJTQJ.Text = "0"
        txtZJ.Text = "0"
        txtCZL.Text = "0"
        txtYCZ.Text = "0"
        txtYZTZ.Text = "0"
        txtZCJZ.Text = "0"
        txtGZLALL.Text = "0"
        txtGZL.Text = "0"
        txtJGQJ.Text = "0"
        txtZJQJS.Text = "0"
        ' IIf evaluates both branches. When a list is empty the current index is kept, because
        ' setting index 0 on an empty combo box throws.
        cmbCFDD.SelectedIndex = IIf(cmbCFDD.Items.Count > 0, 0, cmbCFDD.SelectedIndex)
        cmbSYZT.SelectedIndex = IIf(cmbSYZT.Items.Count > 0, 0, cmbSYZT.SelectedIndex)
        cmbJJYT.SelectedIndex = IIf(cmbJJYT.Items.Count > 0, 0, cmbJJYT.SelectedIndex)
        cmbBDFS.SelectedIndex = IIf(cmbBDFS.Items.Count > 0, 0, cmbBDFS.SelectedIndex)
        MastExp1.Text = mm
        txtJTQJ.Text = Format(Date.Today, "yyyy-MM-dd")
        txtRZRQ.Text = Format(Date.Today, "yyyy-MM-dd")
        btnRecount.Enabled = False
        TextBox38.Text = sysUtils.pubEmpNo
        TextBox37.Text = sysUtils.pubEmpNam
        ' The timestamp is the date in yyyy-MM-dd form, then a space, then the long time string.
        TextBox36.Text = Format(Date.Today, "yyyy-MM-dd") + " " + TimeOfDay.ToLongTimeString.Trim
        txtSHZT.Text = myhashTab.Item("HJ1_KSZT")
        picPhoto.Image = Nothing
        txtZCBH.Focus()
        Return True
    End Function 'END oAddData

    ''' <summary>
    ''' Reloads the lookup lists by calling the load handler directly; the handler never reads
    ''' sender or e, so Nothing is passed for both.
    ''' </summary>
    Friend Overrides Function oRefresh() As Boolean
        ufrmZclist2_Load(Nothing, Nothing)
        Return True
    End Function 'END oRefresh

    ''' <summary>
    ''' PrintRepName is saved in pubStrTmp3 around the dialog, restored afterwards, and the temp is
    ''' then emptied. The chooser appears only when repNam2 is also non-empty, since repNam1 is set
    ''' here.
    ''' </summary>
    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        edtForm.repNam1 = "repZccard"
        edtForm.repfileNam1 = sysUtils.readValue("固定资产卡片", sysUtils.ShowTyp)
        sysUtils.pubStrTmp3 = edtForm.PrintRepName
        If edtForm.repNam1 <> "" And edtForm.repNam2 <> "" Then
            Dim prtForm As New ufrmPrtkind(edtForm.repNam1, edtForm.repfileNam1, edtForm.repNam2, edtForm.repfileNam2, _
            edtForm.repNam3, edtForm.repfileNam3, edtForm.repNam4, edtForm.repfileNam4, edtForm.repNam5, edtForm.repfileNam5)
            prtForm.ShowDialog()
            prtForm.Dispose()
        End If
        edtForm.PrintRepName = sysUtils.pubStrTmp3
        sysUtils.pubStrTmp3 = ""

        ' The three print values are written to pubShareHash after any dialog has closed.
        sysUtils.pubShareHash("prtp1") = sysUtils.readValue(sysUtils.getFieldValue("tbsystyp", "val", " where kind=N'公司名称'"), sysUtils.ShowTyp)
        sysUtils.pubShareHash("prtp2") = sysUtils.pubEmpNam
        sysUtils.pubShareHash("prtp3") = "受控"
        Return True
    End Function 'END oPrtData 

    ''' <summary>
    ''' Each lookup kind fills its own combo box, and some kinds fill two or three boxes. The
    ''' all-entry is appended last to DepreciationComboBox, cmb1CFDD and cmb1ZCYT. The Shown handler
    ''' selects index Count-1 to pick it, so it must stay the final item.
    ''' </summary>
    Private Sub ufrmZclist2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, sysUtils.pubTempHash2, cmbCFDD)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'存放位置'", True, sysUtils.pubTempHash2, cmb1CFDD)

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'运行状态'", True, sysUtils.pubTempHash2, cmbSYZT)

        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, sysUtils.pubTempHash2, cmbJJYT)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'经济用途'", True, sysUtils.pubTempHash2, cmb1ZCYT)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'变动方式'", True, sysUtils.pubTempHash2, cmbBDFS)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, cmbJFLB)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'计费方向'", True, sysUtils.pubTempHash2, cmbEXP3)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, cmbZJFF)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, cmbZJFF1)
        sysUtils.getFieldValues("tbsystyp", "val", "where kind=N'折旧方法'", True, sysUtils.pubTempHash2, DepreciationComboBox)
        DepreciationComboBox.Items.Add(sysUtils.readValue("全部", sysUtils.ShowTyp))
        cmb1CFDD.Items.Add("全部")
        cmb1ZCYT.Items.Add("全部")
    End Sub

    ''' <summary>
    ''' Points every command of both detail adapters at the shared connection. This must happen
    ''' before the Shown handler calls Fill on either adapter.
    ''' </summary>
    Private Sub initGrid()
        DetailDataAdapter.SelectCommand.Connection = sysUtils.pubConn
        DetailDataAdapter.UpdateCommand.Connection = sysUtils.pubConn
        DetailDataAdapter.InsertCommand.Connection = sysUtils.pubConn
        DetailDataAdapter.DeleteCommand.Connection = sysUtils.pubConn
        adtDetn.SelectCommand.Connection = sysUtils.pubConn
        adtDetn.UpdateCommand.Connection = sysUtils.pubConn
        adtDetn.InsertCommand.Connection = sysUtils.pubConn
        adtDetn.DeleteCommand.Connection = sysUtils.pubConn
        dgvLXR.Tag = myhashTab.Item("DGRDDET1")
        DsDataGrid.Tag = myhashTab.Item("DGRDDET2")
    End Sub

    Private Sub ufrmZclist2_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim str As String
        ' oInitData runs before the tree and the totals are built.
        MyBase.oInitData()
        sysUtils.ReadNode(Me.tvData.Nodes, 0, "vTbzctyp", "")
        If Me.tvData.GetNodeCount(True) > 0 Then
            ' Children are read only when the root read produced nodes.
            sysUtils.ReadChild(Me.tvData.Nodes, 0, "vTbzctyp")
            If Not tvData.TopNode Is Nothing Then tvData.TopNode.Expand()
        End If
        cmb1JTZJ.SelectedIndex = IIf(cmb1JTZJ.Items.Count > 0, 0, cmb1JTZJ.SelectedIndex)
        DepreciationComboBox.SelectedIndex = IIf(DepreciationComboBox.Items.Count > 0, DepreciationComboBox.Items.Count - 1, DepreciationComboBox.SelectedIndex)

        ' These lists always contain at least the appended all-entry, so Count-1 selects that
        ' entry.
        cmb1CFDD.SelectedIndex = cmb1CFDD.Items.Count - 1
        cmb1ZCYT.SelectedIndex = cmb1ZCYT.Items.Count - 1

        ' The empty filter sums every row of the master table. Compute returns DBNull when there
        ' are no rows, and that value goes to readValue.
        txt2YZ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(YZ)", "")), "")
        txt2JZ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(ZCJZ)", "")), "")
        txt2ZJ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(ZJ)", "")), "")
        txt2CZ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(YCZ)", "")), "")

        initGrid()
        AddHandler dgvLXR.DataError, AddressOf Me.grdDataError
        AddHandler dgvLXR.RowPostPaint, AddressOf Me.RowPostPaint
        AddHandler dgvLXR.CellFormatting, AddressOf Me.CellFormatting
        AddHandler dgvLXR.MouseUp, AddressOf GridMouseUp
        ' The two flags are True unless the T19 and T20 settings equal "1".
        sysUtils.initGridColumns(myhashTab.Item("BH"), myhashTab.Item("DGRDDET1"), dgvLXR, sysUtils.pubEmpNo, False, "(isshow=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)

        AddHandler DsDataGrid.DataError, AddressOf Me.grdDataError
        AddHandler DsDataGrid.RowPostPaint, AddressOf Me.RowPostPaint
        AddHandler DsDataGrid.CellFormatting, AddressOf Me.CellFormatting
        AddHandler DsDataGrid.MouseUp, AddressOf GridMouseUp
        sysUtils.initGridColumns(myhashTab.Item("BH"), myhashTab.Item("DGRDDET2"), DsDataGrid, sysUtils.pubEmpNo, False, "(isshow=1)", myhashTab.Item("T19") <> "1", myhashTab.Item("T20") <> "1", True)

        str = "select * from " & myhashTab.Item("DGRDDET1")
        dgvLXR.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        ' The "where 1=2" filter matches no rows. Fill therefore only creates the table schema,
        ' giving the grid its columns and an empty table for new rows.
        DetailDataAdapter.SelectCommand.CommandText = str + " where 1=2"
        DetailDataAdapter.Fill(DsMain, myhashTab.Item("DGRDDET1"))
        ' DataMember is set after Fill, so the named table already exists in DsMain.
        dgvLXR.DataMember = myhashTab.Item("DGRDDET1")
        dgvLXR.ContextMenuStrip = cmsMenu

        str = "select * from " & myhashTab.Item("DGRDDET2")
        DsDataGrid.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
        adtDetn.SelectCommand.CommandText = str + " where 1=2"
        adtDetn.Fill(DsMain, myhashTab.Item("DGRDDET2"))
        DsDataGrid.DataMember = myhashTab.Item("DGRDDET2")
        DsDataGrid.ContextMenuStrip = cmsMenu

        txtZCBH.ReadOnly = True
        ' SendToBack changes the z-order, which decides the order in which docked controls take
        ' their space.
        tvData.SendToBack()
        pnlBottom.SendToBack()
        pnlBottomts.SendToBack()

    End Sub

    ''' <summary>
    ''' Enter (13) and Down (40) move focus to the next tab stop, and Up (38) moves back. Both
    ''' directions wrap around and search nested controls.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtZCMC.KeyDown, txtZCBH.KeyDown, txtDW.KeyDown, txtGGXH.KeyDown, txtMEMO.KeyDown
        Try
            If e.KeyValue = 13 Or e.KeyValue = 40 Then
                Me.SelectNextControl(sender, True, True, True, False)
            ElseIf e.KeyValue = 38 Then
                Me.SelectNextControl(sender, False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(sysUtils.readValue(ex.Message, sysUtils.ShowTyp))
        End Try
    End Sub

    Private Sub tvData_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvData.AfterSelect
        Dim id1 As String = "0"
        If tvData.SelectedNode Is Nothing Then Exit Sub
        sysUtils.showCursor(Me)
        If Me.oInitData() Then
            ' The tag is parsed into an id and prefixed with "0" in the query. "15" becomes
            ' TYPID=015, which compares as 15, and an empty id becomes TYPID=0.
            id1 = sysUtils.ParseBH(tvData.SelectedNode.Tag, True)
            ' The filter covers the node's own category, its child categories (PREID) and their
            ' children, so three levels are included.
            edtForm.Buildwhe = " ((TYPID=0" & id1 & ")" & _
            " OR (TYPID IN ( select SYSID from TBZCTYP where PREID=0" & id1 & "))" & _
            " OR ( (TYPID IN ( select SYSID from TBZCTYP where PREID in (select SYSID from TBZCTYP where PREID=0" & id1 & "))) ))"
            ' "(1=1)" lets each optional condition be appended with a leading " and ". The select
            ' list falls back to * when Mainsel is blank.
            sysUtils.pubStrTmp1 = "select " & sysUtils.returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) & " from " & myhashTab.Item("MGRDTAB") & " where (1=1) "
            sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 + sysUtils.returnStr(edtForm.Limitwhe = "", "", " and " + edtForm.Limitwhe)
            sysUtils.pubStrTmp1 = sysUtils.pubStrTmp1 + sysUtils.returnStr(edtForm.Buildwhe.ToString.Trim = "", "", " and (" & edtForm.Buildwhe.ToString.Trim & ")")
            edtForm.MainAdpt.SelectCommand.CommandText = sysUtils.pubStrTmp1 + edtForm.Buildord
            ' The master table is cleared before Fill so that rows from the previously selected
            ' node do not remain.
            edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).Clear()
            edtForm.MainAdpt.Fill(edtForm.Mainds, myhashTab.Item("MASTTAB"))
        End If
        ' The totals are recomputed even when oInitData returns False.
        txt2YZ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(YZ)", "")), "")
        txt2JZ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(ZCJZ)", "")), "")
        txt2ZJ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(ZJ)", "")), "")
        txt2CZ.Text = sysUtils.readValue((DsMain.Tables.Item(myhashTab.Item("MASTTAB").ToString).Compute("sum(YCZ)", "")), "")

        sysUtils.closeAll(Me)
    End Sub

End Class
