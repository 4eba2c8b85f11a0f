''' <summary>
''' Describes one validation rule for the cell at Row and Col: a validation kind plus the single
''' parameter that kind needs. The constructor records the kind and position and routes its untyped
''' option into the one matching field, so every other parameter field keeps its default.
''' </summary>
Public Class ValidationInfo
    Enum EnumValidationType
        得点
        評価
        評定
        生活
        文字数上限
        特別活動項目
        特別活動評価

        '呼び出し側が使う名前（同じ値）
        IntegerRange = 得点
        ''' <summary>
        ''' These aliases hold the same values as the Japanese members, so comparing or switching on
        ''' either spelling gives the same result.
        ''' </summary>
        HyokaDankai = 評価
        HyoteiDankai = 評定
        Seikatu = 生活
        TextLength = 文字数上限
        TokubetuKatudo = 特別活動項目
        SankaJigyo = 特別活動評価
    End Enum

    Public Property ValidationType As EnumValidationType
    Public Property Row As Integer = 0
    Public Property Col As Integer = 0
    Public Property Haiten As Integer = 0
    Public Property HyokaDankai As Integer = 3
    Public Property HyoteiDankai As Integer = 3
    Public Property Seikatu As String = String.Empty
    Public Property MaxLength As Integer = 0
    Public Property TokubetuKatudo As String = String.Empty


    ''' <summary>
    ''' prmOption is cast by prmType: Integer for 得点, 評価, 評定 and 文字数上限, String for 生活 and 特別活動項目,
    ''' and ignored for 特別活動評価. Other fields keep their defaults, e.g. HyokaDankai stays 3.
    ''' </summary>
    Public Sub New(ByVal prmType As EnumValidationType, ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal prmOption As Object)
        ' CType converts Nothing to 0 for the Integer branches, and throws when the option cannot
        ' convert to the expected type.
        Select Case prmType
            Case EnumValidationType.得点
                Me.Haiten = CType(prmOption, Integer)
            Case EnumValidationType.評価
                Me.HyokaDankai = CType(prmOption, Integer)
            Case EnumValidationType.評定
                Me.HyoteiDankai = CType(prmOption, Integer)
            Case EnumValidationType.生活
                Me.Seikatu = CType(prmOption, String)
            Case EnumValidationType.文字数上限
                Me.MaxLength = CType(prmOption, Integer)
            Case EnumValidationType.特別活動項目
                Me.TokubetuKatudo = CType(prmOption, String)
            ' This kind takes no parameter, so the branch sets nothing.
            Case EnumValidationType.特別活動評価

        End Select

        ' Kind and position are assigned for every type, including ones no branch matches.
        Me.ValidationType = prmType
        Me.Row = prmRow
        Me.Col = prmCol
    End Sub

End Class
