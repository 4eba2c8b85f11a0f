Namespace Global.ComTeacher

    ''' <summary>
    ''' 採用観点の評価基準（M_SAIYO_KANTEN の1行）。TestKbn 1 はテスト、2 は補助簿。
    ''' RitsuA / RitsuB は A・B の基準(%)、TestOmomi / HojoOmomi はテストと補助簿の重み。
    ''' </summary>
    Public Class TC_SAIYOKANTEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        'テスト区分
        Public Property TestKbn As Integer = -1
        '観点コード
        Public Property KantenCd As Integer = -1
        '基準
        Public Property RitsuA As Integer = -1
        ''' <summary>
        ''' RitsuA and RitsuB both start at -1, not 0, so an object that was never filled still
        ''' differs from a real 0% threshold.
        ''' </summary>
        Public Property RitsuB As Integer = -1
        '重み
        Public Property TestOmomi As Decimal = -1
        ''' <summary>
        ''' The two weights are Decimal and also default to -1; all four rate and weight fields are
        ''' listed in 列, so they are written by updateM_SAIYO_KANTEN.
        ''' </summary>
        Public Property HojoOmomi As Decimal = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_SAIYO_KANTEN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "TestKbn", "KantenCd", _
                                                 "RitsuA", "RitsuB", "TestOmomi", "HojoOmomi"}
        ''' <summary>M_SAIYO_KANTEN のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "TestKbn", "KantenCd"}

        '更新処理
        Public Sub updateM_SAIYO_KANTEN(ByVal prmDB As ComLib.DB.clsDB)
            ' キー is the first six names of 列, so the row is identified by teacher, grade, term,
            ' subject, test kind and viewpoint, and the rates and weights are the non-key columns
            ' handed to WriteRow together with DelFlg.
            TCDB.WriteRow(prmDB, "M_SAIYO_KANTEN", Me, 列, キー, DelFlg)
            ' The flags are reset only after WriteRow returns; if it throws, AddFlg keeps its
            ' initial 1 and ModFlg its earlier value.
            AddFlg = 0
            ModFlg = 0
        End Sub
    End Class

End Namespace
