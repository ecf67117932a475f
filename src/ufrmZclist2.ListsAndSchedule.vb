' Event handlers for an asset-style record form. Two buttons each replace edtForm.Buildwhe with a
' preset filter, combine it with the select list, limit clause and ordering, and refill the master
' table. The grid colours each row from its quantity, period and date fields. SysbhClick is the
' shared reload step: it refills both detail tables for the key in lbSysbh and recomputes the
' accumulated depreciation and net value. btnRecount validates the record, saves it, runs the
' stored procedure spcomputerZJ, then reloads and saves again.
Imports MicoLibrary.sysUtils

Partial Public Class ufrmZclist2
    Inherits RALBETRA.ufrmTabOne

    Private Sub cmb1FHJZ_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmb1FHJZ.SelectedValueChanged
        If cmb1FHJZ.Text.Trim = "" Then
            txt1JZ.ReadOnly = True
        Else
            txt1JZ.ReadOnly = False
        End If
        ' Locking the field also resets it to "0", so a blank selection never leaves a stale
        ' figure behind; with a selection the typed text is kept.
        txt1JZ.Text = IIf(txt1JZ.ReadOnly = True, "0", txt1JZ.Text)
    End Sub

    ''' <summary>
    ''' Overwrites any earlier Buildwhe. Keeps rows with JTZJ=1, BFSL below SL, and at most 3
    ''' periods left (ZJQJ 60 and YJTQJ 58 gives 2, so the row passes). Nulls count as 0 through
    ''' isnull.
    ''' </summary>
    Private Sub btn1BFQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1BFQL.Click
        '***IMPORTANT ***
        edtForm.Buildwhe = "(isnull(JTZJ,0)=1 and (isnull(BFSL,0)<isnull(SL,0)) and (isnull(ZJQJ,0)-isnull(YJTQJ,0)<=3))"
        ' "where (1=1)" lets every optional clause start with " and ". An empty Mainsel falls back
        ' to "*".
        pubStrTmp1 = "select " + returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) + " from " & myHashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 += returnStr(edtForm.Limitwhe = "", "", " and " + edtForm.Limitwhe)
        pubStrTmp1 += returnStr(edtForm.Buildwhe.ToString().Trim = "", "", " and (" + edtForm.Buildwhe.ToString().Trim + ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 + edtForm.Buildord
        ' The table is cleared first so the new result replaces the old rows instead of merging
        ' with them.
        edtForm.Mainds.Tables.Item(myHashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, CStr(myHashTab("MASTTAB")))
    End Sub

    ''' <summary>
    ''' Keeps rows with SL above BFSL and a non-empty SYRQ between today and today plus 21 days.
    ''' Both dates are formatted yyyy-MM-dd and passed through AddYh before being concatenated.
    ''' </summary>
    Private Sub btnLJBX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLJBX.Click
        '***IMPORTANT ***
        edtForm.Buildwhe = " ((isnull(SL,0)>isnull(BFSL,0)) and (isnull(SYRQ,'')<>'') and (isnull(SYRQ,'')<=" + AddYh(Format(Date.Today.AddDays(21), "yyyy-MM-dd"), 3) + ") and (isnull(SYRQ,'')>=" + AddYh(Format(Date.Today, "yyyy-MM-dd"), 3) + "))"
        ' Same assembly as in btn1BFQL_Click; a change to one should be mirrored in the other.
        pubStrTmp1 = "select " + returnStr(edtForm.Mainsel.Trim = "", "*", edtForm.Mainsel.Trim) + " from " & myHashTab("MGRDTAB") & " where (1=1) "
        pubStrTmp1 += returnStr(edtForm.Limitwhe = "", "", " and " + edtForm.Limitwhe)
        pubStrTmp1 += returnStr(edtForm.Buildwhe.ToString().Trim = "", "", " and (" + edtForm.Buildwhe.ToString().Trim + ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 + edtForm.Buildord
        edtForm.Mainds.Tables.Item(myHashTab("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, CStr(myHashTab("MASTTAB")))
    End Sub

    ''' <summary>
    ''' The tests are row-level, so every cell of a row gets the same colour. The ElseIf order sets
    ''' the priority: with SL 5 and BFSL 5 the row is Khaki whatever its dates.
    ''' </summary>
    Private Sub dgvView_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvView.CellFormatting
        If Not dgvView.Rows(e.RowIndex).Cells("JTZJ") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("SYRQ") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("SL") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("BFSL") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("YJTQJ") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("ZJQJ") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("JTQJ") Is Nothing And Not dgvView.Rows(e.RowIndex).Cells("YZTZ") Is Nothing Then
            If Not IsDBNull(dgvView.Rows(e.RowIndex).Cells("BFSL").Value) AndAlso Not IsDBNull(dgvView.Rows(e.RowIndex).Cells("SL").Value) AndAlso (dgvView.Rows(e.RowIndex).Cells("BFSL").Value >= dgvView.Rows(e.RowIndex).Cells("SL").Value And dgvView.Rows(e.RowIndex).Cells("SL").Value > 0) Then
                e.CellStyle.BackColor = Color.Khaki
            ElseIf readValue(dgvView.Rows(e.RowIndex).Cells("JTZJ").Value, "") And dgvView.Rows(e.RowIndex).Cells("ZJQJ").Value > 0 And dgvView.Rows(e.RowIndex).Cells("ZJQJ").Value - dgvView.Rows(e.RowIndex).Cells("YJTQJ").Value = 0 Then
                e.CellStyle.BackColor = Color.Crimson
            ElseIf readValue(dgvView.Rows(e.RowIndex).Cells("SYRQ").Value, "") <= Format(Date.Today.AddDays(21), "yyyy-MM-dd") And readValue(dgvView.Rows(e.RowIndex).Cells("SYRQ").Value, "") >= Format(Date.Today, "yyyy-MM-dd") Then
                e.CellStyle.BackColor = Color.Pink
            ElseIf readValue(dgvView.Rows(e.RowIndex).Cells("SYRQ").Value, "") > Format(Date.Today.AddDays(21), "yyyy-MM-dd") Then
                e.CellStyle.BackColor = Color.SkyBlue
            ElseIf dgvView.Rows(e.RowIndex).Cells("YZTZ").Value > 0 And readValue(dgvView.Rows(e.RowIndex).Cells("JTQJ").Value, "") >= Format(Date.Today.AddDays(-3), "yyyy-MM-dd") Then
                e.CellStyle.BackColor = Color.Gray
            End If
        End If
    End Sub

    Friend Overloads Sub dgvView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvView.DoubleClick
        If dgvView.CurrentRow Is Nothing = False Then
            firstID = lbZCID.Text.Trim
            firstPH = txtZCBH.Text.Trim
        End If
        ' Mirrors the first guard in btnRecount_Click.
        btnRecount.Enabled = chkJTZJ.Checked

        SysbhClick(lbSysbh, Nothing)
        closeAll(Me)
    End Sub

    ''' <summary>
    ''' The picker hands back its chosen rows through pubTempHash2. The collection is cleared before
    ''' the dialog opens, so rows from an earlier pick are never read.
    ''' </summary>
    Private Sub btnXcg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXcg.Click
        Dim frm As New MicoLibrary.ufrmShowtip
        frm.thisCheck = False
        frm.thisImport = True
        frm.thisCondition = True
        frm.thisFilter = ""
        frm.treeView = "vdepartments"
        frm.colSYSBH = "SYSBH"
        frm.colTABLE = "employees"
        frm.colTYPID = "PwdValidDays"
        frm.thisSql("員工編號,DEPT 部門,員工姓名,籍貫,職務,就職日期 试用日期,isnull(NJDAYY,0) 年假剩余天数,sysbh", "(部門<>'away')", "order by 員工姓名") = "employees"
        frm.Tag = Me.Tag
        pubTempHash2.Clear()
        frm.ShowDialog()
        ' Indexed from 1. If several rows are chosen, the last one's name ends up in txtCD.
        For i As Integer = 1 To pubTempHash2.Count
            Dim tmpdgvr As DataGridViewRow = pubTempHash2.Item(i)
            txtCD.Text = tmpdgvr.Cells("員工姓名").Value.ToString
        Next
    End Sub

    ''' <summary>
    ''' Only reloads the details and totals for the current key.
    ''' </summary>
    Private Sub btnAddClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        SysbhClick(lbSysbh, Nothing)
    End Sub

    ''' <summary>
    ''' Guards run in order: depreciation must be enabled, the record saved (key neither empty nor
    ''' "0"), the method must not be the workload method, and the original value and planned months
    ''' must be non-zero.
    ''' </summary>
    Private Sub btnRecount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecount.Click
        If chkJTZJ.Checked = False Then
            MsgBox(readValue("本资产已设置为不计提折旧费", ShowTyp))
            Exit Sub
        End If
        If readValue(lbSysbh.Text, "") = "" Or readValue(lbSysbh.Text, "") = "0" Then
            MsgBox(readValue("请先点击工具栏中[存储]按钮保存后再执行本操作!", ShowTyp))
            Exit Sub
        End If
        If readValue(cmbZJFF.Text, ShowTyp) = readValue("工作量法", ShowTyp) Then
            MsgBox(readValue("工作量法不需要初始化折旧", ShowTyp))
            Exit Sub
        End If
        If CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) = 0 Then
            MsgBox(readValue("资产原值不能为0", ShowTyp))
            Exit Sub
        End If
        If CDbl(IIf(txtZJQJ.Text = "", "0", txtZJQJ.Text)) = 0 Then
            MsgBox(readValue("计划折旧月数不能为0", ShowTyp))
            Exit Sub
        End If
        If dgvLXR.Rows.Count > 0 Then
            If MsgBox(readValue("表格中原有的折旧将被更新，是否继续?", ShowTyp), MsgBoxStyle.YesNo, readValue("提醒", ShowTyp)) = MsgBoxResult.No Then
                Exit Sub
            End If
            ' After the user confirms, both detail tables are emptied before the procedure
            ' regenerates them.
            DsMain.Tables(readValue(myHashTab("DGRDDET1"), "")).Clear()
            DsMain.Tables(readValue(myHashTab("DGRDDET2"), "")).Clear()
        End If
        'run store procedure 
        Dim tmpn As Short
        Try
            ' Button1_Click runs with FormKind set to 999, and the saved kind is restored
            ' afterwards.
            tmpn = edtForm.FormKind
            edtForm.FormKind = 999
            Button1_Click(Button1, e)
            edtForm.FormKind = tmpn

            ' Three input parameters: the record key as an integer (empty becomes "0"), pubEmpNo,
            ' and an empty string.
            Dim Oleparid As New System.Data.OleDb.OleDbParameter()
            Oleparid.ParameterName = "@did"
            Oleparid.Size = 10
            Oleparid.OleDbType = System.Data.OleDb.OleDbType.Integer
            Oleparid.Direction = ParameterDirection.Input
            Oleparid.Value = IIf(lbSysbh.Text = "", "0", lbSysbh.Text)
            Dim Oleparnv As New System.Data.OleDb.OleDbParameter()
            Oleparnv.ParameterName = "@pno"
            Oleparnv.Size = 10
            Oleparnv.OleDbType = System.Data.OleDb.OleDbType.VarChar
            Oleparnv.Direction = ParameterDirection.Input
            Oleparnv.Value = pubEmpNo
            Dim Oleparq As New System.Data.OleDb.OleDbParameter()
            Oleparq.ParameterName = "@str"
            Oleparq.Size = 10
            Oleparq.OleDbType = System.Data.OleDb.OleDbType.VarChar
            Oleparq.Direction = ParameterDirection.Input
            Oleparq.Value = ""
            exeProc("spcomputerZJ", False, Oleparid, Oleparnv, Oleparq)
            ' The procedure's output is reloaded with fresh totals, then saved again with the same
            ' FormKind swap.
            SysbhClick(lbSysbh, Nothing)
            tmpn = edtForm.FormKind
            edtForm.FormKind = 999
            Button1_Click(Button1, e)
            edtForm.FormKind = tmpn

        Catch ex As Exception
            ' Any failure is only reported; nothing already done is undone.
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub

    ''' <summary>
    ''' Setting a blank YZJ to "0" keeps the sum numeric. Worked example: YZ 1000, YCZ 50 and a YZJ
    ''' total of 940 give 940-1000+50 = -10.00, which is shown as the difference. An empty sum
    ''' counts as 0.
    ''' </summary>
    Private Sub dgvDS_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DsDataGrid.CellValueChanged
        If e Is Nothing Then Exit Sub
        Dim strSum As String
        Try
            If DsDataGrid.Columns.Item(e.ColumnIndex).Name = "YZJ" Then
                If readValue(DsDataGrid.Rows(e.RowIndex).Cells("YZJ").Value, "") = "" Then DsDataGrid.Rows(e.RowIndex).Cells("YZJ").Value = "0"
            End If

            strSum = readValue(DsMain.Tables.Item(myHashTab("DGRDDET2")).Compute("sum(YZJ)", ""), "")
            strSum = IIf(strSum = "", "0", strSum)
            strSum = Format(CDbl(strSum) - CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) + CDbl(IIf(txtYCZ.Text = "", "0", txtYCZ.Text)), "0.00")
            If strSum <> 0 Then
                MsgBox(readValue("计划计提折旧总额与资产原值扣减残值不相等，差额为:", ShowTyp) + strSum)
            End If
        Catch ex As Exception
            ' Any failure while computing cancels the grid edit.
            DsDataGrid.CancelEdit()
        End Try
    End Sub

    ''' <summary>
    ''' Both detail tables are emptied even when there is no key, so a new record shows empty grids.
    ''' SHOWDETWHE1/2 add an optional extra condition to each query.
    ''' </summary>
    Private Sub SysbhClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim depreciationSum As Double
        If Not edtForm.Mainds.Tables.Item(myHashTab("DGRDDET1")) Is Nothing Then edtForm.Mainds.Tables.Item(myHashTab("DGRDDET1")).Clear()
        If Not edtForm.Mainds.Tables.Item(myHashTab("DGRDDET2")) Is Nothing Then edtForm.Mainds.Tables.Item(myHashTab("DGRDDET2")).Clear()
        If lbSysbh.Text <> "" Then
            DetailDataAdapter.SelectCommand.CommandText = "select * from " & myHashTab("DGRDDET1") & " where BH=" & Val(lbSysbh.Text.Trim) & IIf(myHashTab("SHOWDETWHE1") = "", " ", " and ") & myHashTab("SHOWDETWHE1")
            DetailDataAdapter.Fill(edtForm.Mainds, CStr(myHashTab("DGRDDET1")))
            adtDetn.SelectCommand.CommandText = "select * from " & myHashTab("DGRDDET2") & " where BH=" & Val(lbSysbh.Text.Trim) & IIf(myHashTab("SHOWDETWHE2") = "", " ", " and ") & myHashTab("SHOWDETWHE2")
            adtDetn.Fill(edtForm.Mainds, CStr(myHashTab("DGRDDET2")))
        End If
        depreciationSum = 0
        ' When no periods have been taken yet, accumulated depreciation is 0 and the net value
        ' equals the original value.
        If IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text) = "0" Then
            txtZJ.Text = "0"
            txtZCJZ.Text = IIf(txtYZ.Text = "", "0", txtYZ.Text)
        Else
            ' Sums YZJ over the first YJTQJ rows and stops early if there are fewer rows. With
            ' YJTQJ 3, three rows of 100 and YZ 1000, txtZJ shows 300.00 and txtZCJZ shows 700.00.
            For i As Integer = 1 To IIf(txtYJTQJ.Text = "", "0", txtYJTQJ.Text)
                If dgvLXR.Rows.Count < i Then Exit For
                If Not dgvLXR.Rows.Item(i - 1) Is Nothing Then
                    If Not dgvLXR.Rows.Item(i - 1).Cells("YZJ") Is Nothing Then
                        If Not dgvLXR.Rows.Item(i - 1).Cells("YZJ").Value Is Nothing Then
                            depreciationSum = depreciationSum + dgvLXR.Rows.Item(i - 1).Cells("YZJ").Value
                        End If
                    End If
                End If
            Next
            txtZJ.Text = Format(depreciationSum, "0.00")
            txtZCJZ.Text = Format(CDbl(IIf(txtYZ.Text = "", "0", txtYZ.Text)) - depreciationSum, "0.00")
        End If
    End Sub

    ''' <summary>
    ''' Passes txtJTQJ to showDat.
    ''' </summary>
    Private Sub btnJTQJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJTQJ.Click
        showDat(txtJTQJ)
    End Sub

End Class
