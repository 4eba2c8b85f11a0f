' Loads S_KANTEN rows into the FX_KANTEN list LIST when the object is built, and answers every
' later lookup from that in-memory list instead of querying again. FindList and FindData write
' their criteria into the shared _FindStructure and then pass Find to List.FindAll, so the
' criteria must be set before each FindAll. The averaging methods take rows for the global G_Nendo
' from FindList and remove excluded rows from that copy. They weight AvgAll and Haiten by the
' OmomiRitsu of the matching TC_TANGEN from the passed TCN, then either sum the points or return a
' percentage, with -1 meaning no result.
Imports ComLib.DB
Imports ComShare

''' <summary>
''' Within this class LIST is built only by SelectList, which only the constructors call, so it
''' holds the data as of construction unless a caller assigns LIST.
''' </summary>
Public Class LIST_FX_KANTEN

    ''' <summary>クラスを保持するList</summary>
    Public Property LIST As List(Of FX_KANTEN) = Nothing

    ''' <summary>DBオブジェクト</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>Find用のパラメータをもつ変数</summary>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>Find用の構造体</summary>
    Private Structure FindStructure

        ''' <summary>
        ''' Find treats -1 in Nendo, Nyujun or KantenCd, and an empty or Nothing TangenCd, as
        ''' match-anything, so every search sets all four fields and uses those values for criteria
        ''' it does not want.
        ''' </summary>
        Dim Nendo As Integer

        Dim TangenCd As String

        Dim Nyujun As Integer

        Dim KantenCd As Integer

    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)

        Try

            '（重要）利用するDBオブジェクトを受け取っておく
            _DB = prmDB

            ' SelectList runs with its default of -1, so every S_KANTEN row is loaded.
            SelectList()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmNen As Integer)

        Try

            '（重要）利用するDBオブジェクトを受け取っておく
            _DB = prmDB

            ' A prmNen keeps only rows whose TangenCd appears in S_PAGE for tests of that Nen in
            ' S_TEST; passing -1 behaves like the one-argument constructor.
            SelectList(prmNen)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' DBから検索しListに格納
    ''' </summary>
    Private Sub SelectList(Optional ByVal prmNen As Integer = -1)

        Try

            ' A fresh list is created on each load, so rows are never appended to an earlier
            ' result.
            LIST = New List(Of FX_KANTEN)

            ' The Using block disposes the DataTable once its rows have been copied into FX_KANTEN
            ' objects.
            Using dt As DataTable = SelectData(prmNen)
                '最大分繰り返し
                For Each dr As DataRow In dt.Rows

                    '1行分の情報を保持
                    Dim sd As New FX_KANTEN

                    '取得した１レコード分の情報をこのオブジェクトに格納する
                    sd.Nendo = clsUtil.gfncNullDefInt(dr("Nendo").ToString())
                    sd.TangenCd = dr("TangenCd").ToString()
                    sd.Nyujun = clsUtil.gfncNullDefInt(dr("Nyujun").ToString())
                    ' The KantenCd column is stored as PKantenCd and RyoikiCd as CKantenCd, while
                    ' the searches and averages below read the KantenCd property of FX_KANTEN.
                    sd.PKantenCd = clsUtil.gfncNullDefInt(dr("KantenCd").ToString())
                    sd.CKantenCd = clsUtil.gfncNullDefInt(dr("RyoikiCd").ToString())
                    sd.Haiten = clsUtil.gfncNullDefInt(dr("Haiten").ToString())
                    sd.HyokaA = clsUtil.gfncNullDefInt(dr("HyokaA").ToString())
                    sd.HyokaB = clsUtil.gfncNullDefInt(dr("HyokaB").ToString())
                    sd.AvgAll = clsUtil.gfncNullDefInt(dr("AvgAll").ToString())
                    sd.Komoku1 = dr("Komoku1").ToString()
                    sd.Komoku2 = dr("Komoku2").ToString()
                    sd.Komoku3 = dr("Komoku3").ToString()
                    sd.Komoku4 = dr("Komoku4").ToString()
                    sd.Komoku5 = dr("Komoku5").ToString()

                    LIST.Add(sd)

                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データを取得し返す
    ''' </summary>
    ''' <returns>取得したレコード</returns>
    Private Function SelectData(Optional ByVal prmNen As Integer = -1) As DataTable

        Try

            'クエリー結果をDataTableに格納
            Dim dt As DataTable = Nothing

            'SELECT文の編集（エラーが出たときに見やすいように_SQL変数へ代入）
            Dim _SQL As New System.Text.StringBuilder
            _SQL.AppendLine(" SELECT ")
            _SQL.AppendLine("      Nendo")
            _SQL.AppendLine("     ,TangenCd")
            _SQL.AppendLine("     ,Nyujun")
            _SQL.AppendLine("     ,KantenCd")
            _SQL.AppendLine("     ,RyoikiCd")
            _SQL.AppendLine("     ,Haiten")
            _SQL.AppendLine("     ,HyokaA")
            _SQL.AppendLine("     ,HyokaB")
            _SQL.AppendLine("     ,AvgAll")
            _SQL.AppendLine("     ,Komoku1")
            _SQL.AppendLine("     ,Komoku2")
            _SQL.AppendLine("     ,Komoku3")
            _SQL.AppendLine("     ,Komoku4")
            _SQL.AppendLine("     ,Komoku5")
            _SQL.AppendLine(" FROM ")
            _SQL.AppendLine("     S_KANTEN ")
            _SQL.AppendLine(" WHERE ")
            ' The always-true 0 = 0 lets the optional condition start with AND whether or not it
            ' is added.
            _SQL.AppendLine("     0 = 0 ")
            If prmNen <> -1 Then
                _SQL.AppendLine(" AND ")
                ' The Nen value goes through clsUtil.gfncNullCnvInt and is concatenated into the
                ' SQL text rather than passed as a parameter.
                _SQL.AppendLine("     TangenCd IN (SELECT TangenCd FROM S_PAGE WHERE TestCd IN (SELECT TestCd FROM S_TEST WHERE Nen = " & clsUtil.gfncNullCnvInt(prmNen.ToString()) & "))")
            End If
            ' LIST keeps the DataTable's row order, so this sort decides which row FindData
            ' returns when several match.
            _SQL.AppendLine(" ORDER BY ")
            _SQL.AppendLine("      Nendo ")
            _SQL.AppendLine("     ,TangenCd ")
            _SQL.AppendLine("     ,Nyujun ")
            _SQL.AppendLine("     ,KantenCd ")
            _SQL.AppendLine("     ,RyoikiCd ")

            'SELECT文の実行
            dt = _DB.Fill(_SQL.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度の情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_KANTEN)

        Try

            ' String.Empty and -1 are match-anything values in Find, so this returns every row of
            ' the given Nendo.
            Return FindList(prmNendo, String.Empty, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度、単元コードの情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String) As List(Of FX_KANTEN)

        Try

            ' Nyujun -1 collects rows for every Nyujun of the Nendo and TangenCd, which the
            ' averaging methods rely on.
            Return FindList(prmNendo, prmTangenCd, -1)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度、単元コード、入試の情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmTangenCd As String, ByVal prmNyujun As Integer) As List(Of FX_KANTEN)

        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = prmNyujun
            ' KantenCd is reset to -1 because _FindStructure is shared with FindData, and a value
            ' left by an earlier FindData call would otherwise narrow this search.
            _FindStructure.KantenCd = -1
            Dim findResult As List(Of FX_KANTEN)

            ' FindAll returns a new list, so callers that RemoveAt from the result leave LIST
            ' unchanged.
            findResult = Me.LIST.FindAll(AddressOf Find)

            Return findResult

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度、単元コード、入試、鑑点の情報をデータベースから取得し返します
    ''' </summary>
    ''' <returns>取得した単元マスタ</returns>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTangenCd As String, ByVal prmNyujun As Integer, ByVal prmKantenCd As Integer) As FX_KANTEN

        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.Nyujun = prmNyujun
            _FindStructure.KantenCd = prmKantenCd
            Dim data As FX_KANTEN
            Dim findlist As List(Of FX_KANTEN)

            findlist = Me.LIST.FindAll(AddressOf Find)

            ' When nothing matches, a new FX_KANTEN is returned instead of Nothing, so callers can
            ' read its fields without a null check.
            If findlist.Count = 0 Then
                data = New FX_KANTEN
            Else
                ' Of several matches, the first in the ORDER BY of SelectData is returned.
                data = findlist(0)
            End If

            Return data

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索条件(_FindStructure)のとおりならTrueを返します
    ''' </summary>
    Private Function Find(ByVal x As FX_KANTEN) As Boolean

        Try

            ' Each nested test passes when the row equals the criterion or the criterion holds its
            ' match-anything value, and all four must pass for True.
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then
                If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                    If x.Nyujun = _FindStructure.Nyujun OrElse _FindStructure.Nyujun = -1 Then
                        ' KantenCd is compared through clsUtil.MatchKanten rather than with =, so
                        ' that method's rules decide which codes count as matching.
                        If clsUtil.MatchKanten(_FindStructure.KantenCd, x.KantenCd) OrElse _FindStructure.KantenCd = -1 Then
                            Return True
                        End If
                    End If
                End If
            End If
            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>指定した年間、単元コード、鑑点の正答率を計算します。</summary>
    ''' <param name="prmTCN">TCNクラス</param>
    ''' <param name="prmGaki">学年</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <returns>正答率、計算できない場合は-1が返ります</returns>
    ''' <remarks>1年のときの初年の正答率算出に使います</remarks>
    Public Function TotatuAverage(ByVal prmTCN As ComTeacher.TCN,
                                  ByVal prmGaki As Integer,
                                  ByVal prmSubjectCd As Integer,
                                  ByVal prmTangenCd As String) As Integer

        Dim TotatuPoint As Integer = 0
        Dim HaitenTotal2 As Integer = 0
        Dim DtFxKanten As List(Of FX_KANTEN) = Nothing
        Dim TcTangen As ComTeacher.TC_TANGEN = Nothing
        Dim Index As Integer

        '対象データを取得（単元コードでデータ取得）
        DtFxKanten = Me.FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd)

        ' The loop walks backwards, so RemoveAt does not shift rows that have not been checked
        ' yet.
        For Index = DtFxKanten.Count - 1 To 0 Step -1

            '除外する条件のものをListから削除
            If DtFxKanten(Index).AvgAll = -1 Then

                DtFxKanten.RemoveAt(Index)

            ElseIf prmSubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.英語) Then

                '英語の場合、英作文と記述抜き正答率は集計しない 2018.01.10
                If DtFxKanten(Index).KantenCd = 5 OrElse DtFxKanten(Index).KantenCd = 6 Then

                    ' For the subject whose code text equals the ID of 教科コード.英語, rows with
                    ' KantenCd 5 or 6 are also removed; a row already removed for AvgAll -1 never
                    ' reaches this test.
                    DtFxKanten.RemoveAt(Index)

                End If

            End If

        Next Index

        ' This returns -1 before the TC_TANGEN lookup when no row survives the filter.
        If DtFxKanten.Count = 0 Then
            Return -1
        End If

        'TC_TANGENから指定単元の重要度を取得
        TcTangen = prmTCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd)

        For Each data As FX_KANTEN In DtFxKanten

            ' Each row adds AvgAll and Haiten scaled by OmomiRitsu percent, with each value passed
            ' through ToRoundDown on its own. Every row here shares one OmomiRitsu, so the weight
            ' affects the final ratio only through that per-row rounding. Example: AvgAll 30,
            ' Haiten 50 and OmomiRitsu 50 add 15 and 25.
            TotatuPoint += CInt(clsUtil.ToRoundDown(data.AvgAll * TcTangen.OmomiRitsu / 100, 0))
            HaitenTotal2 += CInt(clsUtil.ToRoundDown(data.Haiten * TcTangen.OmomiRitsu / 100, 0))

        Next

        '正答率が0のときは-1とする
        If HaitenTotal2 = 0 Then
            ' A zero Haiten total, for example when OmomiRitsu is 0, would mean dividing by zero,
            ' so -1 is returned instead.
            Return -1
        End If

        ' VB's / divides as floating point, so the ratio is not cut to zero before the * 100.
        ' Example: totals 15 and 25 give 15 / 25 * 100 = 60.
        Return clsUtil.ToRoundDown(TotatuPoint / HaitenTotal2 * 100, 0)

    End Function

    ''' <summary>指定した年間、単元コード、鑑点の正答率を計算します。</summary>
    ''' <param name="prmTCN">TCNクラス</param>
    ''' <param name="prmGaki">学年</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <returns>正答率、計算できない場合は-1が返ります</returns>
    ''' <remarks>1年のときの初年の正答率算出に使います</remarks>
    Public Function TangenKantenTotatuAverage(ByVal prmTCN As ComTeacher.TCN,
                                              ByVal prmGaki As Integer,
                                              ByVal prmSubjectCd As Integer,
                                              ByVal prmTangenCd As String,
                                              ByVal prmKantenCd As Integer) As Integer

        Dim TotatuPoint As Integer = 0
        Dim HaitenTotal2 As Integer = 0
        Dim DtFxKanten As List(Of FX_KANTEN) = Nothing
        Dim TcTangen As ComTeacher.TC_TANGEN = Nothing
        Dim Index As Integer

        '対象データを取得（単元コードでデータ取得）
        DtFxKanten = Me.FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd)

        For Index = DtFxKanten.Count - 1 To 0 Step -1
            '除外する条件のものをListから削除
            If DtFxKanten(Index).AvgAll = -1 Then
                DtFxKanten.RemoveAt(Index)
            ElseIf clsUtil.MatchKanten(prmKantenCd, DtFxKanten(Index).KantenCd) = False Then
                ' Rows whose KantenCd fails clsUtil.MatchKanten against prmKantenCd are dropped,
                ' and this method makes no exception for KantenCd 5 or 6.
                DtFxKanten.RemoveAt(Index)
            End If
        Next Index

        If DtFxKanten.Count = 0 Then
            Return -1
        End If

        'TC_TANGENから指定単元の重要度を取得
        TcTangen = prmTCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd)

        For Each data As FX_KANTEN In DtFxKanten

            ' This uses the same per-row weighting as TotatuAverage, limited to the matched
            ' KantenCd. Example: AvgAll 40, Haiten 50 and OmomiRitsu 100 add 40 and 50.
            TotatuPoint += CInt(clsUtil.ToRoundDown(data.AvgAll * TcTangen.OmomiRitsu / 100, 0))
            HaitenTotal2 += CInt(clsUtil.ToRoundDown(data.Haiten * TcTangen.OmomiRitsu / 100, 0))

        Next

        '正答率が0のときは-1とする
        If HaitenTotal2 = 0 Then
            Return -1
        End If

        Return clsUtil.ToRoundDown(TotatuPoint / HaitenTotal2 * 100, 0)

    End Function

    ''' <summary>
    ''' 指定した年間、鑑点の、単元の重要度を考慮した達成度平均正答率を計算します。
    ''' </summary>
    ''' <returns>算出した達成度平均正答率</returns>
    Public Function TotatuAverage(ByVal prmTCN As ComTeacher.TCN,
                                  ByVal prmGaki As Integer,
                                  ByVal prmSubjectCd As Integer,
                                  ByVal prmKantenCd As Integer,
                                  ByVal blnSentakuTangen As Boolean) As Integer

        Dim TotatuPoint As Integer = 0
        Dim HaitenTotal2 As Integer = 0

        'TC_TANGEN
        For Each TcTangen As ComTeacher.TC_TANGEN In prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)

            '保留単元は処理しない
            If TcTangen.HoryuFlg = 1 Then
                ' TC_TANGEN entries with HoryuFlg 1 add nothing to either total.
                Continue For
            End If

            '選択単元のとき集計時チェックしてない場合は処理しない
            If blnSentakuTangen Then

                Dim TcSentakuTangen As ComTeacher.TC_SENTAKU_TANGEN = Nothing
                ' When blnSentakuTangen is set, a TangenCd counts only if its TC_SENTAKU_TANGEN
                ' for this subject has SelectFlg 1.
                TcSentakuTangen = prmTCN.L_TC_SENTAKU_TANGEN.FindData(prmSubjectCd, TcTangen.TangenCd)

                If TcSentakuTangen.SelectFlg <> 1 Then
                    Continue For
                End If

            End If

            ' Each TangenCd gets its own FindAll copy covering every Nyujun in G_Nendo, so
            ' removals below touch neither LIST nor other TangenCd values.
            Dim DtFxKanten As List(Of FX_KANTEN) = Me.FindList(ComShare.GL.clsGlobal.G_Nendo, TcTangen.TangenCd)
            Dim Index As Integer

            For Index = DtFxKanten.Count - 1 To 0 Step -1
                '除外する条件のものをListから削除
                If DtFxKanten(Index).AvgAll = -1 _
                    OrElse (clsUtil.MatchKanten(prmKantenCd, DtFxKanten(Index).KantenCd) = False _
                    AndAlso prmKantenCd <> -1 _
                    AndAlso prmKantenCd <> 99) Then
                    ' A row is dropped when AvgAll is -1, or when its KantenCd fails MatchKanten
                    ' against prmKantenCd; a prmKantenCd of -1 or 99 keeps every KantenCd.
                    DtFxKanten.RemoveAt(Index)
                End If

            Next Index

            '達成度平均正答率を計算していく
            If DtFxKanten.Count <> 0 Then
                For Each data As FX_KANTEN In DtFxKanten

                    ' Both totals run across all selected TangenCd values, so OmomiRitsu does
                    ' weight them against each other here. Example: A at 100 with AvgAll 40 and
                    ' Haiten 50 adds 40 and 50, and B at 50 with AvgAll 10 and Haiten 50 adds 5
                    ' and 25. The result is 45 / 75 * 100 = 60, where the unweighted result would
                    ' be 50.
                    TotatuPoint += CInt(clsUtil.ToRoundDown(data.AvgAll * TcTangen.OmomiRitsu / 100, 0))
                    HaitenTotal2 += CInt(clsUtil.ToRoundDown(data.Haiten * TcTangen.OmomiRitsu / 100, 0))

                Next
            End If

        Next

        '正答率が0のときは-1とする
        If HaitenTotal2 = 0 Then
            ' A TangenCd with no rows adds nothing rather than ending the method, so -1 comes only
            ' when the combined Haiten total is zero, including when every TangenCd was skipped.
            Return -1
        End If

        Return clsUtil.ToRoundDown(TotatuPoint / HaitenTotal2 * 100, 0)

    End Function

    ''' <summary>
    ''' 指定した年度、単元コード、入試、鑑点の得点を調べ返します。
    ''' </summary>
    ''' <returns>獲得した得点</returns>
    Public Function TokutenAverage(ByVal prmTCN As ComTeacher.TCN, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String, ByVal prmNuujun As Integer, ByVal prmKantenCd As Integer) As Integer

        Dim TcTangen As ComTeacher.TC_TANGEN = Nothing
        Dim Fx_Kanten As FX_KANTEN = Nothing

        'TC_TANGEN
        TcTangen = prmTCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd)

        'FX_KANTEN
        Fx_Kanten = Me.FindData(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd, prmNuujun, prmKantenCd)

        ' FindData matches one Nyujun and KantenCd, and a row with AvgAll -1 yields -1. Otherwise
        ' the score is AvgAll * OmomiRitsu / 100 through ToRoundDown, so AvgAll 30 at OmomiRitsu
        ' 50 gives 15.
        If Fx_Kanten.AvgAll = -1 Then
            Return -1
        End If

        '2016.06.30 四捨五入処理を除去
        Return clsUtil.ToRoundDown(Fx_Kanten.AvgAll * TcTangen.OmomiRitsu / 100, 0)

    End Function

    ''' <summary>
    ''' 指定した年度、単元コード、鑑点の、入試を総合した場合の獲得得点を調べ返します。
    ''' </summary>
    ''' <returns>獲得した得点</returns>
    Public Function TokutenAverage(ByVal prmTCN As ComTeacher.TCN,
                                   ByVal prmGaki As Integer,
                                   ByVal prmSubjectCd As Integer,
                                   ByVal prmTangenCd As String,
                                   ByVal prmKantenCd As Integer) As Integer

        Dim TcTangen As ComTeacher.TC_TANGEN = Nothing
        Dim lstFxKanten As List(Of FX_KANTEN) = Nothing
        Dim index As Integer

        'TC_TANGEN
        TcTangen = prmTCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd)

        'FX_KANTEN
        lstFxKanten = Me.FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd, -1)

        '入試なしで鑑点のデータ抽出
        For index = lstFxKanten.Count - 1 To 0 Step -1
            ' This keeps rows of every Nyujun whose KantenCd matches prmKantenCd and whose AvgAll
            ' is not -1, walking backwards so that removals skip nothing.
            If clsUtil.MatchKanten(prmKantenCd, lstFxKanten(index).KantenCd) = False OrElse lstFxKanten(index).AvgAll = -1 Then
                lstFxKanten.RemoveAt(index)
            End If
        Next index

        ' -1 tells callers that no Nyujun had a usable row, as distinct from a real score of 0.
        If lstFxKanten.Count = 0 Then
            Return -1
        End If

        Dim Shisannde_Tokuten = 0

        ' Per-Nyujun weighted scores are summed rather than averaged, so AvgAll 30 and 20 at
        ' OmomiRitsu 50 give 15 + 10 = 25.
        For Each FxKanten In lstFxKanten
            '入試ごとの獲得得点を足していく
            Shisannde_Tokuten += CInt(clsUtil.ToRoundDown(FxKanten.AvgAll * TcTangen.OmomiRitsu / 100, 0))
        Next

        Return Shisannde_Tokuten

    End Function

End Class
