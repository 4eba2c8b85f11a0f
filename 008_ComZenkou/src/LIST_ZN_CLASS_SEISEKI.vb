''' <summary>
''' ZN_CLASS_SEISEKIデータ対応クラス(D_CLASS_SEISEKI)
''' </summary>
''' <remarks></remarks>
Public Class LIST_ZN_CLASS_SEISEKI

#Region "End Event Delegate"
    ''' <summary>
    ''' Raised once per row written by updateD_CLASS_SEISEKI and once per class in
    ''' CreateSeisekiData, skipped classes included. A listener can count the ticks against
    ''' LIST.Count or against the number of classes.
    ''' </summary>
    Public Event UpdateProgress()
#End Region

#Region "変数定義"
    '=========================================================================
    ' 変数定義
    '=========================================================================
    ''' <summary>ZN_CLASS_SEISEKIのListデータ</summary>
    Public Property LIST() As System.Collections.Generic.List(Of ZN_CLASS_SEISEKI)


    ''' <summary>ZN_CLASS_SEISEKIのハッシュデータ</summary>
    Public Property KEY() As Hashtable


    ''' <summary>ComLib.DB.clsDBクラスのインスタンス</summary>
    Private _DB As ComLib.DB.clsDB
    ''' <summary>
    ''' Supplies the grade lookup and the ZN_SAIYOKANTEN thresholds that GetHyoka uses. The
    ''' constructor only stores it and never calls it.
    ''' </summary>
    Private _ZN As ComZenkou.ZN
#End Region

