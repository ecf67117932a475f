Imports System.Data.OleDb
Imports MicoLibrary
Imports MicoLibrary.sysUtils
Imports Microsoft.Reporting.WinForms

Partial Public Class ufrmTabOne

    ''' <summary>The edit engine of one ufrmTabOne: it works on the form it was made for.</summary>
    Public Class TFrmEdit
        Private ReadOnly frm As ufrmTabOne

        Friend Mainds As DataSet
        Friend FormKind As Int16                  ' 99 asset forms, 1 ufrmZcbd, 999 save without the message
        Friend MultiChkBox As Boolean
        Friend EditContain1, EditContain2, EditContain3, StrbhControl As Control
        Friend HJ1_Stat, HJ1_User, HJ1_Date, HJ1_GH As Control
        Friend MainAdpt As OleDbDataAdapter
        Friend Mainsel As String = ""             ' columns of the list query
        Friend Limitwhe As String = ""            ' 限制 filters and DEFWHERE, always applied
        Friend Firstwhe As String = ""            ' 首頁 filters, first load
        Friend Buildwhe As String = ""            ' the form's own filters
        Friend Buildord As String = ""
        Friend PrintRepName As String = ""
        Friend repNam1 As String = "", repNam2 As String = "", repNam3 As String = "", repNam4 As String = "", repNam5 As String = ""
        Friend repfileNam1 As String = "", repfileNam2 As String = "", repfileNam3 As String = "", repfileNam4 As String = "", repfileNam5 As String = ""

        Friend Sub New(ByVal frmOwner As ufrmTabOne)
            frm = frmOwner
        End Sub

        ''' <summary>New record: clears the edit containers (not for a copy), then the form's oAddData; the key becomes "0".</summary>
        Public Function AddData(ByVal blCopy As Boolean) As Boolean
            If Not blCopy Then
                For Each ctn As Control In {EditContain1, EditContain2, EditContain3}
                    If ctn Is Nothing Then Continue For
                    For Each ctr As Control In ctn.Controls
                        If TypeOf ctr Is TextBox Then ctr.Text = ""
                        If TypeOf ctr Is ComboBox Then CType(ctr, ComboBox).SelectedIndex = -1
                        If TypeOf ctr Is DateTimePicker Then CType(ctr, DateTimePicker).Value = Today
                        If TypeOf ctr Is CheckBox Then CType(ctr, CheckBox).Checked = False
                    Next
                Next
            End If
            If Not frm.oAddData() Then Return False
            frm.lbSysbh.Text = "0"
            Return True
        End Function

        ''' <summary>Shows the current grid row in the edit containers.</summary>
        Public Function ModData(ByVal intBH As Long) As Boolean
            If frm.dgvView.CurrentRow Is Nothing Then Return False
            For Each ctn As Control In {EditContain1, EditContain2, EditContain3}
                If ctn IsNot Nothing Then ShowValue(ctn, frm, frm.dgvView, 0)
            Next
            frm.lbSysbh.Text = readValue(frm.dgvView.CurrentRow.Cells(frm.Hash("MASTKEY")).Value, "")
            Return True
        End Function

        ''' <summary>True when record intBH meets one of the HJ1..HJ4 conditions strKind (XGLIMIT or DELLIMIT).</summary>
        Private Function Locked(ByVal strKind As String, ByVal intBH As Long) As Boolean
            Dim strCond As String = ""
            For i As Integer = 1 To 4
                If frm.Hash("HJ" & i & "_" & strKind) <> "" Then strCond &= returnStr(strCond = "", "", " or ") & "(" & frm.Hash("HJ" & i & "_" & strKind) & ")"
            Next
            If strCond = "" Then Return False
            Return SqlTable("select " & frm.Hash("MASTKEY") & " from " & frm.Hash("MASTTAB") & " where " & frm.Hash("MASTKEY") & "=? and (" & strCond & ")", intBH).Rows.Count > 0
        End Function

        ''' <summary>Save: refused for a locked record; a new record gets its key from getNumber, then oSavData.</summary>
        Public Function SavData(ByVal intBH As Long) As Boolean
            If Locked("XGLIMIT", intBH) Then
                MsgBox(readValue("操作失败,本笔资料不允许被修改和存储！", ShowTyp))
                Return False
            End If
            Dim strOld As String = frm.lbSysbh.Text.Trim
            If strOld = "0" Or strOld = "" Then frm.lbSysbh.Text = GetNewNO(0)
            If frm.oSavData() Then Return True
            frm.lbSysbh.Text = strOld
            Return False
        End Function

        Public Function DelData(ByVal intBH As Long) As Boolean
            If Locked("DELLIMIT", intBH) OrElse Not frm.oDelData() Then Return False
            AddData(False)
            Return True
        End Function

        ''' <summary>Report PrintRepName over the master table ("DataSet1"), handed to ufrmShowRep through pubStrTmp1/2 and pubTempHash1.</summary>
        Public Function PrtData(ByVal intBH As Long, Optional ByVal lockTab As DataTable = Nothing) As Boolean
            pubStrTmp3 = "" : pubTempHash1.Clear()
            If PrintRepName = "" OrElse Not frm.oPrtData(10) Then Return False
            pubStrTmp1 = PrintRepName
            pubStrTmp2 = readValue("打印預覽——", ShowTyp) & frm.Hash("MODNAM")
            Dim mySrcData As New ReportDataSource
            mySrcData.Name = "DataSet1"
            mySrcData.Value = Mainds.Tables(frm.Hash("MASTTAB"))
            pubTempHash1.Add(1, mySrcData)
            Return True
        End Function

        ''' <summary>The operation trail of the record (tbsysevent).</summary>
        Public Function LookFlow(ByVal modelBH As Long, ByVal intSYSBH As Long) As Boolean
            Dim frmTip As New ufrmShowtip
            frmTip.thisCheck = False
            frmTip.thisImport = False
            frmTip.thisCondition = False
            frmTip.thisFilter = ""
            frmTip.thisSql("dat 日期,empno 工号,empnam 姓名,shtyp 事件类别,eventstr 事件描述,myadvice 处理意见,sysbh", "(sysbh<>0) and (sysbh<>1) and (sysbh=" & intSYSBH & ")", "order by dat") = "tbsysevent"
            frmTip.Tag = frm.Tag
            frmTip.ShowDialog()
            frmTip.Dispose()
            Return True
        End Function

        ''' <summary>Pops the approval steps (A-D) the user holds under the button.</summary>
        Public Function ChkData(ByVal conTmp As Control) As Boolean
            Return ShowSteps(conTmp, "ABCD")
        End Function

        ''' <summary>Pops the undo steps (E-H).</summary>
        Public Function UnChkData(ByVal conTmp As Control) As Boolean
            Return ShowSteps(conTmp, "EFGH")
        End Function

        Private Function ShowSteps(ByVal conTmp As Control, ByVal strTags As String) As Boolean
            For Each item As ToolStripItem In frm.cmsPop.Items
                item.Visible = strTags.Contains(CStr(item.Tag))
            Next
            frm.cmsPop.Show(conTmp, New Point(0, conTmp.Height))
            Return True
        End Function

        ''' <summary>The advanced-search condition from ufrmAdvance ("" when cancelled).</summary>
        Public Function FindData(ByVal intBH As Long, Optional ByVal isMain As Boolean = True) As String
            pubStrTmp1 = frm.Hash("MGRDTAB")
            pubStrTmp2 = ""
            Dim frmFind As New ufrmAdvance
            frmFind.Tag = frm.Tag
            frmFind.ShowDialog()
            frmFind.Dispose()
            Return pubStrTmp2
        End Function

        Public Function SavFormat(ByVal blDel As Boolean, ByVal grdView As DataGridView) As Boolean
            saveGridFormat(frm.Hash("BH"), readValue(grdView.Tag, "").Trim, pubEmpNo, grdView.Name, grdView.Columns, blDel)
            MsgBox(returnStr(blDel, readValue("自定義的格式已被撤消！", ShowTyp), readValue("表格格式已被記憶！", ShowTyp)))
            Return True
        End Function

        ''' <summary>Reloads the module settings, then the form's oRefresh.</summary>
        Public Function RefreshScreen() As Boolean
            frm.ufrmTabOne_Load(Nothing, Nothing)
            Return frm.oRefresh()
        End Function

        ''' <summary>
        ''' Proc getNumber: blNum 0 gives a new key (MASTKEY); otherwise a new code (MAXKEY within MAXCON).
        ''' </summary>
        Friend Function GetNewNO(ByVal blNum As Integer) As String
            Dim parOut As New OleDbParameter With {.ParameterName = "@P5", .OleDbType = OleDbType.VarChar, .Direction = ParameterDirection.Output}
            exeProc("getNumber", False, NewPar(frm.Hash("MASTTAB")), NewPar(frm.Hash(If(blNum = 0, "MASTKEY", "MAXKEY"))), NewPar(blNum), NewPar(If(blNum = 0, "(1=1)", frm.Hash("MAXCON"))), parOut)
            Return readValue(pubComm1.Parameters("@P5").Value, "")
        End Function
    End Class
End Class
