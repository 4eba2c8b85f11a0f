Namespace Global.ComTeacher

    ''' <summary>
    ''' 学期・教科ごとに採用したテストとその扱い（M_SAIYO の1行）。
    ''' </summary>
    Public Class TC_SAIYO
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        'テストコード
        Public Property TestCd As String = String.Empty
        'Pテスト・Vテストの反映
        Public Property PHanFlg As Integer = -1
        ''' <summary>
        ''' PHanFlg and VHanFlg say whether the P test and the V test are reflected; -1 means unset.
        ''' </summary>
        Public Property VHanFlg As Integer = -1
        'Pテスト・Vテストの重み
        Public Property POmomiFlg As Integer = -1
        ''' <summary>
        ''' The weight rate pairs with POmomiFlg, and the V test has the same pair.
        ''' </summary>
        Public Property POmomiRitsu As Integer = -1
        Public Property VOmomiFlg As Integer = -1
        Public Property VOmomiRitsu As Integer = -1
        '一律の重み
        Public Property IchiritsuFlg As Integer = -1
        ''' <summary>
        ''' Omomi is the uniform weight used with IchiritsuFlg.
        ''' </summary>
        Public Property Omomi As Integer = -1
        '補助簿の入力区分・換算点・満点
        Public Property NyuryokuKbn As Integer = -1
        ''' <summary>
        ''' KanA to KanC are the points converted for each grade, and Manten is the full mark for
        ''' the supplementary book.
        ''' </summary>
        Public Property KanA As Integer = -1
        Public Property KanB As Integer = -1
        Public Property KanC As Integer = -1
        Public Property Manten As Integer = -1
        ''' <summary>
        ''' HojoboGengo is saved as the last column in 列.
        ''' </summary>
        Public Property HojoboGengo As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_SAIYO の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd", "TestCd", "PHanFlg", "VHanFlg", _
                                                 "POmomiFlg", "POmomiRitsu", "VOmomiFlg", "VOmomiRitsu", "IchiritsuFlg", "Omomi", _
                                                 "NyuryokuKbn", "KanA", "KanB", "KanC", "Manten", "HojoboGengo"}
        ''' <summary>M_SAIYO のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Nen", "Gaki", "SubjectCd"}

        '更新処理
        Public Sub updateM_SAIYO(ByVal prmDB As ComLib.DB.clsDB)
            ' The key is TeacherId, Nen, Gaki and SubjectCd, so there is one test per subject per
            ' term; TestCd is not in the key, so choosing another test rewrites the same row.
            TCDB.WriteRow(prmDB, "M_SAIYO", Me, 列, キー, DelFlg)
            AddFlg = 0
            ' The flags are cleared only after WriteRow returns.
            ModFlg = 0
        End Sub
    End Class

End Namespace
