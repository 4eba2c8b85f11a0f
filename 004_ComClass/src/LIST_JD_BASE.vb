' Loads rows joined from D_JIDO_CLASS, D_JIDO and M_CLASS into LIST as JD_BASE records, lets
' callers search that list by several keys, and writes the list back to the database. Each
' constructor that takes a DB keeps it in _DB and calls a private SelectList, which runs the SQL
' from SelectData and maps every row to a JD_BASE; the four-argument SelectList can also mask Name
' and FName through fncMask. The Find* methods all write their criteria into the shared
' _FindStructure and then pass the Find predicate to LIST.FindAll, so the criteria have to be set
' on the line just before each FindAll. updateD_JIDO and updateD_JIDO_CLASS write LIST back
' through _DB, and SetData merges outside records into LIST by JidoId.
Option Explicit On
Option Strict On

Imports ComLib
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComTeacher
Imports System.Text

''' <summary>
''' 児童基本データクラス
''' </summary>
Public Class LIST_JD_BASE

    ''' <summary>
    ''' Each SelectList overload replaces this with a new list. The parameterless constructor leaves
    ''' it Nothing, so the find, save and SetData methods need the public SelectList to run first or
    ''' LIST to be assigned.
    ''' </summary>
    Public Property LIST As List(Of JD_BASE) = Nothing
    ''' <summary>
    ''' Set only by the constructors that take a DB. The private SelectData, the instance
    ''' ExistDataClass, the insert, update and delete helpers and updateD_JIDO all use it. The
    ''' public SelectList uses the DB it is passed instead.
    ''' </summary>
    Private _DB As DB.clsDB = Nothing

    ' 検索用構造体
    Private Structure FindStructure
        ''' <summary>
        ''' An empty ClassId or JidoId and a MeiboNo of -1 each mean "do not filter on this field".
        ''' ZasekiIti uses the codes that whereZaseki reads: -1, 0, 1 to 998, and 999.
        ''' </summary>
        Dim ClassId As String
        Dim JidoId As String
        Dim MeiboNo As Integer
        Dim ZasekiIti As Integer
    End Structure

    ''' <summary>
    ''' Holds the criteria shared by Find and whereZaseki. The values stay in place after a search
    ''' ends, and the next search overwrites them, so two searches that overlap on one instance
    ''' would read each other's criteria.
    ''' </summary>
    Private _FindStructure As New FindStructure
    Private Const MASK_OFF As Integer = 0
    ''' <summary>
    ''' Compared with prmTC.D_TC_INFO.Security in the masking SelectList. Masking happens only when
    ''' that value is exactly 1.
    ''' </summary>
    Private Const MASK_ON As Integer = 1

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmClassId"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As DB.clsDB, ByVal prmTC As TC, ByVal prmClassId As String, ByVal prmMaskFlg As Boolean)

        Try
            _DB = prmDB
            ' prmAll False keeps the B.Nendo filter in SelectData. When prmClassId is empty, it
            ' also adds the C.Nen filter and, if G_TeacherId is set, the C.TeacherId filter.
            SelectList(prmClassId, prmTC, False, prmMaskFlg)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmClassId"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As DB.clsDB, ByVal prmTC As TC, ByVal prmClassId As String)

        Try
            _DB = prmDB
            ' Same load as the masking constructor, but through the overload that never masks, so
            ' Name and OriginalName always match.
            SelectList(prmClassId, prmTC, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As DB.clsDB)

        Try
            _DB = prmDB
            ' An empty class id together with prmAll True drops every WHERE filter except the
            ' fixed 0 = 0. Every joined row is loaded, ordered by C.Kumi, C.ClassId and A.MeiboNo.
            ' prmTC Nothing makes SyusekiNo come straight from its own column.
            SelectList(String.Empty, Nothing, True)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' 児童基本データを読み込む
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmTC As TC, ByVal prmAll As Boolean)

        Try

            ' 変数
            LIST = New List(Of JD_BASE)

            ' The DataTable is disposed at End Using. LIST gets one JD_BASE per row in query
            ' order, and an empty result leaves LIST as an empty list.
            Using dt As DataTable = SelectData(prmClassId, prmAll)

                ' 存在する場合のみリストデータを格納する
                For Each dr As DataRow In dt.Rows
                    Dim dat As New JD_BASE
                    dat.ClassId = dr.Item("ClassId").ToString()
                    dat.ClassIdJido = dr.Item("ClassIdJido").ToString()
                    dat.JidoId = dr.Item("JidoId").ToString()
                    dat.Kumi = dr.Item("Kumi").ToString()

                    ' SelectData selects C.ClassNo only when prmClassId is empty. The same test
                    ' guards this read, because reading the column when it is absent would throw.
                    If String.IsNullOrEmpty(prmClassId) Then
                        dat.ClassNo = gfncNullDefInt(dr.Item("ClassNo").ToString())
                    End If
                    dat.MeiboNo = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                    dat.HonsekiMeiboNo = gfncNullDefInt(dr.Item("HonsekiMeiboNo").ToString())

                    '2016/05/24 MOD-S 都度対応（２枚目以降の番号が正しく表示されない不具合対応）
                    If Not prmTC Is Nothing AndAlso prmTC.D_TC_INFO.NiniHanei = 1 Then
                        ' When prmTC is given and its NiniHanei is 1, or when prmTC is Nothing,
                        ' SyusekiNo and HonsekiSyusekiNo come from their own columns. Any other
                        ' prmTC makes them copies of MeiboNo and HonsekiMeiboNo. For example, a
                        ' row with MeiboNo 5 and SyusekiNo 12 loads SyusekiNo 5 in that case and
                        ' 12 otherwise.
                        dat.SyusekiNo = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                        dat.HonsekiSyusekiNo = gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString())
                    Else
                        If prmTC Is Nothing Then
                            dat.SyusekiNo = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                            dat.HonsekiSyusekiNo = gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString())
                        Else
                            dat.SyusekiNo = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                            dat.HonsekiSyusekiNo = gfncNullDefInt(dr.Item("HonsekiMeiboNo").ToString())
                        End If
                    End If
                    '2016/05/24 MOD-E 都度対応（２枚目以降の番号が正しく表示されない不具合対応）

                    If gfncNullDefInt(dr.Item("SyusekiNo").ToString()) = -1 Then
                        ' For a row from another class, SyusekiNoSave is the row's SyusekiNo. When
                        ' that column converts to -1, MeiboNo is used instead: SyusekiNo -1 with
                        ' MeiboNo 7 saves 7.
                        dat.SyusekiNoSave = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                    Else
                        dat.SyusekiNoSave = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                    End If
                    ' SyusekiNoSave is the value InsertDataClass and UpdateDataClass write to
                    ' SyusekiNo. For a home-class row it holds HonsekiSyusekiNo, or
                    ' HonsekiMeiboNo when that is -1.
                    If dat.ClassId = dat.ClassIdJido Then
                        If gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString()) = -1 Then
                            dat.SyusekiNoSave = gfncNullDefInt(dr.Item("HonsekiMeiboNo").ToString())
                        Else
                            dat.SyusekiNoSave = gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString())
                        End If
                    End If

                    dat.Name = dr.Item("Name").ToString()
                    ' This overload never masks, so OriginalName always equals Name here.
                    dat.OriginalName = dat.Name
                    dat.FName = dr.Item("FName").ToString()
                    dat.Sex = dr.Item("Sex").ToString()

                    dat.Seinen = gfncNullDefInt(dr.Item("Seinen").ToString())
                    dat.Seituki = gfncNullDefInt(dr.Item("Seituki").ToString())
                    dat.Seihi = gfncNullDefInt(dr.Item("Seihi").ToString())
                    dat.Tennen = gfncNullDefInt(dr.Item("Tennen").ToString())
                    dat.Tentuki = gfncNullDefInt(dr.Item("Tentuki").ToString())
                    dat.Tenhi = gfncNullDefInt(dr.Item("Tenhi").ToString())
                    dat.Hogo = dr.Item("Hogo").ToString()
                    dat.Kankei = dr.Item("Kankei").ToString()
                    dat.Yubin = dr.Item("Yubin").ToString()
                    dat.Adre = dr.Item("Adre").ToString()
                    dat.Tel = dr.Item("Tel").ToString()
                    dat.Fax = dr.Item("Fax").ToString()
                    dat.Telkin1 = dr.Item("Telkin1").ToString()
                    dat.Telkin2 = dr.Item("Telkin2").ToString()
                    dat.Renraku = dr.Item("Renraku").ToString()
                    dat.Family1 = dr.Item("Family1").ToString()
                    dat.FKankei1 = dr.Item("FKankei1").ToString()
                    dat.Family2 = dr.Item("Family2").ToString()
                    dat.FKankei2 = dr.Item("FKankei2").ToString()
                    dat.Family3 = dr.Item("Family3").ToString()
                    dat.FKankei3 = dr.Item("FKankei3").ToString()
                    dat.Family4 = dr.Item("Family4").ToString()
                    dat.FKankei4 = dr.Item("FKankei4").ToString()
                    dat.Family5 = dr.Item("Family5").ToString()
                    dat.FKankei5 = dr.Item("FKankei5").ToString()
                    dat.FMemo = dr.Item("FMemo").ToString()

                    dat.HyoTeiHozon = gfncNullDefInt(dr.Item("HyoTeiHozon").ToString())
                    dat.Renrakumo = gfncNullDefInt(dr.Item("Renrakumo").ToString())
                    dat.TenFlg = gfncNullDefInt(dr.Item("TenFlg").ToString())
                    dat.SGnaiyo = dr.Item("SGnaiyo").ToString()
                    dat.SKanten = dr.Item("SKanten").ToString()
                    dat.SHyouka = dr.Item("SHyouka").ToString()
                    dat.ImagePass = dr.Item("ImagePass").ToString()
                    dat.ZasekiIti = gfncNullDefInt(dr.Item("ZasekiIti").ToString())
                    ' ManagementNo and NewManagementNo start out equal. updateD_JIDO touches
                    ' D_JIDO_MANAGEMENT only for records where they differ once the record has
                    ' been edited.
                    dat.ManagementNo = dr.Item("ManagementNo").ToString()
                    dat.NewManagementNo = dr.Item("ManagementNo").ToString()

                    '【修正】2011.06.20-S
                    dat.GKatsudo = dr.Item("GKatsudo").ToString()
                    dat.GKanten = dr.Item("GKanten").ToString()
                    dat.GHyouka = dr.Item("GHyouka").ToString()
                    dat.TKanten = dr.Item("TKanten").ToString()
                    dat.RenkeiNo = dr.Item("RenkeiNo").ToString()
                    '【修正】2011.06.20-e

                    dat.TeacherId = dr.Item("TeacherId").ToString()
                    dat.Nen = gfncNullDefInt(dr.Item("Nen").ToString())
                    dat.HonsekiKumi = dr.Item("HonsekiKumi").ToString()
                    ' A loaded record starts with both flags at 0, which separates it from records
                    ' that are added or edited later.
                    dat.AddFlg = 0
                    dat.ModFlg = 0

                    ' 対象クラスの児童
                    LIST.Add(dat)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 児童基本データを読み込む
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <param name="prmAll"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmClassId As String, ByVal prmAll As Boolean) As DataTable

        Try
            Dim dt As DataTable = Nothing
            Dim preparedCommand As StringBuilder

            preparedCommand = New StringBuilder
            With preparedCommand
                ' A is the membership row for class A.ClassId and B is the D_JIDO row, matched on
                ' the home class ClassIdJido and JidoId. C is the M_CLASS row of A.ClassId. D is
                ' the home-class membership row, which supplies HonsekiMeiboNo and
                ' HonsekiSyusekiNo. E is the M_CLASS row of the home class, which supplies
                ' HonsekiKumi. Every join is INNER, so a row missing any match is left out.
                .AppendLine(" SELECT ")
                .AppendLine("      A.ClassId ")
                .AppendLine("     ,A.ClassIdJido ")
                .AppendLine("     ,B.JidoId ")
                .AppendLine("     ,C.TeacherId ")
                .AppendLine("     ,C.Nen ")
                .AppendLine("     ,C.Kumi ")
                ' This condition must stay the same as the one in both SelectList overloads that
                ' read ClassNo.
                If String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine("     ,C.ClassNo ")
                End If
                .AppendLine("     ,A.MeiboNo ")
                .AppendLine("     ,A.SyusekiNo ")
                .AppendLine("     ,B.Name ")
                .AppendLine("     ,B.FName ")
                .AppendLine("     ,B.Sex ")
                .AppendLine("     ,B.Seinen ")
                .AppendLine("     ,B.Seituki ")
                .AppendLine("     ,B.Seihi ")
                .AppendLine("     ,B.Tennen ")
                .AppendLine("     ,B.Tentuki ")
                .AppendLine("     ,B.Tenhi ")
                .AppendLine("     ,B.Hogo ")
                .AppendLine("     ,B.Kankei ")
                .AppendLine("     ,B.Yubin ")
                .AppendLine("     ,B.Adre ")
                .AppendLine("     ,B.Tel ")
                .AppendLine("     ,B.Fax ")
                .AppendLine("     ,B.Telkin1 ")
                .AppendLine("     ,B.Telkin2 ")
                .AppendLine("     ,B.Renraku ")
                .AppendLine("     ,B.Family1 ")
                .AppendLine("     ,B.FKankei1 ")
                .AppendLine("     ,B.Family2 ")
                .AppendLine("     ,B.FKankei2 ")
                .AppendLine("     ,B.Family3 ")
                .AppendLine("     ,B.FKankei3 ")
                .AppendLine("     ,B.Family4 ")
                .AppendLine("     ,B.FKankei4 ")
                .AppendLine("     ,B.Family5 ")
                .AppendLine("     ,B.FKankei5 ")
                .AppendLine("     ,B.FMemo ")
                .AppendLine("     ,B.HyoTeiHozon ")
                .AppendLine("     ,B.Renrakumo ")
                .AppendLine("     ,B.TenFlg ")
                .AppendLine("     ,B.SGnaiyo ")
                .AppendLine("     ,B.SKanten ")
                .AppendLine("     ,B.SHyouka ")
                .AppendLine("     ,B.ImagePass ")
                .AppendLine("     ,B.ZasekiIti ")
                .AppendLine("     ,B.ManagementNo ")

                '【修正】2011.06.20-S
                .AppendLine("     ,B.GKatsudo ")
                .AppendLine("     ,B.GKanten ")
                .AppendLine("     ,B.GHyouka ")
                .AppendLine("     ,B.TKanten ")
                .AppendLine("     ,B.RenkeiNo ")
                '【修正】2011.06.20-e

                .AppendLine("     ,D.MeiboNo AS HonsekiMeiboNo")
                .AppendLine("     ,D.SyusekiNo AS HonsekiSyusekiNo")
                .AppendLine("     ,E.Kumi AS HonsekiKumi ")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS A ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     D_JIDO B ")
                .AppendLine(" ON ")
                .AppendLine("     A.ClassIdJido = B.ClassId ")
                .AppendLine(" AND ")
                .AppendLine("     A.JidoId = B.JidoId ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     M_CLASS C ")
                .AppendLine(" ON ")
                .AppendLine("     A.ClassId = C.ClassId ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     D_JIDO_CLASS D ")
                .AppendLine(" ON ")
                .AppendLine("     A.ClassIdJido = D.ClassId ")
                .AppendLine(" AND ")
                .AppendLine("     A.JidoId = D.JidoId ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     M_CLASS E ")
                .AppendLine(" ON ")
                .AppendLine("     A.ClassIdJido = E.ClassId ")
                .AppendLine(" WHERE ")
                ' The always-true 0 = 0 lets every optional filter below begin with AND.
                .AppendLine("     0 = 0 ")
                ' A class id limits the rows to A.ClassId and skips the teacher and Nen filters.
                ' Without one, prmAll False filters on C.Nen and also on C.TeacherId when
                ' G_TeacherId is not empty. prmAll True adds nothing here.
                If Not String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine(" AND ")
                    .AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
                Else
                    If Not prmAll Then
                        If Not String.IsNullOrEmpty(G_TeacherId) Then
                            .AppendLine(" AND ")
                            .AppendLine("     C.TeacherId = " & gfncNullCnvStr(G_TeacherId))
                        End If
                        .AppendLine(" AND ")
                        .AppendLine("     C.Nen = " & gfncNullCnvInt(G_Nen.ToString()))
                    End If
                End If
                ' The Nendo filter depends only on prmAll, so it also applies when a class id is
                ' given.
                If Not prmAll Then
                    .AppendLine(" AND ")
                    .AppendLine("     B.Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))
                End If
                .AppendLine(" ORDER BY ")
                ' One class is ordered by MeiboNo alone. Several classes are grouped by Kumi and
                ' then ClassId, so each class's pupils come together in MeiboNo order.
                If Not String.IsNullOrEmpty(prmClassId) Then
                    .AppendLine("      A.MeiboNo ")
                Else
                    .AppendLine("      C.Kumi ")
                    .AppendLine("     ,C.ClassId ")
                    .AppendLine("     ,A.MeiboNo ")
                End If
            End With

            ' Uses _DB, so only the constructors that set it can reach this query.
            dt = _DB.Fill(preparedCommand.ToString())
            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 児童基本データを読み込む
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String, ByVal prmTC As TC, ByVal prmAll As Boolean, ByVal prmMaskFlg As Boolean)

        Try

            ' 変数
            LIST = New List(Of JD_BASE)

            ' Same mapping as the three-argument SelectList, with masking of Name and FName added.
            Using dt As DataTable = SelectData(prmClassId, prmAll)

                ' 存在する場合のみリストデータを格納する
                For Each dr As DataRow In dt.Rows
                    Dim dat As New JD_BASE
                    dat.ClassId = dr.Item("ClassId").ToString()
                    dat.ClassIdJido = dr.Item("ClassIdJido").ToString()
                    dat.JidoId = dr.Item("JidoId").ToString()
                    dat.Kumi = dr.Item("Kumi").ToString()

                    If String.IsNullOrEmpty(prmClassId) Then
                        dat.ClassNo = gfncNullDefInt(dr.Item("ClassNo").ToString())
                    End If
                    dat.MeiboNo = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                    dat.HonsekiMeiboNo = gfncNullDefInt(dr.Item("HonsekiMeiboNo").ToString())

                    '2016/05/24 MOD-S 都度対応（２枚目以降の番号が正しく表示されない不具合対応）
                    If Not prmTC Is Nothing AndAlso prmTC.D_TC_INFO.NiniHanei = 1 Then
                        dat.SyusekiNo = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                        dat.HonsekiSyusekiNo = gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString())
                    Else
                        If prmTC Is Nothing Then
                            dat.SyusekiNo = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                            dat.HonsekiSyusekiNo = gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString())
                        Else
                            dat.SyusekiNo = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                            dat.HonsekiSyusekiNo = gfncNullDefInt(dr.Item("HonsekiMeiboNo").ToString())
                        End If
                    End If
                    '2016/05/24 MOD-E 都度対応（２枚目以降の番号が正しく表示されない不具合対応）

                    If gfncNullDefInt(dr.Item("SyusekiNo").ToString()) = -1 Then
                        dat.SyusekiNoSave = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                    Else
                        dat.SyusekiNoSave = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                    End If
                    ' SyusekiNoSave is the value written to SyusekiNo by InsertDataClass and
                    ' UpdateDataClass. For a home-class row it holds HonsekiSyusekiNo, or
                    ' HonsekiMeiboNo when that is -1.
                    If dat.ClassId = dat.ClassIdJido Then
                        If gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString()) = -1 Then
                            dat.SyusekiNoSave = gfncNullDefInt(dr.Item("HonsekiMeiboNo").ToString())
                        Else
                            dat.SyusekiNoSave = gfncNullDefInt(dr.Item("HonsekiSyusekiNo").ToString())
                        End If
                    End If

                    ' マスク処理
                    Dim Name As String = dr.Item("Name").ToString()
                    ' Name and FName are read into locals first so that the masked text, if any,
                    ' replaces them before they are stored.
                    Dim FName As String = dr.Item("FName").ToString()

                    ' Because of AndAlso, prmTC is dereferenced only when prmMaskFlg is True, so a
                    ' caller asking for masking must also pass a prmTC.
                    If prmMaskFlg AndAlso prmTC.D_TC_INFO.Security = MASK_ON Then
                        ' Masked marks that Name and FName hold fncMask output. OriginalName below
                        ' is always taken from the unmasked column.
                        dat.Masked = True

                        Name = fncMask(Name)
                        FName = fncMask(FName)
                    End If

                    dat.OriginalName = dr.Item("Name").ToString()
                    dat.Name = Name
                    dat.FName = FName
                    dat.Sex = dr.Item("Sex").ToString()

                    dat.Seinen = gfncNullDefInt(dr.Item("Seinen").ToString())
                    dat.Seituki = gfncNullDefInt(dr.Item("Seituki").ToString())
                    dat.Seihi = gfncNullDefInt(dr.Item("Seihi").ToString())
                    dat.Tennen = gfncNullDefInt(dr.Item("Tennen").ToString())
                    dat.Tentuki = gfncNullDefInt(dr.Item("Tentuki").ToString())
                    dat.Tenhi = gfncNullDefInt(dr.Item("Tenhi").ToString())
                    dat.Hogo = dr.Item("Hogo").ToString()
                    dat.Kankei = dr.Item("Kankei").ToString()
                    dat.Yubin = dr.Item("Yubin").ToString()
                    dat.Adre = dr.Item("Adre").ToString()
                    dat.Tel = dr.Item("Tel").ToString()
                    dat.Fax = dr.Item("Fax").ToString()
                    dat.Telkin1 = dr.Item("Telkin1").ToString()
                    dat.Telkin2 = dr.Item("Telkin2").ToString()
                    dat.Renraku = dr.Item("Renraku").ToString()
                    dat.Family1 = dr.Item("Family1").ToString()
                    dat.FKankei1 = dr.Item("FKankei1").ToString()
                    dat.Family2 = dr.Item("Family2").ToString()
                    dat.FKankei2 = dr.Item("FKankei2").ToString()
                    dat.Family3 = dr.Item("Family3").ToString()
                    dat.FKankei3 = dr.Item("FKankei3").ToString()
                    dat.Family4 = dr.Item("Family4").ToString()
                    dat.FKankei4 = dr.Item("FKankei4").ToString()
                    dat.Family5 = dr.Item("Family5").ToString()
                    dat.FKankei5 = dr.Item("FKankei5").ToString()
                    dat.FMemo = dr.Item("FMemo").ToString()

                    dat.HyoTeiHozon = gfncNullDefInt(dr.Item("HyoTeiHozon").ToString())
                    dat.Renrakumo = gfncNullDefInt(dr.Item("Renrakumo").ToString())
                    dat.TenFlg = gfncNullDefInt(dr.Item("TenFlg").ToString())
                    dat.SGnaiyo = dr.Item("SGnaiyo").ToString()
                    dat.SKanten = dr.Item("SKanten").ToString()
                    dat.SHyouka = dr.Item("SHyouka").ToString()
                    dat.ImagePass = dr.Item("ImagePass").ToString()
                    dat.ZasekiIti = gfncNullDefInt(dr.Item("ZasekiIti").ToString())
                    dat.ManagementNo = dr.Item("ManagementNo").ToString()
                    ' Starts equal to ManagementNo, as in the unmasked overload, so a fresh load
                    ' triggers no D_JIDO_MANAGEMENT writes.
                    dat.NewManagementNo = dr.Item("ManagementNo").ToString()

                    '【修正】2011.06.20-S
                    dat.GKatsudo = dr.Item("GKatsudo").ToString()
                    dat.GKanten = dr.Item("GKanten").ToString()
                    dat.GHyouka = dr.Item("GHyouka").ToString()
                    dat.TKanten = dr.Item("TKanten").ToString()
                    dat.RenkeiNo = dr.Item("RenkeiNo").ToString()
                    '【修正】2011.06.20-e

                    dat.TeacherId = dr.Item("TeacherId").ToString()
                    dat.Nen = gfncNullDefInt(dr.Item("Nen").ToString())
                    dat.HonsekiKumi = dr.Item("HonsekiKumi").ToString()
                    dat.AddFlg = 0
                    dat.ModFlg = 0

                    ' 対象クラスの児童
                    LIST.Add(dat)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 指定された児童リストの情報を取得する
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="lstClassId"></param>
    ''' <remarks></remarks>
    Public Sub SelectList(ByVal prmDB As DB.clsDB, ByVal lstClassId As List(Of String))

        Try

            ' 変数
            LIST = New List(Of JD_BASE)

            ' Uses the DB it is passed rather than _DB, so it also works on an instance built with
            ' the parameterless constructor. Only the fields set below are filled; the other
            ' JD_BASE fields keep their defaults.
            Using dt As DataTable = SelectData(prmDB, lstClassId)

                ' 存在する場合のみリストデータを格納する
                For Each dr As DataRow In dt.Rows
                    Dim dat As New JD_BASE
                    dat.ClassId = dr.Item("ClassId").ToString()
                    dat.ClassIdJido = dr.Item("ClassIdJido").ToString()
                    dat.JidoId = dr.Item("JidoId").ToString()
                    dat.Kumi = dr.Item("Kumi").ToString()
                    dat.MeiboNo = gfncNullDefInt(dr.Item("MeiboNo").ToString())
                    dat.SyusekiNo = gfncNullDefInt(dr.Item("SyusekiNo").ToString())
                    dat.Name = dr.Item("Name").ToString()
                    dat.FName = dr.Item("FName").ToString()
                    dat.Sex = dr.Item("Sex").ToString()
                    ' Each record gets just ClassId, ClassIdJido, JidoId, Kumi, MeiboNo,
                    ' SyusekiNo, Name, FName, Sex and TenFlg. SyusekiNo comes straight from its
                    ' column, and SyusekiNoSave is not set.
                    dat.TenFlg = gfncNullDefInt(dr.Item("TenFlg").ToString())

                    ' 対象クラスの児童
                    LIST.Add(dat)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 指定された児童リストの情報を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmDB As DB.clsDB, ByVal lstClassId As List(Of String)) As DataTable

        Try
            Dim dt As DataTable = Nothing

            Dim preparedCommand As StringBuilder
            preparedCommand = New StringBuilder

            With preparedCommand
                .AppendLine(" SELECT ")
                .AppendLine("      A.ClassId ")
                .AppendLine("     ,A.ClassIdJido ")
                .AppendLine("     ,B.JidoId ")
                .AppendLine("     ,C.TeacherId ")
                .AppendLine("     ,C.Nen ")
                .AppendLine("     ,C.Kumi ")
                .AppendLine("     ,A.MeiboNo ")
                .AppendLine("     ,A.SyusekiNo ")
                .AppendLine("     ,B.Name ")
                .AppendLine("     ,B.FName ")
                .AppendLine("     ,B.Sex ")
                .AppendLine("     ,B.TenFlg")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS A ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     D_JIDO B ")
                .AppendLine(" ON ")
                .AppendLine("     A.ClassIdJido = B.ClassId ")
                .AppendLine(" AND ")
                .AppendLine("     A.JidoId = B.JidoId ")
                .AppendLine(" INNER JOIN ")
                .AppendLine("     M_CLASS C ")
                .AppendLine(" ON ")
                ' This query joins C on the home class, not on A.ClassId as the other SelectData
                ' does. With the condition below, A.ClassId and the home class are the same class
                ' anyway.
                .AppendLine("     A.ClassIdJido = C.ClassId ")
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     A.ClassIdJido IN (")
                ' Each id is wrapped in single quotes with any embedded quote doubled and joined
                ' by commas. For example, ids A1 and B'2 produce 'A1','B''2'.
                For i As Integer = 0 To lstClassId.Count - 1
                    If i <> 0 Then
                        .Append(",")
                    End If
                    .Append("'" & Replace(lstClassId(i), "'", "''") & "'")
                Next
                .AppendLine("     )")
                .AppendLine(" AND ")
                ' Keeps only each pupil's home-class membership row, so a pupil listed in another
                ' class as well appears once.
                .AppendLine("     A.ClassIdJido = A.ClassId")
                .AppendLine(" AND ")
                ' The school-year filter always applies here, and the rows are ordered by class
                ' Kumi and then MeiboNo.
                .AppendLine("     B.Nendo = " & gfncNullCnvInt(G_Nendo.ToString()))
                .AppendLine(" ORDER BY ")
                .AppendLine("      C.Kumi ")
                .AppendLine("     ,A.MeiboNo ")

            End With

            dt = prmDB.Fill(preparedCommand.ToString())
            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 指定されたクラスのデータをすべて取得する
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmClassId As String) As List(Of JD_BASE)
        Try

            ' Only ClassId is an active criterion; JidoId, MeiboNo and ZasekiIti are set to their
            ' no-filter values. An empty prmClassId clears every criterion, so FindAll then
            ' returns every record in LIST.
            With _FindStructure
                .ClassId = prmClassId
                .JidoId = String.Empty
                .MeiboNo = -1
                .ZasekiIti = -1
            End With

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 指定されたクラスのデータをすべて取得する
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <param name="prmZaseki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindListZaseki(ByVal prmClassId As String, ByVal prmZaseki As Integer) As List(Of JD_BASE)
        Try

            ' prmZaseki follows whereZaseki: -1 ignores the seat, 0 matches ZasekiIti of 0 or
            ' less, 1 to 998 match that exact seat, and 999 matches any seat of 1 or more. Any
            ' other value, such as 1000 or -5, matches nothing.
            With _FindStructure
                .ClassId = prmClassId
                .JidoId = String.Empty
                .MeiboNo = -1
                .ZasekiIti = prmZaseki
            End With

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 引数に来たデータを返して欲しい
    ''' 返すデータがない場合生成して返す
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmJidoId As String) As JD_BASE
        Try

            ' An empty id returns a new blank JD_BASE, which is not added to LIST. A missing id
            ' does the same, so callers cannot detect "not found" by checking for Nothing.
            If String.IsNullOrEmpty(prmJidoId) Then
                Return New JD_BASE
            Else
                With _FindStructure
                    .ClassId = String.Empty
                    .JidoId = prmJidoId
                    .MeiboNo = -1
                    .ZasekiIti = -1
                End With

                Dim lst As List(Of JD_BASE) = LIST.FindAll(AddressOf Find)

                If lst.Count = 0 Then
                    Return New JD_BASE
                Else
                    ' Class is not a criterion, so when the same JidoId appears under several
                    ' classes, the first one in LIST order is returned.
                    Return lst(0)
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 引数に来たデータを返して欲しい
    ''' 返すデータがない場合生成して返す
    ''' </summary>
    ''' <param name="prmMeiboNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindDataMeiboNo(ByVal prmMeiboNo As Integer) As JD_BASE
        Try
            ' MeiboNo is the only criterion, so the first record in LIST with that number is
            ' returned, whatever its class. Passing -1 clears the filter and returns the first
            ' record in LIST, if there is one.
            With _FindStructure
                .ClassId = String.Empty
                .JidoId = String.Empty
                .MeiboNo = prmMeiboNo
                .ZasekiIti = -1
            End With

            Dim lst As List(Of JD_BASE) = LIST.FindAll(AddressOf Find)

            If lst.Count = 0 Then
                Return New JD_BASE
            Else
                Return lst(0)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 連携番号（生徒管理コード）の児童を返す。ないときは Nothing。
    ''' </summary>
    Public Function FindByRenkeiNo(ByVal prmRenkeiNo As String) As JD_BASE
        ' Unlike the other finders, this one returns Nothing when no record matches and leaves
        ' _FindStructure untouched.
        Return LIST.Find(Function(x) x.RenkeiNo = prmRenkeiNo)
    End Function

    ''' <summary>
    ''' 座席位置を返す
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <param name="prmZaseki"></param>
    ''' <returns></returns>
    Public Function FindDataZaseki(ByVal prmClassId As String, ByVal prmZaseki As Integer) As JD_BASE
        Try
            ' Class and seat together. With 999 or 0, this returns the first record whose seat is
            ' any positive seat or no seat. If nothing matches, it returns a new blank JD_BASE.
            With _FindStructure
                .ClassId = prmClassId
                .JidoId = String.Empty
                .MeiboNo = -1
                .ZasekiIti = prmZaseki
            End With

            Dim lst As List(Of JD_BASE) = LIST.FindAll(AddressOf Find)

            If lst.Count = 0 Then
                Return New JD_BASE
            Else
                Return lst(0)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' データを返す
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_BASE) As Boolean
        Try

            ' AndAlso binds tighter than OrElse, so each clause reads "criterion is active and
            ' differs". A record is rejected as soon as any active criterion differs or
            ' whereZaseki fails. With ClassId "1" and MeiboNo 3 set, a record in class "1" with
            ' MeiboNo 4 is rejected.
            If (x.ClassId <> _FindStructure.ClassId AndAlso Not String.IsNullOrEmpty(_FindStructure.ClassId) OrElse _
                x.JidoId <> _FindStructure.JidoId AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) OrElse _
                (x.MeiboNo <> _FindStructure.MeiboNo AndAlso _FindStructure.MeiboNo <> -1) OrElse Not whereZaseki(x)) Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 座席位置を返す
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function whereZaseki(x As JD_BASE) As Boolean
        Dim ret As Boolean = False

        ' -1 accepts every record. It is the value every finder except the seat finders sets.
        If _FindStructure.ZasekiIti = -1 Then

            ret = True
        ElseIf _FindStructure.ZasekiIti = 0 Then

            ' 0 selects records that have no seat, meaning ZasekiIti of 0 or less.
            If x.ZasekiIti <= 0 Then
                ret = True
            End If
        ElseIf _FindStructure.ZasekiIti > 0 AndAlso _FindStructure.ZasekiIti < 999 Then

            ' 1 to 998 need an exact seat match.
            If x.ZasekiIti = _FindStructure.ZasekiIti Then
                ret = True
            End If
        ElseIf _FindStructure.ZasekiIti = 999 Then

            ' 999 selects every record that has a seat. A criterion outside all these ranges
            ' leaves ret False and rejects every record.
            If x.ZasekiIti >= 1 Then
                ret = True
            End If
        End If

        Return ret

    End Function

    ''' <summary>
    ''' データを格納する
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_BASE)
        Dim lst As List(Of JD_BASE)
        ' A record without a JidoId is always appended, so repeated calls add duplicates.
        If String.IsNullOrEmpty(prmDAT.JidoId) Then
            LIST.Add(prmDAT)
        Else
            With _FindStructure
                .ClassId = String.Empty
                .JidoId = prmDAT.JidoId
                .MeiboNo = -1
                .ZasekiIti = -1
            End With
            ' The match uses JidoId only, so the first record with that id is updated in place by
            ' CopyProperty, whatever its class. If no record has that id, the record is appended.
            lst = LIST.FindAll(AddressOf Find)

            If lst.Count = 0 Then
                LIST.Add(prmDAT)
            Else
                lst(0).CopyProperty(prmDAT)
            End If
        End If
    End Sub

#Region " Database Access "

    ''' <summary>
    ''' D_JIDO_MANAGEMENTを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO(ByVal prmTC_INFO As TC_INFO)
        For Each rec As JD_BASE In LIST

            If Not String.IsNullOrEmpty(rec.JidoId) Then
                ' Raises JidoIdSbn to the largest number found in the last four characters of any
                ' JidoId; for example, ids ending 0023 and 0041 give at least 41. If those four
                ' characters are not numeric, CInt throws before any database write.
                Dim n As Integer = CInt(Microsoft.VisualBasic.Right(rec.JidoId, 4))
                If n > prmTC_INFO.JidoIdSbn Then prmTC_INFO.JidoIdSbn = n
            End If
        Next

        ' Every old ManagementNo is written with 0 before any new one is written with 2. So if
        ' record X moves from M1 to M2 and record Y from M2 to M3, M2 ends with 2, not 0.
        For Each rec As JD_BASE In LIST
            ' 旧データの更新
            If rec.ManagementNo <> rec.NewManagementNo Then
                If Not String.IsNullOrEmpty(rec.ManagementNo) Then
                    LIST_JD_MANAGEMENT.updateD_JIDO_MANAGEMENT(_DB, rec.ManagementNo, 0)
                End If
            End If
        Next

        For Each rec As JD_BASE In LIST
            ' 新データの更新
            If rec.ManagementNo <> rec.NewManagementNo Then
                If Not String.IsNullOrEmpty(rec.NewManagementNo) Then
                    LIST_JD_MANAGEMENT.updateD_JIDO_MANAGEMENT(_DB, rec.NewManagementNo, 2)
                End If
            End If
        Next

        Try
            ' The loop runs backwards so that RemoveAt does not shift records that are still
            ' waiting to be processed. After its own update, a record with DelFlg 1 is dropped
            ' from LIST.
            For i As Integer = LIST.Count - 1 To 0 Step -1
                LIST(i).updateD_JIDO(_DB, prmTC_INFO)
                If LIST(i).DelFlg = 1 Then
                    LIST.RemoveAt(i)
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

        ' Runs only after every record has been processed, so an exception in any record's update
        ' skips it.
        prmTC_INFO.UpdateData(_DB)

    End Sub

    ''' <summary>
    ''' D_JIDO_CLASSを更新する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO_CLASS()
        Try

            ' A record that updateD_JIDO has already dropped for DelFlg 1 is no longer in LIST. If
            ' that method runs first, this loop leaves that record's D_JIDO_CLASS row alone.
            For Each dat As JD_BASE In LIST
                updateD_JIDO_CLASS(dat)
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_JIDO_CLASSを更新する
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO_CLASS(ByVal prmDAT As JD_BASE)
        Try

            ' DelFlg 1 deletes the row. Otherwise the row is inserted or updated, depending on
            ' whether the ClassId, JidoId and ClassIdJido triple already exists.
            If prmDAT.DelFlg = 1 Then
                DeleteDataClass(prmDAT)
            Else
                If Not ExistDataClass(prmDAT) Then
                    InsertDataClass(prmDAT)
                Else
                    UpdateDataClass(prmDAT)
                End If
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' クラスの児童が存在するか調べる
    ''' </summary>
    ''' <param name="prmClassId"></param>
    ''' <param name="prmJidoId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExistDataClass(ByVal prmDB As DB.clsDB, ByVal prmClassId As String, ByVal prmJidoId As String) As Boolean
        ExistDataClass = False

        Try
            Dim preparedCommand As New StringBuilder
            With preparedCommand
                .AppendLine(" SELECT ")
                .AppendLine("      ClassId ")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS ")
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                ' Matches on ClassId and JidoId only. The instance overload below also requires
                ' ClassIdJido.
                .AppendLine("     ClassId = " & gfncNullCnvStr(prmClassId))
                .AppendLine(" AND ")
                .AppendLine("     JidoId = " & gfncNullCnvStr(prmJidoId))

            End With

            Using dt As DataTable = prmDB.Fill(preparedCommand.ToString())
                ' Returning inside Using still disposes the table before the value reaches the
                ' caller.
                Return dt.Rows.Count > 0
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' クラスの児童が存在するか調べる
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExistDataClass(ByVal prmDAT As JD_BASE) As Boolean
        ExistDataClass = False

        Try
            Dim preparedCommand As New StringBuilder
            With preparedCommand
                .AppendLine(" SELECT ")
                .AppendLine("      ClassId ")
                .AppendLine(" FROM ")
                .AppendLine("     D_JIDO_CLASS ")
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     ClassId = " & gfncNullCnvStr(prmDAT.ClassId))
                .AppendLine(" AND ")
                .AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
                .AppendLine(" AND ")
                ' This three-column key is the same one UpdateDataClass and DeleteDataClass use to
                ' find the row.
                .AppendLine("     ClassIdJido = " & gfncNullCnvStr(prmDAT.ClassIdJido))

            End With

            Using dt As DataTable = _DB.Fill(preparedCommand.ToString())
                Return dt.Rows.Count > 0
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' D_JIDO_CLASSに追加する
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Private Sub InsertDataClass(ByVal prmDAT As JD_BASE)
        Try
            Dim preparedCommand As New StringBuilder
            With preparedCommand
                .AppendLine(" INSERT INTO D_JIDO_CLASS ( ")
                .AppendLine("      ClassId ")
                .AppendLine("     ,JidoId ")
                .AppendLine("     ,ClassIdJido ")
                .AppendLine("     ,MeiboNo ")
                .AppendLine("     ,SyusekiNo ")
                .AppendLine(" ) VALUES ( ")
                .AppendLine("      " & gfncNullCnvStr(prmDAT.ClassId))
                .AppendLine("     ," & gfncNullCnvStr(prmDAT.JidoId))
                .AppendLine("     ," & gfncNullCnvStr(prmDAT.ClassIdJido))
                .AppendLine("     ," & gfncNullCnvInt(prmDAT.MeiboNo.ToString()))
                ' The SyusekiNo column receives SyusekiNoSave, not the SyusekiNo property. This
                ' keeps the stored value free of the MeiboNo copy that SelectList may have made
                ' for display.
                .AppendLine("     ," & gfncNullCnvInt(prmDAT.SyusekiNoSave.ToString()))
                .AppendLine(" ) ")

            End With

            _DB.Execute(preparedCommand.ToString(), True)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 参照データを更新する
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Private Sub UpdateDataClass(ByVal prmDAT As JD_BASE)
        Try
            Dim preparedCommand As New StringBuilder
            With preparedCommand
                .AppendLine(" UPDATE D_JIDO_CLASS ")
                .AppendLine(" SET ")
                ' Only MeiboNo and SyusekiNo are changed; the three key columns in the WHERE
                ' clause pick out the row.
                .AppendLine("      MeiboNo = " & gfncNullCnvInt(prmDAT.MeiboNo.ToString()))
                .AppendLine("     ,SyusekiNo = " & gfncNullCnvInt(prmDAT.SyusekiNoSave.ToString()))
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     ClassId = " & gfncNullCnvStr(prmDAT.ClassId))
                .AppendLine(" AND ")
                .AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
                .AppendLine(" AND ")
                .AppendLine("     ClassIdJido = " & gfncNullCnvStr(prmDAT.ClassIdJido))

            End With

            _DB.Execute(preparedCommand.ToString(), True)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_JIDO_CLASSデータ削除
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Private Sub DeleteDataClass(ByVal prmDAT As JD_BASE)
        Try
            Dim preparedCommand As New StringBuilder
            With preparedCommand
                .AppendLine(" DELETE FROM D_JIDO_CLASS ")
                .AppendLine(" WHERE ")
                .AppendLine("     0 = 0 ")
                .AppendLine(" AND ")
                .AppendLine("     ClassId = " & gfncNullCnvStr(prmDAT.ClassId))
                .AppendLine(" AND ")
                .AppendLine("     JidoId = " & gfncNullCnvStr(prmDAT.JidoId))
                .AppendLine(" AND ")
                .AppendLine("     ClassIdJido = " & gfncNullCnvStr(prmDAT.ClassIdJido))

            End With

            _DB.Execute(preparedCommand.ToString(), True)

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region " Property "

    ''' <summary>
    ''' 児童IDを採番する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SbnJidoId(ByVal prmTC_INFO As TC_INFO) As String
        Dim ret As String = String.Empty
        Dim dt As DataTable = Nothing

        Try
            ' The counter is increased before the id is formatted. A counter of 23 becomes 24 and
            ' gives TeacherId followed by 0024. PadLeft does not cut longer numbers, so 10000 adds
            ' five digits, and updateD_JIDO reads back only the last four.
            prmTC_INFO.JidoIdSbn += 1
            ret = prmTC_INFO.TeacherId & prmTC_INFO.JidoIdSbn.ToString().PadLeft(4, "0"c)
            Return ret

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region "データマスク処理と文字列の切り出し"

    ''' <summary>
    ''' Keeps the first character of each word separated by spaces and replaces the rest with ※; for
    ''' example, "Ann Lee" becomes "A※※ L※※". Trailing spaces are dropped. Afterwards, a word of one
    ''' character is masked as well, so the result always contains at least one ※ for any input that
    ''' is not blank.
    ''' </summary>
    Private Function fncMask(ByVal prmString As String) As String

        Dim wString As String = ""
        ' The length excludes trailing spaces, and characters are read from the start of
        ' prmString.
        Dim wLen As Integer = RTrim(prmString).Length

        ' Empty, Nothing-free or all-space input returns an empty string.
        If wLen = 0 Then Return wString

        Dim wFlg As Boolean = False

        For i As Integer = 1 To wLen

            Dim wChar As String = prmString.Substring(i - 1, 1)
            ' The flag is cleared at the first character and at every full-width or half-width
            ' space, so the next non-space character is kept unmasked.
            If i = 1 OrElse wChar = "　" OrElse wChar = " " Then
                wFlg = False
            End If

            If wFlg Then
                wChar = "※"
            End If

            wString = wString & wChar
            ' Spaces never set the flag; every non-space character does. So from the second
            ' character of a word onward, the characters are replaced.
            If wChar <> "　" AndAlso wChar <> " " Then
                wFlg = True
            End If

        Next

        'MaskCheck
        Dim iP As Integer = 0

        ' iP is the position of the first full-width space, or of the first half-width space if
        ' there is none.
        iP = wString.IndexOf("　")
        If iP < 0 Then
            iP = wString.IndexOf(" ")
        End If

        'スペースを挟まない
        If iP < 0 Then
            ' With no space, a single-character name such as "A" has nothing masked yet. Replace
            ' swaps every occurrence of its first character, so "A" becomes "※".
            If wString.IndexOf("※") < 0 Then
                wString = wString.Replace(wString.Substring(0, 1), "※")
            End If

        Else
            ' iP 1 means the first word is one character long and was kept unmasked, so "A Bob"
            ' becomes "※ B※※".
            If iP = 1 Then
                wString = wString.Replace(wString.Substring(0, 1), "※")
            End If

            ' If nothing after the space is masked, the second word is a single character and its
            ' last character is replaced. "Ann B" becomes "A※※ ※", and "A B" becomes "※ ※" after
            ' both steps.
            If wString.IndexOf("※", iP) < 0 Then        'スペースより後にマスクがないなら
                If iP < wString.Length - 1 Then
                    wString = wString.Replace(wString.Substring(wString.Length - 1, 1), "※")
                End If
            End If
        End If

        Return wString

    End Function

#End Region

End Class
