' Defines the lookup enums of the partial class CL and seeds or repairs its subject, hours and
' timetable lists. The seeding methods build subject lists for a year, derive the subject master
' from them, and then create one hours entry per subject, or one per child subject when it has
' any. Some methods write into the shared L_ lists and save them; others build their own lists or
' write M_JISUU rows directly. The Cleanup methods drop entries whose subject can no longer be
' found after a deletion. CL_AVERAGE is a separate value holder whose KantenCd is combined from,
' and split back into, two stored parts.
Imports ComLib.Sys
Imports ComLib.DB
Imports ComLib.Lib
Imports ComLib.Excel
Imports ComShare.GL
Imports ComShare.CS
Imports ComShare.ShareFunctions

Imports ComDB.DBGlobal
Imports ComTeacher


Partial Public Class CL

#Region "Property"

#End Region

#Region "Enum"
    '年間指導計画　週案区分
    Public Enum Enmロードタイプ
        全校から
        先生から
    End Enum


    '授業反映　児童並び順
    Public Enum 児童並び順
        昇順
        降順
    End Enum

    '出欠の記録反映処理　対象
    Public Enum 出欠の記録反映
        月から学期
        日から学期
        日から月

        '呼び出し側が使う名前（同じ値）
        学期に全体日数を反映 = 月から学期
        学期に日別合計を反映 = 日から学期
        学期月別合計を反映 = 日から月
    End Enum

    ''' <summary>
    ''' Alias members share values: 全て equals 入力ありのみセット (0), and the other four all equal 入力ありにマーク
    ''' (1). So 単元 and 点グラフ compare equal, and a Select Case cannot tell them apart.
    ''' </summary>
    Public Enum 単元コンボ区分
        入力ありのみセット
        入力ありにマーク

        '呼び出し側が使う名前（同じ値）
        全て = 入力ありのみセット
        教研対象設定 = 入力ありにマーク
        単元 = 入力ありにマーク
        単元実施科目 = 入力ありにマーク
        点グラフ = 入力ありにマーク
    End Enum

#End Region

