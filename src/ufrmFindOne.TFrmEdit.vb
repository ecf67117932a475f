' Provides the edit-form actions (print, save, column setup, grid-format save, refresh) for the
' active ufrmFindOne search window, plus helpers that draw new record numbers and let the user
' retitle, resize, freeze or reorder grid columns. Each action finds its form through
' ufrmMain.ActiveMdiChild and reads table names, keys and limits from that form's myhashTab.
' Results reach other screens through the shared pubTempHash1 and pubStrTmp1 to pubStrTmp3 rather
' than through return values, so PrtData and SysSetup clear and refill them before a dialog reads
' them. Saving checks the modification limits first, assigns a number from the getNumber stored
' procedure to an unnumbered record, then hands off to the form's oSavData.
Imports System.Data.OleDb
Imports MicoLibrary
Imports MicoLibrary.sysUtils
Imports Model
Imports Microsoft.Reporting.WinForms

Partial Public Class ufrmFindOne
    Inherits MicoLibrary.ufrmCommon

    Partial Public Class TFrmEdit
        Implements Model.IEditForm

        ''' <summary>
        ''' Loads the report name, preview title and report data sources into shared state, and
        ''' returns False when there is no report name or oPrtData(10) returns False. VB's Or does
        ''' not short-circuit, so oPrtData(10) runs even when PrintRepName is empty.
        ''' </summary>
        Function PrtData(ByVal intBH As Long, Optional ByVal lockTab As DataTable = Nothing) As Boolean Implements Model.IEditForm.PrtData
            Dim FrmTemp As Form = ufrmMain
            Dim FrmEdit As ufrmFindOne = ufrmMain.ActiveMdiChild

            ' Shared state is reset first so that sources from an earlier print are not reused.
            pubStrTmp3 = "" : pubTempHash1.Clear()

            If PrintRepName = "" Or Not FrmEdit.oPrtData(10) Then Return False
            ' pubStrTmp1 carries the report name and pubStrTmp2 the translated preview caption
            ' followed by the module name.
            pubStrTmp1 = PrintRepName : pubStrTmp2 = readValue("打印預覽——", ShowTyp) & FrmEdit.myhashTab("MODNAM")
            Dim mySrcData As New ReportDataSource
            mySrcData.Name = "DataSet1"
            ' The master table goes in under key 1 as "DataSet1" whenever printing goes ahead.
            mySrcData.Value = Mainds.Tables(FrmEdit.myhashTab("MASTTAB"))
            pubTempHash1.Add(1, mySrcData)
            ' A detail source is added only when the form configures DETTAB1 and prtdetTab1 is
            ' set. The source takes the table's name, so the report's dataset must use that same
            ' name.
            If readValue(FrmEdit.myhashTab("DETTAB1"), "") <> "" And prtdetTab1 <> "" Then
                mySrcData = New ReportDataSource
                mySrcData.Name = prtdetTab1
                mySrcData.Value = Mainds.Tables(prtdetTab1)
                pubTempHash1.Add(2, mySrcData)


            End If


            ' Keys stay fixed per detail slot, so with only DETTAB2 configured the hash holds keys
            ' 1 and 3, with no key 2.
            If readValue(FrmEdit.myhashTab("DETTAB2"), "") <> "" And prtdetTab2 <> "" Then
                mySrcData = New ReportDataSource
                mySrcData.Name = prtdetTab2
                mySrcData.Value = Mainds.Tables(prtdetTab2)
                pubTempHash1.Add(3, mySrcData)
            End If


            If readValue(FrmEdit.myhashTab("DETTAB3"), "") <> "" And prtdetTab3 <> "" Then

                mySrcData = New ReportDataSource
                mySrcData.Name = prtdetTab3
                mySrcData.Value = Mainds.Tables(prtdetTab3)
                pubTempHash1.Add(4, mySrcData)

            End If


            If readValue(FrmEdit.myhashTab("DETTAB4"), "") <> "" And prtdetTab4 <> "" Then
                mySrcData = New ReportDataSource
                mySrcData.Name = prtdetTab4
                mySrcData.Value = Mainds.Tables(prtdetTab4)
                pubTempHash1.Add(5, mySrcData)
            End If


            If readValue(FrmEdit.myhashTab("DETTAB5"), "") <> "" And prtdetTab5 <> "" Then
                mySrcData = New ReportDataSource
                mySrcData.Name = prtdetTab5
                mySrcData.Value = Mainds.Tables(prtdetTab5)
                pubTempHash1.Add(6, mySrcData)

            End If

            Return True
        End Function

        ''' <summary>
        ''' Refuses the save when the record matches any configured modification limit. Otherwise it
        ''' numbers a new record, saves through oSavData and switches to browse state.
        ''' </summary>
        Function SavData(ByVal intBH As Long) As Boolean Implements Model.IEditForm.SavData
            Dim mySQLwhere As String = ""
            Dim StrCURD As String = ""
            Dim FrmTemp As Form = ufrmMain
            Dim FrmEdit As ufrmFindOne = ufrmMain.ActiveMdiChild
            ' HJ1 to HJ4 are OR-joined, each after the first in its own parentheses. With HJ1 "A",
            ' HJ2 "B" and the rest empty, this gives "A", then "A or (B)", and finally "(A or
            ' (B))".
            mySQLwhere = returnStr(readValue(FrmEdit.myhashTab("HJ1_XGLIMIT"), "").ToString.Trim = "", _
                 mySQLwhere, readValue(FrmEdit.myhashTab("HJ1_XGLIMIT"), "").ToString.Trim)
            mySQLwhere = returnStr(FrmEdit.myhashTab("HJ2_XGLIMIT").ToString.Trim = "", mySQLwhere, _
                returnStr(mySQLwhere.Trim <> "", mySQLwhere & " or (", mySQLwhere & " (") & _
                FrmEdit.myhashTab("HJ2_XGLIMIT").ToString.Trim & ")")
            mySQLwhere = returnStr(FrmEdit.myhashTab("HJ3_XGLIMIT").ToString.Trim = "", mySQLwhere, _
                returnStr(mySQLwhere.Trim <> "", mySQLwhere & " or (", mySQLwhere & " (") & FrmEdit.myhashTab("HJ3_XGLIMIT").ToString.Trim & ")")
            mySQLwhere = returnStr(FrmEdit.myhashTab("HJ4_XGLIMIT").ToString.Trim = "", mySQLwhere, returnStr(mySQLwhere.Trim <> "", mySQLwhere & " or (", mySQLwhere & " (") & FrmEdit.myhashTab("HJ4_XGLIMIT").ToString.Trim & ")")
            ' With no limit set the clause becomes "(1=1)", which matches every row.
            mySQLwhere = IIf(mySQLwhere.Trim.Trim = "", "(1=1)", "(" & mySQLwhere & ")")
            ' Looks up the key of record intBH restricted by the limits. A non-empty result means
            ' the record falls under a limit.
            StrCURD = getFieldValue(FrmEdit.myhashTab("MASTTAB").ToString.Trim, FrmEdit.myhashTab("MASTKEY").ToString.Trim, _
               " where (" & FrmEdit.myhashTab("MASTKEY").ToString.Trim & "=" & intBH.ToString.Trim & ") and " & mySQLwhere)
            ' When no limits exist the lookup always finds the record, so the "(1=1)" check keeps
            ' unrestricted records saveable.
            If mySQLwhere.Trim <> "(1=1)" And StrCURD.Trim <> "" Then
                MsgBox(readValue("操作失败,本笔资料不允许被修改和存储！", ShowTyp))
                Return False
            End If
            ' The original number is kept so it can be put back if the save fails, leaving an
            ' unsaved record unnumbered.
            mySQLwhere = FrmEdit.lbSysbh.Text.Trim
            ' "0" or blank marks an unnumbered record, so it takes a new master-key number.
            If FrmEdit.lbSysbh.Text.Trim = "0" Or FrmEdit.lbSysbh.Text.Trim = "" Then FrmEdit.lbSysbh.Text = GetNewNO(0)
            If FrmEdit.oSavData() Then FrmEdit.BillState = TBillState.bsBrowse : Return True
            FrmEdit.lbSysbh.Text = mySQLwhere : Return False
        End Function

        ''' <summary>
        ''' Copies every myhashTab entry into pubTempHash1 and the grid table name into pubStrTmp1,
        ''' then shows ufrmSX modally with the form's Tag. It returns True however the dialog
        ''' closes.
        ''' </summary>
        Function SysSetup() As Boolean Implements Model.IEditForm.SysSetup
            Dim FrmTemp As Form = ufrmMain
            Dim FrmEdit As ufrmFindOne = ufrmMain.ActiveMdiChild
            pubTempHash1.Clear()
            Dim intI As Integer
            For intI = 0 To FrmEdit.myhashTab.Count - 1
                pubTempHash1.Add(FrmEdit.myhashTab.Keys(intI), FrmEdit.myhashTab.Values(intI))
            Next
            pubStrTmp1 = FrmEdit.myhashTab("MGRDTAB")
            Dim ufrmSX As New MicoLibrary.ufrmSX
            ufrmSX.Tag = FrmEdit.Tag
            ufrmSX.ShowDialog()
            Return True
        End Function

        Function SavFormat(ByVal blDel As Boolean, ByVal grdView As DataGridView) As Boolean Implements Model.IEditForm.SavFormat
            Dim FrmTemp As Form = ufrmMain
            Dim FrmEdit As ufrmFindOne = ufrmMain.ActiveMdiChild
            ' Open shared readers are closed before saveGridFormat runs.
            If pubRead1 IsNot Nothing Then pubRead1.Close()
            If pubRead2 IsNot Nothing Then pubRead2.Close()
            ' Formats are stored per module number (BH). For module "190100" grids other than
            ' dgvView are stored per record number instead. blDel True withdraws the saved format.
            saveGridFormat(IIf(FrmEdit.myhashTab("BH") = "190100" And grdView.Name <> "dgvView", FrmEdit.lbSysbh.Text.Trim, FrmEdit.myhashTab("BH")), _
                           grdView.Tag.ToString.Trim, pubEmpNo, grdView.Name, grdView.Columns, blDel)
            MsgBox(returnStr(blDel, readValue("自定義的格式已被撤消！", ShowTyp), readValue("表格格式已被記憶！", ShowTyp)))
            Return True
        End Function

        ''' <summary>
        ''' Re-runs the form's Load handler before oRefresh, so the form rebuilds its setup and then
        ''' reloads data.
        ''' </summary>
        Function RefreshScreen() As Boolean Implements Model.IEditForm.RefreshScreen
            Dim FrmTemp As Form = ufrmMain
            Dim FrmEdit As ufrmFindOne = ufrmMain.ActiveMdiChild
            FrmEdit.ufrmFindOne_Load(Nothing, Nothing)
            FrmEdit.oRefresh()
            Return True

        End Function

        ''' <summary>
        ''' Runs the getNumber procedure with table, key column, mode and condition, and returns the
        ''' number it outputs. Mode 0 uses MASTKEY with condition "(1=1)"; any other mode uses
        ''' MAXKEY and MAXCON.
        ''' </summary>
        Friend Function GetNewNO(ByVal blNum As Integer) As String
            Dim FrmTemp As Form = ufrmMain
            Dim FrmEdit As ufrmFindOne = ufrmMain.ActiveMdiChild
            Dim pMast_tab As New OleDbParameter
            pMast_tab.ParameterName = "@P1"
            pMast_tab.Size = 20
            pMast_tab.OleDbType = OleDbType.VarChar
            pMast_tab.Direction = ParameterDirection.Input
            pMast_tab.Value = FrmEdit.myhashTab("MASTTAB")
            Dim pmast_key As New OleDbParameter
            pmast_key.ParameterName = "@P2"
            pmast_key.Size = 20
            pmast_key.OleDbType = OleDbType.VarChar
            pmast_key.Direction = ParameterDirection.Input
            If blNum = 0 Then pmast_key.Value = FrmEdit.myhashTab("MASTKEY") Else pmast_key.Value = FrmEdit.myhashTab("MAXKEY")
            Dim pblNum As New OleDbParameter
            pblNum.ParameterName = "@P3"
            pblNum.OleDbType = OleDbType.Integer
            pblNum.Direction = ParameterDirection.Input
            pblNum.Value = blNum
            Dim pmast_con As New OleDbParameter
            pmast_con.ParameterName = "@P4"
            pmast_con.Size = 500
            pmast_con.OleDbType = OleDbType.VarChar
            pmast_con.Direction = ParameterDirection.Input
            If blNum = 0 Then pmast_con.Value = "(1=1)" Else pmast_con.Value = FrmEdit.myhashTab("MAXCON")
            Dim pID As New OleDbParameter
            pID.ParameterName = "@P5"
            pID.Size = 20
            pID.OleDbType = OleDbType.VarChar
            pID.Direction = ParameterDirection.Output
            pID.Value = ""
            exeProc("getNumber", False, pMast_tab, pmast_key, pblNum, pmast_con, pID)
            ' The output is read back from pubComm1, so this depends on exeProc leaving its
            ' command there. A DBNull result becomes an empty string.
            GetNewNO = returnStr(IsDBNull(pubComm1.Parameters("@P5").Value), "", pubComm1.Parameters("@P5").Value)
        End Function

        ''' <summary>
        ''' Returns True only when a non-blank title was applied. A blank entry or Cancel keeps the
        ''' header.
        ''' </summary>
        Friend Function ModTitle(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim StrTmp1 As String
            StrTmp1 = InputBox(readValue("請輸入新標題：", ShowTyp), readValue("輸入", ShowTyp), dgvTmp.Columns(intCol).HeaderText)
            If StrTmp1.Trim <> "" Then dgvTmp.Columns(intCol).HeaderText = StrTmp1.Trim : Return True
            Return False
        End Function

        Friend Function ModWidth(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim StrTmp1 As String
            StrTmp1 = InputBox(readValue("請輸入新列寬：", ShowTyp), readValue("輸入", ShowTyp), dgvTmp.Columns(intCol).Width.ToString)
            ' Blank input, Cancel or input that is not numeric leaves the width unchanged.
            If IsNumeric(StrTmp1.Trim) Then dgvTmp.Columns(intCol).Width = StrTmp1.Trim : Return True
            Return False
        End Function

        ''' <summary>
        ''' The prompt shows the column's current state. Yes or No is accepted in any case, and any
        ''' other reply changes nothing.
        ''' </summary>
        Friend Function ModFrozen(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim StrTmp1 As String
            StrTmp1 = returnStr(dgvTmp.Columns(intCol).Frozen, "Yes", "No")
            StrTmp1 = InputBox(readValue("凍結請輸入Yes 反凍結請輸入No     ：", ShowTyp), readValue("輸入", ShowTyp), StrTmp1)
            If StrTmp1.ToUpper.Trim = "YES" Or StrTmp1.ToUpper.Trim = "NO" Then _
                dgvTmp.Columns(intCol).Frozen = StrTmp1.ToUpper.Trim = "YES" : Return True
            Return False
        End Function

        Friend Function ModShow(ByVal dgvTmp As DataGridView, ByVal intCol As Short)
            Dim StrTmp1 As String
            ' Users enter a 1-based position. Entering 3 sets DisplayIndex 2, 0 or less is held at
            ' 0 and a position past the last column at the last; input that is not numeric
            ' changes nothing.
            StrTmp1 = InputBox(readValue("請輸入列顯示的新順序號(比如想顯示為第3列，則在下面輸入數字3即可)：", ShowTyp), readValue("輸入", ShowTyp), (dgvTmp.Columns(intCol).DisplayIndex + 1).ToString)
            If IsNumeric(StrTmp1.Trim) Then dgvTmp.Columns(intCol).DisplayIndex = Math.Min(Math.Max(CInt(StrTmp1) - 1, 0), dgvTmp.ColumnCount - 1) : Return True
            Return False
        End Function

        ''' <summary>
        ''' Clears only direct children of the container. Each type name is matched exactly, so a
        ''' subclass of TextBox and similar controls is left as it is. Dates reset to today.
        ''' </summary>
        Private Sub ClearControl(ByVal EditContain As Control)
            If EditContain IsNot Nothing Then
                For Each ctr As Control In EditContain.Controls
                    If ctr.GetType.Name = "TextBox" Then ctr.Text = ""
                    If ctr.GetType.Name = "ComboBox" Then CType(ctr, ComboBox).SelectedIndex = -1
                    If ctr.GetType.Name = "DateTimePicker" Then CType(ctr, DateTimePicker).Value = Today()
                    If ctr.GetType.Name = "CheckBox" Then CType(ctr, CheckBox).Checked = False
                Next
            End If
        End Sub

    End Class

    ''' <summary>
    ''' SavData moves the form to bsBrowse after a successful save.
    ''' </summary>
    Public Enum TBillState As Integer
        bsNew = 0
        bsBrowse = 1
    End Enum

End Class
