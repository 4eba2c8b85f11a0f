' Holds public list properties for individual data, a keypad field whose events the form can
' handle, and write-only settings that store an input mode and code in private fields.
Imports ComTangen


Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

#Region "宣言"

    '個人
    Public Property L_FX_SYOSETSUMON As LIST_FX_SYOSETSUMON
    Public Property L_FX_SYOSETSUMON_GAKUTORE As LIST_FX_SYOSETSUMON_GAKUTORE


    'テンキー
    Private WithEvents _ComTenkeySyo As ComTenkeySyo


#End Region


#Region "プロパティ"

    'テンキーに渡される入力モード
    Public WriteOnly Property InputMode As 入力モード
        Set(value As 入力モード)
            _InputMode = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only, so callers can set the code but cannot read it back through this property.
    ''' </summary>
    Public WriteOnly Property TangenCd As String
        Set(value As String)
            _TangenCd = value
        End Set
    End Property


#End Region


End Class
