Namespace Global.MicoLibrary
    ''' <summary>Lists the report formats given (name, title pairs); OK puts the chosen name in pubStrTmp3, cancel leaves it.</summary>
    Public Class ufrmPrtkind
        ''' <summary>
        ''' Holds the names in the same order as the lstRep items, so lstRep.SelectedIndex indexes
        ''' this list directly.
        ''' </summary>
        Private repNams As New List(Of String)

        Public Sub New(n1 As String, f1 As String, n2 As String, f2 As String, n3 As String, f3 As String, n4 As String, f4 As String, n5 As String, f5 As String)
            InitializeComponent()
            Dim nams() As String = {n1, n2, n3, n4, n5}, tits() As String = {f1, f2, f3, f4, f5}
            For i As Integer = 0 To 4
                ' Pairs with an empty name are skipped; an empty title shows the name in its
                ' place.
                If readValue(nams(i), "") <> "" Then
                    repNams.Add(nams(i))
                    lstRep.Items.Add(returnStr(readValue(tits(i), "") = "", nams(i), tits(i)))
                End If
            Next
        End Sub

        ''' <summary>
        ''' IndexOf gives -1 when pubStrTmp3 isn't in the list, and Math.Min(0, Count - 1) is 0 when
        ''' there are items and -1 when there are none. So the first item is chosen, or nothing when
        ''' the list is empty.
        ''' </summary>
        Private Sub ufrmPrtkind_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' The report chosen last time is preselected.
            lstRep.SelectedIndex = Math.Max(repNams.IndexOf(pubStrTmp3), Math.Min(0, lstRep.Items.Count - 1))
        End Sub

        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, lstRep.DoubleClick
            ' Guards against a double-click on an empty list or on blank space, where nothing is
            ' selected.
            If lstRep.SelectedIndex < 0 Then Exit Sub
            pubStrTmp3 = repNams(lstRep.SelectedIndex)
            Me.DialogResult = DialogResult.OK
        End Sub

        Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace
