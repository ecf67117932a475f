' Designer half of a form derived from ufrmTabOne, declaring its OLE DB commands, data adapter and
' labels as WithEvents fields, plus three string fields.
Imports MYLIBV2
Imports FrameworkUI
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ufrmZclist2
    Inherits ufrmTabOne

    'Windows 窗体设计器所必需的

    Friend WithEvents OleDbCommand8 As System.Data.OleDb.OleDbCommand
    Friend WithEvents adtDetn As System.Data.OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand9 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand10 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand11 As System.Data.OleDb.OleDbCommand
    Friend WithEvents OleDbCommand12 As System.Data.OleDb.OleDbCommand
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label

    Private firstID As String
    Private firstPH As String
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it work before any
    ''' assignment.
    ''' </summary>
    Dim thisFile As String = ""

    ''' <summary>
    ''' The WithEvents fields stay Nothing until InitializeComponent runs, so any code that uses
    ''' them belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
