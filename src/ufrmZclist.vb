<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ufrmZclist
    Inherits ufrmTabOne

    'Required by the Windows Form Designer

    Friend WithEvents picPhoto As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' WithEvents lets any method that declares Handles on these fields receive their events. If a
    ''' field is later given a different control, the handlers move from the old control to the new
    ''' one.
    ''' </summary>
    Friend WithEvents btnPic As System.Windows.Forms.Button
    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, and FileName holds a chosen path only when it
    ''' returns DialogResult.OK, so code reading it should check that result first.
    ''' </summary>
    Friend WithEvents ofdForm As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Text on these boxes is always a String, so arithmetic on their values needs an explicit
    ''' conversion, and an empty or non-numeric entry makes a strict parse fail.
    ''' </summary>
    Friend WithEvents txt1JZ As System.Windows.Forms.TextBox
    Friend WithEvents txt1DJ As System.Windows.Forms.TextBox
    Friend WithEvents txt1JE As System.Windows.Forms.TextBox
    Friend WithEvents txt1SL As System.Windows.Forms.TextBox
    ''' <summary>
    ''' SelectedItem is Nothing and SelectedIndex is -1 when no entry is chosen. With an editable
    ''' DropDownStyle, Text can hold a value that matches no listed item.
    ''' </summary>
    Friend WithEvents FhdjCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents FhjzCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents FhslCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents FhjeCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents CfddCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents ZcytCombo As System.Windows.Forms.ComboBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents LjbxButton As System.Windows.Forms.Button
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents btn1BFQL As System.Windows.Forms.Button
    Friend WithEvents Label86 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage is shown only after it is added to a TabControl's TabPages collection.
    ''' </summary>
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents btnRecount As System.Windows.Forms.Button
    ''' <summary>
    ''' When a grid is bound to a DataTable, edits change that table's rows in memory only, and they
    ''' reach the database when an adapter's Update is called with the table.
    ''' </summary>
    Friend WithEvents ContactGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Fill runs the SelectCommand, opening a closed connection and closing it again afterwards.
    ''' Update sends each changed row through the insert, update or delete command matching its
    ''' RowState.
    ''' </summary>
    Friend WithEvents DetailAdapter As System.Data.OleDb.OleDbDataAdapter
    ''' <summary>
    ''' OLE DB commands bind parameters by position, not by name, so each Parameters collection must
    ''' follow the order of the ? placeholders in its CommandText.
    ''' </summary>
    Friend WithEvents OleDbCommand5 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand6 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand7 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents adtDetn As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents DetailGrid As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Child controls of a Panel move with it and are hidden whenever the panel's Visible is False.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents JtqjButton As System.Windows.Forms.Button
    ''' <summary>
    ''' This date arrives as free text, so converting it to a Date depends on the current culture's
    ''' format and fails on an empty or malformed entry.
    ''' </summary>
    Friend WithEvents JtqjDateBox As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents btnAllBY As System.Windows.Forms.Button
    Friend WithEvents btn3BY As System.Windows.Forms.Button
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label

    ''' <summary>
    ''' Starting this as "" rather than Nothing means instance members such as Length can be called
    ''' on it before any assignment without a NullReferenceException.
    ''' </summary>
    Private thisFile As String = ""

    ''' <summary>
    ''' Keep InitializeComponent first. The WithEvents fields above have no initial value, so any
    ''' setup that reads or wires a control has to come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
