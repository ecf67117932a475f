Namespace Global.Model
    ''' <summary>The edit engine of a module form (TFrmEdit of ufrmFindOne and ufrmRepOne).</summary>
    Public Interface IEditForm
        ''' <summary>
        ''' Every member except FindData returns a Boolean; the implementing edit form gives each
        ''' result its meaning.
        ''' </summary>
        Function AddData(ByVal blCopy As Boolean) As Boolean
        Function LookFlow(ByVal modelBH As Long, ByVal intSYSBH As Long) As Boolean
        ''' <summary>
        ''' ChkData and UnChkData receive the control the action came from.
        ''' </summary>
        Function ChkData(ByVal conTmp As Control) As Boolean
        Function UnChkData(ByVal conTmp As Control) As Boolean
        Function DelData(ByVal intBH As Long) As Boolean
        Function ExpData(ByVal intBH As Long, ByVal grdView As DataGridView) As Boolean
        ''' <summary>
        ''' This is the only member that returns a String; isMain is optional and defaults to True.
        ''' </summary>
        Function FindData(ByVal intBH As Long, Optional ByVal isMain As Boolean = True) As String
        Function ImpData(ByVal intBH As Long) As Boolean
        Function ModData(ByVal intBH As Long) As Boolean
        ''' <summary>
        ''' lockTab is optional and defaults to Nothing.
        ''' </summary>
        Function PrtData(ByVal intBH As Long, Optional ByVal lockTab As DataTable = Nothing) As Boolean
        Function SavData(ByVal intBH As Long) As Boolean
        Function SysSetup() As Boolean
        Function SavFormat(ByVal blDel As Boolean, ByVal grdView As DataGridView) As Boolean
        Function RefreshScreen() As Boolean
    End Interface
End Namespace
