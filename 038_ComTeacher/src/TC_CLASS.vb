Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生のクラス（M_CLASS の1行に、担任の先生名・先生区分と児童数を加えたもの）。
    ''' ZenkoSyuuan と JD_BASE は全校週案の学級コンボで使う画面上だけの値。
    ''' </summary>
    Public Class TC_CLASS
        'クラスID
        Public Property ClassId As String = String.Empty
        '年度
        Public Property Nendo As Integer = -1
        '学年
        Public Property Nen As Integer = -1
        '組
        Public Property Kumi As String = String.Empty
        'クラス区分
        Public Property ClassKbn As Integer = -1
        '先生ID
        Public Property TeacherId As String = String.Empty
        '教科コード（少人数・専科のクラス）
        Public Property SubjectCd As Integer = -1
        'クラス番号
        Public Property ClassNo As Integer = -1
        '先生名（M_SENSEI）
        Public Property TeacherNm As String = String.Empty
        '先生区分（M_SENSEI）
        Public Property TeacherKbn As Integer = -1
        '児童数（D_JIDO_CLASS）
        Public Property Ninzu As Integer = 0
        '全校週案の表示
        Public Property ZenkoSyuuan As Boolean = False
        '全校週案で児童ごとに並べるときの児童（ComClass.JD_BASE）
        Public Property JD_BASE As Object = Nothing

        ''' <summary>
        ''' 学級コンボの表示。児童の行は児童名、全校週案の行は先生名を付ける。
        ''' </summary>
        Public Overrides Function ToString() As String
            ' A child row takes precedence. When JD_BASE is set, the child's name is shown
            ' regardless of ZenkoSyuuan, Nen or Kumi.
            If JD_BASE IsNot Nothing Then
                ' JD_BASE is typed Object, so Name is resolved late at run time. The object
                ' assigned must have a Name member, or this call fails.
                Return JD_BASE.Name
            End If
            ' Class rows show grade and class. For example, Nen 3 and Kumi "2" give "3年2組".
            Dim ret As String = Nen.ToString & "年" & Kumi & "組"
            ' Only whole-school weekly plan rows get the teacher name appended. Other class rows
            ' stay as grade and class.
            If ZenkoSyuuan Then
                ' A space separates class and teacher, giving "3年2組 " followed by TeacherNm. If
                ' TeacherNm is empty, the trailing space remains.
                ret &= " " & TeacherNm
            End If
            ' The string is returned as the combo box display text.
            Return ret
        End Function
    End Class

End Namespace