#Region " teacher関連 "


    ''' <summary>
    ''' Works on the shared L_JD_MSUBJECT, L_JD_MSUBJECT_MASTER and L_JD_JISUU lists and persists
    ''' them through their own Save calls.
    ''' </summary>
    Public Sub CopyDefaultToZenko(ByVal DB As ComLib.DB.clsDB _
                                , ByVal prmGakisei As Integer)

        '需要ないからいらない？
        For i As Integer = 1 To 6

            ' Runs DefaultSettingEx on the same shared list once for each year from 1 to 6 with
            ' the "ZENKO" key and an empty class id.
            L_JD_MSUBJECT.DefaultSettingEx("ZENKO" _
                                          , i _
                                          , String.Empty)
        Next

        ' A subject with no child subjects gets one hours entry under its own converted sequence
        ' number. A subject with children gets one entry per child and none for itself.
        For Each obj As JD_MSUBJECT In L_JD_MSUBJECT.LIST
            '科目マスタコピー、数値コピー
            If obj.GetSubKamokuCount = 0 Then
                '教科の場合　教科コピー
                Dim num As Integer _
                    = ComShare.clsUtil.科目連番変換( _
                        obj.SubjectCd, obj.SubjectSeqNo, obj.BaseFlg)
                L_JD_JISUU.DefaultSettingEx(obj.Nen _
                                          , prmGakisei _
                                          , obj.SubjectCd _
                                          , num _
                                          , String.Empty)

            Else
                For Each obj2 As JD_MSUBJECT In obj.SubKamoku
                    '   用紙の場合
                    Dim num2 As Integer _
                        = ComShare.clsUtil.科目連番変換( _
                            obj2.SubjectCd, obj2.SubjectSeqNo, obj2.BaseFlg)

                    ' The parent's Nen is passed here with the child's code and number, so
                    ' children are filed under their parent's year.
                    L_JD_JISUU.DefaultSettingEx(obj.Nen _
                                              , prmGakisei _
                                              , obj2.SubjectCd _
                                              , num2 _
                                              , String.Empty)
                Next
            End If
        Next

        'マスターに反映
        L_JD_MSUBJECT_MASTER.CreateData(L_JD_MSUBJECT)

        '保存
        L_JD_MSUBJECT.Save()
        ' The master is rebuilt from L_JD_MSUBJECT before any of these saves, so the saved master
        ' matches the saved subject list.
        L_JD_MSUBJECT_MASTER.Save()
        L_JD_JISUU.Save()
    End Sub

    ''' <summary>
    ''' 校長・教頭用初期設定
    ''' </summary>
    ''' <param name="DB"></param>
    ''' <param name="prmGakisei"></param>
    ''' <remarks></remarks>
    Public Sub CopyDefaultToZenkoEx(ByVal DB As clsDB _
                                  , ByVal prmGakisei As Integer)

        '初期科目を全校に反映

        For i As Integer = 1 To 6

            ' Looks up the shared list only to see whether the year already has subjects. The new
            ' data goes into fresh lists and is inserted, not saved through the shared lists.
            Dim tmp As List(Of JD_MSUBJECT) = L_JD_MSUBJECT.FindListByNen(i)

            ' Years that already have subjects are skipped, so a rerun adds nothing twice. For
            ' example, if years 1 and 2 exist, only years 3 to 6 are built and inserted.
            If tmp.Count > 0 Then
                Continue For
            End If

            ' A new list per year keeps each year's defaults apart from the shared L_JD_MSUBJECT.
            Dim KMK As LIST_JD_MSUBJECT = New LIST_JD_MSUBJECT
            KMK._DB = DB
            KMK._SyuuanType = LIST_JD_MSUBJECT.Enum週案種別.全校
            KMK.DefaultSettingEx("ZENKO" _
                               , i _
                               , String.Empty)

            Dim JIS As LIST_JD_JISUU = New LIST_JD_JISUU
            JIS._SyuuanType = LIST_JD_JISUU.Enum週案種別.全校
            JIS._DB = DB
            ' Follows the same parent or child rule as CopyDefaultToZenko, but fills the local JIS
            ' list.
            For Each obj As JD_MSUBJECT In KMK.LIST

                '科目マスタコピー、数値コピー
                If obj.GetSubKamokuCount = 0 Then

                    Dim num As Integer _
                        = ComShare.clsUtil.科目連番変換( _
                            obj.SubjectCd, obj.SubjectSeqNo, obj.BaseFlg)
                    JIS.DefaultSettingEx(obj.Nen _
                                        , prmGakisei _
                                        , obj.SubjectCd _
                                        , num _
                                        , String.Empty)

                Else

                    For Each obj2 As JD_MSUBJECT In obj.SubKamoku
                        Dim num2 As Integer _
                            = ComShare.clsUtil.科目連番変換( _
                                obj2.SubjectCd, obj2.SubjectSeqNo, obj2.BaseFlg)

                        JIS.DefaultSettingEx(obj.Nen _
                                            , prmGakisei _
                                            , obj2.SubjectCd _
                                            , num2 _
                                            , String.Empty)
                    Next
                End If

            Next

            '科目マスタコピー、数値コピー
            Dim MSM As LIST_JD_MSUBJECT_MASTER _
                = New LIST_JD_MSUBJECT_MASTER
            ' The master for this year has an empty class id and is derived from KMK. KMK must
            ' already be filled before CreateData runs.
            MSM._Nen = i
            MSM._ClassId = String.Empty
            MSM._DB = DB
            MSM.CreateData(KMK)
            ' Inserts the subjects first, then the master, then the hours, all under the "ZENKO"
            ' key where one is taken.
            KMK.InserAll("ZENKO")
            MSM.InsertAll("ZENKO", String.Empty, i)
            JIS.InsertAll()

        Next

    End Sub


    ''' <summary>
    ''' Finds every class in G_TC.L_TC_CLASS whose ClassKbn text equals 通常学級.ToID() and whose Nen
    ''' equals intNen, and seeds each through the per-class overload. G_TC.L_TC_CLASS must already
    ''' be loaded, or nothing is seeded.
    ''' </summary>
    Public Sub CopyDefaultToGakutan(ByVal DB As ComLib.DB.clsDB _
                                  , ByVal prmGakisei As Integer _
                                  , ByVal intNen As Integer)

        '指定学年の学級を分だけ初期設置する

        For Each obj2 As ComTeacher.TC_CLASS In G_TC.L_TC_CLASS.LIST

            ' Both sides are compared as strings: the ClassKbn value through ToString, and the
            ' constant through ToID.
            If obj2.ClassKbn.ToString = _
               clsCst.クラス区分.通常学級.ToID() AndAlso _
               obj2.Nen = intNen Then

                CopyDefaultToGakutan(DB, prmGakisei, intNen, obj2.ClassId)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Builds this class's subjects through the shared DefaultSettingGakutan calls with DB and
    ''' G_TeacherId. The shared L_ lists are not touched.
    ''' </summary>
    Public Sub CopyDefaultToGakutan(ByVal DB As clsDB _
                                  , ByVal prmGakisei As Integer _
                                  , ByVal intNen As Integer _
                                  , ByVal prmClassId As String)

        '指定学年、学級用をつくる

        '該当学年の成績対象の科目マスター
        Dim msM As LIST_JD_MSUBJECT
        ' msM is the subject list that both the master and the hours loop below are built from.
        msM = LIST_JD_MSUBJECT.DefaultSettingGakutan( _
                                            DB, G_TeacherId, intNen, prmClassId)

        'マスタから科目数値をつくる
        '科目マスタコピー、数値コピー
        LIST_JD_MSUBJECT_MASTER.CreateData(DB, msM, intNen)

        'マスターは全校のをそのまま持つ(設置するもしないも自由)
        For Each obj As JD_MSUBJECT In msM.LIST

            ' The same parent or child rule applies: a childless subject gets its own hours entry,
            ' and a subject with children gets one entry per child.
            If obj.GetSubKamokuCount = 0 Then
                Dim num As Integer _
                    = ComShare.clsUtil.科目連番変換( _
                        obj.SubjectCd, obj.SubjectSeqNo, obj.BaseFlg)

                ' Every hours entry is created under prmClassId, so each class gets its own rows.
                LIST_JD_JISUU.DefaultSettingGakutan( _
                                          DB _
                                        , obj.Nen _
                                        , prmGakisei _
                                        , obj.SubjectCd _
                                        , num _
                                        , prmClassId)


            Else

                For Each obj2 As JD_MSUBJECT In obj.SubKamoku
                    Dim num As Integer _
                        = ComShare.clsUtil.科目連番変換( _
                            obj2.SubjectCd, obj2.SubjectSeqNo, obj2.BaseFlg)

                    ' Unlike CopyDefaultToZenko, this uses the child's own Nen.
                    LIST_JD_JISUU.DefaultSettingGakutan( _
                                              DB _
                                            , obj2.Nen _
                                            , prmGakisei _
                                            , obj2.SubjectCd _
                                            , num _
                                            , prmClassId)
                Next

            End If

        Next

    End Sub


    ''' <summary>
    ''' Works in two passes over the subjects whose SenkaNen equals intNen. It first deletes their
    ''' M_JISUU rows for G_TeacherId, then inserts fresh rows taken from the G_SY defaults, so the
    ''' insert does not meet an earlier row for the same subject.
    ''' </summary>
    Public Sub CopyDefaultToSenka(ByVal DB As clsDB _
                                , ByVal prmGakisei As Integer _
                                , ByVal KMK As LIST_JD_MSUBJECT _
                                , ByVal intNen As Integer)

        '前回の状態を　初期にコピー。いつでも実行可能

        'DBから消す必要がある（一旦）

        For Each objKMK As JD_MSUBJECT In KMK.LIST
            ' Only subjects whose SenkaNen equals intNen are handled, which is why the delete can
            ' use intNen as the Nen.
            If objKMK.SenkaNen <> intNen Then
                Continue For
            End If

            Dim SQL As ComLib.StringBuilderEx _
                = New ComLib.StringBuilderEx

            With SQL
                .AppendLine("DELETE FROM M_JISUU")
                .AppendLine("WHERE")
                ' Each value is formatted straight into the SQL text through the AppendLine format
                ' arguments.
                .AppendLine("    TeacherId = {0}", G_TeacherId)
                .AppendLine("AND Nen = {0}", intNen)
                .AppendLine("AND SubjectSeqNo = {0}", objKMK.SubjectSeqNo)
            End With

            ' Each delete runs as its own statement, one per matching subject.
            DB.Execute(SQL.ToString, False)

        Next

        '項目を作る
        For Each objKMK As JD_MSUBJECT In KMK.LIST

            If objKMK.SenkaNen <> intNen Then
                Continue For
            End If

            Dim SJM As TaldeLix.SY_JISUU
            ' The defaults are looked up by the subject's Nen, prmGakisei and SubjectCd, while the
            ' new row is stored under SenkaNen.
            SJM = ComDB.DBGlobal.G_SY.L_SY_JISUU.FindData(objKMK.Nen _
                                                        , prmGakisei _
                                                        , objKMK.SubjectCd)

            If SJM Is Nothing Then

                ' When no default exists, a new SY_JISUU is used instead, so the row is still
                ' written with that type's initial values.
                SJM = New TaldeLix.SY_JISUU

            End If

            Dim JS As JD_JISUU
            JS = New JD_JISUU
            JS.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            JS.Nendo = ComShare.GL.clsGlobal.G_Nendo
            JS.Nen = objKMK.SenkaNen
            ' A single space is written as ClassId here, in contrast to the String.Empty used
            ' elsewhere for class ids.
            JS.ClassId = " "
            JS.SubjectSeqNo = objKMK.SubjectSeqNo
            JS.Default1 = SJM.Default1
            JS.Default2 = SJM.Default2
            JS.Default3 = SJM.Default3
            JS.Tuki1 = SJM.Tuki1
            JS.Tuki2 = SJM.Tuki2
            JS.Tuki3 = SJM.Tuki3
            JS.Tuki4 = SJM.Tuki4
            JS.Tuki5 = SJM.Tuki5
            JS.Tuki6 = SJM.Tuki6
            JS.Tuki7 = SJM.Tuki7
            JS.Tuki8 = SJM.Tuki8
            JS.Tuki9 = SJM.Tuki9
            JS.Tuki10 = SJM.Tuki10
            JS.Tuki11 = SJM.Tuki11
            JS.Tuki12 = SJM.Tuki12

            Dim hs As ComLib.SqlSupporter _
                  = New ComLib.SqlSupporter
            hs.AddEx(JS, "TukiJisuu", "JidoId", "NewSubjectSeqNo")
            ' Each subject becomes one insert into M_JISUU, built from the values in JS.
            DB.Execute(hs.InsertSql("M_JISUU"), False)

        Next

    End Sub

    ''' <summary>
    ''' Uses the same class filter as the CopyDefaultToGakutan overload and requires L_TC_CLASS to
    ''' be loaded, as noted below.
    ''' </summary>
    Public Sub CopyZenkoToGakutan(ByVal DB As ComLib.DB.clsDB _
                                , ByVal intNen As Integer)

        '全校のデータを学級に反映させる
        '基本的に入れているのは基本科目と名称のみ

        'TC_CLASSのLoadが必要
        For Each obj2 As ComTeacher.TC_CLASS In G_TC.L_TC_CLASS.LIST

            If obj2.ClassKbn.ToString = _
               clsCst.クラス区分.通常学級.ToID() AndAlso _
               obj2.Nen = intNen Then

                CopyZenkoToGakutan(DB, intNen, obj2.ClassId)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Copies from the Z_ lists into the shared L_ lists for one class. The subjects and the master
    ''' come first, then the hours for each subject of intNen.
    ''' </summary>
    Public Sub CopyZenkoToGakutan(ByVal DB As ComLib.DB.clsDB _
                                , ByVal intNen As Integer _
                                , ByVal prmClassId As String)


        '全校（旧）にあって学級に無いものをコピーする


        '該当学年の成績対象の科目マスター全部コピー
        L_JD_MSUBJECT.CopyZenkoToGakutan(DB, Z_JD_MSUBJECT, intNen, prmClassId)

        'マスターは全校のをそのまま持つ(設置するもしないも自由)
        L_JD_MSUBJECT_MASTER.CopyFromZenko(DB, Z_JD_MSUBJECT_MASTER, intNen, prmClassId)

        '数値データコピー
        For Each obj As JD_MSUBJECT In Z_JD_MSUBJECT.LIST

            ' Only Z_JD_MSUBJECT entries of the requested year are copied.
            If obj.Nen <> intNen Then
                Continue For
            End If

            ' Unlike the default seeding, the parent's own hours are copied even when it has
            ' children, and then each child's hours follow.
            Dim num As Integer _
                = ComShare.clsUtil.科目連番変換( _
                    obj.SubjectCd, obj.SubjectSeqNo, obj.BaseFlg)

            '学級　科目　存在しないなら
            L_JD_JISUU.CopyZenkoToGakutan(DB, Z_JD_JISUU, obj.Nen, num, prmClassId)

            '用紙もあればコピー
            For Each obj2 As JD_MSUBJECT In obj.SubKamoku

                Dim num2 As Integer _
                    = ComShare.clsUtil.科目連番変換( _
                        obj2.SubjectCd, obj2.SubjectSeqNo, obj2.BaseFlg)

                ' Child hours are filed under the parent's Nen, matching CopyDefaultToZenko.
                L_JD_JISUU.CopyZenkoToGakutan(DB, Z_JD_JISUU, obj.Nen, num2, prmClassId)

            Next

        Next

    End Sub

    ''' <summary>
    ''' Uses the same delete-then-insert pattern as CopyDefaultToSenka, but the values come from the
    ''' Z_JD_JISUU rows instead of the G_SY defaults.
    ''' </summary>
    Public Sub CopyZenkoToSenka(ByVal DB As ComLib.DB.clsDB _
                              , ByVal KMK As LIST_JD_MSUBJECT _
                              , ByVal intNen As Integer)


        '前回の状態を　初期にコピー。いつでも実行可能

        'DBから消す必要がある（一旦）

        For Each objKMK As JD_MSUBJECT In KMK.LIST
            If objKMK.SenkaNen <> intNen Then
                Continue For
            End If

            Dim SQL As ComLib.StringBuilderEx _
                = New ComLib.StringBuilderEx

            With SQL
                .AppendLine("DELETE FROM M_JISUU")
                .AppendLine("WHERE")
                .AppendLine("    TeacherId = {0}", G_TeacherId)
                .AppendLine("AND Nen = {0}", intNen)
                .AppendLine("AND SubjectSeqNo = {0}", objKMK.SubjectSeqNo)
            End With

            DB.Execute(SQL.ToString, False)

        Next

        '項目を作る
        For Each objKMK As JD_MSUBJECT In KMK.LIST

            If objKMK.SenkaNen <> intNen Then
                Continue For
            End If

            ' For each subject, the whole of Z_JD_JISUU is scanned. Every matching row produces
            ' its own insert.
            For Each obj As JD_JISUU In Me.Z_JD_JISUU.LIST

                'その学年を取り出し

                Dim num As Integer _
                        = ComShare.clsUtil.科目連番変換( _
                            objKMK.SubjectCd, 0, 1)

                ' The match key is converted with sequence 0 and flag 1. The row is then stored
                ' under the subject's own SubjectSeqNo and SenkaNen.
                If obj.Nen = intNen AndAlso obj.SubjectSeqNo = num Then

                    '該当データ
                    '入れる

                    Dim JS As JD_JISUU
                    JS = New JD_JISUU
                    JS.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                    JS.Nendo = ComShare.GL.clsGlobal.G_Nendo
                    JS.Nen = objKMK.SenkaNen
                    JS.ClassId = " "
                    JS.SubjectSeqNo = objKMK.SubjectSeqNo
                    JS.Default1 = obj.Default1
                    JS.Default2 = obj.Default2
                    JS.Default3 = obj.Default3
                    JS.Tuki1 = obj.Tuki1
                    JS.Tuki2 = obj.Tuki2
                    JS.Tuki3 = obj.Tuki3
                    JS.Tuki4 = obj.Tuki4
                    JS.Tuki5 = obj.Tuki5
                    JS.Tuki6 = obj.Tuki6
                    JS.Tuki7 = obj.Tuki7
                    JS.Tuki8 = obj.Tuki8
                    JS.Tuki9 = obj.Tuki9
                    JS.Tuki10 = obj.Tuki10
                    JS.Tuki11 = obj.Tuki11
                    JS.Tuki12 = obj.Tuki12

                    Dim hs As ComLib.SqlSupporter _
                          = New ComLib.SqlSupporter
                    hs.AddEx(JS, "TukiJisuu", "JidoId", "NewSubjectSeqNo")
                    ' Each matching row is written straight into M_JISUU through DB, not through
                    ' any list.
                    DB.Execute(hs.InsertSql("M_JISUU"), False)
                End If
            Next

        Next

    End Sub


    ''' <summary>
    ''' Runs backwards so that RemoveAt does not shift entries that are still to be visited. For
    ''' example, with 3 entries, removing index 2 leaves indices 1 and 0 in place for the next
    ''' steps.
    ''' </summary>
    Public Sub CleanupJikanwari(ByVal intNen As Integer)

        '削除後のデータ補正用
        '不要な週案明細ちゃんを排除する

        '学年が違う場合は何もできないぞ！

        For i As Integer = L_JD_JIKANWARI.LIST.Count - 1 To 0 Step -1
            Dim obj As JD_JIKANWARI _
            = L_JD_JIKANWARI.LIST(i)

            ' Entries of other years are left as they are.
            If obj.Nen <> intNen Then Continue For

            ' Entries with no modules are kept, since there is no subject to check them against.
            If obj.Modules Is Nothing OrElse _
                obj.Modules.Count = 0 Then
                '発生しないはず
                Continue For
            End If

            ' Only the first module's subject decides whether the entry stays.
            Dim SeqNo As Integer _
                = obj.Modules(0).SubjectSeqNo

            Dim objKmk As JD_MSUBJECT _
                = L_JD_MSUBJECT.FindDataEx(intNen, SeqNo)

            ' The result is used without a Nothing check, so FindDataEx must return an object
            ' whose SubjectSeqNo is -1 when no subject matches.
            If objKmk.SubjectSeqNo = -1 Then
                L_JD_JIKANWARI.LIST.RemoveAt(i)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Same as the per-year overload, but every entry is checked and -1 is passed as the year to
    ''' FindDataEx.
    ''' </summary>
    Public Sub CleanupJikanwari()

        '削除後のデータ補正用
        '不要な週案明細ちゃんを排除する


        '全員処理する

        For i As Integer = L_JD_JIKANWARI.LIST.Count - 1 To 0 Step -1
            Dim obj As JD_JIKANWARI _
            = L_JD_JIKANWARI.LIST(i)

            If obj.Modules Is Nothing OrElse _
                obj.Modules.Count = 0 Then
                Continue For
            End If

            Dim SeqNo As Integer _
                = obj.Modules(0).SubjectSeqNo

            Dim objKmk As JD_MSUBJECT _
                = L_JD_MSUBJECT.FindDataEx(-1, SeqNo)

            If objKmk.SubjectSeqNo = -1 Then
                L_JD_JIKANWARI.LIST.RemoveAt(i)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Removes L_JD_JISUU rows of intNen whose SubjectSeqNo no longer has a matching subject,
    ''' looping backwards for the same reason as CleanupJikanwari.
    ''' </summary>
    Public Sub CleanupJisuu(ByVal intNen As Integer)

        '削除後のデータ補正用
        Dim objMst As JD_MSUBJECT
        For i As Integer = L_JD_JISUU.LIST.Count - 1 To 0 Step -1
            Dim obj As JD_JISUU _
            = L_JD_JISUU.LIST(i)

            If obj.Nen <> intNen Then Continue For
            ' Rows with SubjectSeqNo of 900 or more are always kept. For example, 905 stays, while
            ' 12 is removed if no subject 12 exists for that year.
            If obj.SubjectSeqNo >= 900 Then Continue For

            objMst = L_JD_MSUBJECT.FindDataEx(intNen, obj.SubjectSeqNo)

            If objMst.SubjectSeqNo = -1 Then
                L_JD_JISUU.LIST.RemoveAt(i)

            End If

        Next

    End Sub

    ''' <summary>
    ''' Checks every year, using -1 as the year in FindDataEx, and keeps the same 900 threshold.
    ''' </summary>
    Public Sub CleanupJisuu()

        '削除後のデータ補正用
        Dim objMst As JD_MSUBJECT
        For i As Integer = L_JD_JISUU.LIST.Count - 1 To 0 Step -1
            Dim obj As JD_JISUU _
            = L_JD_JISUU.LIST(i)


            If obj.SubjectSeqNo >= 900 Then Continue For

            objMst = L_JD_MSUBJECT.FindDataEx(-1, obj.SubjectSeqNo)

            If objMst.SubjectSeqNo = -1 Then
                L_JD_JISUU.LIST.RemoveAt(i)

            End If

        Next

    End Sub

