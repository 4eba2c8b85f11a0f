' Loads rows of the S_TEST table once, at construction, into an in-memory list of FX_TEST records:
' either every row, or only the rows with a given Nen. Later lookups never query the database
' again. The FindList overloads, FindData and FindDataEx write their criteria into the shared
' _FindStructure and then filter LIST with the Find predicate, which treats -1 integers and empty
' strings as "any value". The shorter FindList overloads fill their missing criteria with those
' wildcards and delegate to the eight-argument form. The Shared SelectData function is separate:
' it queries S_TEST by TestCd through the connection it is given and returns one record without
' touching any instance state.
Option Explicit On

Imports System.Text
Imports ComLib.DB
Imports ComShare.clsUtil

''' <summary>
''' 全国模試マスタの取得を支援するクラス(READ ONLY)
''' </summary>
''' <remarks></remarks>
Public Class LIST_FX_TEST

#Region "Member Variables..."

    ''' <summary>
    ''' 全国模試マスタリスト
    ''' </summary>
    ''' <remarks></remarks>
    Public Property LIST As List(Of FX_TEST) = Nothing

    ''' <summary>
    ''' データベース接続オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' 検索に使用する情報を設定する構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private _FindStructure As FindStructure = New FindStructure()

#End Region

#Region "LIST_FX_TEST Initialize..."

    ''' <summary>
    ''' 全データを取得する
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Sub New(ByVal prmDB As clsDB)

        ' Every method here wraps its body in Try/Catch with a bare Throw, which rethrows the same
        ' exception with its original stack trace, so errors from the database or from conversions
        ' reach the caller unchanged.
        Try
            _DB = prmDB
            ' Passing -1 makes SelectData omit the Nen condition, so LIST holds every row of
            ' S_TEST. The connection must be stored first because SelectData reads it from _DB.
            SelectList(-1)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 指定データを取得する
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmNen"></param>
    ''' <remarks></remarks>
    Sub New(ByVal prmDB As clsDB, ByVal prmNen As Integer)

        Try
            _DB = prmDB
            ' Any value other than -1 becomes a Nen filter in the query, so LIST holds only that
            ' Nen's rows. Every later Find call then searches within those rows only, whatever Nen
            ' criterion it passes.
            SelectList(prmNen)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 一覧にデータを設定する
    ''' </summary>
    ''' <param name="prmNen"></param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmNen As Integer)

        Try

            ' LIST is replaced with a fresh list before filling, so an empty result leaves an
            ' empty list rather than Nothing, and the Find methods can call FindAll on it without
            ' a null check.
            LIST = New List(Of FX_TEST)
            ' The Using block disposes the DataTable once its rows have been copied into FX_TEST
            ' objects; nothing keeps a reference to the table afterwards.
            Using dt As DataTable = SelectData(prmNen)
                Dim temp As FX_TEST
                For Each dr As DataRow In dt.Rows
                    temp = New FX_TEST()
                    ' Numeric columns go through ToString and then gfncNullDefInt, while code and
                    ' name columns keep the raw ToString text. A DBNull column gives an empty
                    ' string from ToString, so a NULL code column is stored as an empty string.
                    temp.Nendo = gfncNullDefInt(dr("Nendo").ToString())
                    temp.TestCd = dr("TestCd").ToString()
                    temp.MakerCd = dr("MakerCd").ToString()
                    temp.Nen = gfncNullDefInt(dr("Nen").ToString())
                    temp.Gaki = gfncNullDefInt(dr("Gaki").ToString())
                    temp.SubjectCd = gfncNullDefInt(dr("SubjectCd").ToString())
                    temp.SyubetsuCd = dr("SyubetsuCd").ToString()
                    temp.JunkyoCd = dr("JunkyoCd").ToString()
                    temp.Gakisei = gfncNullDefInt(dr("Gakisei").ToString())
                    temp.TestNm = dr("TestNm").ToString()
                    temp.PTestFlg = gfncNullDefInt(dr("PTestFlg").ToString())
                    temp.VTestFlg = gfncNullDefInt(dr("VTestFlg").ToString())
                    LIST.Add(temp)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmNen As Integer) As DataTable

        Try

            Dim dt As DataTable = Nothing
            Dim sql As New StringBuilder()
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo")
            sql.AppendLine("     ,TestCd")
            sql.AppendLine("     ,MakerCd")
            sql.AppendLine("     ,Nen")
            sql.AppendLine("     ,Gaki")
            sql.AppendLine("     ,SubjectCd")
            sql.AppendLine("     ,SyubetsuCd")
            sql.AppendLine("     ,JunkyoCd")
            sql.AppendLine("     ,Gakisei")
            sql.AppendLine("     ,TestNm")
            sql.AppendLine("     ,PTestFlg")
            sql.AppendLine("     ,VTestFlg")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_TEST ")
            sql.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so each optional condition after it can begin with AND without
            ' tracking whether it is the first one.
            sql.AppendLine("     0 = 0 ")
            ' -1 is the "no filter" value passed by the first constructor. For example, prmNen = 3
            ' appends AND followed by "Nen = " and the result of gfncNullCnvInt on "3".
            If prmNen <> -1 Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     Nen = " & gfncNullCnvInt(prmNen.ToString()))
            End If
            ' This is the only ordering LIST ever has, and FindAll keeps it. FindData and
            ' FindDataEx return the first match, so changing the order changes which row they
            ' pick.
            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,TestCd ")


            '実行
            dt = _DB.Fill(sql.ToString())

            ' The caller owns the returned table and disposes it through its Using block.
            Return dt

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' キー条件でデータを取得する
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmTestCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function SelectData(ByVal prmDB As clsDB, ByVal prmTestCd As String) As FX_TEST

        ' This function is Shared, so it needs no loaded LIST; it queries S_TEST directly on every
        ' call through the connection passed in. It neither reads nor updates any list built by
        ' the constructors.
        Try

            Dim sql As New StringBuilder()
            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo")
            sql.AppendLine("     ,TestCd")
            sql.AppendLine("     ,MakerCd")
            sql.AppendLine("     ,Nen")
            sql.AppendLine("     ,Gaki")
            sql.AppendLine("     ,SubjectCd")
            sql.AppendLine("     ,SyubetsuCd")
            sql.AppendLine("     ,JunkyoCd")
            sql.AppendLine("     ,Gakisei")
            sql.AppendLine("     ,TestNm")
            sql.AppendLine("     ,PTestFlg")
            sql.AppendLine("     ,VTestFlg")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_TEST ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")

            ' キー条件
            sql.AppendLine(" AND ")
            ' The TestCd condition is always added, and its value is inserted as the text produced
            ' by gfncNullCnvStr, so what the query compares against depends on that helper's
            ' output.
            sql.AppendLine("     TestCd = " & gfncNullCnvStr(prmTestCd))

            ' 返却用インスタンス
            Dim temp As New FX_TEST()

            '実行
            Using dt As DataTable = prmDB.Fill(sql.ToString())
                ' Only the first row is read, even if several rows share the TestCd. With no rows,
                ' the FX_TEST created above is returned with its default field values, never
                ' Nothing.
                If dt.Rows.Count > 0 Then
                    ' 読込んだデータより該当するものを１件設定
                    Dim dr As DataRow = dt.Rows(0)
                    ' This is the same column-to-field mapping as SelectList. A column added to
                    ' one must be added to the other and to both SELECT lists.
                    temp.Nendo = gfncNullDefInt(dr("Nendo").ToString())
                    temp.TestCd = dr("TestCd").ToString()
                    temp.MakerCd = dr("MakerCd").ToString()
                    temp.Nen = gfncNullDefInt(dr("Nen").ToString())
                    temp.Gaki = gfncNullDefInt(dr("Gaki").ToString())
                    temp.SubjectCd = gfncNullDefInt(dr("SubjectCd").ToString())
                    temp.SyubetsuCd = dr("SyubetsuCd").ToString()
                    temp.JunkyoCd = dr("JunkyoCd").ToString()
                    temp.Gakisei = gfncNullDefInt(dr("Gakisei").ToString())
                    temp.TestNm = dr("TestNm").ToString()
                    temp.PTestFlg = gfncNullDefInt(dr("PTestFlg").ToString())
                    temp.VTestFlg = gfncNullDefInt(dr("VTestFlg").ToString())
                End If
            End Using

            Return temp

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "FindList..."

    ''' <summary>
    ''' 年度で検索する
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_TEST)

        Try

            ' Each shorter overload fills the criteria it does not take with the wildcards -1 or
            ' String.Empty and delegates to the eight-argument overload, so all FindList filtering
            ' follows one path.
            Return FindList(prmNendo, -1, -1, String.Empty, -1, -1, String.Empty, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年で検索する
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer) As List(Of FX_TEST)

        Try

            ' Example: FindList(n, 3) keeps the rows with Nendo n and Nen 3, whatever their Gaki,
            ' MakerCd, SubjectCd, Gakisei, SyubetsuCd and JunkyoCd.
            Return FindList(prmNendo, prmNen, -1, String.Empty, -1, -1, String.Empty, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年+学期で検索する
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer) As List(Of FX_TEST)

        Try

            Return FindList(prmNendo, prmNen, prmGaki, String.Empty, -1, -1, String.Empty, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年+学期+PTNCD で検索する
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmMakerCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMakerCd As String) As List(Of FX_TEST)

        Try

            ' An empty prmMakerCd behaves the same as omitting it, because Find tests the string
            ' with String.IsNullOrEmpty; Nothing is treated the same way.
            Return FindList(prmNendo, prmNen, prmGaki, prmMakerCd, -1, -1, String.Empty, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年+学期+PTNCD+教科コード
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmMakerCd"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMakerCd As String, ByVal prmSubjectCd As Integer) As List(Of FX_TEST)

        Try

            Return FindList(prmNendo, prmNen, prmGaki, prmMakerCd, prmSubjectCd, -1, String.Empty, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年+学期+PTNCD+教科コード+学生コード
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmMakerCd"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmGakisei"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMakerCd As String, ByVal prmSubjectCd As Integer, ByVal prmGakisei As Integer) As List(Of FX_TEST)

        Try

            Return FindList(prmNendo, prmNen, prmGaki, prmMakerCd, prmSubjectCd, prmGakisei, String.Empty, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年+学期+PTNCD+教科コード+学生コード+種別コード を指定してデータを取得する
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmMakerCd"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmGakisei"></param>
    ''' <param name="prmSyubetsuCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMakerCd As String, ByVal prmSubjectCd As Integer, ByVal prmGakisei As Integer, ByVal prmSyubetsuCd As String) As List(Of FX_TEST)

        Try

            Return FindList(prmNendo, prmNen, prmGaki, prmMakerCd, prmSubjectCd, prmGakisei, prmSyubetsuCd, String.Empty)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 年度+年+学期+PTNCD+教科コード+学生コード+種別コード+順位種別コード を指定してデータを取得する
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmMakerCd"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmGakisei"></param>
    ''' <param name="prmSyubetsuCd"></param>
    ''' <param name="prmJunkyoCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmMakerCd As String, ByVal prmSubjectCd As Integer, ByVal prmGakisei As Integer, ByVal prmSyubetsuCd As String, ByVal prmJunkyoCd As String) As List(Of FX_TEST)

        Try

            ' 比較条件を設定
            Me._FindStructure.Nendo = prmNendo
            ' TestCd is cleared on every FindList call, so a TestCd left in _FindStructure by an
            ' earlier FindData call never restricts the list.
            Me._FindStructure.TestCd = String.Empty
            ' Because -1 is the wildcard, a criterion of -1 matches all rows and cannot select
            ' rows whose stored value is -1. Likewise, an empty string cannot select rows whose
            ' code column is empty.
            Me._FindStructure.Nen = prmNen
            Me._FindStructure.Gaki = prmGaki
            Me._FindStructure.MakerCd = prmMakerCd
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.Gakisei = prmGakisei
            Me._FindStructure.SyubetsuCd = prmSyubetsuCd
            Me._FindStructure.JunkyoCd = prmJunkyoCd

            ' Find reads its criteria from _FindStructure rather than from parameters, so all nine
            ' fields must be written before FindAll runs. FindAll returns a new list in LIST's
            ' order, but its elements are the same FX_TEST objects, so changing one of them
            ' changes LIST too.
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "FindData..."

    ''' <summary>
    ''' 検索条件に最適なデータを返します！
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmTestCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmTestCd As String) As FX_TEST

        Try

            ' 比較条件を設定
            Me._FindStructure.Nendo = prmNendo
            ' This sets TestCd and resets every criterion other than Nendo to its wildcard, so
            ' values left over from a previous FindList call cannot narrow the match.
            Me._FindStructure.TestCd = prmTestCd
            Me._FindStructure.Nen = -1
            Me._FindStructure.Gaki = -1
            Me._FindStructure.MakerCd = String.Empty
            Me._FindStructure.SubjectCd = -1
            Me._FindStructure.Gakisei = -1
            Me._FindStructure.SyubetsuCd = String.Empty
            Me._FindStructure.JunkyoCd = String.Empty

            Dim tmpList As List(Of FX_TEST) = LIST.FindAll(AddressOf Find)
            ' With no match, a new default FX_TEST is returned instead of Nothing, so a miss is
            ' visible only through the returned record's field values.
            If tmpList.Count = 0 Then
                Return New FX_TEST()
            End If

            ' LIST is ordered by Nendo and then TestCd, so when several rows match, the earliest
            ' one wins. For example, prmNendo = -1 with a TestCd present in two years returns the
            ' row with the smaller Nendo.
            Return tmpList(0)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 検索条件に最適なデータを返します！
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmTestCd"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindDataEx(ByVal prmNendo As Integer, ByVal prmTestCd As String, ByVal prmSubjectCd As Integer) As FX_TEST

        Try

            ' 比較条件を設定
            Me._FindStructure.Nendo = prmNendo
            Me._FindStructure.TestCd = prmTestCd
            Me._FindStructure.Nen = -1
            Me._FindStructure.Gaki = -1
            Me._FindStructure.MakerCd = String.Empty
            ' This is the same lookup as FindData with SubjectCd added as a criterion; passing -1
            ' for prmSubjectCd makes it behave exactly like FindData.
            Me._FindStructure.SubjectCd = prmSubjectCd
            Me._FindStructure.Gakisei = -1
            Me._FindStructure.SyubetsuCd = String.Empty
            Me._FindStructure.JunkyoCd = String.Empty

            ' The shared criteria are fully rewritten just above, so this call does not depend on
            ' any earlier FindList or FindData call.
            Dim tmpList As List(Of FX_TEST) = LIST.FindAll(AddressOf Find)
            If tmpList.Count = 0 Then
                Return New FX_TEST()
            End If

            Return tmpList(0)

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "Find..."

    ''' <summary>
    ''' 抽出条件
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As FX_TEST) As Boolean

        Try

            ' Each level tests one criterion in the same way: the row passes if its field equals
            ' the criterion or the criterion is the wildcard (-1 for integers, empty or Nothing
            ' for strings). The nesting forms a chain of ANDs, so one failed level falls straight
            ' through to Return False.
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then
                If x.TestCd = _FindStructure.TestCd OrElse String.IsNullOrEmpty(_FindStructure.TestCd) Then
                    ' Example: with Nendo n, Nen 3 and every other criterion a wildcard, a row
                    ' with Nendo n, Nen 3 and Gaki 2 passes every level, while a row with Nen 2
                    ' fails here and the function returns False.
                    If x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1 Then
                        If x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1 Then
                            ' Rows whose MakerCd column was NULL hold an empty string, so they are
                            ' matched only when this criterion is itself the wildcard and cannot
                            ' be selected on their own.
                            If x.MakerCd = _FindStructure.MakerCd OrElse String.IsNullOrEmpty(_FindStructure.MakerCd) Then
                                If x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1 Then
                                    If x.Gakisei = _FindStructure.Gakisei OrElse _FindStructure.Gakisei = -1 Then
                                        If x.SyubetsuCd = _FindStructure.SyubetsuCd OrElse String.IsNullOrEmpty(_FindStructure.SyubetsuCd) Then
                                            ' Reaching this point means all nine criteria passed.
                                            ' There is no ranking among matches; FindAll collects
                                            ' every passing row in LIST order.
                                            If x.JunkyoCd = _FindStructure.JunkyoCd OrElse String.IsNullOrEmpty(_FindStructure.JunkyoCd) Then
                                                ' 全ての条件を満たした場合
                                                Return True
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' どこかの条件にヒットしなかったらFalse
            Return False

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "FindStructure..."

    ''' <summary>
    ''' 検索条件格納用内部構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure

        ''' <summary>
        ''' 年度
        ''' </summary>
        ''' <remarks></remarks>
        Public Nendo As Integer

        ''' <summary>
        ''' PTNCD
        ''' </summary>
        ''' <remarks></remarks>
        Public TestCd As String

        ''' <summary>
        ''' 年
        ''' </summary>
        ''' <remarks></remarks>
        Public Nen As Integer

        ''' <summary>
        ''' 学期
        ''' </summary>
        ''' <remarks></remarks>
        Public Gaki As Integer

        ''' <summary>
        ''' 適用学校コード
        ''' </summary>
        ''' <remarks></remarks>
        Public MakerCd As String

        ''' <summary>
        ''' 教科コード
        ''' </summary>
        ''' <remarks></remarks>
        Public SubjectCd As Integer

        ''' <summary>
        ''' 学生コード
        ''' </summary>
        ''' <remarks></remarks>
        Public Gakisei As Integer

        ''' <summary>
        ''' 種別コード
        ''' </summary>
        ''' <remarks></remarks>
        Public SyubetsuCd As String

        ''' <summary>
        ''' 順位種別コード
        ''' </summary>
        ''' <remarks></remarks>
        Public JunkyoCd As String

    End Structure

#End Region

End Class
