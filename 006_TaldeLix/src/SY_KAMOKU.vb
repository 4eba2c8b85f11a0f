''' <summary>
''' Holds one subject's settings: its code, name, text and background colors as RGB components,
''' display order, a use flag for each grade 1 to 6, and a deletable flag. ForeColor and BackColor
''' build Color values from the stored components. Both CheckUse overloads copy the grade flags into
''' a six-entry array indexed by grade minus one.
''' </summary>
Public Class SY_KAMOKU

    Public Property SubjectCd As Integer = -1            '【KEY】科目コード
    Public Property SubjectNm As String = String.Empty  '科目名
    Public Property Kyokasho As Integer = 0             '教科書フラグ
    Public Property FORECOLOR_R As Integer = 0          '文字色R
    Public Property FORECOLOR_G As Integer = 0          '文字色G
    Public Property FORECOLOR_B As Integer = 0          '文字色B
    Public Property BACKCOLOR_R As Integer = 255        '背景色R
    Public Property BACKCOLOR_G As Integer = 255        '背景色G
    Public Property BACKCOLOR_B As Integer = 255        '背景色B
    Public Property Sort As Integer = 0                 '表示順
    Public Property Use1 As Integer = 0                 '使用学年　１年生
    Public Property Use2 As Integer = 0                 '使用学年　２年生
    Public Property Use3 As Integer = 0                 '使用学年　３年生
    Public Property Use4 As Integer = 0                 '使用学年　４年生
    Public Property Use5 As Integer = 0                 '使用学年　５年生
    Public Property Use6 As Integer = 0                 '使用学年　６年生
    Public Property Deleteable As Integer = 0           '削除可能フラグ

    ''' <summary>
    ''' 文字色
    ''' </summary>
    Public ReadOnly Property ForeColor() As Color
        Get
            ' Uses full alpha, so the color is always opaque; each component must lie in 0 to 255
            ' or FromArgb throws ArgumentException.
            Return Color.FromArgb(FORECOLOR_R, FORECOLOR_G, FORECOLOR_B)
        End Get
    End Property

    ''' <summary>
    ''' 背景色
    ''' </summary>
    Public ReadOnly Property BackColor() As Color
        Get
            Return Color.FromArgb(BACKCOLOR_R, BACKCOLOR_G, BACKCOLOR_B)
        End Get
    End Property

    ''' <summary>
    ''' 指定した学年で使用する科目かをチェック
    ''' </summary>
    Public Function CheckUse(ByVal prmNen As Integer) As Boolean

        'Me.Use1 ..ということを避ける(変数化)
        Dim UseWk() As Integer = {Use1, Use2, Use3, Use4, Use5, Use6}

        ' prmNen must be 1 to 6 or the index is out of range; only the value 1 counts as in use,
        ' so Use3 = 2 makes CheckUse(3) return False.
        If UseWk(prmNen - 1) = 1 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' 指定した学年(リスト)の内１つでも使用可能かをチェック
    ''' </summary>
    Public Function CheckUse(ByVal lstNen As List(Of Integer)) As Boolean

        'Me.Use1 ..ということを避ける(変数化)
        Dim UseWk() As Integer = {Use1, Use2, Use3, Use4, Use5, Use6}

        ' Returns on the first grade marked 1; an empty list returns False.
        For Each nen In lstNen
            If UseWk(nen - 1) = 1 Then
                Return True
            End If
        Next

        Return False

    End Function

    Public Overrides Function ToString() As String
        Return SubjectNm
    End Function
End Class
