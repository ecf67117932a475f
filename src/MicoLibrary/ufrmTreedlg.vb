Namespace Global.MicoLibrary
    ''' <summary>
    ''' Picks a node of the tree view named in pubStrTmp3 (e.g. vTbzctyp). OK gives pubStrTmp1 = id,
    ''' pubStrTmp2 = code, pubStrTmp3 = name; cancel gives pubStrTmp1 = "". With lastNod only a node
    ''' without children can be chosen.
    ''' </summary>
    Public Class ufrmTreedlg
        Public lastNod As Boolean = True
        Private strView As String = ""

        Private Sub ufrmTreedlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            strView = pubStrTmp3
            ReadNode(tvData.Nodes, 0, strView, "")
            If tvData.Nodes.Count > 0 Then ReadChild(tvData.Nodes, 0, strView)
            tvData.ExpandAll()
        End Sub

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
            Dim nod As TreeNode = tvData.SelectedNode
            If nod Is Nothing Then
                MsgBox(readValue("请先选择类别!", ShowTyp))
                Exit Sub
            End If
            If lastNod And nod.Nodes.Count > 0 Then
                MsgBox(readValue("只能选择最末级的类别!", ShowTyp))
                Exit Sub
            End If
            pubStrTmp1 = ParseBH(nod.Tag, True)
            pubStrTmp2 = ParseBH(nod.Tag, False)
            pubStrTmp3 = nod.Text
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub tvData_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvData.NodeMouseDoubleClick
            tvData.SelectedNode = e.Node
            If e.Node.Nodes.Count = 0 Then btnOK_Click(sender, e)
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            pubStrTmp1 = ""
            Me.Close()
        End Sub
    End Class
End Namespace