#End Region

#Region "漢字言葉の置き換え"

    ''' <summary>
    ''' 単元コンボに漢字言葉の置き換えを行う
    ''' </summary>
    ''' <param name="TCN"></param>
    ''' <remarks></remarks>
    Public Sub KanjiKotobaToChigi(ByVal TCN As ComTeacher.TCN _
                                , ByVal intGaki As Integer _
                                , ByVal intStatus As Integer)
        '対象は入力のあるものに限定する

        'GOでも良いが一応

        For Each j As JD_BASE In L_JD_BASE.LIST
            ' PickupTangen is called again for each student in L_JD_BASE. The work therefore grows
            ' with the number of students times the number of units returned.
            For Each obj As TC_TANGEN In TCN.L_TC_TANGEN.PickupTangen(TCN _
                                                                   , intGaki _
                                                                   , clsCst.教科コード.国語.ToNo())
                ' Each call covers one student, one unit and the 国語 subject code.
                Me.L_JD_TEST.KanjiKotobaToChigi(TCN _
                                              , j.JidoId _
                                              , intGaki _
                                              , clsCst.教科コード.国語.ToNo() _
                                              , obj.TangenCd _
                                              , intStatus)

            Next
        Next

    End Sub

    ''' <summary>
    ''' Unlike KanjiKotobaToChigi, this loops over units only, so each call covers all students at
    ''' once.
    ''' </summary>
    Public Sub DeleteKanjiKotoba(ByVal TCN As ComTeacher.TCN _
                               , ByVal intGaki As Integer _
                               , ByVal intStatus As Integer)

        Dim objT As TC_TANGEN

        For Each objT In TCN.L_TC_TANGEN.PickupTangen(TCN _
                                                    , intGaki _
                                                    , clsCst.教科コード.国語.ToNo())


            Me.L_JD_TEST.DeleteKanjiKotoba(intGaki, clsCst.教科コード.国語.ToNo(), objT.TangenCd, intStatus)

        Next



    End Sub

#End Region

End Class

''' <summary>
''' Holds values keyed by ClassId, Gaki, SubjectCd, TangenCd and kanten. The numeric properties
''' start at -1 and the strings start empty.
''' </summary>
Public Class CL_AVERAGE

    Property ClassId As String = String.Empty
    Property Gaki As Integer = -1
    Property SubjectCd As Integer = -1
    Property TangenCd As String = String.Empty

    '旧来の形式
    Property PKantenCd As Integer = -1
    Property CKantenCd As Integer = -1
    '現在の形式（補正）
    Property KantenCd As Integer
        Get
            ' A PKantenCd of -1 makes the combined code -1, whatever CKantenCd holds.
            If PKantenCd = -1 Then Return -1

            Return ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd)

        End Get
        Set(value As Integer)
            ' Both stored parts are rewritten only when the new value differs from GetKanten of
            ' the current pair. They are split again through GetPKanten and GetCKanten.
            If Not (value = ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd)) Then
                '異なる場合整数部だけ更新
                PKantenCd = ComShare.clsUtil.GetPKanten(value)
                CKantenCd = ComShare.clsUtil.GetCKanten(value)
            End If
        End Set
    End Property

    '以降両方必要らしい
    Property Tokuten As Integer = -1
    ''' <summary>
    ''' Tokuten and Haiten hold the integer pair. TokutenEx and HaitenEx below hold the Decimal
    ''' pair, and all four start at -1.
    ''' </summary>
    Property Haiten As Integer = -1

    '体力修正２
    Property TokutenEx As Decimal = -1


    Property HaitenEx As Decimal = -1


End Class
