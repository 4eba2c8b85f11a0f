' Loads one fiscal year's per-child monthly records from D_JIDO_INFO_M into LIST, lets callers
' search and add entries in memory, and writes them back with an insert-or-update per entry. The
' constructor queries the database at once, either for one class or, when the class ID is empty,
' for every individual-mode class of the current grade. FindList, FindData and SetData first store
' their search keys in _FindStructure and then call LIST.FindAll with Find, which reads those keys
' back. CalcSyusekiVal totals attendance for a child and month from the passed-in objects and
' records the result through FindData and SetData.
Imports System.Collections.Generic
Imports System.Text
Imports ComLib
Imports ComLib.Lib
Imports ComLib.DB
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComTeacher

''' <summary>
''' D_JIDO_INFO_Mテーブルのリスト処理定義クラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_JD_INFO_M
    ''' <summary>
    ''' Holds the loaded rows plus any entries added by SetData; updateD_JIDO_INFO_M writes every
    ''' entry here back to the table.
    ''' </summary>
    Public Property LIST() As List(Of JD_INFO_M) = Nothing
    ''' <summary>
    ''' Kept from the constructor so that later existence checks, inserts and updates use the same
    ''' connection object.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' 月比較用
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>
        ''' A value of -1 makes Find accept any month.
        ''' </summary>
        Dim Month As Integer                        '月
        ''' <summary>
        ''' An empty or Nothing value makes Find accept any child.
        ''' </summary>
        Dim JidoId As String
    End Structure
    ''' <summary>
    ''' Shared search key read by Find, which as a List.FindAll predicate takes only one argument;
    ''' each search method must set both fields before calling FindAll, or keys from the previous
    ''' search leak in.
    ''' </summary>
    Private _FindStructure As New FindStructure
    ''' <summary>
    ''' リスト抽出処理
    ''' </summary>
    ''' <param name="prmDB">DB</param>
    ''' <param name="prmClassId">クラスID</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB _
                   , ByVal prmClassId As String _
                   )
        Try
            ' The DB must be assigned before SelectList, because SelectData runs its query through
            ' _DB.
            _DB = prmDB
            Call SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' リスト抽出処理
    ''' </summary>
    ''' <param name="prmClassId">クラスID</param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            ' LIST is replaced rather than cleared, so a table with no rows leaves an empty list,
            ' not Nothing.
            LIST = New List(Of JD_INFO_M)
            Using dt As DataTable = SelectData(prmClassId)
                For Each row As DataRow In dt.Rows
                    Dim wkData As JD_INFO_M = New JD_INFO_M
                    wkData.JidoId = row("JidoId").ToString
                    ' Month is taken from the string form of the column, so a DBNull arrives as an
                    ' empty string and is converted by gfncNullDefInt.
                    wkData.Month = clsUtil.gfncNullDefInt(row("Month").ToString)
                    wkData.Biko = row("Biko").ToString
                    LIST.Add(wkData)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' データの抽出
    ''' </summary>
    ''' <param name="prmClassId">クラスＩＤ</param>
    ''' <returns>抽出結果</returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Dim dt As DataTable = Nothing
        Try
            Dim sb As New StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      C.JidoId ")
            sb.AppendLine("     ,C.Month ")
            sb.AppendLine("     ,C.Biko ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.ClassIdJido = B.ClassId ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     A.JidoId = B.JidoId ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_JIDO_INFO_M C ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     B.JidoId = C.JidoId ")
            sb.AppendLine(" AND ")
            ' The fiscal year filter sits in the join condition and comes from the global G_Nendo
            ' at query time.
            sb.AppendLine("     C.Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            '***************************************************************************************
            '   小百合「CASE 2 : TC・TM個人モードでの月音分担」に対応
            '   2013.07.30
            '   C_TANTO_GROUPとM_CLASSのジョインを行う。※個人モード時は必要ない。
            '***************************************************************************************
            If String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" INNER JOIN ")
                sb.AppendLine("     M_CLASS D ")
                sb.AppendLine(" ON ")
                sb.AppendLine("     A.ClassId = D.ClassId ")
            End If

            sb.AppendLine(" WHERE ")
            ' The always-true condition lets every following filter start with AND, whichever
            ' branch is taken.
            sb.AppendLine("     0 = 0 ")
            '***************************************************************************************
            '小百合「CASE 2 : TC・TM個人モードでの月音分担」に対応
            '2013.08.21
            'クラスID指定の場合と個人モードの場合で条件を変えるよう修正
            '***************************************************************************************
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" AND ")
                ' With a class ID, rows are limited to that class and sorted by month, then by
                ' roster number.
                sb.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
            Else
                sb.AppendLine(" AND ")
                ' Without a class ID, rows come from individual-mode classes of the global grade
                ' G_Nen, sorted by class first so each class's rows stay together.
                sb.AppendLine("     D.ClassKbn = " & clsUtil.gfncNullCnvInt(CS.InputCharTypeExtend.ToID(clsCst.クラス区分.個人モード)))
                sb.AppendLine(" AND ")
                sb.AppendLine("     D.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
            End If

            sb.AppendLine(" ORDER BY ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine("      C.Month ")
                sb.AppendLine("     ,A.MeiboNo ")
            Else
                sb.AppendLine("      D.Kumi ")
                sb.AppendLine("     ,D.ClassId ")
                sb.AppendLine("     ,C.Month ")
                sb.AppendLine("     ,A.MeiboNo ")
            End If
            ' The caller disposes the returned table through its Using block.
            dt = _DB.Fill(sb.ToString())
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' リスト検索処理
    ''' </summary>
    ''' <param name="prmMonth">数値</param>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmMonth As Integer) As List(Of JD_INFO_M)
        Try
            ' JidoId is cleared so Find matches every child in the month; passing -1 for the month
            ' returns the whole list.
            _FindStructure.Month = prmMonth
            _FindStructure.JidoId = String.Empty
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 月でデータを検索する
    ''' </summary>
    ''' <param name="prmMonth">月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmMonth As Integer, ByVal prmJidoId As String) As JD_INFO_M
        Try
            _FindStructure.Month = prmMonth
            _FindStructure.JidoId = prmJidoId
            ' FindAll scans the whole list even though only the first match is used; LIST's order,
            ' taken from the query, decides which entry comes first if duplicates exist.
            Dim wkFindDat = Me.LIST.FindAll(AddressOf Find)
            If wkFindDat.Count = 0 Then
                ' With no match an empty JD_INFO_M is returned instead of Nothing, so callers can
                ' set its fields directly, as CalcSyusekiVal does.
                FindData = New JD_INFO_M
            Else
                FindData = wkFindDat(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索処理(NQアクセスはここにしか書けない)
    ''' </summary>
    ''' <param name="x">抽出データ</param>
    ''' <returns>抽出結果</returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_INFO_M) As Boolean
        Try
            ' Each key either equals the entry's value or is a wildcard (-1 month, empty child
            ' ID); both must hold. For example, Month=5 and JidoId empty accepts every entry whose
            ' Month is 5.
            If (x.Month = _FindStructure.Month OrElse _FindStructure.Month = -1) AndAlso _
             (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' データの設定
    ''' </summary>
    ''' <param name="prmDAT">月別自動集計データ</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_INFO_M)
        ' Both keys come from the new entry, so the search finds an entry only when child ID and
        ' month both match, unless the entry carries -1 or an empty ID, which turn into wildcards.
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Month = prmDAT.Month
        Dim wkFindDat = Me.LIST.FindAll(AddressOf Find)
        ' An entry is appended only when no match exists; an existing match is left as it is and
        ' prmDAT is not stored.
        If wkFindDat.Count = 0 Then
            LIST.Add(prmDAT)
        End If
    End Sub

    ''' <summary>
    ''' 小百合テーブルの更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO_INFO_M()
        Try
            ' Each entry is written with its own existence query followed by an INSERT or UPDATE,
            ' so a list of n entries runs 2n statements.
            For Each wkDat As JD_INFO_M In Me.LIST
                Call updateD_JIDO_INFO_M(wkDat)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 小百合データの更新
    ''' </summary>
    ''' <param name="prmDAT">月別データ</param>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO_INFO_M(ByVal prmDAT As JD_INFO_M)
        Try
            ' The check runs against the database, not LIST, so entries that came from the initial
            ' load take the UPDATE path.
            If ExistData(prmDAT) = False Then
                Call InsertData(prmDAT)
            Else
                Call UpdateData(prmDAT)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの存在のチェック
    ''' </summary>
    ''' <param name="prmDAT">月別データ</param>
    ''' <returns>判定結果</returns>
    ''' <remarks></remarks>
    Private Function ExistData(ByVal prmDAT As JD_INFO_M) As Boolean
        ExistData = False
        Try
            Dim sb As New StringBuilder
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      JidoId ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_INFO_M ")
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")

            'キー
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sb.AppendLine(" AND ")
            ' The key is child ID, the global fiscal year and month; the year is not stored in
            ' JD_INFO_M and always comes from G_Nendo.
            sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Month = " & clsUtil.gfncNullCnvInt(prmDAT.Month.ToString))

            Using dt As DataTable = _DB.Fill(sb.ToString())
                ' Any row at all counts as existing; the Using block disposes the table before the
                ' result reaches the caller.
                Return dt.Rows.Count > 0
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの追加
    ''' </summary>
    ''' <param name="prmDAT">小百合データ</param>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDAT As JD_INFO_M)
        Try
            Dim sb As New StringBuilder
            sb.AppendLine(" INSERT INTO D_JIDO_INFO_M ( ")
            sb.AppendLine("      JidoId")
            sb.AppendLine("     ,Nendo")
            sb.AppendLine("     ,Month")
            sb.AppendLine("     ,Biko ")
            sb.AppendLine(" ) VALUES ( ")
            ' The column order here must stay in step with the column list above.
            sb.AppendLine("      " & clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.Month.ToString))
            sb.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Biko))
            sb.AppendLine(" ) ")
            _DB.Execute(sb.ToString(), False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの更新
    ''' </summary>
    ''' <param name="prmDAT">月別データ</param>
    ''' <remarks></remarks>
    Private Sub UpdateData(ByVal prmDAT As JD_INFO_M)
        Try
            Dim sb As New StringBuilder
            sb.AppendLine(" UPDATE D_JIDO_INFO_M SET ")
            ' Only Biko is changed; the key columns match the ones ExistData checks, so the row it
            ' found is the one updated.
            sb.AppendLine("      Biko      = " & clsUtil.gfncNullCnvStr(prmDAT.Biko))
            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            'キー
            sb.AppendLine(" AND ")
            sb.AppendLine("     JidoId = " & clsUtil.gfncNullCnvStr(prmDAT.JidoId))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
            sb.AppendLine(" AND ")
            sb.AppendLine("     Month = " & clsUtil.gfncNullCnvInt(prmDAT.Month.ToString))
            _DB.Execute(sb.ToString(), False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 月別自動集計処理
    ''' </summary>
    ''' <param name="prmTC">TC</param>
    ''' <param name="prmCL">CL</param>
    ''' <param name="prmMonth">月</param>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <remarks></remarks>
    Public Sub CalcSyusekiVal(ByVal prmTC As TC _
                            , ByVal prmCL As CL _
                            , ByVal prmMonth As Integer _
                            , ByVal prmJidoId As String _
                            )
        ' The six bounds start at -1 and are each set in the loop below to either a value from
        ' prmTC.D_TC_INFO or a default.
        Dim wkFnichi = -1                                   '学期開始日
        Dim wkTnichi = -1                                   '学期終了日
        Dim wk2Fnichi = -1                                  '学期開始日
        Dim wk2Tnichi = -1                                  '学期終了日
        Dim wk3Fnichi = -1                                  '学期開始日
        Dim wk3Tnichi = -1                                  '学期終了日

        '学期の設定
        For i As Integer = 1 To 3
            Select Case i
                Case 1
                    ' When the converted value is empty, fixed defaults are used: months 1-4, 5-9
                    ' and 10-12 for the three terms.
                    If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F1)) Then
                        wkFnichi = 1
                    Else
                        wkFnichi = clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F1)
                    End If
                    If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T1)) Then
                        wkTnichi = 4
                    Else
                        wkTnichi = clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T1)
                    End If

                Case 2
                    If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F2)) Then
                        wk2Fnichi = 5
                    Else
                        wk2Fnichi = clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F2)
                    End If
                    If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T2)) Then
                        wk2Tnichi = 9
                    Else
                        wk2Tnichi = clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T2)
                    End If

                Case 3
                    If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F3)) Then
                        wk3Fnichi = 10
                    Else
                        wk3Fnichi = clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F3)
                    End If
                    If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T3)) Then
                        wk3Tnichi = 12
                    Else
                        wk3Tnichi = clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T3)
                    End If
            End Select
        Next

        ' wkNendoKikan becomes the first term whose range contains prmMonth and wkGakuKikan the
        ' last. With the defaults, month 7 gives 2 and 2; if bounds overlap, e.g. one range ending
        ' at 5 and the next starting at 5, month 5 gives 1 and 2.
        Dim wkNendoKikan = -1                                  '開始学期
        Dim wkGakuKikan = -1                              '終了学期

        ' Ranges are checked in term order and both ends are inclusive, so the first match only
        ' sets wkNendoKikan while each match overwrites wkGakuKikan.
        If wkFnichi <= prmMonth AndAlso prmMonth <= wkTnichi Then
            If wkNendoKikan = -1 Then
                wkNendoKikan = 1
            End If
            wkGakuKikan = 1
        End If
        If wk2Fnichi <= prmMonth AndAlso prmMonth <= wk2Tnichi Then
            If wkNendoKikan = -1 Then
                wkNendoKikan = 2
            End If
            wkGakuKikan = 2
        End If
        If wk3Fnichi <= prmMonth AndAlso prmMonth <= wk3Tnichi Then
            If wkNendoKikan = -1 Then
                wkNendoKikan = 3
            End If
            wkGakuKikan = 3
        End If

        'データの取得
        Dim wkMon As JD_INFO_M = FindData(prmMonth, prmJidoId)

        Dim wkSumJnichi As Integer = 0      '授業日
        Dim wkSumTeishi As Integer = 0      '出席停止
        Dim wkSumKibiki As Integer = 0      '忌引き
        Dim wkSumByouki As Integer = 0      '病気
        Dim wkSumJiko As Integer = 0        '事故
        Dim wkSumChikoku As Integer = 0     '遅刻
        Dim wkSumSoutai As Integer = 0      '早退

        Dim wksumTeiKib As Integer = 0      '出席停止・忌引き等の日数
        Dim wkSumYouSyuseki As Integer = 0  '要出席日数
        Dim wkSumKesseki As Integer = 0     '欠席日数
        Dim wkSumSyuseki As Integer = 0      '出席日数

        '月が有効な場合
        If prmTC.SyuketsuMonthYuko(prmMonth) Then
            ' If prmMonth fell in no range, both bounds stay -1 and the loop runs once with term
            ' -1.
            For chgGakuKikan As Integer = wkNendoKikan To wkGakuKikan
                ' The input method is looked up for the global teacher and grade on every pass of
                ' the term loop.
                Select Case prmTC.L_TC_FNC.FindData(GL.clsGlobal.G_TeacherId, GL.clsGlobal.G_Nen).Syuseki.ToString
                    ' For this method nothing is summed here, so the totals stay 0.
                    Case CS.InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.月の操作で日の入力を行う)
                    Case CS.InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.月の欄へ出席数を直接入力する)
                        ' Monthly input: one summary record per child, term and month; an empty
                        ' JidoId means no record was found and it is skipped.
                        Dim wkJd_SyuSeki_M As JD_SYUSSEKI_M = prmCL.L_JD_SYUSSEKI_M.FindData(prmJidoId, chgGakuKikan, prmMonth)
                        If Not String.IsNullOrEmpty(wkJd_SyuSeki_M.JidoId) Then
                            wkSumJnichi += wkJd_SyuSeki_M.Jnichi
                            wkSumTeishi += wkJd_SyuSeki_M.Teishi
                            wkSumKibiki += wkJd_SyuSeki_M.Kibiki
                            wkSumByouki += wkJd_SyuSeki_M.Byouki
                            wkSumJiko += wkJd_SyuSeki_M.Jiko
                            wkSumChikoku += wkJd_SyuSeki_M.Chikoku
                            wkSumSoutai += wkJd_SyuSeki_M.Soutai
                        End If
                    ' Daily-style input: every matching detail record for the child, term and
                    ' month is added into the totals.
                    Case CS.InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.月の欄へ〇印数等を入力する), CS.InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.欠席項目の欄へ出席数を直接入力する)
                        For Each wkJd_SyuSeki_D As JD_SYUSSEKI_D In prmCL.L_JD_SYUSSEKI_D.FindList(prmJidoId, chgGakuKikan, prmMonth)
                            If Not String.IsNullOrEmpty(wkJd_SyuSeki_D.JidoId) Then
                                wkSumJnichi += wkJd_SyuSeki_D.Jnichi
                                wkSumTeishi += wkJd_SyuSeki_D.Teishi
                                wkSumKibiki += wkJd_SyuSeki_D.Kibiki
                                wkSumByouki += wkJd_SyuSeki_D.Byouki
                                wkSumJiko += wkJd_SyuSeki_D.Jiko
                                wkSumChikoku += wkJd_SyuSeki_D.Chikoku
                                wkSumSoutai += wkJd_SyuSeki_D.Soutai
                            End If
                        Next
                End Select
            Next
        End If

        '計の計算
        wksumTeiKib = wkSumTeishi + wkSumKibiki
        ' Worked example: Jnichi 20, Teishi 1, Kibiki 1, Byouki 2, Jiko 1 gives TeiKib 2,
        ' YouSyuseki 18, Kesseki 3 and Syuseki 15; Chikoku and Soutai are stored but are not part
        ' of these totals.
        wkSumYouSyuseki = wkSumJnichi - wksumTeiKib
        wkSumKesseki = wkSumByouki + wkSumJiko
        wkSumSyuseki = wkSumYouSyuseki - wkSumKesseki

        'セット
        wkMon.JidoId = prmJidoId
        wkMon.Month = prmMonth
        wkMon.Jnichi = wkSumJnichi
        wkMon.Teishi = wkSumTeishi
        wkMon.Kibiki = wkSumKibiki
        wkMon.Byouki = wkSumByouki
        wkMon.Jiko = wkSumJiko
        wkMon.Chikoku = wkSumChikoku
        wkMon.Soutai = wkSumSoutai
        wkMon.TeiKib = wksumTeiKib
        wkMon.YouSyuseki = wkSumYouSyuseki
        wkMon.Kesseki = wkSumKesseki
        wkMon.Syuseki = wkSumSyuseki

        ' SetData appends wkMon only when no entry with this child and month is already in LIST;
        ' the database is written only when updateD_JIDO_INFO_M is called.
        Call SetData(wkMon)
    End Sub

End Class
