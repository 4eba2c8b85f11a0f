' Keeps the rows of the D_JIDO_SEISEKI table in memory in two forms: LIST, a List used for writing
' back, and KEY, a Hashtable keyed by a composite string and used for lookup. The database
' constructor loads every row through SelectList and SelectData, and it adapts to whether the
' table has a RyoikiCd column. CreateSeisekiData instead rebuilds LIST from results computed by a
' LIST_JD_TANGEN_KANTEN. updateD_JIDO_SEISEKI then replaces the current year's rows with LIST.
' FindData and SetData share one key format over KEY, and GetHyoka reads a row back as a JD_RESULT
' with a grade, re-deriving A/B/C from summed viewpoint rows when asked for a total.
Imports ComShare
Imports ComShare.clsUtil
Imports ComShare.CS

Public Class LIST_ZN_JIDO_SEISEKI
#Region "イベント"
    ''' <summary>
    ''' Raised once per JD_BASE in CreateSeisekiData, skipped entries included, and once per
    ''' inserted row in updateD_JIDO_SEISEKI. A listener can therefore size its progress from the
    ''' JD_BASE count or from LIST.Count.
    ''' </summary>
    Public Event UpdateProgress()
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Rows in load or creation order; updateD_JIDO_SEISEKI writes this list, while FindData reads
    ''' KEY instead.
    ''' </summary>
    Public Property LIST As List(Of ZN_JIDO_SEISEKI) = Nothing
    ''' <summary>
    ''' Maps the composite key string built in SelectList to row objects; SetData changes only this
    ''' table.
    ''' </summary>
    Public Property KEY As Hashtable
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Starts empty, to be filled through CreateSeisekiData or SetData; _DB stays Nothing here, and
    ''' SelectData, InsertData and DeleteAllData all go through _DB.
    ''' </summary>
    Public Sub New(ByVal prmZN As ZN)
        LIST = New List(Of ZN_JIDO_SEISEKI)
        KEY = New System.Collections.Hashtable
        _ZN = prmZN
    End Sub

    ''' <summary>
    ''' Loads every row of D_JIDO_SEISEKI, for all years, into LIST and KEY at once; a database
    ''' error or a duplicate key propagates out of the constructor.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmZN As ZN)
        Try
            _DB = prmDB
            _ZN = prmZN
            SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "メンバ変数"
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Supplies the grade lookup and the L_ZN_SAIYOKANTEN and L_ZN_JIDO lists used by the GetHyoka
    ''' overloads.
    ''' </summary>
    Private _ZN As ZN = Nothing
#End Region

