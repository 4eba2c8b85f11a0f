Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生が使う単元（M_TANGEN の1行）。教科書の単元（S_TANGEN）を写したものと自作の単元(JisakuFlg 1)がある。
    ''' Gaki 0 や HoryuFlg 1 は保留の単元。HaitenGoukei 以下は画面・集計で使うだけの値で、保存しない。
    ''' </summary>
    Public Class TC_TANGEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '単元名
        Public Property TangenNm As String = String.Empty
        '単元区分
        Public Property TangenKbn As Integer = -1
        '自作フラグ
        Public Property JisakuFlg As Integer = 0
        '入力状態
        Public Property Status As Integer = 0
        '言語
        Public Property Gengo As Integer = 0
        '保留フラグ
        Public Property HoryuFlg As Integer = 0
        '重要度(%)
        Public Property OmomiRitsu As Integer = 100
        '並び順
        Public Property Sort As Integer = 0
        'ねらい
        Public Property Nerai As String = String.Empty
        '態度フラグ
        Public Property TaidoFlg As Integer = 0
        '配点の合計（集計用）
        Public Property HaitenGoukei As Integer = 0
        ''' <summary>
        ''' HaitenGoukei and BaseHaitenGoukei are not in 列, so totals set during aggregation never
        ''' reach M_TANGEN through updateM_TANGEN.
        ''' </summary>
        Public Property BaseHaitenGoukei As Integer = 0
        'ミニテストの重み（集計用）
        Public Property MiniTestOmomi As Decimal = 0
        '画面の表示用
        Public Property UseMark As Boolean = False
        ''' <summary>
        ''' UseMark and DataExist are also absent from 列 and start as False on each new object.
        ''' </summary>
        Public Property DataExist As Boolean = False
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>
        ''' 単元コンボの表示（単元名）
        ''' </summary>
        Public Overrides Function ToString() As String
            ' Returning only the name lets a combo box filled with TC_TANGEN objects show the unit
            ' name; an empty TangenNm shows a blank entry.
            Return TangenNm
        End Function

        ''' <summary>M_TANGEN の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "Gaki", "SubjectCd", "TangenCd", "TangenNm", "TangenKbn", _
                                                 "JisakuFlg", "Status", "Gengo", "HoryuFlg", "OmomiRitsu", "Sort", "Nerai", "TaidoFlg"}
        ''' <summary>M_TANGEN のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Nendo", "Nen", "SubjectCd", "TangenCd"}

        ''' <summary>
        ''' 単元の識別（単元コード）
        ''' </summary>
        Public ReadOnly Property TangenId As String
            Get
                ' Read-only alias of TangenCd: changing TangenCd changes this value too.
                Return TangenCd
            End Get
        End Property

        ''' <summary>
        ''' この単元に観点があるか（TCN の観点一覧で見る）
        ''' </summary>
        Public Function ExistKanten(ByVal prmTCN As TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As Boolean
            ' The caller's term, subject and viewpoint plus this unit's own TangenCd go to
            ' FindList on the TCN viewpoint list; the result is True when at least one entry
            ' matches, and Nen is not part of the lookup.
            Return prmTCN.L_TC_KANTEN.FindList(prmGaki, prmSubjectCd, TangenCd, prmKantenCd).Count > 0
        End Function

        '更新処理
        Public Sub updateM_TANGEN(ByVal prmDB As ComLib.DB.clsDB)
            ' キー has no Gaki, so the row is identified by teacher, year, grade, subject and code;
            ' moving a unit to another term keeps the same key, while changing TangenCd gives a
            ' different one.
            TCDB.WriteRow(prmDB, "M_TANGEN", Me, 列, キー, DelFlg)
            ' AddFlg and ModFlg are cleared only after WriteRow returns, so an exception leaves
            ' them as they were.
            AddFlg = 0
            ModFlg = 0
        End Sub
    End Class

End Namespace
