''' <summary>
''' Describes one content item for a year and grade: its aim text, an ID, a full name and a shorter
''' display name. Unlike most neighbouring classes, its numeric fields default to 0, not -1.
''' </summary>
Public Class SY_DOTOKU_NAIYO_KOMOKU
    Public Property NENDO() As Integer = 0                                              '年度
    Public Property NEN() As Integer = 0                                                '学年
    Public Property NERAI() As String = String.Empty                                    'ねらい
    Public Property ID() As Integer = 0                                                 'ＩＤ
    Public Property NAME() As String = String.Empty                                     '名称
    Public Property NAME_SHORT() As String = String.Empty                               '表示名称
End Class
