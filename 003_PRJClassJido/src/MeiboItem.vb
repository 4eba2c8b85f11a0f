''' <summary>
''' 名簿選択コンボの一行。読み込み元のデータベースのクラス（全校管理は年度・学年）と、
''' どの一覧（クラス・学年・全校管理）に出しているかを持つ。
''' </summary>
Public Class MeiboItem

    Public Property TeacherId As String = String.Empty
    Public Property TeacherNm As String = String.Empty
    Public Property ClassId As String = String.Empty
    ''' <summary>
    ''' Nendo and Nen start at -1, so an item whose year or grade is never set displays "-1年度 -1年"
    ''' in the combo.
    ''' </summary>
    Public Property Nendo As Integer = -1
    Public Property Nen As Integer = -1
    Public Property Kumi As String = String.Empty
    ''' <summary>
    ''' In the grade list, 0 shows only year and grade, and any other value also adds the teacher
    ''' name.
    ''' </summary>
    Public Property ClassKbn As Integer = 0

    ''' <summary>読み込み元の種類</summary>
    Public Property LoadDataType As MeiboCreatror.LoadDataType = MeiboCreatror.LoadDataType.未選択

    ''' <summary>出している一覧の種類（MeiboCreatror.SetComboBox が設定する）</summary>
    Public Property ListType As MeiboCreatror.ClassListType = MeiboCreatror.ClassListType.クラス

    ''' <summary>
    ''' コンボの表示。クラスは「年度 学年組 先生」、学年と全校管理は「年度 学年」（担任以外の学年は先生も）。
    ''' </summary>
    Public Overrides Function ToString() As String
        Select Case ListType
            Case MeiboCreatror.ClassListType.クラス
                Return String.Format("{0}年度 {1}年{2}組 {3}先生", Nendo, Nen, Kumi, TeacherNm)
            Case MeiboCreatror.ClassListType.学年
                If ClassKbn <> 0 Then
                    Return String.Format("{0}年度 {1}年 {2}先生", Nendo, Nen, TeacherNm)
                End If
                Return String.Format("{0}年度 {1}年", Nendo, Nen)
            ' Every list type other than class and grade, including 全校管理, ignores ClassKbn and
            ' never shows the teacher.
            Case Else
                Return String.Format("{0}年度 {1}年", Nendo, Nen)
        End Select
    End Function

End Class
