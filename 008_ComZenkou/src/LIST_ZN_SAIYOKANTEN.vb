' Holds the rows of table M_SAIYO_KANTEN in memory as a list of ZN_SAIYOKANTEN, each keyed by
' Nendo, Nen, Gaki, SubjectCd and KantenCd and carrying the two rates RitsuA and RitsuB. The
' database constructor loads every row once into LIST, and the search, default-fill and copy
' methods then work only on that list. Searches store their criteria in the shared _FindStructure
' field and pass the Find predicate to List.FindAll, which reads that field. Changes stay in
' memory until updateM_SAIYO_KANTEN deletes the whole table and inserts every entry of LIST again.
Imports System.Text

Imports ComLib.DB.clsDB

Public Class LIST_ZN_SAIYOKANTEN
#Region "変数定義"
    '----------------------------------------------------
    '　内部変数
    '----------------------------------------------------
    Public Property LIST() As List(Of ZN_SAIYOKANTEN) = Nothing
    ''' <summary>
    ''' Connection used by SelectData, InsertData and DeleteAllData; only the constructor that takes
    ''' a clsDB sets it, so an instance made with the parameterless constructor has no connection
    ''' for those methods.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Search criteria shared between the FindList/FindData overloads and Find; each overload must
    ''' fill every field before calling FindAll, because Find reads nothing else.
    ''' </summary>
    Private _FindStructure As New FindStructure  '検索構造体
#End Region

#Region "構築"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        Try
            _DB = prmDB

            ' Loading happens here, so a new instance already holds the whole table and a database
            ' failure surfaces as an exception from the constructor.
            Call SelectList()

        Catch ex As Exception

            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Starts with an empty list and no connection, for building entries in memory only.
        LIST = New List(Of ZN_SAIYOKANTEN)()

    End Sub
#End Region

#Region "列挙"
    ''' <summary>
    ''' 列挙処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList()

        Try
            ' LIST is replaced, not cleared, so a list obtained earlier from the LIST property
            ' keeps its old contents.
            LIST = New List(Of ZN_SAIYOKANTEN)

            Using dt As DataTable = Me.SelectData()

                For Each dr As DataRow In dt.Rows
                    Dim mDAT As New ZN_SAIYOKANTEN

                    ' Each column is converted from its string form, so a DBNull column (whose
                    ' ToString is an empty string) goes through the same default conversion as any
                    ' other value.
                    mDAT.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    mDAT.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    mDAT.Gaki = ComShare.clsUtil.gfncNullDefInt(dr("Gaki").ToString)
                    mDAT.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    mDAT.KantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
                    mDAT.RitsuA = ComShare.clsUtil.gfncNullDefDec(dr("RitsuA").ToString)
                    mDAT.RitsuB = ComShare.clsUtil.gfncNullDefDec(dr("RitsuB").ToString)

                    ' Entries keep the query's order, which FindData and PickupNendo depend on for
                    ' which match or year comes first.
                    Me.LIST.Add(mDAT)

                Next

            End Using

        Catch ex As Exception

            Throw
        End Try

    End Sub
#End Region

#Region "ＳＥＬＥＣＴ文"
    ''' <summary>
    ''' データセレクト
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable

        Try

            Dim mDt As DataTable = Nothing

            Dim mSQL As New System.Text.StringBuilder

            With mSQL
                .AppendLine(" SELECT ")
                .AppendLine("      Nendo")
                .AppendLine("     ,Nen")
                .AppendLine("     ,Gaki")
                .AppendLine("     ,SubjectCd")
                .AppendLine("     ,KantenCd")
                .AppendLine("     ,RitsuA")
                .AppendLine("     ,RitsuB")
                .AppendLine(" FROM ")
                .AppendLine("     M_SAIYO_KANTEN ")
                .AppendLine(" WHERE ")
                ' The condition is always true, so every row of the table is returned.
                .AppendLine("     0 = 0 ")
                .AppendLine(" ORDER BY ")
                ' Newest Nendo and highest Nen come first; Gaki, SubjectCd and KantenCd then run
                ' in ascending order.
                .AppendLine("      Nendo DESC")
                .AppendLine("     ,Nen DESC")
                .AppendLine("     ,Gaki ")
                .AppendLine("     ,SubjectCd ")
                .AppendLine("     ,KantenCd ")
            End With

            ' The whole result set is read into one DataTable, which SelectList disposes after
            ' copying its rows.
            mDt = _DB.Fill(mSQL.ToString)

            Return mDt

        Catch ex As Exception

            Throw
        End Try

    End Function
