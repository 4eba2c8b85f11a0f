''' <summary>
''' Describes one column: the TC_TANGEN, TC_HOJOBO, TC_KANTEN and SY_KANTEN records it draws on, its
''' kind, and its placement by index, start index, span, break and right border. The last three enum
''' members are aliases sharing the first three members' values.
''' </summary>
Public Class ColInfo
    Enum Enum列種類
        単元観点
        態度
        合計
        到達率
        評価

        '呼び出し側が使う名前（同じ値）
        単元 = 単元観点
        他 = 態度
        得点 = 合計
    End Enum


    Public Property TC_TANGEN As ComTeacher.TC_TANGEN
    Public Property TC_HOJOBO As ComTeacher.TC_TANGEN_HOJO
    Public Property TC_KANTEN As ComTeacher.TC_KANTEN
    Public Property SY_KANTEN As TaldeLix.SY_KANTEN

    Public Property ColType As Enum列種類

    Public Property Break As Boolean = False

    Public Property ColSpan As Integer = 1

    Public Property ColIndex As Integer = 0
    Public Property StartIndex As Integer = 0

    Public Property RightLine As Boolean = False
End Class
