Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生情報（M_SENSEI の1行）。
    ''' F1〜F3 / T1〜T3 は各学期の開始月・終了月（4月を1とする年度内の月番号、未設定は -1）。
    ''' </summary>
    Public Class TC_INFO
        '先生ID
        Public Property TeacherId As String = String.Empty
        '先生名
        Public Property TeacherNm As String = String.Empty
        '先生区分
        Public Property TeacherKbn As Integer = -1
        'パスワード
        Public Property Password As String = String.Empty
        '秘密の質問
        Public Property SecretCd As Integer = -1
        '秘密の質問の答え
        Public Property Answer As String = String.Empty
        '学期制
        Public Property Gakisei As Integer = -1
        '学期の開始月・終了月
        Public Property F1 As Integer = -1
        ''' <summary>
        ''' End months are paired with the start months; each -1 is replaced on its own in EndMonth,
        ''' so a set F1 can pair with the default end month 4.
        ''' </summary>
        Public Property T1 As Integer = -1
        Public Property F2 As Integer = -1
        Public Property T2 As Integer = -1
        Public Property F3 As Integer = -1
        Public Property T3 As Integer = -1
        'アイコン(ファイル名)
        Public Property Icon As String = String.Empty
        '児童ID連番
        Public Property JidoIdSbn As Integer = 0
        'クラスID連番
        Public Property ClassIdSbn As Integer = 0
        '出席番号の任意反映
        Public Property NiniHanei As Integer = 0
        'データ削除済み
        Public Property DataDel As Integer = 0
        '全校集計のマスク
        Public Property Security As Integer = 0
        '書出し時の日付なし
        Public Property TimeStamp As Integer = 0
        '現在の学期・クラス・学年
        Public Property NGaki As Integer = -1
        ''' <summary>
        ''' These hold the class and grade currently in use, are saved as columns of M_SENSEI, and
        ''' start empty or -1.
        ''' </summary>
        Public Property NowClassId As String = String.Empty
        Public Property NowNen As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1

        ''' <summary>M_SENSEI の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "TeacherNm", "TeacherKbn", "Password", "SecretCd", "Answer", _
                                                 "Gakisei", "F1", "T1", "F2", "T2", "F3", "T3", "Icon", _
                                                 "JidoIdSbn", "ClassIdSbn", "NiniHanei", "DataDel", "Security", "TimeStamp", _
                                                 "NGaki", "NowClassId", "NowNen"}
        ''' <summary>M_SENSEI のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId"}

        ''' <summary>
        ''' 学期の開始月。未設定の学期は3学期制の既定(1・5・10)、年間などは 1。
        ''' </summary>
        Public Function StartMonth(ByVal prmGaki As Integer) As Integer
            ' Example: with F2 = -1 term 2 starts in month 5; with F2 = 6 it starts in month 6. A
            ' term number of 0 or 4 gives 1, the first month of the year.
            Select Case prmGaki
                Case 1
                    Return If(F1 = -1, 1, F1)
                Case 2
                    Return If(F2 = -1, 5, F2)
                Case 3
                    Return If(F3 = -1, 10, F3)
                Case Else
                    Return 1
            End Select
        End Function

        ''' <summary>
        ''' 学期の終了月。未設定の学期は3学期制の既定(4・9・12)、年間などは 12。
        ''' </summary>
        Public Function EndMonth(ByVal prmGaki As Integer) As Integer
            ' Example: with T3 = -1 term 3 ends in month 12. Any term number outside 1 to 3 gives
            ' 12, so it covers the whole year together with StartMonth.
            Select Case prmGaki
                Case 1
                    Return If(T1 = -1, 4, T1)
                Case 2
                    Return If(T2 = -1, 9, T2)
                Case 3
                    Return If(T3 = -1, 12, T3)
                Case Else
                    Return 12
            End Select
        End Function

        '更新処理
        Public Sub updateM_SENSEI(ByVal prmDB As ComLib.DB.clsDB)
            ' This only passes the call on, so the two method names act the same.
            Call UpdateData(prmDB)
        End Sub

        ''' <summary>
        ''' この先生の行を書き込む（あれば入れ替える）。
        ''' </summary>
        Public Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)
            ' M_SENSEI is keyed by TeacherId alone, so there is one row per teacher. This class
            ' has no DelFlg, so 0 is passed where other classes pass theirs.
            TCDB.WriteRow(prmDB, "M_SENSEI", Me, 列, キー, 0)
            'フラグを戻す
            AddFlg = 0
            ' The flags are reset only after WriteRow returns; if it throws, they keep their
            ' earlier values and the row still counts as unsaved.
            ModFlg = 0
        End Sub

    End Class

End Namespace