#End Region

#Region "検索処理"
    ''' <summary>
    ''' パターンリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of ZN_SAIYOKANTEN)

        Try
            '検索
            Return FindList(prmNendo, -1, -1, -1)

        Catch ex As Exception

            Throw
        End Try

    End Function

    ''' <summary>
    ''' パターンリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer) As List(Of ZN_SAIYOKANTEN)

        Try
            '検索
            Return FindList(prmNendo, prmNen, -1, -1)

        Catch ex As Exception

            Throw
        End Try

    End Function

    ''' <summary>
    ''' パターンリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer,
                             ByVal prmGaki As Integer) As List(Of ZN_SAIYOKANTEN)

        Try
            '検索
            Return FindList(prmNendo, prmNen, prmGaki, -1)

        Catch ex As Exception

            Throw
        End Try

    End Function

    ''' <summary>
    ''' パターンデータ
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer,
                             ByVal prmGaki As Integer,
                             ByVal prmSubjectCd As Integer) As List(Of ZN_SAIYOKANTEN)

        Try
            ' Filling all five fields first matters because Find has no other input; KantenCd is
            ' set to -1 here so that a value left over from an earlier five-key search does not
            ' narrow this one.
            With _FindStructure
                .Nendo = prmNendo
                .Nen = prmNen
                .Gaki = prmGaki
                .SubjectCd = prmSubjectCd
                .KantenCd = -1
            End With

            '検索
            Dim mLIST As List(Of ZN_SAIYOKANTEN) _
                = Me.LIST.FindAll(AddressOf Find)

            Return mLIST

        Catch ex As Exception

            Throw
        End Try

    End Function

    ''' <summary>
    ''' パターンデータ
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer,
                             ByVal prmGaki As Integer,
                             ByVal prmSubjectCd As Integer,
                             ByVal prmKantenCd As Integer) As List(Of ZN_SAIYOKANTEN)

        Try
            With _FindStructure
                .Nendo = prmNendo
                .Nen = prmNen
                .Gaki = prmGaki
                .SubjectCd = prmSubjectCd
                .KantenCd = prmKantenCd
            End With

            '検索
            Dim mLIST As List(Of ZN_SAIYOKANTEN) _
                = Me.LIST.FindAll(AddressOf Find)

            Return mLIST

        Catch ex As Exception

            Throw
        End Try

    End Function

    ''' <summary>
    ''' パターンデータ
    ''' </summary>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmNendo As Integer,
                             ByVal prmNen As Integer,
                             ByVal prmGaki As Integer,
                             ByVal prmSubjectCd As Integer,
                             ByVal prmKantenCd As Integer) As ZN_SAIYOKANTEN

        Try

            ' Same criteria as the five-argument FindList, but only one entry is returned.
            With _FindStructure
                .Nendo = prmNendo
                .Nen = prmNen
                .Gaki = prmGaki
                .SubjectCd = prmSubjectCd
                .KantenCd = prmKantenCd
            End With

            '検索
            Dim mLIST As List(Of ZN_SAIYOKANTEN) _
                = Me.LIST.FindAll(AddressOf Find)

            ' With no match a fresh ZN_SAIYOKANTEN is returned instead of Nothing; CopyZennenData
            ' tells this case apart by checking the returned Nendo for -1.
            If mLIST.Count = 0 Then
                Return New ZN_SAIYOKANTEN
            Else
                ' When several entries share the five keys, the first in list order wins, which
                ' after loading follows the SELECT's ORDER BY.
                Return mLIST(0)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' パターン検索
    ''' </summary>
    ''' <remarks></remarks>
    Private Function Find(x As ZN_SAIYOKANTEN) As Boolean
        Try
            If x.Nendo <> _FindStructure.Nendo AndAlso
                _FindStructure.Nendo <> 1 Then
                Return False
            End If


            ' For Nen, Gaki, SubjectCd and KantenCd a criterion of -1 accepts any value; for
            ' example Gaki -1 with SubjectCd 3 keeps every entry whose SubjectCd is 3, whatever
            ' its Gaki.
            If x.Nen <> _FindStructure.Nen AndAlso
                _FindStructure.Nen <> -1 Then
                Return False
            End If

            If x.Gaki <> _FindStructure.Gaki AndAlso
                _FindStructure.Gaki <> -1 Then
                Return False
            End If

            If x.SubjectCd <> _FindStructure.SubjectCd AndAlso
                _FindStructure.SubjectCd <> -1 Then
                Return False
            End If

            If x.KantenCd <> _FindStructure.KantenCd AndAlso
                _FindStructure.KantenCd <> -1 Then
                Return False
            End If

            ' Reached only when no check has rejected the entry.
            Return True

        Catch ex As Exception

            Throw
        End Try

    End Function

#End Region

#Region "明細データ削除"
    ''' <summary>
    ''' Makes the table match LIST: every row is deleted first, then each entry is inserted as its
    ''' own statement, so entries removed from LIST disappear from the table and duplicates in LIST
    ''' are inserted twice.
    ''' </summary>
    Public Sub updateM_SAIYO_KANTEN()

        Try
            '前の登録をクリア
            DeleteAllData()

            ' If an insert throws, the exception is rethrown after the delete and any earlier
            ' inserts have already run.
            For Each dat As ZN_SAIYOKANTEN In LIST
                'データ登録
                InsertData(dat)
            Next

        Catch ex As Exception

            Throw
        End Try
    End Sub


    ''' <summary>
    ''' データインサート
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InsertData(ByVal prmDAT As ZN_SAIYOKANTEN)

        Try
            Dim mSQL As New System.Text.StringBuilder
            With mSQL
                .AppendLine(" INSERT INTO M_SAIYO_KANTEN ( ")
                .AppendLine("      Nendo")
                .AppendLine("     ,Nen")
                .AppendLine("     ,Gaki")
                .AppendLine("     ,SubjectCd")
                .AppendLine("     ,KantenCd")
                .AppendLine("     ,RitsuA")
                .AppendLine("     ,RitsuB")
                .AppendLine(" ) VALUES ( ")
                ' Values are written straight into the SQL text, each after conversion by
                ' gfncNullCnvInt.
                .AppendLine("      " & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nendo.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Nen.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.SubjectCd.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.KantenCd.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.RitsuA.ToString))
                .AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(prmDAT.RitsuB.ToString))
                .AppendLine(" ) ")

            End With

            _DB.Execute(mSQL.ToString, False)

        Catch ex As Exception

            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データ削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DeleteAllData()

        Try
            Dim mSQL As New System.Text.StringBuilder
            With mSQL
                .AppendLine(" DELETE FROM M_SAIYO_KANTEN ")
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")

            End With

            ' The always-true condition makes this delete remove every row of M_SAIYO_KANTEN.
            _DB.Execute(mSQL.ToString, False)

        Catch ex As Exception

            Throw
        End Try

    End Sub

