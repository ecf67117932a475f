<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssetInspectionForm2
    Inherits RALBETRA.ufrmTabOne

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents AssetNameBox As System.Windows.Forms.TextBox
    Friend WithEvents lbJC As System.Windows.Forms.Label
    Friend WithEvents txtJHBH As System.Windows.Forms.TextBox
    Friend WithEvents lbBH As System.Windows.Forms.Label
    Friend WithEvents DsMain As RALBETRA.dsLibrary
    Friend WithEvents adtMain As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand2 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand3 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand4 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand1 As System.Data.OleDb.OleDbCommand
    Friend WithEvents txtDW As System.Windows.Forms.TextBox
    Friend WithEvents pnlCheck As System.Windows.Forms.Panel
    Friend WithEvents picSH As PictureBox
    Friend WithEvents Label22 As Label
    Friend WithEvents txtSHZT As TextBox
    Friend WithEvents txtSHDAT As TextBox
    Friend WithEvents txtSHNAM As TextBox
    Friend WithEvents txtSHGH As TextBox
    Friend WithEvents Label38 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents TextBox38 As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TextBox36 As TextBox
    Friend WithEvents TextBox37 As TextBox
    Friend WithEvents Label37 As Label
    Friend WithEvents txtGGXH As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkView As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtJYRQ As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents BorrowedCountBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSJRQ As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DeptNameBox As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbYT As System.Windows.Forms.ComboBox
    Friend WithEvents txtGHRQ As System.Windows.Forms.TextBox
    Friend WithEvents btnGHRQ As System.Windows.Forms.Button
    Friend WithEvents btnJYRQ As System.Windows.Forms.Button
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents tvData As System.Windows.Forms.TreeView
    Friend WithEvents txtTYPID As System.Windows.Forms.TextBox
    Friend WithEvents txtTYPBH As System.Windows.Forms.TextBox
    Friend WithEvents txtEMPMC As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents button5 As System.Windows.Forms.Button
    Friend WithEvents txtJE As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtDJ As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents txtMEMO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txt2CZ As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents txt2JZ As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents txt2ZJ As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents txt2YZ As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents picPhoto As System.Windows.Forms.PictureBox
    Friend WithEvents ofdForm As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt1DJ As System.Windows.Forms.TextBox
    Friend WithEvents txt1JE As System.Windows.Forms.TextBox
    Friend WithEvents txt1SL As System.Windows.Forms.TextBox
    Friend WithEvents UnitPriceComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents QuantityComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents AmountComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents DepartmentComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents btnLJBX As System.Windows.Forms.Button
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents btn1BFQL As System.Windows.Forms.Button
    Friend WithEvents AssetCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents btnXcg As System.Windows.Forms.Button
    Friend WithEvents txtZCID As System.Windows.Forms.TextBox
    Friend WithEvents txtEMPID As System.Windows.Forms.TextBox
    Friend WithEvents txtEMPBH As System.Windows.Forms.TextBox
    Friend WithEvents DepartmentCodeBox As System.Windows.Forms.TextBox
    Friend WithEvents txtBMID As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ReturnQuantityBox As System.Windows.Forms.TextBox

End Class
