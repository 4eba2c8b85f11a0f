' Loads the S_MINI_TANGEN rows for the Nendo held in GL.clsGlobal.G_Nendo into LIST once, when the
' object is built, and then answers lookups from that in-memory list without querying again. A
' constructor passes its filters to SelectList, which gets a DataTable from SelectData and copies
' each row into an FX_MINI_TANGEN. Every FindList overload ends in the six-argument one, which
' writes its criteria into the shared _FindStructure field before List.FindAll calls Find on each
' element. The shared GetJunkyoCd runs its own query against the clsDB it is given and uses no
' instance state.
Imports System.Text
Imports ComLib.DB
Imports ComShare

''' <summary>
''' FX_MINI_TANGENクラスを扱うクラスです
''' </summary>
''' <remarks></remarks>
Public Class LIST_FX_MINI_TANGEN

    ''' <summary>リスト構造</summary>
    Public Property LIST() As List(Of FX_MINI_TANGEN)

    ''' <summary>DBオブジェクト</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Holds the criteria that FindList sets and Find reads, because the predicate passed to
    ''' FindAll receives only the element. A value of -1 in an integer member, or an empty JunkyoCd,
    ''' matches any value.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    ''' <summary>
    ''' There is no MiniKbn member, so FindList cannot narrow by MiniKbn; only the constructor query
    ''' can.
    ''' </summary>
    Private Structure FindStructure
        Dim Nendo As Integer
        Dim Nen As Integer
        Dim Gaki As Integer
        Dim SubjectCd As Integer
        Dim SyuruiCd As Integer
        Dim JunkyoCd As String
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">専用のDBオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub New(prmDB As clsDB)
        MyBase.New()

        Try
            _DB = prmDB
            ' Because MiniKbn is -1, SelectData skips its whole optional block, so LIST holds
            ' every row of the current Nendo and the other arguments are never read.
            SelectList(-1, -1, -1, -1, String.Empty)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub New(prmDB As clsDB, prmMiniKbn As Integer, prmNen As Integer,
                   prmSubjectCd As Integer, prmSyuruiCd As Integer, prmJunkyoCd As String)
        MyBase.New()

        Try
            _DB = prmDB
            ' Any MiniKbn other than -1 applies all five values together as exact SQL conditions,
            ' so Nen, SubjectCd, SyuruiCd and JunkyoCd must be real values. A MiniKbn of -1
            ' behaves like the one-argument constructor. Gaki is not a query filter, so rows of
            ' every Gaki are loaded.
            SelectList(prmMiniKbn, prmNen, prmSubjectCd, prmSyuruiCd, prmJunkyoCd)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SQL文に問合せをして、結果を取得する
    ''' </summary>
    ''' <param name="prmMiniKbn">ミニ区分</param>
    ''' <remarks></remarks>
    Private Sub SelectList(prmMiniKbn As Integer, prmNen As Integer,
                           prmSubjectCd As Integer, prmSyuruiCd As Integer, prmJunkyoCd As String)
        Try

            ' A new list replaces any earlier one. If the query returns no rows, LIST is empty
            ' rather than Nothing.
            LIST = New List(Of FX_MINI_TANGEN)

            Using _Tbl As DataTable = SelectData(prmMiniKbn, prmNen, prmSubjectCd, prmSyuruiCd, prmJunkyoCd)
                For Each r As DataRow In _Tbl.Rows
                    Dim _Work As New FX_MINI_TANGEN
                    ' Integer columns pass their string form through clsUtil.gfncNullDefInt.
                    ' String columns take ToString directly, so a DBNull value becomes an empty
                    ' string.
                    _Work.Nendo = clsUtil.gfncNullDefInt(r("Nendo").ToString)
                    _Work.MiniKbn = clsUtil.gfncNullDefInt(r("MiniKbn").ToString)
                    _Work.Nen = clsUtil.gfncNullDefInt(r("Nen").ToString)
                    _Work.Gaki = clsUtil.gfncNullDefInt(r("Gaki").ToString)
                    _Work.SubjectCd = clsUtil.gfncNullDefInt(r("SubjectCd").ToString)
                    _Work.SyuruiCd = clsUtil.gfncNullDefInt(r("SyuruiCd").ToString)
                    _Work.JunkyoCd = r("JunkyoCd").ToString
                    _Work.RenNo = clsUtil.gfncNullDefInt(r("RenNo").ToString)
                    _Work.TangenCd = r("TangenCd").ToString
                    _Work.TangenNm = r("TangenNm").ToString
                    LIST.Add(_Work)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SQL文に問合せをして、DataTableに結果を取得する
    ''' </summary>
    ''' <param name="prmMiniKbn">ミニ区分</param>
    ''' <remarks></remarks>
    Private Function SelectData(prmMiniKbn As Integer, prmNen As Integer,
                                prmSubjectCd As Integer, prmSyuruiCd As Integer, prmJunkyoCd As String) As DataTable
        Try
            Dim _Tbl As DataTable = Nothing
            Dim _StrSQL As New StringBuilder

            _StrSQL.AppendLine(" SELECT ")
            _StrSQL.AppendLine("      Nendo")
            _StrSQL.AppendLine("     ,MiniKbn")
            _StrSQL.AppendLine("     ,Nen")
            _StrSQL.AppendLine("     ,Gaki")
            _StrSQL.AppendLine("     ,SubjectCd")
            _StrSQL.AppendLine("     ,SyuruiCd")
            _StrSQL.AppendLine("     ,JunkyoCd")
            _StrSQL.AppendLine("     ,RenNo")
            _StrSQL.AppendLine("     ,TangenCd")
            _StrSQL.AppendLine("     ,TangenNm")
            _StrSQL.AppendLine(" FROM ")
            _StrSQL.AppendLine("     S_MINI_TANGEN ")
            _StrSQL.AppendLine(" WHERE ")
            ' "0 = 0" is always true, so every following condition can begin with AND whether or
            ' not the optional block is added.
            _StrSQL.AppendLine("     0 = 0 ")
            _StrSQL.AppendLine(" AND ")
            ' The Nendo comes from the global, not from a parameter, so a list keeps the rows of
            ' the Nendo that was current when it was built.
            _StrSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))

            ' The MiniKbn sentinel alone switches all five equality conditions on. Unlike Find,
            ' the query has no per-field wildcard.
            If (prmMiniKbn <> -1) Then
                _StrSQL.AppendLine(" AND ")
                _StrSQL.AppendLine("     MiniKbn = " & clsUtil.gfncNullCnvInt(prmMiniKbn.ToString))
                _StrSQL.AppendLine(" AND ")
                _StrSQL.AppendLine("     Nen = " & clsUtil.gfncNullCnvInt(prmNen.ToString))
                _StrSQL.AppendLine(" AND ")
                _StrSQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(prmSubjectCd.ToString))
                _StrSQL.AppendLine(" AND ")
                _StrSQL.AppendLine("     SyuruiCd = " & clsUtil.gfncNullCnvInt(prmSyuruiCd.ToString))
                _StrSQL.AppendLine(" AND ")
                _StrSQL.AppendLine("     JunkyoCd = " & clsUtil.gfncNullCnvStr(prmJunkyoCd))
            End If

            ' This sort fixes the order of LIST, and FindAll keeps that order in its results.
            _StrSQL.AppendLine(" ORDER BY ")
            _StrSQL.AppendLine("      Nendo ")
            _StrSQL.AppendLine("     ,TangenCd ")

            _Tbl = _DB.Fill(_StrSQL.ToString)

            Return _Tbl

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_MINI_TANGEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer) As List(Of FX_MINI_TANGEN)
        Try
            ' Each shorter overload fills the trailing criteria with -1 or String.Empty, which
            ' Find treats as matching anything.
            Return FindList(prmNendo, -1, -1, -1, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_MINI_TANGEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmNen As Integer) As List(Of FX_MINI_TANGEN)
        Try
            ' For example, FindList(n, 2) becomes FindList(n, 2, -1, -1, -1, "") and returns every
            ' loaded row with Nendo n and Nen 2.
            Return FindList(prmNendo, prmNen, -1, -1, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_MINI_TANGEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmNen As Integer, prmGaki As Integer) As List(Of FX_MINI_TANGEN)
        Try
            Return FindList(prmNendo, prmNen, prmGaki, -1, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_MINI_TANGEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmNen As Integer, prmGaki As Integer, prmSubjectCd As Integer) As List(Of FX_MINI_TANGEN)
        Try
            Return FindList(prmNendo, prmNen, prmGaki, prmSubjectCd, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_MINI_TANGEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmNen As Integer, prmGaki As Integer, prmSubjectCd As Integer, prmSyuruiCd As Integer) As List(Of FX_MINI_TANGEN)
        Try
            Return FindList(prmNendo, prmNen, prmGaki, prmSubjectCd, prmSyuruiCd, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_MINI_TANGEN)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmNen As Integer, prmGaki As Integer, prmSubjectCd As Integer, prmSyuruiCd As Integer, prmJunkyoCd As String) As List(Of FX_MINI_TANGEN)
        Try
            ' All six members are overwritten on every call, so no criterion from an earlier
            ' search carries over into Find.
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            _FindStructure.Gaki = prmGaki
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.SyuruiCd = prmSyuruiCd
            _FindStructure.JunkyoCd = prmJunkyoCd

            ' FindAll returns a new list, empty when nothing matches, holding the same elements as
            ' LIST in LIST's order.
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 主キーで指定した値でフィルタをする
    ''' </summary>
    ''' <param name="x">FX_MINI_TANGENクラス</param>
    ''' <returns>True:一致 False:不一致</returns>
    ''' <remarks></remarks>
    Private Function Find(x As FX_MINI_TANGEN) As Boolean
        Try
            ' All six tests must pass. Each one passes when the element's value equals the
            ' criterion or the criterion is the wildcard. For example, criteria of Nendo n, Nen 2
            ' and wildcards elsewhere accept an element with Nen 2 and any Gaki, SubjectCd,
            ' SyuruiCd and JunkyoCd. Because -1 is the wildcard, a criterion of -1 can never pick
            ' out rows whose stored value is -1.
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) Then
                If (x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1) Then
                    If (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) Then
                        If (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) Then
                            If (x.SyuruiCd = _FindStructure.SyuruiCd OrElse _FindStructure.SyuruiCd = -1) Then
                                ' VB's string = operator treats Nothing and "" as equal, so an
                                ' element whose JunkyoCd is Nothing matches an empty criterion
                                ' either way.
                                If (x.JunkyoCd = _FindStructure.JunkyoCd OrElse String.IsNullOrEmpty(_FindStructure.JunkyoCd)) Then
                                    Return True
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 準拠コードの一覧を取得する
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    ''' <param name="prmMiniKbn">ミニ区分</param>
    ''' <param name="prmNen">年</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmSubjectCd">科目コード</param>
    ''' <param name="prmSyuruiCd">種類コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetJunkyoCd(prmDB As clsDB, prmMiniKbn As Integer, prmNen As Integer, prmGaki As Integer, prmSubjectCd As Integer, prmSyuruiCd As Integer) As String()
        ' Unlike SelectData, every condition here is always applied, Gaki included, so an argument
        ' of -1 is compared literally rather than acting as a wildcard. DISTINCT returns each
        ' JunkyoCd once, in sorted order.
        Dim _StrSQL As New StringBuilder
        _StrSQL.AppendLine(" SELECT DISTINCT")
        _StrSQL.AppendLine("      JunkyoCd")
        _StrSQL.AppendLine(" FROM ")
        _StrSQL.AppendLine("     S_MINI_TANGEN ")
        _StrSQL.AppendLine(" WHERE ")
        _StrSQL.AppendLine("     0 = 0 ")
        _StrSQL.AppendLine(" AND ")
        _StrSQL.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))
        _StrSQL.AppendLine(" AND ")
        _StrSQL.AppendLine("     MiniKbn = " & clsUtil.gfncNullCnvInt(prmMiniKbn.ToString))
        _StrSQL.AppendLine(" AND ")
        _StrSQL.AppendLine("     Nen = " & clsUtil.gfncNullCnvInt(prmNen.ToString))
        _StrSQL.AppendLine(" AND ")
        _StrSQL.AppendLine("     SubjectCd = " & clsUtil.gfncNullCnvInt(prmSubjectCd.ToString))
        _StrSQL.AppendLine(" AND ")
        _StrSQL.AppendLine("     SyuruiCd = " & clsUtil.gfncNullCnvInt(prmSyuruiCd.ToString))
        _StrSQL.AppendLine(" AND ")
        _StrSQL.AppendLine("     Gaki = " & clsUtil.gfncNullCnvInt(prmGaki.ToString))
        _StrSQL.AppendLine(" ORDER BY ")
        _StrSQL.AppendLine("      JunkyoCd ")

        Dim _List As New List(Of String)
        ' The Using disposes the table after the codes are copied. A query with no rows yields an
        ' empty array, not Nothing.
        Using _Tbl As DataTable = prmDB.Fill(_StrSQL.ToString)
            For Each r As DataRow In _Tbl.Rows
                _List.Add(r("JunkyoCd").ToString)
            Next
        End Using

        Return _List.ToArray
    End Function
End Class