#End Region

#Region "初期値セット"
    ''' <summary>
    ''' デフォルト設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DefaultValueSet()
        '今年度初期値が存在しない場合はデフォルトを設定

        Dim mLIST As List(Of ZN_SAIYOKANTEN) = _
            FindList(ComShare.GL.clsGlobal.G_Nendo)

        If mLIST.Count > 0 Then
            Return
        End If


        ' Each Nen gets entries for these four Gaki values.
        Dim mKANTEN_Gaki_LIST() As Integer = {1, 2, 3, 9}

        For Nen As Integer = 1 To 6
            Dim mKANTEN_SUBJECT_LIST() As Integer
            ' Nen 1 to 4 get four subjects and Nen 5 and 6 a fifth; with four Gaki and two
            ' KantenCd this gives 4*4*2 = 32 entries for each of Nen 1 to 4 and 5*4*2 = 40 for
            ' each of Nen 5 and 6, 208 in all.
            If Nen < 5 Then
                mKANTEN_SUBJECT_LIST = New Integer() {
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.国語),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.社会),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.算数),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.理科)}
            Else
                mKANTEN_SUBJECT_LIST = New Integer() {
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.国語),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.社会),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.算数),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.理科),
                                        ComShare.CS.InputCharTypeExtend.ToID(
                                        ComShare.CS.clsCst.教科コード.総合)}
            End If

            For Each kantenGaki As Integer In mKANTEN_Gaki_LIST
                For Each kantenSubjectCd As Integer In mKANTEN_SUBJECT_LIST
                    Dim mKANTEN_KANTENCD_LIST() As Integer = {11, 12}
                    For Each kantenKanntenCd As Integer In mKANTEN_KANTENCD_LIST
                        Dim mDAT As New ZN_SAIYOKANTEN
                        mDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                        mDAT.Nen = Nen
                        mDAT.Gaki = kantenGaki
                        mDAT.SubjectCd = kantenSubjectCd
                        mDAT.KantenCd = kantenKanntenCd
                        ' Every default entry gets RitsuA 80 and RitsuB 60.
                        mDAT.RitsuA = 80
                        mDAT.RitsuB = 60

                        ' The defaults are only added to LIST; they reach the table when
                        ' updateM_SAIYO_KANTEN is called.
                        LIST.Add(mDAT)
                    Next

                Next

            Next
        Next

    End Sub
