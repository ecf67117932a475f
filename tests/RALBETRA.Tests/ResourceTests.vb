Imports System.Reflection

Public Class ResourceTests
    ''' <summary>Every form with a .resx builds from it, and each adapter INSERT/UPDATE text has one ? per parameter
    ''' (OLE DB binds by position, so a text and its designer parameter list must agree).</summary>
    <Fact>
    Public Sub FormsBuildFromTheirResources()
        ' Constructing each form loads its resources. A form that fails to build throws here.
        Dim makers As Func(Of Form)() = {Function() New AssetInspectionForm, Function() New AssetInspectionForm2,
            Function() New AssetRepairForm, Function() New ScrapAssetForm, Function() New ufrmZcbd, Function() New ufrmZclist,
            Function() New ufrmZclist1, Function() New ufrmZclist2, Function() New ufrmZcgetzj, Function() New ufrmsysLog,
            Function() New ufrmFindOne, Function() New ufrmRepOne, Function() New ufrmLogin, Function() New ufrmXCd,
            Function() New ufrmsysFace}
        Dim bad As New List(Of String)
        For Each make As Func(Of Form) In makers
            Using frm As Form = make()
                ' Looks at non-public instance fields whose type name ends in DataAdapter,
                ' skipping any that are unset.
                For Each f As FieldInfo In frm.GetType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance)
                    If Not f.FieldType.Name.EndsWith("DataAdapter") OrElse f.GetValue(frm) Is Nothing Then Continue For
                    Dim adt As Object = f.GetValue(frm)
                    ' The commands are reached late-bound, so any adapter type that has these
                    ' members fits.
                    For Each cmd As Object In {adt.InsertCommand, adt.UpdateCommand}
                        If cmd Is Nothing Then Continue For
                        ' Counts every ? in the text, including any inside quoted literals.
                        Dim marks As Integer = CStr(cmd.CommandText).Count(Function(c) c = "?"c)
                        If marks <> cmd.Parameters.Count Then bad.Add(frm.Name & "." & f.Name & ": " & marks & " ? for " & cmd.Parameters.Count & " parameters")
                    Next
                Next
                If TypeOf frm Is ufrmRepOne Then Assert.NotNull(Ui.Field(frm, "ReportGrid").MergeColumnNames)
            End Using
        Next
        ' Mismatches are collected first, so a failure lists all of them at once.
        Assert.Empty(bad)
    End Sub
End Class
