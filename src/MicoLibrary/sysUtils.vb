Imports System.Data.OleDb

Namespace Global.MicoLibrary
    ''' <summary>The shared routines and state of the program: database access, text helpers, grids and module settings.</summary>
    Public Module sysUtils
        ''' <summary>
        ''' The form code passes Chr(tcSep) as the separator that joins the select list, filter,
        ''' order and table of a ufrmShowtip query string, so both sides must use this same code.
        ''' </summary>
        Public Const tcSep As Integer = 64
        ''' <summary>
        ''' Every helper here runs on this one connection; OpenConn opens it on demand and nothing
        ''' in this module closes it, and ParamHash loads nothing while its connection string is
        ''' still empty.
        ''' </summary>
        Public pubConn As New OleDbConnection
        Public pubComm1 As OleDbCommand
        ''' <summary>
        ''' closeAll closes these two readers if they are still open.
        ''' </summary>
        Public pubRead1 As OleDbDataReader
        Public pubRead2 As OleDbDataReader
        Public pubShareHash As New ParamHash
        Public pubTempHash1 As New Hashtable
        ''' <summary>
        ''' The form code clears this before showing a pick dialog and then reads the picked
        ''' DataGridViewRow values under keys 1 to Count.
        ''' </summary>
        Public pubTempHash2 As New Hashtable
        ''' <summary>
        ''' Shared scratch strings whose meaning depends on the last writer: the form code reads
        ''' pubStrTmp1 as a returned quantity after ufrmXCd and also builds a query text in it,
        ''' while dgvMouseUp treats it as a rights flag and uses pubStrTmp2 as a mail subject.
        ''' </summary>
        Public pubStrTmp1 As String = ""
        Public pubStrTmp2 As String = ""
        Public pubStrTmp3 As String = ""
        Public pubEmpNo As String = ""
        ''' <summary>
        ''' The form code writes pubEmpNam into ghmc when it records a return; ModInit matches
        ''' pubEmpNo against yhgh and grants every right by default when pubEmpTrant is "1".
        ''' </summary>
        Public pubEmpNam As String = ""
        Public pubEmpPwd As String = ""
        Public pubDepNo As String = ""
        Public pubDepNam As String = ""
        Public pubEmpTrant As String = ""
        ''' <summary>
        ''' Passed as the typ of readValue: "F" and "J" send text through ChineseConverter.Convert
        ''' with True and False, and any other value leaves text unchanged.
        ''' </summary>
        Public ShowTyp As String = ""
        Public pubMyDesk As Boolean
        Public blQTBaomi As Boolean
        Public blJGBaomi As Boolean

        ''' <summary>The system parameters (tbsysparam pnam → pval), read from the database the first time a key is asked for.</summary>
        Public Class ParamHash
            Inherits Hashtable
            Default Public Overrides Property Item(key As Object) As Object
                Get
                    ' The whole parameter table is read when a key is missing, but only until a
                    ' "version" key has been loaded; if tbsysparam has no "version" row, every
                    ' miss reads the table again. Reloaded rows overwrite values with the same
                    ' name that were stored earlier through the setter.
                    If Not ContainsKey(key) AndAlso Not ContainsKey("version") AndAlso pubConn.ConnectionString <> "" Then
                        Dim tab As New DataTable
                        Using adp As New OleDbDataAdapter("select pnam,pval from tbsysparam", pubConn)
                            adp.Fill(tab)
                        End Using
                        For Each row As DataRow In tab.Rows
                            ' Stored keys are the trimmed pnam, but the lookup key is not trimmed,
                            ' so " X" and "X" are different keys.
                            MyBase.Item(readValue(row(0), "").Trim) = readValue(row(1), "")
                        Next
                    End If
                    ' A key that is still missing after the load returns Nothing, as Hashtable
                    ' does.
                    Return MyBase.Item(key)
                End Get
                Set(value As Object)
                    MyBase.Item(key) = value
                End Set
            End Property
        End Class

        ''' <summary>
        ''' Nothing and DBNull both give "", so callers cannot tell a null from an empty string;
        ''' other values go through CStr, which throws for a type it cannot convert.
        ''' </summary>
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
            ' Both strTrue and strFalse are evaluated before the call, and a Nothing result comes
            ' back as "".
            Return readValue(If(cond, strTrue, strFalse), "")
        End Function

        ''' <summary>Quotes a value as an SQL string literal; intSide 1 trims the left, 2 the right, 3 both.</summary>
        Public Function AddYh(ByVal value As String, ByVal intSide As Integer) As String
            ' The bits of intSide choose the trimming, and 0 keeps the spaces; single quotes are
            ' doubled, so "ab'c" with 3 gives 'ab''c', and Nothing gives ''.
            value = readValue(value, "")
            If (intSide And 1) <> 0 Then value = value.TrimStart
            If (intSide And 2) <> 0 Then value = value.TrimEnd
            Return "'" & value.Replace("'", "''") & "'"
        End Function

        ''' <summary>A quoted LIKE pattern: intSide 1 ends with, 2 starts with, 3 contains.</summary>
        Public Function FormatLike(ByVal value As String, ByVal intSide As Integer) As String
            ' The value is always trimmed on both sides whatever intSide is; for "ab", 1 gives
            ' '%ab', 2 gives 'ab%' and 3 gives '%ab%'.
            value = readValue(value, "").Trim.Replace("'", "''")
            Return "'" & If((intSide And 1) <> 0, "%", "") & value & If((intSide And 2) <> 0, "%", "") & "'"
        End Function

        Private Sub OpenConn()
            ' Only a connection whose state is not Open is opened, and it stays open afterwards.
            If pubConn.State <> ConnectionState.Open Then pubConn.Open()
        End Sub

        Public Function getFieldValue(ByVal strTable As String, ByVal strField As String, ByVal strWhere As String) As String
            OpenConn()
            Using comm As New OleDbCommand("select " & strField & " from " & strTable & " " & strWhere, pubConn)
                ' ExecuteScalar gives the first column of the first row; no row, a null and an
                ' empty value all come back as "", which is how the form code tests whether a
                ' number is taken.
                Return readValue(comm.ExecuteScalar(), "")
            End Using
        End Function

        Public Sub getFieldValues(ByVal strTable As String, ByVal strField As String, ByVal strWhere As String, ByVal blClear As Boolean, ByRef hashValues As Hashtable, ByVal cmbList As ComboBox)
            Dim tab As New DataTable
            Using adp As New OleDbDataAdapter("select " & strField & " from " & strTable & " " & strWhere, pubConn)
                adp.Fill(tab)
            End Using
            ' In a single-line If both statements after the colon are conditional, so the combo
            ' box and the hashtable are cleared together or not at all.
            If blClear Then cmbList.Items.Clear() : hashValues.Clear()
            For Each row As DataRow In tab.Rows
                ' Keys continue from Count+1, so with blClear False the new values follow the
                ' existing keys 1..Count.
                hashValues(hashValues.Count + 1) = readValue(row(0), "")
                cmbList.Items.Add(readValue(row(0), ""))
            Next
        End Sub

        Public Function ExecSQL(ByVal strSQL As String, Optional ByVal blRead As Boolean = False, Optional ByRef rsRead As OleDbDataReader = Nothing, Optional ByVal blTrans As Boolean = True, Optional ByRef commTmp As OleDbCommand = Nothing) As Boolean
            ' A reader passed in from a previous call is closed before the connection runs a new
            ' command.
            If rsRead IsNot Nothing AndAlso Not rsRead.IsClosed Then rsRead.Close()
            OpenConn()
            ' The new command is handed back through commTmp, and when blRead is set the reader
            ' stays open in rsRead for the caller to close.
            commTmp = New OleDbCommand(strSQL, pubConn)
            If blRead Then
                rsRead = commTmp.ExecuteReader()
            Else
                commTmp.ExecuteNonQuery()
            End If
            ' The result is True on every path that returns, because a failure throws rather than
            ' returning False.
            Return True
        End Function

        Public Sub exeProc(ByVal strProc As String, ByVal blRead As Boolean, ByVal ParamArray pars() As OleDbParameter)
            OpenConn()
            ' The command is kept in pubComm1, so the caller can read output parameters from it
            ' after the call.
            pubComm1 = New OleDbCommand(strProc, pubConn)
            pubComm1.CommandType = CommandType.StoredProcedure
            For Each par As OleDbParameter In pars
                ' An OleDbParameter already in another command's collection throws here, so each
                ' call needs fresh parameter objects.
                pubComm1.Parameters.Add(par)
            Next
            pubComm1.ExecuteNonQuery()
        End Sub

        Public Sub showCursor(ByVal frm As Form)
            ' closeAll sets the cursor back to the default.
            frm.Cursor = Cursors.WaitCursor
        End Sub

        Public Sub closeAll(ByVal frm As Form)
            If pubRead1 IsNot Nothing AndAlso Not pubRead1.IsClosed Then pubRead1.Close()
            If pubRead2 IsNot Nothing AndAlso Not pubRead2.IsClosed Then pubRead2.Close()
            If frm IsNot Nothing Then frm.Cursor = Cursors.Default
        End Sub

        ''' <summary>A parameter for new SQL, bound by position to its "?".</summary>
        Friend Function NewPar(ByVal value As Object) As OleDbParameter
            Dim par As New OleDbParameter
            ' Only an Integer gets OleDbType.Integer; Long, Double, Date and Nothing all go as
            ' VarChar, so saveGridFormat's Width goes as Integer while initGridColumns sends
            ' bh.ToString as text.
            par.OleDbType = If(TypeOf value Is Integer, OleDbType.Integer, OleDbType.VarChar)
            par.Value = value
            Return par
        End Function

        ''' <summary>Runs new SQL with ? parameters; returns the rows when it is a query.</summary>
        Friend Function SqlTable(ByVal strSQL As String, ByVal ParamArray values() As Object) As DataTable
            Dim tab As New DataTable
            Using adp As New OleDbDataAdapter(strSQL, pubConn)
                For Each v As Object In values
                    ' OleDb binds by position, so values must be given in the order of the ? marks
                    ' in strSQL.
                    adp.SelectCommand.Parameters.Add(NewPar(v))
                Next
                ' Only text starting with "select" is filled; anything else, for example a delete,
                ' runs through ExecuteNonQuery on an opened connection and returns an empty table
                ' with no columns.
                If strSQL.TrimStart.StartsWith("select", StringComparison.OrdinalIgnoreCase) Then
                    adp.Fill(tab)
                Else
                    OpenConn()
                    adp.SelectCommand.ExecuteNonQuery()
                End If
            End Using
            Return tab
        End Function

        ''' <summary>
        ''' An adapter over one table with the INSERT, UPDATE and DELETE (by its key column) that Update needs, for a form
        ''' run only from its module row (ufrmFindOne has no adapter of its own). Values go as text, typed by the database.
        ''' </summary>
        Friend Function TableAdapter(ByVal strTab As String, ByVal strKey As String) As OleDbDataAdapter
            Dim adp As New OleDbDataAdapter("select * from " & strTab, pubConn)
            ' The condition 1=2 returns the table's columns with no rows, and their names drive
            ' all three commands.
            Dim cols() As String = SqlTable("select * from " & strTab & " where (1=2)").Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName).ToArray
            adp.InsertCommand = TableCommand("insert into " & strTab & " (" & String.Join(",", cols) & ") values (" & String.Join(",", cols.Select(Function(c) "?")) & ")", cols, "")
            ' Every column, the key included, is set, and the key in the where clause is bound to
            ' the row's original value, so a row whose key was edited is still found.
            adp.UpdateCommand = TableCommand("update " & strTab & " set " & String.Join(",", cols.Select(Function(c) c & "=?")) & " where " & strKey & "=?", cols, strKey)
            ' The delete command gets only the key parameter, since its column list is empty.
            adp.DeleteCommand = TableCommand("delete from " & strTab & " where " & strKey & "=?", {}, strKey)
            Return adp
        End Function

        Private Function TableCommand(ByVal strSQL As String, ByVal cols() As String, ByVal strKey As String) As OleDbCommand
            Dim comm As New OleDbCommand(strSQL, pubConn)
            ' Parameters follow the column order and then the key, which matches the ? order of
            ' the statements built in TableAdapter; SourceColumn lets Update fill each one from
            ' the DataRow.
            For Each c As String In cols.Concat(If(strKey = "", {}, {strKey}))
                comm.Parameters.Add(New OleDbParameter With {.OleDbType = OleDbType.VarChar, .SourceColumn = c})
            Next
            ' Only the trailing key parameter reads DataRowVersion.Original; an insert passes no
            ' key, so none of its parameters do.
            If strKey <> "" Then comm.Parameters(comm.Parameters.Count - 1).SourceVersion = DataRowVersion.Original
            Return comm
        End Function

        ''' <summary>Tree node tags are "code@id": True gives the id, False the code; "" for no tag.</summary>
        Public Function ParseBH(ByVal tag As Object, ByVal blLast As Boolean) As String
            ' "A01@17" gives "17" for True and "A01" for False; a tag without "@" gives the whole
            ' tag both ways, and further "@" pieces in the middle are ignored.
            Dim parts() As String = readValue(tag, "").Split("@"c)
            Return If(blLast, parts(parts.Length - 1), parts(0)).Trim
        End Function

        ''' <summary>Adds the nodes of a tree view (columns SYSID, PREID, TYPBH code, TYPNAM name) whose PREID is intPre.</summary>
        Public Sub ReadNode(ByVal nodes As TreeNodeCollection, ByVal intPre As Integer, ByVal strView As String, ByVal strWhere As String)
            ' Only one level is added, with image 0; ReadChild fills the deeper levels.
            AddNodes(nodes, SqlTable("select * from " & strView & " where (preid=?)" & returnStr(strWhere.Trim = "", "", " and " & strWhere) & " order by typbh", intPre), 0)
        End Sub

        ''' <summary>Loads every level of the tree under the nodes already there.</summary>
        Public Sub ReadChild(ByVal nodes As TreeNodeCollection, ByVal intPre As Integer, ByVal strView As String)
            ' The view is read once and then filtered in memory for each node.
            AddChildren(nodes, SqlTable("select * from " & strView & " order by typbh"))
        End Sub

        Private Sub AddChildren(ByVal nodes As TreeNodeCollection, ByVal tab As DataTable)
            For Each nod As TreeNode In nodes
                ' A node tagged "A01@17" gets the rows with preid=17, and a node with no id in its
                ' tag is filtered with preid=0.
                AddNodes(nod.Nodes, New DataView(tab, "preid=" & Val(ParseBH(nod.Tag, True)), "", DataViewRowState.CurrentRows).ToTable, 2)
                ' The recursion enters the children just added, so repeated passes build the tree
                ' to its full depth.
                AddChildren(nod.Nodes, tab)
            Next
        End Sub

        Private Sub AddNodes(ByVal nodes As TreeNodeCollection, ByVal tab As DataTable, ByVal intImage As Integer)
            For Each row As DataRow In tab.Rows
                Dim nod As TreeNode = nodes.Add(readValue(row("typnam"), ShowTyp).Trim)
                ' The tag takes the "code@id" form that ParseBH splits.
                nod.Tag = readValue(row("typbh"), "").Trim & "@" & readValue(row("sysid"), "")
                ' Roots use images 0 and 1 and deeper nodes use 2 and 3, with the selected image
                ' always one after the normal one.
                nod.ImageIndex = intImage : nod.SelectedImageIndex = intImage + 1
            Next
        End Sub

        ''' <summary>Shows the image stored in strTable.strField of the row whose strKey is strValue; no row or no bytes clears it.</summary>
        Public Sub showPicout(ByVal pic As PictureBox, ByVal strTable As String, ByVal strField As String, ByVal strKey As String, ByVal strValue As String)
            ' The key is cast to varchar(50) so a text value can match a numeric ID column.
            Dim tab As DataTable = SqlTable("select " & strField & " from " & strTable & " where cast(" & strKey & " as varchar(50))=?", readValue(strValue, "").Trim)
            pic.Image = Nothing
            If tab.Rows.Count = 0 OrElse IsDBNull(tab.Rows(0)(0)) Then Exit Sub
            ' The MemoryStream is left open, as Image.FromStream needs its stream for the image's
            ' lifetime; bytes that are not an image throw.
            pic.Image = Image.FromStream(New IO.MemoryStream(CType(tab.Rows(0)(0), Byte())))
        End Sub

        ''' <summary>Confidential columns: 1 quantity (…SL, 数量), 2 price or value (DJ JE YZ YCZ ZJ ZCJZ JZ, 价/金额), 0 other.</summary>
        Friend Function BaomiKind(ByVal strCol As String) As Integer
            ' The name is upper-cased first, so "jysl" and "JYSL" both give 1.
            strCol = readValue(strCol, "").Trim.ToUpper
            ' The quantity check comes first, so a name that matches both kinds counts as
            ' quantity; for example "GHSL" gives 1.
            If strCol.EndsWith("SL") Or strCol.Contains("数量") Or strCol.Contains("數量") Then Return 1
            ' Codes in the list must match the whole name, for example "DJ" gives 2 while "ZCMC"
            ' gives 0; the Chinese words match anywhere in the name.
            If Array.IndexOf({"DJ", "JE", "YZ", "YCZ", "ZJ", "ZCJZ", "JZ"}, strCol) >= 0 Or strCol.Contains("价") Or strCol.Contains("價") Or strCol.Contains("金额") Or strCol.Contains("金額") Then Return 2
            Return 0
        End Function

        ''' <summary>
        ''' Builds the grid's columns from the layout saved in tbsysgridfmt for (bh, strTab, strEmpNo); strCond, when it is
        ''' a predicate "(…)", filters the saved rows; columns are added in their saved order (colidx). Without a saved layout a bound grid gets one column per data column
        ''' and an unbound one keeps its columns. blHideQT/blHideJG hide the quantity/price columns (BaomiKind).
        ''' </summary>
        Public Sub initGridColumns(ByVal bh As Long, ByVal strTab As String, ByVal grid As DataGridView, ByVal strEmpNo As String, ByVal blMulti As Boolean, ByVal strCond As String, ByVal blHideQT As Boolean, ByVal blHideJG As Boolean, ByVal blFlag As Boolean)
            ' strCond is appended only when it starts with "(", and any other text is ignored.
            Dim tab As DataTable = SqlTable("select * from tbsysgridfmt where (bh=?) and (tabnam=?) and (empno=?)" & returnStr(readValue(strCond, "").Trim.StartsWith("("), " and " & strCond, "") & " order by colidx", bh.ToString, readValue(strTab, "").Trim, strEmpNo)
            Dim col As DataGridViewColumn
            If tab.Rows.Count > 0 Then
                grid.AutoGenerateColumns = False
                grid.Columns.Clear()
                For Each row As DataRow In tab.Rows
                    col = New DataGridViewTextBoxColumn
                    ' Column names are the upper-cased colnam, and later lookups by name such as
                    ' BaomiKind use that form.
                    col.DataPropertyName = readValue(row("colnam"), "").Trim : col.Name = col.DataPropertyName.ToUpper
                    col.HeaderText = readValue(row("coltitle"), ShowTyp).Trim
                    col.Width = CInt(row("colwidth")) : col.Visible = readValue(row("isshow"), "") = "1"
                    grid.Columns.Add(col)
                Next
                For Each row As DataRow In tab.Rows
                    ' Freezing is set in a second pass, once all columns exist, because freezing a
                    ' column also freezes those displayed before it.
                    grid.Columns(readValue(row("colnam"), "").Trim.ToUpper).Frozen = readValue(row("frozen"), "") = "1"
                Next
            ElseIf grid.Columns.Count = 0 Then
                Dim dt As DataTable = If(TypeOf grid.DataSource Is DataSet, CType(grid.DataSource, DataSet).Tables(grid.DataMember), TryCast(grid.DataSource, DataTable))
                If dt Is Nothing Then grid.AutoGenerateColumns = True
                If dt IsNot Nothing Then
                    grid.AutoGenerateColumns = False
                    For Each dc As DataColumn In dt.Columns
                        col = New DataGridViewTextBoxColumn
                        col.Name = dc.ColumnName.ToUpper : col.DataPropertyName = dc.ColumnName : col.HeaderText = readValue(dc.ColumnName, ShowTyp)
                        grid.Columns.Add(col)
                    Next
                End If
            End If
            ' Hiding applies to saved, built and existing columns alike, and GridText skips hidden
            ' columns, so they are left out of exports.
            For Each col In grid.Columns
                If (blHideQT And BaomiKind(col.Name) = 1) Or (blHideJG And BaomiKind(col.Name) = 2) Then col.Visible = False
            Next
        End Sub

        ''' <summary>Saves the grid's column layout (title, width, order, frozen, shown) for initGridColumns, or deletes it when blDel.</summary>
        Public Sub saveGridFormat(ByVal strBH As String, ByVal strTab As String, ByVal strEmpNo As String, ByVal strGrid As String, ByVal cols As DataGridViewColumnCollection, ByVal blDel As Boolean)
            ' Saving first deletes the old layout, so each save replaces it, and blDel stops here
            ' with nothing left saved.
            SqlTable("delete from tbsysgridfmt where (bh=?) and (tabnam=?) and (empno=?)", strBH.Trim, strTab.Trim, strEmpNo)
            If blDel Then Exit Sub
            For Each col As DataGridViewColumn In cols
                ' DisplayIndex is stored as colidx, so initGridColumns' order by colidx restores
                ' the display order; unbound columns are saved under their Name.
                SqlTable("insert into tbsysgridfmt (bh,tabnam,empno,colnam,coltitle,colwidth,colidx,frozen,isshow) values (?,?,?,?,?,?,?,?,?)",
                         strBH.Trim, strTab.Trim, strEmpNo, returnStr(col.DataPropertyName = "", col.Name, col.DataPropertyName), col.HeaderText, col.Width, col.DisplayIndex, If(col.Frozen, 1, 0), If(col.Visible, 1, 0))
            Next
        End Sub

        ''' <summary>Loads the module's configuration row (tbsysmenusub, event = strBH) and the user's rights T1..T22.</summary>
        Public Sub ModInit(ByVal strBH As String, ByRef hashMod As Hashtable)
            ' The caller's hashtable is replaced, not filled.
            hashMod = New Hashtable
            ' CInt throws for a module number that is not numeric.
            Dim tab As DataTable = SqlTable("select * from tbsysmenusub where (event=?)", CInt(strBH))
            For Each dc As DataColumn In tab.Columns
                ' With no configuration row, every column name is still a key, holding "".
                hashMod(dc.ColumnName.ToUpper) = If(tab.Rows.Count = 0, "", readValue(tab.Rows(0)(dc), "").Trim)
            Next
            hashMod("BH") = strBH.Trim
            ' The rows counted are shown rights of the user's own group at user level with
            ' isusrtrt=1, or group-level rights of the user's group with isgrptrt=1.
            tab = SqlTable("select * from tbsystrant where (modbh=?) and (show=1) and ((((isgrp=0) and (trtid in (select grpid from tbsysuser where (yhgh=?))))" & _
                " and (grpusrid in (select yhid from tbsysuser where (yhgh=?) and (isusrtrt=1)))) or ((isgrp=1) and (grpusrid in (select grpid from tbsysuser where (yhgh=?) and (isgrptrt=1)))))", _
                CInt(strBH), pubEmpNo, pubEmpNo, pubEmpNo)
            For i As Integer = 1 To 22
                ' Rights start at "1" for every user whose pubEmpTrant is "1" and at "0"
                ' otherwise; a row can only grant a right, never take one away.
                hashMod("T" & i) = returnStr(pubEmpTrant = "1", "1", "0")
                For Each row As DataRow In tab.Rows
                    ' Any matching row grants the right, so rows with t3 "1" and "0" give T3 "1".
                    If readValue(row("t" & i), "") = "1" Or readValue(row("t" & i), "") = "True" Then hashMod("T" & i) = "1"
                Next
            Next
        End Sub

        ''' <summary>The defaults of the configuration keys that may not stay empty: DEFWHERE "(1=1)", HJn_QM "False".</summary>
        Public Sub iniShowform(ByVal hashMod As Hashtable)
            ' A missing key returns Nothing, which VB compares equal to "", so absent keys get the
            ' default too.
            If hashMod("DEFWHERE") = "" Then hashMod("DEFWHERE") = "(1=1)"
            ' The keys HJ1_QM to HJ4_QM are checked.
            For n As Integer = 1 To 4
                If hashMod("HJ" & n & "_QM") = "" Then hashMod("HJ" & n & "_QM") = "False"
            Next
        End Sub

        ''' <summary>Copies the grid's current row into the controls of conTmp (and their children) whose Tag names a column.</summary>
        Public Sub ShowValue(ByVal conTmp As Control, ByVal frm As Form, ByVal grid As DataGridView, ByVal intStart As Integer)
            ' Only the descendants of conTmp are set, not conTmp itself; with no current row
            ' nothing changes.
            If conTmp Is Nothing OrElse grid.CurrentRow Is Nothing Then Exit Sub
            Dim drv As DataRowView = TryCast(grid.CurrentRow.DataBoundItem, DataRowView)
            For Each ctr As Control In conTmp.Controls
                ShowValue(ctr, frm, grid, intStart)
                Dim strCol As String = readValue(ctr.Tag, "").Trim
                Dim v As Object
                If strCol = "" Then Continue For
                ' A column of the bound DataRow wins over a grid column with the same name.
                If drv IsNot Nothing AndAlso drv.Row.Table.Columns.Contains(strCol) Then
                    v = drv(strCol)
                ElseIf grid.Columns.Contains(strCol) Then
                    v = grid.CurrentRow.Cells(strCol).Value
                Else
                    Continue For
                End If
                If TypeOf ctr Is CheckBox Then
                    ' The match is case-sensitive, so "true" leaves the box unchecked.
                    CType(ctr, CheckBox).Checked = Array.IndexOf({"1", "True", "T", "Y"}, readValue(v, "").Trim) >= 0
                ElseIf TypeOf ctr Is DateTimePicker Then
                    ' A value that is not a date leaves the picker's previous value.
                    If IsDate(v) Then CType(ctr, DateTimePicker).Value = CDate(v)
                Else
                    ctr.Text = readValue(v, "").Trim
                End If
            Next
        End Sub

        ''' <summary>The grid's share action (表格安全性, middle button or menu): refused without the T22 right, otherwise mails the visible rows.</summary>
        Public Sub dgvMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
            ' The refusal depends on pubStrTmp1 holding exactly "NoTrant" at the moment of the
            ' call.
            If pubStrTmp1 = "NoTrant" Then
                MsgBox(readValue("您没有表格安全性的权限！", ShowTyp))
                Exit Sub
            End If
            Dim grid As DataGridView = TryCast(sender, DataGridView)
            If grid Is Nothing Then Exit Sub
            Try
                ' The grid goes as tab-separated text in the body of a mailto link, and an error
                ' from starting it, for example no mail handler, is caught and shown.
                Process.Start("mailto:?subject=" & Uri.EscapeDataString(pubStrTmp2) & "&body=" & Uri.EscapeDataString(GridText(grid, vbTab)))
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
            End Try
        End Sub

        ''' <summary>The visible columns (in display order) and rows of a grid as text, one line each; "," gives quoted CSV.</summary>
        Private Function GridText(ByVal grid As DataGridView, ByVal strSep As String) As String
            ' Hidden columns are dropped and the rest are sorted by DisplayIndex, so the text
            ' matches what the user sees.
            Dim cols As List(Of DataGridViewColumn) = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
            ' For CSV each field is quoted with inner quotes doubled, so ab"c becomes "ab""c"; tab
            ' output is unquoted.
            Dim fmt As Func(Of Object, String) = Function(v) If(strSep = ",", """" & readValue(v, "").Replace("""", """""") & """", readValue(v, ""))
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine(String.Join(strSep, cols.Select(Function(c) fmt(c.HeaderText))))
            For Each row As DataGridViewRow In grid.Rows
                ' FormattedValue keeps the grid's display formatting, and the new-row placeholder
                ' is skipped.
                If Not row.IsNewRow Then sb.AppendLine(String.Join(strSep, cols.Select(Function(c) fmt(row.Cells(c.Index).FormattedValue))))
            Next
            Return sb.ToString
        End Function

        ''' <summary>Writes the grid's visible columns and rows to strFile as CSV (UTF-8 with BOM), which a spreadsheet opens.</summary>
        Public Sub intoExcel(ByVal frm As Form, ByVal grid As DataGridView, ByVal strTitle As String, ByVal strFile As String)
            ' The file is overwritten; the BOM lets a spreadsheet recognise UTF-8 so Chinese
            ' headers display correctly.
            IO.File.WriteAllText(strFile, GridText(grid, ","), New System.Text.UTF8Encoding(True))
            MsgBox(readValue(strTitle & " 已导出到 " & strFile, ShowTyp))
        End Sub

        Public Function expFileDialog() As String
            Using dlg As New SaveFileDialog
                dlg.Filter = "CSV (*.csv)|*.csv"
                ' A cancelled dialog gives "", which callers must check before passing it on as a
                ' file path.
                Return If(dlg.ShowDialog() = DialogResult.OK, dlg.FileName, "")
            End Using
        End Function

        ''' <summary>Runs the approval-step function strProc(sysbh, bh, other) and returns its message ("" without a procedure).</summary>
        Public Function ExeCheck(ByVal strProc As String, ByVal strSysbh As String, ByVal strBH As String, ByVal strOther As String) As String
            ' A blank procedure name returns "" without touching the database.
            If readValue(strProc, "").Trim = "" Then Return ""
            ' The procedure is called as a table function with three text parameters, and its
            ' first column of the first row is the message.
            Dim tab As DataTable = SqlTable("select * from " & strProc.Trim & "(?,?,?)", strSysbh, strBH, strOther)
            Return If(tab.Rows.Count = 0, "", readValue(tab.Rows(0)(0), ""))
        End Function
    End Module
End Namespace