#End Region

#Region "前年度データコピー"
    ''' <summary>
    ''' Copies the rates of year prmNendo into the current year G_Nendo, adding an entry for each
    ''' key combination the current year lacks and overwriting RitsuA and RitsuB where one already
    ''' exists; current-year entries with no counterpart in prmNendo are left as they are.
    ''' </summary>
    Public Sub CopyZennenData(ByVal prmNendo As Integer)

        'Nendoを読み替える
        Dim mZennenLIST As List(Of ZN_SAIYOKANTEN) = FindList(prmNendo)
        ' mZennenLIST is a separate list returned by FindAll, so appending to LIST inside this
        ' loop does not affect the iteration, and the FindData calls that follow may overwrite
        ' _FindStructure safely.
        For Each zenData As ZN_SAIYOKANTEN In mZennenLIST

            ' Looks up the current-year entry with the same Nen, Gaki, SubjectCd and KantenCd as
            ' the copied entry.
            Dim mDAT As ZN_SAIYOKANTEN = FindData(ComShare.GL.clsGlobal.G_Nendo, _
                                                  zenData.Nen, _
                                                  zenData.Gaki, _
                                                  zenData.SubjectCd, _
                                                  zenData.KantenCd)

            ' A Nendo of -1 on the returned object is taken as no existing entry, and every key
            ' and both rates are filled in before it is added.
            If mDAT.Nendo = -1 Then
                mDAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                mDAT.Nen = zenData.Nen
                mDAT.Gaki = zenData.Gaki
                mDAT.SubjectCd = zenData.SubjectCd
                mDAT.KantenCd = zenData.KantenCd
                mDAT.RitsuA = zenData.RitsuA
                mDAT.RitsuB = zenData.RitsuB
                LIST.Add(mDAT)
            Else
                ' An existing entry only receives the copied rates; its keys stay as they are.
                mDAT.RitsuA = zenData.RitsuA
                mDAT.RitsuB = zenData.RitsuB
            End If


        Next
    End Sub
#End Region

#Region "年度リスト取得"
    ''' <summary>
    ''' Returns each distinct Nendo in LIST once, in order of first appearance, so years loaded from
    ''' the table come newest first and years added afterwards follow at the end; an empty LIST
    ''' gives an empty array.
    ''' </summary>
    Public Function PickupNendo() As Integer()

        Dim mNendoLIst As New List(Of Integer)
        For Each mDAT As ZN_SAIYOKANTEN In LIST
            ' Contains scans the whole list each time, so the cost grows with the number of
            ' entries times the number of distinct years.
            If mNendoLIst.Contains(mDAT.Nendo) = False Then
                mNendoLIst.Add(mDAT.Nendo)
            End If

        Next

        Return mNendoLIst.ToArray
    End Function
#End Region

#Region "検索構造体"
    ''' <summary>
    ''' 検索構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>
        ''' Mirrors the key fields of ZN_SAIYOKANTEN.
        ''' </summary>
        Dim Nendo As Integer
        Dim Nen As Integer
        Dim Gaki As Integer
        Dim SubjectCd As Integer
        Dim KantenCd As Integer
    End Structure
#End Region


End Class
