Imports System.Data.OleDb

Namespace Global.MicoLibrary
    ''' <summary>The shared routines and state of the program: database access, text helpers, grids and module settings.</summary>
    Public Module sysUtils
        Public Const tcSep As Integer = 64
        Public pubConn As New OleDbConnection
        Public pubComm1 As OleDbCommand
        Public pubRead1 As OleDbDataReader
        Public pubRead2 As OleDbDataReader
        Public pubShareHash As New ParamHash
        Public pubTempHash1 As New Hashtable
        Public pubTempHash2 As New Hashtable
        Public pubStrTmp1 As String = ""
        Public pubStrTmp2 As String = ""
        Public pubStrTmp3 As String = ""
        Public pubEmpNo As String = ""
        Public pubEmpNam As String = ""
        Public pubEmpPwd As String = ""
        Public pubDepNo As String = ""
        Public pubDepNam As String = ""
        Public pubEmpTrant As String = ""
        Public ShowTyp As String = ""
        Public pubMyDesk As Boolean
        Public blQTBaomi As Boolean
        Public blJGBaomi As Boolean

        ''' <summary>The system parameters (tbsysparam pnam → pval), read from the database the first time a key is asked for.</summary>
        Public Class ParamHash
            Inherits Hashtable
            Default Public Overrides Property Item(key As Object) As Object
                Get
                    If Not ContainsKey(key) AndAlso Not ContainsKey("version") AndAlso pubConn.ConnectionString <> "" Then
                        Dim tab As New DataTable
                        Using adp As New OleDbDataAdapter("select pnam,pval from tbsysparam", pubConn)
                            adp.Fill(tab)
                        End Using
                        For Each row As DataRow In tab.Rows
                            MyBase.Item(readValue(row(0), "").Trim) = readValue(row(1), "")
                        Next
                    End If
                    Return MyBase.Item(key)
                End Get
                Set(value As Object)
                    MyBase.Item(key) = value
                End Set
            End Property
        End Class

        Public Function readValue(ByVal value As Object, ByVal typ As String) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Dim s As String = CStr(value)
            Select Case typ
                Case "F" : Return ChineseConverter.Convert(s, True)
                Case "J" : Return ChineseConverter.Convert(s, False)
            End Select
            Return s
        End Function

        Public Function returnStr(ByVal cond As Boolean, ByVal strTrue As Object, ByVal strFalse As Object) As String
            Return readValue(If(cond, strTrue, strFalse), "")
        End Function

        ''' <summary>Quotes a value as an SQL string literal; intSide 1 trims the left, 2 the right, 3 both.</summary>
        Public Function AddYh(ByVal value As String, ByVal intSide As Integer) As String
            value = readValue(value, "")
            If (intSide And 1) <> 0 Then value = value.TrimStart
            If (intSide And 2) <> 0 Then value = value.TrimEnd
            Return "'" & value.Replace("'", "''") & "'"
        End Function

        ''' <summary>A quoted LIKE pattern: intSide 1 ends with, 2 starts with, 3 contains.</summary>
        Public Function FormatLike(ByVal value As String, ByVal intSide As Integer) As String
            value = readValue(value, "").Trim.Replace("'", "''")
            Return "'" & If((intSide And 1) <> 0, "%", "") & value & If((intSide And 2) <> 0, "%", "") & "'"
        End Function

        Private Sub OpenConn()
            If pubConn.State <> ConnectionState.Open Then pubConn.Open()
        End Sub

        Public Function getFieldValue(ByVal strTable As String, ByVal strField As String, ByVal strWhere As String) As String
            OpenConn()
            Using comm As New OleDbCommand("select " & strField & " from " & strTable & " " & strWhere, pubConn)
                Return readValue(comm.ExecuteScalar(), "")
            End Using
        End Function

        Public Sub getFieldValues(ByVal strTable As String, ByVal strField As String, ByVal strWhere As String, ByVal blClear As Boolean, ByRef hashValues As Hashtable, ByVal cmbList As ComboBox)
            Dim tab As New DataTable
            Using adp As New OleDbDataAdapter("select " & strField & " from " & strTable & " " & strWhere, pubConn)
                adp.Fill(tab)
            End Using
            If blClear Then cmbList.Items.Clear() : hashValues.Clear()
            For Each row As DataRow In tab.Rows
                hashValues(hashValues.Count + 1) = readValue(row(0), "")
                cmbList.Items.Add(readValue(row(0), ""))
            Next
        End Sub

        Public Function ExecSQL(ByVal strSQL As String, Optional ByVal blRead As Boolean = False, Optional ByRef rsRead As OleDbDataReader = Nothing, Optional ByVal blTrans As Boolean = True, Optional ByRef commTmp As OleDbCommand = Nothing) As Boolean
            If rsRead IsNot Nothing AndAlso Not rsRead.IsClosed Then rsRead.Close()
            OpenConn()
            commTmp = New OleDbCommand(strSQL, pubConn)
            If blRead Then
                rsRead = commTmp.ExecuteReader()
            Else
                commTmp.ExecuteNonQuery()
            End If
            Return True
        End Function

        Public Sub exeProc(ByVal strProc As String, ByVal blRead As Boolean, ByVal ParamArray pars() As OleDbParameter)
            OpenConn()
            pubComm1 = New OleDbCommand(strProc, pubConn)
            pubComm1.CommandType = CommandType.StoredProcedure
            For Each par As OleDbParameter In pars
                pubComm1.Parameters.Add(par)
            Next
            If blRead Then
                pubRead1 = pubComm1.ExecuteReader()
            Else
                pubComm1.ExecuteNonQuery()
            End If
        End Sub

        Public Sub showCursor(ByVal frm As Form)
            frm.Cursor = Cursors.WaitCursor
        End Sub

        Public Sub closeAll(ByVal frm As Form)
            If pubRead1 IsNot Nothing AndAlso Not pubRead1.IsClosed Then pubRead1.Close()
            If pubRead2 IsNot Nothing AndAlso Not pubRead2.IsClosed Then pubRead2.Close()
            If frm IsNot Nothing Then frm.Cursor = Cursors.Default
        End Sub

        Public Function ParseBH(ByVal tag As Object, ByVal blLast As Boolean) As String
            Return ""
        End Function

        Public Sub ReadNode(ByVal nodes As TreeNodeCollection, ByVal intPre As Integer, ByVal strView As String, ByVal strWhere As String)
        End Sub

        Public Sub ReadChild(ByVal nodes As TreeNodeCollection, ByVal intPre As Integer, ByVal strView As String)
        End Sub

        Public Sub showPicout(ByVal pic As PictureBox, ByVal strTable As String, ByVal strField As String, ByVal strKey As String, ByVal strValue As String)
        End Sub

        Public Sub initGridColumns(ByVal bh As Long, ByVal strTab As String, ByVal grid As DataGridView, ByVal strEmpNo As String, ByVal blMulti As Boolean, ByVal strCond As String, ByVal blHideQT As Boolean, ByVal blHideJG As Boolean, ByVal blFlag As Boolean)
        End Sub

        Public Sub ModInit(ByVal strBH As String, ByRef hashMod As Hashtable)
        End Sub

        Public Sub iniShowform(ByVal hashMod As Hashtable)
        End Sub

        Public Sub ShowValue(ByVal conTmp As Control, ByVal frm As Form, ByVal grid As DataGridView, ByVal intStart As Integer)
        End Sub

        Public Sub dgvMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        End Sub

        Public Sub saveGridFormat(ByVal strBH As String, ByVal strTab As String, ByVal strEmpNo As String, ByVal strGrid As String, ByVal cols As DataGridViewColumnCollection, ByVal blDel As Boolean)
        End Sub

        Public Sub intoExcel(ByVal frm As Form, ByVal grid As DataGridView, ByVal strTitle As String, ByVal strFile As String)
        End Sub

        Public Function expFileDialog() As String
            Return ""
        End Function

        Public Function ExeCheck(ByVal strProc As String, ByVal strSysbh As String, ByVal strBH As String, ByVal strOther As String) As String
            Return ""
        End Function
    End Module
End Namespace
