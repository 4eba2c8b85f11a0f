Namespace Global.ComTeacher

    ''' <summary>
    ''' 単元の小設問（M_TANGEN_SYO の1行）。大設問・中設問・小設問の見出しと観点・配点・導入順。
    ''' </summary>
    Public Class TC_TANGEN_SYO
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '連番
        Public Property RenNo As Integer = -1
        '設問
        Public Property Daisetsu As String = String.Empty
        ''' <summary>
        ''' Daisetsu, Cyusetsu and Syosetsu are the three heading levels, all starting as empty
        ''' strings.
        ''' </summary>
        Public Property Cyusetsu As String = String.Empty
        Public Property Syosetsu As String = String.Empty
        '観点コード・配点・導入順
        Public Property KantenCd As Integer = -1
        ''' <summary>
        ''' Haiten starts at 0, while KantenCd and Nyujun start at -1.
        ''' </summary>
        Public Property Haiten As Integer = 0
        Public Property Nyujun As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_TANGEN_SYO の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "TangenCd", "RenNo", "Daisetsu", "Cyusetsu", _
                                                 "Syosetsu", "KantenCd", "Haiten", "Nyujun"}
        ''' <summary>M_TANGEN_SYO のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Nen", "SubjectCd", "TangenCd", "RenNo"}

        '更新処理
        Public Sub updateM_TANGEN_SYO(ByVal prmDB As ComLib.DB.clsDB)
            ' キー leaves out Gaki, so within one teacher, grade, subject and unit, RenNo alone
            ' separates the questions; Gaki is written only as an ordinary column.
            TCDB.WriteRow(prmDB, "M_TANGEN_SYO", Me, 列, キー, DelFlg)
            ' Only AddFlg is reset after the write; there is no ModFlg here, and DelFlg keeps the
            ' value that was passed.
            AddFlg = 0
        End Sub
    End Class

End Namespace