#Region "サブルーチン"
    '#########################################################################
    '#
    '#       サブルーチン
    '#
    '#########################################################################
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmZN As ZN)
        LIST = Nothing
        _DB = Nothing
        _ZN = Nothing

        Try
            _DB = prmDB
            _ZN = prmZN
            ' Loading happens inside the constructor, so creating an instance queries
            ' D_CLASS_SEISEKI at once. Any database error propagates out of New unchanged through
            ' the rethrow.
            SelectList()

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' Listデータ設定
    ''' </summary>
    Private Sub SelectList()
        Dim row As DataRow
        Dim dat As ZN_CLASS_SEISEKI
        Dim vKey As String

        Try
            '// List, Hashtable インスタンス生成
            LIST = New System.Collections.Generic.List(Of ZN_CLASS_SEISEKI)
            ' Both collections are replaced on each load, so LIST and KEY start empty here and
            ' afterwards hold the same ZN_CLASS_SEISEKI objects.
            KEY = New Hashtable

            '// データ取得
            Using dt As DataTable = SelectData()
                '// List, Hashtable 設定
                For Each row In dt.Rows
                    dat = New ZN_CLASS_SEISEKI
                    ' Columns are read by name, so the aliases produced by SelectData must keep
                    ' these exact names.
                    dat.Nendo = ComShare.clsUtil.gfncNullDefInt(row.Item("Nendo").ToString)
                    dat.Nen = ComShare.clsUtil.gfncNullDefInt(row.Item("Nen").ToString)
                    dat.Kumi = row.Item("Kumi").ToString
                    dat.Gaki = ComShare.clsUtil.gfncNullDefInt(row.Item("Gaki").ToString)
                    dat.SubjectCd = ComShare.clsUtil.gfncNullDefInt(row.Item("SubjectCd").ToString)
                    ' The KantenCd column feeds PKantenCd and RyoikiCd feeds CKantenCd. When the
                    ' table lacks RyoikiCd, SelectData returns the stored KantenCd as RyoikiCd and
                    ' 0 as KantenCd. In that case CKantenCd gets the stored code and PKantenCd
                    ' becomes 0.
                    dat.PKantenCd = ComShare.clsUtil.gfncNullDefInt(row.Item("KantenCd").ToString)

                    dat.CKantenCd = ComShare.clsUtil.gfncNullDefInt(row.Item("RyoikiCd").ToString)
                    dat.Totatsu = ComShare.clsUtil.gfncNullDefDec(row.Item("Totatsu").ToString)
                    ' A stored child code of 9 is read back as 99. That is the code
                    ' CreateSeisekiData gives to total rows and the one GetHyoka tests for.
                    If dat.CKantenCd = 9 Then
                        dat.CKantenCd = 99
                    End If

                    LIST.Add(dat)
                    ' The key joins the fields as text, with underscores only around Kumi. For
                    ' example, Nendo 2021, Nen 3, Kumi "1", Gaki 2, SubjectCd 1 and KantenCd 99
                    ' give "20213_1_2199". FindData builds the same format from its parameters, so
                    ' the two must change together. The key reads dat.KantenCd, which this loop
                    ' does not assign.
                    vKey = dat.Nendo.ToString & dat.Nen.ToString & "_" & dat.Kumi & "_" & dat.Gaki.ToString & dat.SubjectCd.ToString & dat.KantenCd.ToString
                    ' Hashtable.Add throws ArgumentException when the key already exists, and the
                    ' Catch rethrows it. A repeated key therefore stops the load, leaving LIST
                    ' holding the rows read so far.
                    KEY.Add(vKey, dat)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub


    ''' <summary>
    ''' D_CLASS_SEISEKI 取得
    ''' </summary>
    ''' <returns>取得データテーブル</returns>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable
        Dim vCmd As New Text.StringBuilder
        Dim dt As DataTable = Nothing

        Try
            '// 取得
            vCmd.AppendLine(" SELECT ")
            vCmd.AppendLine("      Nendo")
            vCmd.AppendLine("     ,Nen")
            vCmd.AppendLine("     ,Kumi")
            vCmd.AppendLine("     ,Gaki")
            vCmd.AppendLine("     ,SubjectCd")
            ' The column check lets one query serve tables with and without RyoikiCd. Both
            ' branches produce columns named KantenCd and RyoikiCd, which SelectList reads by
            ' name.
            If _DB.IsExistColumn("D_CLASS_SEISEKI", "RyoikiCd") = True Then
                vCmd.AppendLine("     ,KantenCd")
                vCmd.AppendLine("     ,RyoikiCd")
            Else
                vCmd.AppendLine("     ,KantenCd AS RyoikiCd")
                vCmd.AppendLine("     ,0 AS KantenCd")
            End If
            vCmd.AppendLine("     ,Totatsu")
            vCmd.AppendLine(" FROM ")
            vCmd.AppendLine("     D_CLASS_SEISEKI ")
            vCmd.AppendLine(" WHERE ")
            ' This condition filters nothing, so rows of every Nendo are loaded, not only the
            ' current year.
            vCmd.AppendLine("     0 = 0 ")

            vCmd.AppendLine(" ORDER BY ")
            vCmd.AppendLine("      Nendo ")
            vCmd.AppendLine("     ,Nen ")
            vCmd.AppendLine("     ,Kumi ")
            vCmd.AppendLine("     ,Gaki ")
            vCmd.AppendLine("     ,SubjectCd ")
            vCmd.AppendLine("     ,KantenCd ")
            vCmd.AppendLine("     ,RyoikiCd ")
            ' The returned table is disposed by the Using block in SelectList.
            dt = _DB.Fill(vCmd.ToString)

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索
    ''' </summary>
    ''' <param name="prmNendo">年度</param>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmKumi">組</param>
    ''' <param name="prmGaki">学期</param>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As ZN_CLASS_SEISEKI
        Dim ans As ZN_CLASS_SEISEKI
        Dim vKey As String

        Try
            ' Same key format as SelectList; prmKantenCd is matched against the KantenCd part of
            ' the stored key.
            vKey = prmNendo.ToString & prmNen.ToString & "_" & prmKumi & "_" & prmGaki.ToString & prmSubjectCd.ToString & prmKantenCd.ToString
            ans = KEY(vKey)

            ' The Hashtable indexer returns Nothing for an absent key, so a miss yields a fresh
            ' ZN_CLASS_SEISEKI instead of Nothing. GetHyoka treats a Nendo of -1 on the result as
            ' no data.
            If ans Is Nothing Then
                ans = New ZN_CLASS_SEISEKI
            End If

            Return ans

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_CLASS_SEISEKI を更新する
    ''' </summary>
    Public Sub updateD_CLASS_SEISEKI()
        Try
            ' The delete covers only rows whose Nendo equals G_Nendo, while every LIST entry is
            ' inserted. CreateSeisekiData fills LIST only with G_Nendo rows, so running it first
            ' keeps the deleted and inserted rows in the same year.
            DeleteAllData()
            For Each value In LIST
                InsertData(value)
                RaiseEvent UpdateProgress()
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDAT As ZN_CLASS_SEISEKI)
        Try
            Dim vCmd As New Text.StringBuilder

            vCmd.AppendLine(" INSERT INTO D_CLASS_SEISEKI ( ")
            vCmd.AppendLine("      Nendo")
            vCmd.AppendLine("     ,Nen")
            vCmd.AppendLine("     ,Kumi")
            vCmd.AppendLine("     ,Gaki")
            vCmd.AppendLine("     ,SubjectCd")
            vCmd.AppendLine("     ,KantenCd")
            ' The column is checked on every insert, so each row costs one extra schema query.
            ' When the column is absent, the statement names one code column fewer and the branch
            ' below supplies one value fewer to match.
            Dim vHasRyoiki As Boolean = _DB.IsExistColumn("D_CLASS_SEISEKI", "RyoikiCd")
            If vHasRyoiki Then vCmd.AppendLine("     ,RyoikiCd")
            vCmd.AppendLine("     ,Totatsu")
            vCmd.AppendLine(" ) VALUES ( ")
            vCmd.AppendLine("      " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nendo.ToString))
            vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nen.ToString))
            vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(prmDAT.Kumi))
            vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
            vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.SubjectCd.ToString))
            ' PKantenCd is written to KantenCd and CKantenCd to RyoikiCd, or CKantenCd alone to
            ' KantenCd when RyoikiCd is absent, the reverse of the mapping in SelectList.
            If vHasRyoiki Then
                vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.PKantenCd.ToString))
                vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.CKantenCd.ToString))
            Else
                vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.CKantenCd.ToString))
            End If
            vCmd.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Totatsu.ToString))
            vCmd.AppendLine(" ) ")
            _DB.Execute(vCmd.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 全データ削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteAllData()
        Try
            Dim vCmd As New Text.StringBuilder
            vCmd.AppendLine(" DELETE FROM D_CLASS_SEISEKI ")
            vCmd.AppendLine(" WHERE ")
            vCmd.AppendLine("     0 = 0 ")
            vCmd.AppendLine(" AND ")
            ' Rows of other years stay in the table. The year comes from
            ' ComShare.GL.clsGlobal.G_Nendo, not from the LIST contents.
            vCmd.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

            _DB.Execute(vCmd.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 成績データ作成
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreateSeisekiData(ByVal prmCL_INFO As ComClass.LIST_CL_INFO, ByVal prmL_JD_TANGEN_KANTEN As ComClass.LIST_JD_TANGEN_KANTEN, ByVal prmL_JD_TOKUTEN_HOJO As ComClass.LIST_JD_TOKUTEN_HOJO)
        Dim vDAT As ZN_CLASS_SEISEKI
        Dim d As ComClass.JD_RESULT

        ' Only LIST is cleared, and KEY keeps the rows loaded by the constructor. FindData and
        ' GetHyoka therefore go on answering from those database rows, not from the rows built
        ' here.
        Me.LIST.Clear()
        For Each clDat As ComClass.CL_INFO In prmCL_INFO.LIST
            ' Classes whose ClassKbn is not 通常 add no rows but still raise one progress tick. The
            ' tick count therefore equals the number of classes.
            If clDat.ClassKbn.ToString <> ComShare.CS.clsCst.クラス区分.通常.ToID Then
                RaiseEvent UpdateProgress()
                Continue For
            End If

            Dim nSubjectList() As Integer
            ' From grade 5 on, 理科 is added to the subjects, as in GetHyoka's SubjectCd 0 check.
            If clDat.Nen >= 5 Then
                nSubjectList = {ComShare.CS.clsCst.教科コード.こくご.ToID, _
                                ComShare.CS.clsCst.教科コード.さんすう.ToID, _
                                ComShare.CS.clsCst.教科コード.せいかつ.ToID, _
                                ComShare.CS.clsCst.教科コード.総合.ToID, _
                                ComShare.CS.clsCst.教科コード.理科.ToID _
                              }
            Else
                nSubjectList = {ComShare.CS.clsCst.教科コード.こくご.ToID, _
                                ComShare.CS.clsCst.教科コード.さんすう.ToID, _
                                ComShare.CS.clsCst.教科コード.せいかつ.ToID, _
                                ComShare.CS.clsCst.教科コード.総合.ToID _
                               }

            End If

            For Each nSubject As Integer In nSubjectList
                ' The viewpoint list depends only on the subject. It is fetched once and reused
                ' for every term and for Gaki 9.
                Dim KList As List(Of TaldeLix.SY_KANTEN) = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(nSubject, True, True, True)

                ' Terms come from FindList with P_GakiSei. Each term produces one row per
                ' viewpoint that has a rate, plus one subject total row.
                For Each gDat As TaldeLix.SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)
                    For Each kDat As TaldeLix.SY_KANTEN In KList
                        ' 態度 viewpoints take their rate from prmL_JD_TOKUTEN_HOJO; all other
                        ' viewpoints take it from the unit viewpoint totals.
                        If kDat.Is態度 = True Then
                            d = prmL_JD_TOKUTEN_HOJO.GetHyokaValue(clDat, gDat.Gaki, nSubject, kDat.KantenCd)
                        Else
                            d = prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, clDat, gDat.Gaki, nSubject, kDat.KantenCd, True, False)
                        End If
                        ' A BaseTotatuRituEx of -1 adds no row, so LIST holds only combinations
                        ' that have a rate.
                        If d.BaseTotatuRituEx <> -1 Then
                            vDAT = New ZN_CLASS_SEISEKI

                            vDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                            vDAT.Nen = clDat.Nen
                            vDAT.Kumi = clDat.Kumi
                            vDAT.Gaki = gDat.Gaki
                            vDAT.SubjectCd = nSubject
                            vDAT.PKantenCd = kDat.PKantenCd
                            vDAT.CKantenCd = kDat.CKantenCd
                            vDAT.Totatsu = d.BaseTotatuRituEx
                            Me.LIST.Add(vDAT)
                        End If
                    Next

                    ' Viewpoint 99 asks for the subject total. It is stored with PKantenCd 0 and
                    ' CKantenCd 99, the pair that SelectList and GetHyoka use for totals.
                    d = prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, clDat, gDat.Gaki, nSubject, 99, True, False)
                    If d.BaseTotatuRituEx <> -1 Then
                        vDAT = New ZN_CLASS_SEISEKI
                        vDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                        vDAT.Nen = clDat.Nen
                        vDAT.Kumi = clDat.Kumi
                        vDAT.Gaki = gDat.Gaki
                        vDAT.SubjectCd = nSubject
                        vDAT.PKantenCd = 0
                        vDAT.CKantenCd = 99
                        vDAT.Totatsu = d.BaseTotatuRituEx
                        Me.LIST.Add(vDAT)
                    End If
                Next

                ' Repeats the per-viewpoint rows and the total row for Gaki 9, which is passed as
                ' a literal instead of being taken from the term list.
                For Each kDat As TaldeLix.SY_KANTEN In KList
                    If kDat.Is態度 = True Then
                        d = prmL_JD_TOKUTEN_HOJO.GetHyokaValue(clDat, 9, nSubject, kDat.KantenCd)
                    Else
                        d = prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, clDat, 9, nSubject, kDat.KantenCd, True, False)
                    End If
                    If d.BaseTotatuRituEx <> -1 Then
                        vDAT = New ZN_CLASS_SEISEKI
                        vDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                        vDAT.Nen = clDat.Nen
                        vDAT.Kumi = clDat.Kumi
                        vDAT.Gaki = 9
                        vDAT.SubjectCd = nSubject
                        vDAT.PKantenCd = kDat.PKantenCd
                        vDAT.CKantenCd = kDat.CKantenCd
                        vDAT.Totatsu = d.BaseTotatuRituEx
                        Me.LIST.Add(vDAT)
                    End If
                Next
                d = prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, clDat, 9, nSubject, 99, True, False)
                If d.BaseTotatuRituEx <> -1 Then
                    vDAT = New ZN_CLASS_SEISEKI
                    vDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                    vDAT.Nen = clDat.Nen
                    vDAT.Kumi = clDat.Kumi
                    vDAT.Gaki = 9
                    vDAT.SubjectCd = nSubject
                    vDAT.PKantenCd = 0
                    vDAT.CKantenCd = 99
                    vDAT.Totatsu = d.BaseTotatuRituEx
                    Me.LIST.Add(vDAT)
                End If
            Next
            ' SubjectCd -1 asks TotalClassSubjetKanten for a total over all subjects, and the row
            ' is stored with SubjectCd 0, the value GetHyoka checks. For example, with three
            ' listed terms, four subjects and three viewpoints each, one class yields at most
            ' (3+1)×4×(3+1)+(3+1) = 68 rows.
            For Each gDat As TaldeLix.SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)
                d = prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, clDat, gDat.Gaki, -1, 99, True, False)
                If d.BaseTotatuRituEx <> -1 Then
                    vDAT = New ZN_CLASS_SEISEKI
                    vDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                    vDAT.Nen = clDat.Nen
                    vDAT.Kumi = clDat.Kumi
                    vDAT.Gaki = gDat.Gaki
                    vDAT.SubjectCd = 0
                    vDAT.PKantenCd = 0
                    vDAT.CKantenCd = 99
                    vDAT.Totatsu = d.BaseTotatuRituEx
                    Me.LIST.Add(vDAT)
                End If
            Next
            ' The all-subject total for Gaki 9 is the last row added for each class, just before
            ' that class's progress tick.
            d = prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, clDat, 9, -1, 99, True, False)
            If d.BaseTotatuRituEx <> -1 Then
                vDAT = New ZN_CLASS_SEISEKI
                vDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                vDAT.Nen = clDat.Nen
                vDAT.Kumi = clDat.Kumi
                vDAT.Gaki = 9
                vDAT.SubjectCd = 0
                vDAT.PKantenCd = 0
                vDAT.CKantenCd = 99
                vDAT.Totatsu = d.BaseTotatuRituEx
                Me.LIST.Add(vDAT)
            End If
            RaiseEvent UpdateProgress()
        Next

    End Sub

    Public Function GetHyoka(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As ComClass.JD_RESULT
        ' FindData never returns Nothing, so vDat is read here without a null check.
        Dim vDat As ZN_CLASS_SEISEKI = FindData(prmNendo, prmNen, prmKumi, prmGaki, prmSubjectCd, prmKantenCd)
        Dim d As ComClass.JD_RESULT = New ComClass.JD_RESULT


        ' Nendo -1 marks a missed lookup. In that case the caller gets the JD_RESULT as its
        ' constructor left it, with no rate or grade filled in here.
        If vDat.Nendo = -1 Then
            Return d
        End If

        d.TotatuRituEx = vDat.Totatsu

        ' TotatuRitu is the rate truncated to a whole number, so 79.8 becomes 79, and that
        ' truncated value is what _ZN.GetHyoka grades.
        d.TotatuRitu = ComShare.clsUtil.ToRoundDown(d.TotatuRituEx, 0)

        d.Hyoka = _ZN.GetHyoka(prmNendo, prmNen, prmGaki, prmSubjectCd, prmKantenCd, d.TotatuRitu)

        ' For the all-subject total (SubjectCd 0) and for viewpoint totals (KantenCd 99), the
        ' grade from _ZN.GetHyoka is replaced. The new grade compares summed viewpoint rates
        ' against summed thresholds, while TotatuRituEx and TotatuRitu keep the stored total.
        If prmSubjectCd = 0 OrElse prmKantenCd = 99 Then
            '// 教科=0 または 観点=99 の場合、観点別の到達率合計で評価を再判定する
            Dim nSubjectList() As Integer
            If prmSubjectCd = 0 Then
                nSubjectList = {ComShare.CS.clsCst.教科コード.こくご.ToID, _
                                ComShare.CS.clsCst.教科コード.さんすう.ToID, _
                                ComShare.CS.clsCst.教科コード.せいかつ.ToID, _
                                ComShare.CS.clsCst.教科コード.総合.ToID _
                               }
                ' Applies the same grade-5 rule as CreateSeisekiData, so the subjects summed here
                ' match the ones it stored.
                If prmNen >= 5 Then nSubjectList = nSubjectList.Concat({CInt(ComShare.CS.clsCst.教科コード.理科)}).ToArray()
            Else
                nSubjectList = {prmSubjectCd}
            End If


            Dim nBaseTotatu As Decimal = 0
            Dim nBaseA As Integer = 0
            Dim nBaseB As Integer = 0
            Dim blnHasSeiseki As Boolean = False

            For Each subj As Integer In nSubjectList
                Dim nKantenCdList() As Integer

                ' From year 2020 the viewpoint codes come from GetKanten. Earlier years use codes
                ' 1 to 3, or 1 to 4 for こくご.
                If prmNendo >= 2020 Then
                    nKantenCdList = {ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_知技, 0), ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_思判表, 0)}
                Else
                    If subj.ToString = ComShare.CS.clsCst.教科コード.こくご.ToID Then
                        nKantenCdList = {1, 2, 3, 4}
                    Else
                        nKantenCdList = {1, 2, 3}
                    End If
                End If

                For Each kanten As Integer In nKantenCdList
                    ' Each lookup goes through KEY, so it only finds rows loaded at construction.
                    Dim xDat As ZN_CLASS_SEISEKI = FindData(prmNendo, prmNen, prmKumi, prmGaki, subj, kanten)
                    ' A viewpoint with no rate adds nothing to the sum or to the thresholds. If no
                    ' viewpoint has a rate, the grade from _ZN.GetHyoka stays.
                    If xDat.Totatsu = -1 Then
                        '// データ未設定のため無視
                    Else
                        blnHasSeiseki = True
                        nBaseTotatu += CInt(ComShare.clsUtil.ToRoundDown(CDbl(xDat.Totatsu), 0))
                        ' Thresholds are looked up by the parent code from GetPKanten, and each
                        ' viewpoint that has data adds its own RitsuA and RitsuB. The bars
                        ' therefore grow with the number of viewpoints counted.
                        Dim pdat As ZN_SAIYOKANTEN = _ZN.L_ZN_SAIYOKANTEN.FindData(prmNendo, prmNen, prmGaki, subj, ComShare.clsUtil.GetPKanten(kanten))
                        nBaseA += pdat.RitsuA
                        nBaseB += pdat.RitsuB
                    End If
                Next
            Next

            ' The empty first branch keeps the earlier grade when no viewpoint had data. For
            ' example, rates 85.7 and 62.3 truncate to 85 and 62, summing to 147. With RitsuA 80
            ' and RitsuB 50 for each viewpoint, the bars are 160 and 100, so 147 gives "B".
            If Not blnHasSeiseki Then
            ElseIf nBaseTotatu >= nBaseA Then
                d.Hyoka = "A"
            Else
                If nBaseTotatu >= nBaseB Then
                    d.Hyoka = "B"
                Else
                    d.Hyoka = "C"
                End If
            End If

        End If

        Return d

    End Function

#End Region

End Class
