Imports Microsoft.Reporting.WinForms

Namespace Global.MicoLibrary
    ''' <summary>
    ''' Print preview of report pubStrTmp1 titled pubStrTmp2, with the data sources pubTempHash1(1..6)
    ''' (1 = "DataSet1", the master table) and the parameters pubShareHash("prtp1".."prtp3").
    ''' </summary>
    Public Class ufrmShowRep
        Private Sub ufrmShowRep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Me.Text = pubStrTmp2
            With ReportViewer1.LocalReport
                .ReportEmbeddedResource = "RALBETRA." & pubStrTmp1 & ".rdlc"
                .DisplayName = pubStrTmp2
                For i As Integer = 1 To 6
                    If pubTempHash1.ContainsKey(i) Then .DataSources.Add(pubTempHash1(i))
                Next
                Dim pars As New List(Of ReportParameter)
                For i As Integer = 1 To 3
                    pars.Add(New ReportParameter("prtp" & i, readValue(pubShareHash("prtp" & i), "")))
                Next
                .SetParameters(pars)
            End With
            ReportViewer1.RefreshReport()
        End Sub
    End Class
End Namespace
