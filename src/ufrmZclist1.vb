' Declares a form derived from ufrmTabOne as fields of labels, combo boxes, text boxes, buttons,
' tab pages and data grids. The constructor builds them through InitializeComponent. Dispose
' releases the designer's component container before handing off to the base form. Every control
' field is declared WithEvents, so event handlers elsewhere in the class can bind to them with
' Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ufrmZclist1
    Inherits RALBETRA.ufrmTabOne

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only when disposing is True, meaning Dispose was called
        ' explicitly rather than from finalization. The Nothing check covers forms where no
        ' container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs whether disposing is True or False, so the inherited form always gets
        ' to release its own resources.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these controls directly. WithEvents
    ''' makes each assignment to the field rewire any Handles-bound handlers to the new control.
    ''' </summary>
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents NetValueOperatorBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents ItemCountCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents AmountOperatorBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents UsageStatusBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents ChangeMethodBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents btnLJBX As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents btn1BFQL As System.Windows.Forms.Button
    Friend WithEvents tabD2 As System.Windows.Forms.TabPage
    Friend WithEvents tabD3 As System.Windows.Forms.TabPage
    Friend WithEvents tabD4 As System.Windows.Forms.TabPage
    Friend WithEvents tabD5 As System.Windows.Forms.TabPage
    Friend WithEvents ChangeGrid As System.Windows.Forms.DataGridView
    Friend WithEvents GridJh As System.Windows.Forms.DataGridView
    Friend WithEvents GridWx As System.Windows.Forms.DataGridView
    Friend WithEvents DisposalGrid As System.Windows.Forms.DataGridView
    Friend WithEvents AssetNetValueText As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtYZ As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtGZLALL As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtYCZ As System.Windows.Forms.TextBox
    Friend WithEvents txtCZL As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DepreciationPeriodText As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DepreciationGrid As System.Windows.Forms.DataGridView
    Friend WithEvents tabDJ As System.Windows.Forms.TabPage
    Friend WithEvents CardGrid As System.Windows.Forms.DataGridView

    Private thisFile As String = ""

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent runs, so it must come first in
    ''' the constructor, before any code touches the controls.
    ''' </summary>
    Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

    End Sub
End Class