#Region "メソッド"
    ''' <summary>
    ''' リストを返すメソッド
    ''' </summary>
    Private Sub SelectList()
        Try
            ' Both collections are replaced, not appended to, so a reload discards earlier SetData
            ' changes.
            LIST = New List(Of ZN_JIDO_SEISEKI)
            KEY = New System.Collections.Hashtable

            Using DB_DAT As DataTable = SelectData()

                For Each DB_ROW As DataRow In DB_DAT.Rows
                    Dim DAT As New ZN_JIDO_SEISEKI

                    DAT.Nendo = gfncNullDefInt(DB_ROW("Nendo").ToString)
                    DAT.Nen = gfncNullDefInt(DB_ROW("Nen").ToString)
                    DAT.Kumi = DB_ROW("Kumi").ToString
                    DAT.MeiboNo = gfncNullDefInt(DB_ROW("MeiboNo").ToString)
                    DAT.Gaki = gfncNullDefInt(DB_ROW("Gaki").ToString)
                    DAT.SubjectCd = gfncNullDefInt(DB_ROW("SubjectCd").ToString)
                    ' KantenCd feeds PKantenCd and RyoikiCd feeds CKantenCd. On a table without
                    ' RyoikiCd, SelectData returns the stored code as RyoikiCd and a constant 0 as
                    ' KantenCd, so PKantenCd becomes 0 and CKantenCd holds the stored code.
                    DAT.PKantenCd = gfncNullDefInt(DB_ROW("KantenCd").ToString)
                    DAT.CKantenCd = gfncNullDefInt(DB_ROW("RyoikiCd").ToString)
                    DAT.Totatsu = gfncNullDefDec(DB_ROW("Totatsu").ToString)
                    DAT.Tokuten = gfncNullDefInt(DB_ROW("Tokuten").ToString)
                    DAT.Haiten = gfncNullDefInt(DB_ROW("Haiten").ToString)

                    ' A stored 9 is read back as 99, the code CreateSeisekiData writes for its
                    ' total rows, so lookups with 99 find them.
                    If DAT.CKantenCd = 9 Then
                        DAT.CKantenCd = 99
                    End If

                    LIST.Add(DAT)

                    ' FindData and SetData build keys in this same layout, with separators only
                    ' after Nen, Kumi and MeiboNo. For example, Nendo 2021, Nen 3, Kumi "A",
                    ' MeiboNo 5, Gaki 1, SubjectCd 2 and KantenCd 3 give "20213_A_5_123". The key
                    ' uses KantenCd, not PKantenCd or CKantenCd.
                    Dim KeyStr As String = "" + DAT.Nendo.ToString + "" + DAT.Nen.ToString + "_" + DAT.Kumi + "_" + DAT.MeiboNo.ToString + "_" + DAT.Gaki.ToString _
                                             + "" + DAT.SubjectCd.ToString + "" + DAT.KantenCd.ToString

                    ' Hashtable.Add throws ArgumentException when two rows produce the same key;
                    ' the Catch rethrows it, which ends the load.
                    KEY.Add(KeyStr, DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim DB_DAT As DataTable = Nothing
            Dim strSQL As New System.Text.StringBuilder
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      Nendo")
            strSQL.AppendLine("     ,Nen")
            strSQL.AppendLine("     ,Kumi")
            strSQL.AppendLine("     ,MeiboNo")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,SubjectCd")
            ' Checks the schema at run time so that SelectList reads the same column names from
            ' either table layout.
            If _DB.IsExistColumn("D_JIDO_SEISEKI", "RyoikiCd") Then
                strSQL.AppendLine("     ,KantenCd")
                strSQL.AppendLine("     ,RyoikiCd")
            Else
                strSQL.AppendLine("     ,KantenCd AS RyoikiCd")
                strSQL.AppendLine("     ,0 AS KantenCd")
            End If
            strSQL.AppendLine("     ,Totatsu")
            strSQL.AppendLine("     ,Tokuten")
            strSQL.AppendLine("     ,Haiten")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     D_JIDO_SEISEKI ")
            strSQL.AppendLine(" WHERE ")
            ' The always-true condition lets further conditions be appended with AND; as written,
            ' the query selects every year's rows.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" ORDER BY ")
            strSQL.AppendLine("      Nendo ")
            strSQL.AppendLine("     ,Nen ")
            strSQL.AppendLine("     ,Kumi ")
            strSQL.AppendLine("     ,MeiboNo ")
            strSQL.AppendLine("     ,Gaki ")
            strSQL.AppendLine("     ,SubjectCd ")
            strSQL.AppendLine("     ,KantenCd ")
            strSQL.AppendLine("     ,RyoikiCd ")
            DB_DAT = _DB.Fill(strSQL.ToString)

            Return DB_DAT
        Catch ex As Exception
            Throw
        End Try
    End Function

    '検索
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, ByVal prmMeiboNo As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As ZN_JIDO_SEISEKI
        Try
            ' Must match the key format of SelectList and SetData exactly, or lookups miss.
            Dim KeyStr As String = "" + prmNendo.ToString + "" + prmNen.ToString + "_" + prmKumi + "_" + prmMeiboNo.ToString + "_" + prmGaki.ToString _
                                     + "" + prmSubjectCd.ToString + "" + prmKantenCd.ToString

            ' Hashtable's Item returns Nothing for an absent key rather than throwing, and the
            ' next check relies on that.
            Dim Ret As ZN_JIDO_SEISEKI = CType(KEY.Item(KeyStr), ZN_JIDO_SEISEKI)

            If Ret Is Nothing Then
                ' A fresh instance stands for "not found", so callers never receive Nothing;
                ' GetHyoka tests its Nendo or Totatsu against -1 to detect it.
                Ret = New ZN_JIDO_SEISEKI
            End If

            Return Ret
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Updates only KEY and leaves LIST as it is. FindData and GetHyoka see the change, but
    ''' updateD_JIDO_SEISEKI, which writes LIST, does not.
    ''' </summary>
    Public Sub SetData(ByVal prmDAT As ZN_JIDO_SEISEKI)
        Dim KeyStr As String = "" + prmDAT.Nendo.ToString + "" + prmDAT.Nen.ToString + "_" + prmDAT.Kumi + "_" + prmDAT.MeiboNo.ToString + "_" + prmDAT.Gaki.ToString _
                                 + "" + prmDAT.SubjectCd.ToString + "" + prmDAT.KantenCd.ToString

        ' A Totatsu of -1 deletes the entry; Hashtable.Remove does nothing when the key is absent.
        If prmDAT.Totatsu = -1 Then
            KEY.Remove(KeyStr)
        Else
            ' Replaces an existing entry instead of calling Add, which would throw on a duplicate
            ' key.
            If KEY.ContainsKey(KeyStr) Then
                KEY.Item(KeyStr) = prmDAT
            Else
                KEY.Add(KeyStr, prmDAT)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the rows for GL.clsGlobal.G_Nendo first, then inserts each LIST row as its own
    ''' statement. An exception stops the loop and is rethrown, and the rows already inserted are
    ''' left as they are.
    ''' </summary>
    Public Sub updateD_JIDO_SEISEKI()
        Try
            DeleteAllData()
            For Each obj In LIST
                InsertData(obj)
                RaiseEvent UpdateProgress()
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Builds a literal INSERT for one row. The column list and the value list must stay in the
    ''' same order, and both depend on whether RyoikiCd exists, which is checked once per row.
    ''' </summary>
    Private Sub InsertData(ByVal prmDAT As ZN_JIDO_SEISEKI)
        Try
            Dim strSQL As New System.Text.StringBuilder

            strSQL.AppendLine(" INSERT INTO D_JIDO_SEISEKI ( ")
            strSQL.AppendLine("      Nendo")
            strSQL.AppendLine("     ,Nen")
            strSQL.AppendLine("     ,Kumi")
            strSQL.AppendLine("     ,MeiboNo")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,SubjectCd")
            strSQL.AppendLine("     ,KantenCd")
            Dim blnHasRyoiki As Boolean = _DB.IsExistColumn("D_JIDO_SEISEKI", "RyoikiCd")
            If blnHasRyoiki Then strSQL.AppendLine("     ,RyoikiCd")
            strSQL.AppendLine("     ,Totatsu")
            strSQL.AppendLine("     ,Tokuten")
            strSQL.AppendLine("     ,Haiten")
            strSQL.AppendLine(" ) VALUES ( ")
            strSQL.AppendLine("      " & gfncNullCnvInt(prmDAT.Nendo.ToString))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Nen.ToString))
            strSQL.AppendLine("     ," & gfncNullCnvStr(prmDAT.Kumi))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.MeiboNo.ToString))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Gaki.ToString))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.SubjectCd.ToString))
            ' PKantenCd goes to KantenCd and CKantenCd goes to RyoikiCd, or CKantenCd alone to
            ' KantenCd when RyoikiCd is absent, the reverse of the mapping used when loading.
            If blnHasRyoiki Then
                strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.PKantenCd.ToString))
                strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.CKantenCd.ToString))
            Else
                strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.CKantenCd.ToString))
            End If
            ' The invariant culture keeps "." as the decimal separator; a comma decimal such as
            ' "78,5" would read as two SQL values.
            strSQL.AppendLine("     ," & prmDAT.Totatsu.ToString(System.Globalization.CultureInfo.InvariantCulture))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Tokuten.ToString))
            strSQL.AppendLine("     ," & gfncNullCnvInt(prmDAT.Haiten.ToString))
            strSQL.AppendLine(" ) ")
            _DB.Execute(strSQL.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 全削除
    ''' </summary>
    Private Sub DeleteAllData()
        Try
            Dim strSQL As New System.Text.StringBuilder
            strSQL.AppendLine(" DELETE FROM D_JIDO_SEISEKI ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' Limits the delete to the year in GL.clsGlobal.G_Nendo, so rows for other years stay
            ' in the table.
            strSQL.AppendLine("     Nendo = " & gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))

            _DB.Execute(strSQL.ToString, False)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' ０値の作成
    ''' </summary>
    Public Sub CreateSeisekiData(ByVal prmL_CL_INFO As ComClass.LIST_CL_INFO, _
                ByVal prmL_JD_TANGEN_KANTEN As ComClass.LIST_JD_TANGEN_KANTEN)
        ' Empties LIST but not KEY, so FindData keeps answering from loaded or SetData entries.
        ' For each JD_BASE, each subject gets one row per viewpoint plus a 99 total, for every
        ' Gaki from FindList and for Gaki 9; all-subject totals with SubjectCd 0 follow. For
        ' example, Nen 5 with two Gaki and three viewpoints gives at most 5×3×4 + 3 = 63 rows.
        LIST.Clear()

        For Each obj As ComClass.JD_BASE In prmL_JD_TANGEN_KANTEN.P_JD_BASE.LIST
            '０値を作成する対象
            Dim RET As ComClass.JD_RESULT = Nothing
            Dim CLS As ComClass.CL_INFO = prmL_CL_INFO.FindData(obj.ClassId)

            ' Entries whose class is not of the クラス kind add no rows but still count toward
            ' UpdateProgress.
            If CLS.ClassKbn.ToString <> clsCst.クラス区分.クラス.ToID Then
                RaiseEvent UpdateProgress()
                Continue For
            End If

            '教科Listの取得
            Dim SyokiCheckList() As Integer = Nothing
            ' Nen 5 and above adds 英語 as a fifth subject code.
            If CLS.Nen >= 5 Then
                SyokiCheckList = New Integer() {CInt(clsCst.教科コード.国語.ToID), CInt(clsCst.教科コード.社会.ToID), CInt(clsCst.教科コード.数学.ToID), CInt(clsCst.教科コード.理科.ToID), CInt(clsCst.教科コード.英語.ToID)}
            Else
                SyokiCheckList = New Integer() {CInt(clsCst.教科コード.国語.ToID), CInt(clsCst.教科コード.社会.ToID), CInt(clsCst.教科コード.数学.ToID), CInt(clsCst.教科コード.理科.ToID)}
            End If

            '教科毎に、全カンテン、各学期のカンテン、学期末カンテンを取得
            For Each SyokiCode As Integer In SyokiCheckList
                ' One viewpoint list serves every Gaki of this subject and the Gaki 9 pass below.
                Dim KantenList As List(Of TaldeLix.SY_KANTEN) = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(SyokiCode, True, True, False)

                '学期分の取得
                For Each GakiSei As TaldeLix.SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)

                    'カンテン分の取得
                    For Each k As TaldeLix.SY_KANTEN In KantenList
                        RET = prmL_JD_TANGEN_KANTEN.PickupKanten(Nothing, obj, GakiSei.Gaki, SyokiCode, k.KantenCd, False)

                        ' A TotatuRitu of -1 means no result, and such a combination adds no row;
                        ' the row stores BaseTotatuRituEx, not the TotatuRitu tested here.
                        If RET.TotatuRitu <> -1 Then
                            'ここでデータ作成
                            Dim DAT As New ZN_JIDO_SEISEKI
                            DAT.Nendo = GL.clsGlobal.G_Nendo
                            DAT.Nen = obj.Nen
                            DAT.Kumi = obj.Kumi
                            DAT.MeiboNo = obj.MeiboNo
                            DAT.Gaki = GakiSei.Gaki
                            DAT.SubjectCd = SyokiCode
                            DAT.PKantenCd = k.PKantenCd
                            DAT.CKantenCd = k.CKantenCd
                            DAT.Totatsu = RET.BaseTotatuRituEx
                            DAT.Tokuten = RET.Tokuten
                            DAT.Haiten = RET.Haiten

                            LIST.Add(DAT)
                        End If
                    Next
                    ' Viewpoint code 99 requests the subject's aggregate for this Gaki, which is
                    ' stored with PKantenCd 0 and CKantenCd 99.
                    RET = prmL_JD_TANGEN_KANTEN.PickupKanten(Nothing, obj, GakiSei.Gaki, SyokiCode, 99, False)

                    If RET.TotatuRitu <> -1 Then
                        'ここでデータ作成
                        Dim DAT As New ZN_JIDO_SEISEKI
                        DAT.Nendo = GL.clsGlobal.G_Nendo
                        DAT.Nen = obj.Nen
                        DAT.Kumi = obj.Kumi
                        DAT.MeiboNo = obj.MeiboNo
                        DAT.Gaki = GakiSei.Gaki
                        DAT.SubjectCd = SyokiCode
                        DAT.PKantenCd = 0
                        DAT.CKantenCd = 99
                        DAT.Totatsu = RET.BaseTotatuRituEx
                        DAT.Tokuten = RET.Tokuten
                        DAT.Haiten = RET.Haiten

                        LIST.Add(DAT)
                    End If
                Next

                '学期末の取得
                'カンテン分の取得
                For Each k As TaldeLix.SY_KANTEN In KantenList
                    ' Gaki 9 is handled outside the FindList loop, with the same per-viewpoint and
                    ' 99 rows.
                    RET = prmL_JD_TANGEN_KANTEN.PickupKanten(Nothing, obj, 9, SyokiCode, k.KantenCd, False)

                    If RET.TotatuRitu <> -1 Then
                        'ここでデータ作成
                        Dim DAT As New ZN_JIDO_SEISEKI
                        DAT.Nendo = GL.clsGlobal.G_Nendo
                        DAT.Nen = obj.Nen
                        DAT.Kumi = obj.Kumi
                        DAT.MeiboNo = obj.MeiboNo
                        DAT.Gaki = 9
                        DAT.SubjectCd = SyokiCode
                        DAT.PKantenCd = k.PKantenCd
                        DAT.CKantenCd = k.CKantenCd
                        DAT.Totatsu = RET.BaseTotatuRituEx
                        DAT.Tokuten = RET.Tokuten
                        DAT.Haiten = RET.Haiten

                        LIST.Add(DAT)
                    End If
                Next
                RET = prmL_JD_TANGEN_KANTEN.PickupKanten(Nothing, obj, 9, SyokiCode, 99, False)

                If RET.TotatuRitu <> -1 Then
                    'ここでデータ作成
                    Dim DAT As New ZN_JIDO_SEISEKI
                    DAT.Nendo = GL.clsGlobal.G_Nendo
                    DAT.Nen = obj.Nen
                    DAT.Kumi = obj.Kumi
                    DAT.MeiboNo = obj.MeiboNo
                    DAT.Gaki = 9
                    DAT.SubjectCd = SyokiCode
                    DAT.PKantenCd = 0
                    DAT.CKantenCd = 99
                    DAT.Totatsu = RET.BaseTotatuRituEx
                    DAT.Tokuten = RET.Tokuten
                    DAT.Haiten = RET.Haiten

                    LIST.Add(DAT)
                End If
            Next

            '学期分の取得
            For Each GakiSei As TaldeLix.SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)
                ' Uses TotalGaki instead of PickupKanten and stores the result under SubjectCd 0,
                ' which GetHyoka treats as the all-subject total.
                RET = prmL_JD_TANGEN_KANTEN.TotalGaki(obj, GakiSei.Gaki)

                If RET.TotatuRitu <> -1 Then
                    'ここでデータ作成
                    Dim DAT As New ZN_JIDO_SEISEKI
                    DAT.Nendo = GL.clsGlobal.G_Nendo
                    DAT.Nen = obj.Nen
                    DAT.Kumi = obj.Kumi
                    DAT.MeiboNo = obj.MeiboNo
                    DAT.Gaki = GakiSei.Gaki
                    DAT.SubjectCd = 0
                    DAT.PKantenCd = 0
                    DAT.CKantenCd = 99
                    DAT.Totatsu = RET.BaseTotatuRituEx
                    DAT.Tokuten = RET.Tokuten
                    DAT.Haiten = RET.Haiten

                    LIST.Add(DAT)
                End If
            Next

            '学期末の取得
            RET = prmL_JD_TANGEN_KANTEN.TotalGaki(obj, 9)

            If RET.TotatuRitu <> -1 Then
                'ここでデータ作成
                Dim DAT As New ZN_JIDO_SEISEKI
                DAT.Nendo = GL.clsGlobal.G_Nendo
                DAT.Nen = obj.Nen
                DAT.Kumi = obj.Kumi
                DAT.MeiboNo = obj.MeiboNo
                DAT.Gaki = 9
                DAT.SubjectCd = 0
                DAT.PKantenCd = 0
                DAT.CKantenCd = 99
                DAT.Totatsu = RET.BaseTotatuRituEx
                DAT.Tokuten = RET.Tokuten
                DAT.Haiten = RET.Haiten

                LIST.Add(DAT)
            End If

            ' Raised once per JD_BASE, after all of its rows are added.
            RaiseEvent UpdateProgress()
        Next
    End Sub

    ''' <summary>
    ''' 評価テーブルの取得
    ''' </summary>
    Public Function GetHyoka(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, ByVal prmMeiboNo As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As ComClass.JD_RESULT
        ' A missing row yields an empty JD_RESULT. Otherwise the method copies the stored scores
        ' and grades them through _ZN.GetHyoka, and the block below may override that grade for
        ' totals.
        Dim DAT As ZN_JIDO_SEISEKI = FindData(prmNendo, prmNen, prmKumi, prmMeiboNo, prmGaki, prmSubjectCd, prmKantenCd)

        Dim RET_JD_RESULT As New ComClass.JD_RESULT
        If DAT.Nendo = -1 Then
            Return RET_JD_RESULT
        End If

        RET_JD_RESULT.Tokuten = DAT.Tokuten
        RET_JD_RESULT.Haiten = DAT.Haiten
        RET_JD_RESULT.TotatuRituEx = DAT.Totatsu
        ' _ZN.GetHyoka grades this value, which is TotatuRituEx passed through ToRoundDown with 0
        ' digits.
        RET_JD_RESULT.TotatuRitu = ToRoundDown(RET_JD_RESULT.TotatuRituEx, 0)
        RET_JD_RESULT.Hyoka = _ZN.GetHyoka(prmNendo, prmNen, prmGaki, prmSubjectCd, prmKantenCd, RET_JD_RESULT.TotatuRitu)

        ' An Integer compared to Nothing is compared to 0, so this branch covers SubjectCd 0 and
        ' viewpoint 99.
        If _ZN IsNot Nothing AndAlso _
            _ZN.L_ZN_SAIYOKANTEN IsNot Nothing AndAlso _
            (prmSubjectCd = Nothing OrElse prmKantenCd = 99) Then
            '教科が合計の場合、採用カンテン分で割り戻し
            Dim SyokiCheckList() As Integer = Nothing
            If prmSubjectCd = Nothing Then
                ' For SubjectCd 0 the sum spans four subject codes; 英語 is excluded even where
                ' CreateSeisekiData stored it.
                SyokiCheckList = New Integer() {CInt(clsCst.教科コード.国語.ToID), CInt(clsCst.教科コード.社会.ToID), CInt(clsCst.教科コード.数学.ToID), CInt(clsCst.教科コード.理科.ToID)}
            Else
                SyokiCheckList = New Integer() {prmSubjectCd}
            End If

            Dim BaseTotatu As Decimal = 0
            Dim Ritsu_A As Integer = 0
            Dim Ritsu_B As Integer = 0
            Dim HasSeiseki As Boolean = False
            For Each SyokiCode As Integer In SyokiCheckList

                Dim KantenCheckList() As Integer = Nothing
                ' From Nendo 2020 the two viewpoint codes come from GetKanten; earlier years use
                ' codes 1 to 4 for 国語 and 1 to 3 for the other subjects.
                If prmNendo >= 2020 Then
                    KantenCheckList = New Integer() {GetKanten(clsCst.C_知技, 0), GetKanten(clsCst.C_思判表, 0)}
                Else
                    If SyokiCode.ToString = clsCst.教科コード.国語.ToID Then
                        KantenCheckList = New Integer() {1, 2, 3, 4}
                    Else
                        KantenCheckList = New Integer() {1, 2, 3}
                    End If
                End If

                For Each KantenCode As Integer In KantenCheckList
                    Dim DAT_SEISEKI As ZN_JIDO_SEISEKI = FindData(prmNendo, prmNen, prmKumi, prmMeiboNo, prmGaki, SyokiCode, KantenCode)
                    ' A missing combination comes back as the fresh instance from FindData and is
                    ' skipped together with its thresholds.
                    If DAT_SEISEKI.Totatsu = -1 Then
                        Continue For
                    End If
                    HasSeiseki = True

                    ' For example, two rows that ToRoundDown reduces to 80 and 65 sum to 145. With
                    ' RitsuA values 80+80 = 160 and RitsuB values 50+50 = 100, the sum misses A
                    ' and reaches B.
                    BaseTotatu += CInt(ToRoundDown(DAT_SEISEKI.Totatsu, 0))

                    ' Thresholds are looked up by GetPKanten of the viewpoint code, for the same
                    ' Nendo, Nen and Gaki.
                    Dim DAT_SAIYOKANTEN As ZN_SAIYOKANTEN = _ZN.L_ZN_SAIYOKANTEN.FindData(prmNendo, prmNen, prmGaki, SyokiCode, GetPKanten(KantenCode))
                    Ritsu_A += DAT_SAIYOKANTEN.RitsuA
                    Ritsu_B += DAT_SAIYOKANTEN.RitsuB
                Next
            Next

            ' Checked from A downward with >=, so a sum equal to the A total already gives A.
            ' With no stored viewpoint row, the grade from _ZN.GetHyoka stays.
            If Not HasSeiseki Then
            ElseIf BaseTotatu >= Ritsu_A Then
                RET_JD_RESULT.Hyoka = "A"
            ElseIf BaseTotatu >= Ritsu_B Then
                RET_JD_RESULT.Hyoka = "B"
            Else
                RET_JD_RESULT.Hyoka = "C"
            End If

        End If

        Return RET_JD_RESULT
    End Function

    ''' <summary>
    ''' Resolves Kumi and MeiboNo through L_ZN_JIDO, then calls the main overload; an empty
    ''' ManagementNo on the found entry returns an empty JD_RESULT.
    ''' </summary>
    Public Function GetHyoka(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmManagementNo As String, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As ComClass.JD_RESULT
        Dim DAT As ZN_JIDO = _ZN.L_ZN_JIDO.FindData(prmNendo, prmNen, prmManagementNo)

        If String.IsNullOrEmpty(DAT.ManagementNo) Then
            Return New ComClass.JD_RESULT
        End If

        Return GetHyoka(prmNendo, prmNen, DAT.Kumi, DAT.MeiboNo, prmGaki, prmSubjectCd, prmKantenCd)
    End Function
#End Region
End Class
