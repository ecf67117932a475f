' A partial form built on ufrmCommon that declares a tabbed search layout of buttons, date
' pickers, a results grid and bottom panels, and drives a pop-up date calendar named dat. Whenever
' the form activates it sets edtForm.FormKind to 1, maximizes itself and raises dat above the
' other controls. Picking a date in dat passes through selectDat, which hides the calendar and
' writes the chosen day into txtDat.
Imports MicoLibrary
Imports MicoLibrary.modMain

Partial Public Class ufrmFindOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' Declaring the controls WithEvents lets this class attach handlers with Handles clauses, and
    ''' Protected Friend lets derived forms and the same assembly reach them.
    ''' </summary>
    Protected Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Protected Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Protected Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Protected Friend WithEvents lbSysbh As System.Windows.Forms.Label
    Protected Friend WithEvents dat2 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents dat1 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents chkDat As System.Windows.Forms.CheckBox
    Protected Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Protected Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Protected Friend WithEvents lbKey As System.Windows.Forms.Label
    Protected Friend WithEvents lbTo As System.Windows.Forms.Label
    Protected Friend WithEvents btnFind As System.Windows.Forms.Button
    Protected Friend WithEvents btnAdvance As System.Windows.Forms.Button
    Protected Friend WithEvents tsmiSavlist As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents btnClose As System.Windows.Forms.Button
    Protected Friend WithEvents Button6 As System.Windows.Forms.Button
    Protected Friend WithEvents Button5 As System.Windows.Forms.Button
    Protected Friend WithEvents Button4 As System.Windows.Forms.Button
    Protected Friend WithEvents btnLook As System.Windows.Forms.Button
    Protected Friend WithEvents Button2 As System.Windows.Forms.Button
    Protected Friend WithEvents Button1 As System.Windows.Forms.Button
    Protected Friend WithEvents btnAdd As System.Windows.Forms.Button
    Protected Friend WithEvents Button8 As System.Windows.Forms.Button
    Protected Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Protected Friend WithEvents tsmiExp1 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents tsmiExp2 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents dgvView As System.Windows.Forms.DataGridView
    Protected Friend WithEvents pnlShowClient As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlBottomts As System.Windows.Forms.Panel

    ''' <summary>
    ''' Activated fires each time the form regains focus, not only on first show, so FormKind and
    ''' the maximized state are reapplied every time.
    ''' </summary>
    Private Sub ufrmFindOne_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        edtForm.FormKind = 1
        Me.WindowState = FormWindowState.Maximized
        ' Bringing dat to the front keeps the calendar drawn over sibling controls when it is made
        ' visible.
        dat.BringToFront()
        Me.Refresh()
    End Sub

    Private Sub dat_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles dat.DateSelected
        selectDat(False)
        dat.Visible = False
    End Sub

    ''' <summary>
    ''' With blCancel True the calendar is only hidden and txtDat keeps its old text. With False,
    ''' SelectionStart, the first day of the selected range, is written with zero padding, so day 5
    ''' of month 3 ends in "-03-05".
    ''' </summary>
    Private Sub selectDat(ByVal blCancel As Boolean)
        dat.Visible = False
        If Not blCancel Then
            txtDat.Text = Format(dat.SelectionStart, "yyyy-MM-dd")
        End If
    End Sub
End Class
