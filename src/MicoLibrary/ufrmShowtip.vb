Imports System.Data.OleDb

Namespace Global.MicoLibrary
    ''' <summary>
    ''' Picker or viewer over "select sel from table where where [thisFilter] order", with an optional
    ''' category tree on the left (treeView) that limits colTABLE.colTYPID to the chosen node and its
    ''' children. With thisImport the chosen rows go into pubTempHash2 under the keys 1..N; the grid
    ''' columns carry the SQL aliases as names, so callers read row.Cells("alias").
    ''' </summary>
    Public Class ufrmShowtip
        ''' <summary>
        ''' thisCheck turns on multi-select, thisImport shows OK and lets a double-click pick, and
        ''' thisCondition shows the top panel.
        ''' </summary>
        Public thisCheck, thisImport, thisCondition As Boolean
        ''' <summary>
        ''' treeView names the source that ReadNode loads; colTABLE and colTYPID form the
        ''' table.column that tvData_AfterSelect filters on.
        ''' </summary>
        Public thisFilter As String = "", treeView As String = "", colSYSBH As String = "", colTABLE As String = "", colTYPID As String = ""
        Private strSel As String = "", strWhere As String = "", strOrder As String = "", strTable As String = ""

        ''' <summary>thisSql(sel, where, order) = table, or thisSql = "sel@where@order@table" (parts joined by Chr(tcSep)).</summary>
        Public WriteOnly Property thisSql(Optional ByVal strSel As String = "", Optional ByVal strWhere As String = "", Optional ByVal strOrder As String = "") As String
            Set(value As String)
                ' The joined form is used only when no sel argument is given and value contains
                ' Chr(tcSep), and it needs all four parts. E.g. "a,b" sep "x=1" sep "order by a"
                ' sep "tb" sets sel a,b, where x=1, order "order by a" and table tb.
                If strSel = "" And value.IndexOf(Chr(tcSep)) >= 0 Then
                    Dim parts() As String = value.Split(Chr(tcSep))
                    Me.strSel = parts(0) : Me.strWhere = parts(1) : Me.strOrder = parts(2) : Me.strTable = parts(3)
                Else
                    ' Otherwise value is only the table, and the optional arguments fill sel,
                    ' where and order.
                    Me.strSel = strSel : Me.strWhere = strWhere : Me.strOrder = strOrder : Me.strTable = value
                End If
            End Set
        End Property

        Private Sub ufrmShowtip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.Text = readValue(returnStr(thisImport, "选择资料", "查看资料"), ShowTyp)
            btnOK.Visible = thisImport
            pnlTop.Visible = thisCondition
            dgvData.MultiSelect = thisCheck
            tvData.Visible = (treeView <> "")
            ' The tree is filled only when a source is named; ReadChild runs only if ReadNode
            ' added at least one root node.
            If treeView <> "" Then
                ReadNode(tvData.Nodes, 0, treeView, "")
                If tvData.Nodes.Count > 0 Then ReadChild(tvData.Nodes, 0, treeView)
            End If
            ' The first load has no category clause, so every row allowed by where and thisFilter
            ' shows.
            LoadData("")
        End Sub

        Private Sub LoadData(ByVal strTyp As String)
            Dim tab As New DataTable
            Try
                ' With an empty where, an empty thisFilter and strTyp " and t.typ in (3,4)", this
                ' gives "select sel from table where (1=1) and t.typ in (3,4) order". strOrder
                ' follows a space, so it must carry its own "order by".
                Using adp As New OleDbDataAdapter("select " & strSel & " from " & strTable & " where " & returnStr(strWhere.Trim = "", "(1=1)", strWhere) & _
                                                  returnStr(thisFilter = "", "", " and " & thisFilter) & strTyp & " " & strOrder, pubConn)
                    adp.Fill(tab)
                End Using
            Catch ex As Exception
                MsgBox(readValue(ex.Message, ShowTyp))
            End Try
            ' After a failure the grid binds to the empty table, so the old rows disappear.
            dgvData.DataSource = tab
            ' Re-applies the current search text to the new table, so the filter and the count
            ' survive a reload.
            txtFind_TextChanged(Nothing, Nothing)
        End Sub

        ' The node's id and the ids of every node under it.
        Private Function NodeIds(ByVal nod As TreeNode) As String
            ' The node's own id comes first, and then each child's ids depth-first; e.g. node 3
            ' with children 5 and 7 gives "3,5,7".
            Dim ids As String = ParseBH(nod.Tag, True)
            For Each sub1 As TreeNode In nod.Nodes
                Dim s As String = NodeIds(sub1)
                ' Empty results are skipped, so no stray commas enter the list.
                If s <> "" Then ids = returnStr(ids = "", s, ids & "," & s)
            Next
            Return ids
        End Function

        Private Sub tvData_AfterSelect(ByVal sender As System.Object, ByVal e As TreeViewEventArgs) Handles tvData.AfterSelect
            Dim ids As String = NodeIds(e.Node)
            ' When there are no ids, no category clause is added and every row is loaded.
            LoadData(returnStr(ids = "", "", " and " & colTABLE & "." & colTYPID & " in (" & ids & ")"))
        End Sub

        ' Narrows the rows on screen to those with the text in any text column.
        Private Sub txtFind_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFind.TextChanged
            Dim tab As DataTable = TryCast(dgvData.DataSource, DataTable)
            If tab Is Nothing Then Exit Sub
            ' Quotes are doubled and the brackets and wildcards are removed so the text can't
            ' break the RowFilter expression; e.g. O'[a] becomes O''a.
            Dim s As String = txtFind.Text.Trim.Replace("'", "''"), conds As New List(Of String)
            For Each c As Char In "[]*%" : s = s.Replace(c, "") : Next
            For Each col As DataColumn In tab.Columns
                ' Only string columns take LIKE in a RowFilter, so number and date columns are not
                ' searched.
                If col.DataType Is GetType(String) Then conds.Add("[" & col.ColumnName & "] like '%" & s & "%'")
            Next
            ' An empty search, or a table with no text column, clears the filter and shows every
            ' row.
            tab.DefaultView.RowFilter = returnStr(s = "" Or conds.Count = 0, "", String.Join(" or ", conds))
            lbCount.Text = readValue("共 " & tab.DefaultView.Count & " 笔", ShowTyp)
        End Sub

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            If dgvData.CurrentRow Is Nothing Then
                MsgBox(readValue("请先选择资料!", ShowTyp))
                Exit Sub
            End If
            pubTempHash2.Clear()
            ' Only the current row goes in, under key 1, even when multi-select is on.
            pubTempHash2.Add(1, dgvData.CurrentRow)
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub dgvData_CellDoubleClick(ByVal sender As System.Object, ByVal e As DataGridViewCellEventArgs) Handles dgvData.CellDoubleClick
            ' A double-click picks only in import mode and not on the column header, whose
            ' RowIndex is -1.
            If thisImport And e.RowIndex >= 0 Then btnOK_Click(sender, e)
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace
