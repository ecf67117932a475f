' A dialog takes a quantity in txtWGHSL that is limited to digits, backspace and one decimal
' point, and on leaving the box it caps the quantity at the value held in the box's Tag. The init
' button puts the entered amount in pubStrTmp1 and Tag minus that amount in pubStrTmp2, while
' cancel sets both to "0" and closes.
Imports MicoLibrary.sysUtils
Public Class ufrmXCd

    Private Sub ufrmXCd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        pubStrTmp1 = "0"
        pubStrTmp2 = "0"
        closeAll(Me)
        Me.Close()
    End Sub

    Private Sub btnInit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInit.Click
        ' Blank text becomes "0" so the Double conversions below have a number; with Tag 10 and
        ' entry 3, pubStrTmp2 becomes "7".
        txtWGHSL.Text = IIf(txtWGHSL.Text = "", "0", txtWGHSL.Text.Trim)
        pubStrTmp1 = txtWGHSL.Text.Trim
        pubStrTmp2 = (CType(txtWGHSL.Tag, Double) - CType(txtWGHSL.Text.Trim, Double)).ToString
    End Sub

    Private Sub txtWGHSL_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWGHSL.Leave
        ' A lone "." can get past the keypress filter, so it is also turned into "0" before
        ' conversion.
        txtWGHSL.Text = IIf(txtWGHSL.Text = "" Or txtWGHSL.Text = ".", "0", txtWGHSL.Text.Trim)
        ' An empty Tag compares as 0, so any positive entry is reset to the Tag text.
        If CType(txtWGHSL.Text.Trim, Double) > CType(IIf(readValue(txtWGHSL.Tag, "") = "", "0", readValue(txtWGHSL.Tag, "")), Double) Then
            txtWGHSL.Text = readValue(txtWGHSL.Tag, "")
            MsgBox(readValue("归还数量不能大于借出去的数量", ShowTyp))
        End If
    End Sub

    Private Sub txtEdit_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWGHSL.KeyPress
        Dim k As Char = e.KeyChar
        ' A second decimal point is rejected when the text already has one.
        If (k.ToString.Trim = ".") And CType(sender, TextBox).Text.IndexOf(".") >= 0 Then
            e.Handled = True
        Else
            '判断按键是不是要输入的类型。
            '这里是数字和小数点类型
            If IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Or e.KeyChar = "." Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub
End Class
