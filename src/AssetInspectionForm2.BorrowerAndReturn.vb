' Handles picking a borrower and recording a return on the asset inspection form. The borrower
' button opens an employee picker, then copies the first row it leaves in the shared collection
' pubTempHash2 into the employee and department boxes. The return button fills a return dialog
' from the current grid row; on OK it adds the returned amount to that record in tbzcjc and copies
' the new totals into the row.
Imports MicoLibrary
Imports MicoLibrary.sysUtils

Partial Public Class AssetInspectionForm2
    Inherits ufrmTabOne

    Private Sub btnXcg_Click(sender As System.Object, e As System.EventArgs) Handles btnXcg.Click
        Dim fg As New ufrmShowtip
        fg.thisCheck = False
        fg.thisImport = True
        fg.thisCondition = True
        fg.thisFilter = ""
        fg.treeView = "vdepartments"
        fg.colSYSBH = "SYSBH"
        fg.colTABLE = "employees"
        fg.colTYPID = "PwdValidDays"
        ' The query parts (columns, a filter that excludes department 'away', ordering, table) are
        ' joined by Chr(tcSep); the 部门序号 column is read from PwdValidDays.
        fg.thisSql = "員工編號 编号,員工姓名 姓名,籍貫 籍贯,職務 岗位类别,DEPT 部门名称,就職日期 试用日期,isnull(NJDAYY,0) 年假剩余天数,部門 部门编号,isnull(PwdValidDays,0) 部门序号,sysbh" & Chr(tcSep) & "(部門<>'away')" & Chr(tcSep) & "order by 員工姓名" & Chr(tcSep) & "employees"
        fg.Tag = Me.Tag

        ' Cleared first so only rows picked in this dialog are read; if none are picked the loop
        ' does not run and the boxes keep their values.
        pubTempHash2.Clear
        fg.ShowDialog()

        Dim i, n As Integer
        Dim dv As DataGridViewRow
        n = pubTempHash2.Count
        ' The collection is read from index 1, and Exit For keeps only the first row.
        For i = 1 To n
            dv = pubTempHash2.Item(i)

            txtEMPBH.Text = dv.Cells("编号").Value.ToString
            txtEMPMC.Text = dv.Cells("姓名").Value.ToString  '员工
            txtEMPID.Text = dv.Cells("SYSBH").Value.ToString

            DepartmentCodeBox.Text = dv.Cells("部门编号").Value.ToString  '部门
            DeptNameBox.Text = dv.Cells("部门名称").Value.ToString
            txtBMID.Text = dv.Cells("部门序号").Value.ToString
            Exit For

        Next
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        If dgvView.CurrentRow Is Nothing Then
            Exit Sub
        End If

        Dim ys1 As New ufrmXCd
        ys1.lbITEMID.Text = readValue(dgvView.CurrentRow.Cells("SYSBH").Value, "")
        ys1.lbZCID.Text = readValue(dgvView.CurrentRow.Cells("ZCID").Value, "")
        ys1.txtZCMC.Text = readValue(dgvView.CurrentRow.Cells("ZCMC").Value, "")

        Dim st1 As String
        st1 = readValue(dgvView.CurrentRow.Cells("JYSL").Value, "")
        ' Blank quantities become 0 so CDbl below does not fail on empty text.
        st1 = IIf(st1 = "", "0", st1)
        ys1.txtJYSL.Text = readValue(st1, "")

        Dim st2 As String
        st2 = readValue(dgvView.CurrentRow.Cells("GHSL").Value, "")
        st2 = IIf(st2 = "", "0", st2)
        ys1.txtGHSL.Text = readValue(st2, "")

        ' For example, JYSL 5 and GHSL 2 give 3 unreturned; Tag keeps that starting value.
        ys1.txtWGHSL.Text = Math.Round(CDbl(st1) - CDbl(st2), 2).ToString  '未归还数量
        ys1.txtWGHSL.Tag = ys1.txtWGHSL.Text
        If ys1.ShowDialog = Windows.Forms.DialogResult.OK Then   '刷新

            Dim ssql As String
            ' Invariant culture keeps a dot as the decimal separator in the SQL; the amount added
            ' is sysUtils.pubStrTmp1.
            ssql = "update tbzcjc set ghsl=isnull(ghsl,0)+" & Val(sysUtils.pubStrTmp1).ToString(Globalization.CultureInfo.InvariantCulture)  '归还数量
            ssql += ",ghmc=" & AddYh(sysUtils.pubEmpNam, 3)
            ssql += ",sjghrq=" & AddYh(Format(Today, "yyyy-MM-dd"), 3)  '实际归还日期
            ssql += " where sysbh=0" & Val(readValue(dgvView.CurrentRow.Cells("SYSBH").Value, "")).ToString(Globalization.CultureInfo.InvariantCulture)

            ExecSQL(ssql, False, Nothing, True, Nothing)

            ' The grid row is updated in place rather than reloaded, using the same shared values
            ' as the update.
            dgvView.CurrentRow.Cells("GHSL").Value = (CDbl(st2) + CDbl(sysUtils.pubStrTmp1)).ToString  '归还数量
            dgvView.CurrentRow.Cells("WGHSL").Value = sysUtils.pubStrTmp2  '未归还数量
            dgvView.CurrentRow.Cells("GHMC").Value = sysUtils.pubEmpNam
        End If
        dgvView.Refresh()
    End Sub
End Class
