' Filters the master grid to assets with YZTZ above zero and BFSL below SL, selected by their JTQJ
' value. Each button sets edtForm.Buildwhe and rebuilds the select from Mainsel (or *), the
' MGRDTAB source, Limitwhe and Buildord. It then clears the MASTTAB table and refills it through
' MainAdpt. Buildwhe stays on edtForm after the click, so the filter remains set once the button
' has run.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Microsoft.Reporting.WinForms
Imports MicoLibrary.sysUtils
Partial Public Class ufrmZclist2
    Inherits ufrmTabOne

    Private Sub btn3BY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn3BY.Click
        ' Keeps JTQJ from yesterday through three days ahead, both ends inclusive: with today as
        ' day D, that is D-1 to D+3.
        edtForm.Buildwhe = "(isnull(YZTZ,0)>0) and isnull(BFSL,0)<isnull(SL,0) and " &
            "(JTQJ>=" & AddYh(Format(Date.Today.AddDays(-1), "yyyy-MM-dd"), 3) & ")" &
            " and (JTQJ<=" & AddYh(Format(Date.Today.AddDays(3), "yyyy-MM-dd"), 3) & ")"
        ' An empty Mainsel falls back to selecting every column; "(1=1)" lets each later condition
        ' start with "and".
        pubStrTmp1 = "select " & returnStr((edtForm.Mainsel.Trim = ""), "*", edtForm.Mainsel.Trim) &
            " from " & myhashTab.Item("MGRDTAB") & " where (1=1) "

        pubStrTmp1 = pubStrTmp1 & returnStr((edtForm.Limitwhe = ""), "", " and " & edtForm.Limitwhe)
        pubStrTmp1 = pubStrTmp1 & returnStr((edtForm.Buildwhe.ToString.Trim = ""), "",
        " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        ' Clearing first keeps Fill from merging new rows into those of the previous query.
        edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, CStr(myhashTab.Item("MASTTAB")))
    End Sub

    Private Sub btnAllBY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllBY.Click
        ' Unlike btn3BY there is no upper bound, and the comparison is strict, so only JTQJ values
        ' after yesterday's date are kept.
        edtForm.Buildwhe = "(isnull(YZTZ,0)>0) and isnull(BFSL,0)<isnull(SL,0) and " &
            "(JTQJ>" & AddYh(Format(Date.Today.AddDays(-1), "yyyy-MM-dd"), 3) & ")"
        pubStrTmp1 = "select " & returnStr((edtForm.Mainsel.Trim = ""), "*", edtForm.Mainsel.Trim) &
            " from " & myhashTab.Item("MGRDTAB") & " where (1=1) "

        pubStrTmp1 = pubStrTmp1 & returnStr((edtForm.Limitwhe = ""), "", " and " & edtForm.Limitwhe)
        pubStrTmp1 = pubStrTmp1 & returnStr((edtForm.Buildwhe.ToString.Trim = ""), "",
        " and (" & edtForm.Buildwhe.ToString.Trim & ")")
        edtForm.MainAdpt.SelectCommand.CommandText = pubStrTmp1 & edtForm.Buildord
        edtForm.Mainds.Tables.Item(myhashTab.Item("MASTTAB")).Clear()
        edtForm.MainAdpt.Fill(edtForm.Mainds, CStr(myhashTab.Item("MASTTAB")))
    End Sub

End Class
