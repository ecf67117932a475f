' Declares the controls of a report form built on the shared base form ufrmCommon: toolbar and
' bottom panels, a start and end date picker pair, a key text box with find buttons, a tab control
' whose page holds a RowMergeView grid, and two context menus with their items. Fields marked
' Protected Friend can be reached by derived forms in any assembly, while plain Friend fields are
' visible only inside this assembly. Each time the form becomes active it sets FormKind on
' edtForm, maximizes the window and repaints it.
Partial Public Class ufrmRepOne
    Inherits MicoLibrary.ufrmCommon

    ''' <summary>
    ''' WithEvents on each control field lets methods declared with Handles subscribe to that
    ''' control's events, and assigning a new control to the field moves those subscriptions to it.
    ''' </summary>
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    ''' <summary>
    ''' The tab control is Protected Friend, as are tabPage1 and ReportGrid, so a derived form can
    ''' add pages or work with the grid directly.
    ''' </summary>
    Protected Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Friend WithEvents tsmExcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiExp4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmModTitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFormat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Protected Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents tsmFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmFrozen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmShowOrder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmShare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDefShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmsFindFirst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents tsmTolCount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDetCount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmsPop As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiExp3 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents tsmiSavlist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiJust As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' cmsMenu is Protected Friend while cmsPop is only Friend, so a derived form in another
    ''' assembly can reach cmsMenu but not cmsPop.
    ''' </summary>
    Protected Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Protected Friend WithEvents tsmiExp1 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents tsmiExp2 As System.Windows.Forms.ToolStripMenuItem
    Protected Friend WithEvents pnlShowClient As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlBottomts As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents chkFormat As System.Windows.Forms.CheckBox
    Protected Friend WithEvents btnAdvance As System.Windows.Forms.Button
    Protected Friend WithEvents btnFind As System.Windows.Forms.Button
    Protected Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Protected Friend WithEvents lbKey As System.Windows.Forms.Label
    Protected Friend WithEvents EndDatePicker As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents lbTo As System.Windows.Forms.Label
    Protected Friend WithEvents StartDatePicker As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents chkDat As System.Windows.Forms.CheckBox
    Friend WithEvents pnlToolBar As System.Windows.Forms.Panel
    Protected Friend WithEvents Button8 As System.Windows.Forms.Button
    Protected Friend WithEvents btnClose As System.Windows.Forms.Button
    Protected Friend WithEvents Button6 As System.Windows.Forms.Button
    Protected Friend WithEvents Button5 As System.Windows.Forms.Button
    Protected Friend WithEvents Button4 As System.Windows.Forms.Button
    Protected Friend WithEvents btnLook As System.Windows.Forms.Button
    Protected Friend WithEvents Button2 As System.Windows.Forms.Button
    Protected Friend WithEvents Button1 As System.Windows.Forms.Button
    Protected Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents SystemNumberLabel As System.Windows.Forms.Label
    Protected Friend WithEvents ReportGrid As RowMergeView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Runs on every activation, not only the first, so switching back to this form from another
    ''' window repeats all three steps below.
    ''' </summary>
    Private Sub ufrmRepOne_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The value 1 is written again on every activation, so anything that changed FormKind
        ' while another form was active is overwritten here.
        edtForm.FormKind = 1
        ' Setting this on activation rather than at load means the window returns to maximized
        ' whenever it regains focus, even if the user restored it.
        Me.WindowState = FormWindowState.Maximized
        ' Refresh invalidates the form and its child controls and repaints them at once, so the
        ' new size is drawn before further input.
        Me.Refresh()
    End Sub

End Class
