' Loads two kinds of records into in-memory lists and offers lookups over them.
' LIST_JD_SUBJECT_JISUU reads subjects from M_SUBJECT, left-joined to a numeric row from M_JISUU
' or M_JISUU_JIDO, into JD_SUBJECT_JISUU entries. LIST_JD_SYUSSEKI_BO reads D_SYUSSEKI_BO rows for
' the pupils of a class into JD_SYUSSEKI_BO entries, and can write the list back. In both classes
' the constructor stores the clsDB object and loads LIST at once, so LIST is filled when
' construction returns. Each load builds SQL text in a StringBuilder, runs it through _DB.Fill and
' maps every DataRow field by field. The school year always comes from the global G_Nendo, not
' from a parameter.
Imports ComLib
Imports ComShare.clsUtil
Imports ComShare.GL.clsGlobal
Imports ComShare.CS

Public Class LIST_JD_SUBJECT_JISUU
    ''' <summary>
    ''' SelectData reads this value in two ways. 児童単位 joins M_JISUU_JIDO on JidoId; the other two
    ''' values join M_JISUU on ClassId. 先生単位 also drops the Nen and ClassId filters on M_SUBJECT.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位 = 0
        児童単位 = 1
        先生単位 = 2
    End Enum

    '************************************************************************************************
    '　自クラス変数定義
    '************************************************************************************************
    Public Property LIST As List(Of JD_SUBJECT_JISUU) = Nothing
    ''' <summary>
    ''' Set once in the constructor and used by every later SelectData call, including those made
    ''' through Reload.
    ''' </summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    '************************************************************************************************
    '　コンストラクタ
    '************************************************************************************************
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    ''' <param name="prmTeacherId">データ取得のキー</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, _
                   ByVal prmTeacherId As String, _
                   ByVal prmType As LIST_JD_SUBJECT_JISUU.Enum週案種別, _
                   ByVal prmNen As Integer, _
                   ByVal prmOption As String)
        Try
            ' The type and option are kept in fields before the first load so that Reload can
            ' repeat the same kind of query later.
            _DB = prmDB
            _SyuuanType = prmType
            _Option = prmOption
            ' For 先生単位, prmNen feeds nothing, because SelectData adds the Nen filter only for the
            ' other types. The join key becomes a single space, and the stored _Option keeps that
            ' space for Reload.
            If prmType = Enum週案種別.先生単位 Then
                prmNen = 0
                _Option = " "
            End If
            ' Runs after the fields are set. Any exception from the query is rethrown, so a failed
            ' load means no object is returned.
            SelectList(prmTeacherId, prmType, prmNen, _Option)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '************************************************************************************************
    '　メソッド定義
    '************************************************************************************************
    ''' <summary>
    ''' リスト取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmTeacherId As String, ByVal prmType As LIST_JD_SUBJECT_JISUU.Enum週案種別, ByVal prmNen As Integer, ByVal prmOption As String)
        Try
            ' A fresh list replaces the old one on every load. Code still holding the previous
            ' LIST reference keeps the old entries after a Reload.
            LIST = New List(Of JD_SUBJECT_JISUU)
            Using dt As DataTable = SelectData(prmTeacherId, prmType, prmNen, prmOption)
                For Each dr As DataRow In dt.Rows
                    Dim entity As New JD_SUBJECT_JISUU
                    entity.TeacherId = dr("TeacherId").ToString()
                    ' Every numeric column is turned into a string and passed to gfncNullDefInt or
                    ' gfncNullDefDec, so the mapping goes through those helpers and not through
                    ' the column types.
                    entity.Nendo = gfncNullDefInt(dr("Nendo").ToString())
                    entity.ClassId = dr("ClassId").ToString()
                    entity.SubjectSeqNo = gfncNullDefInt(dr("SubjectSeqNo").ToString())
                    entity.Nen = gfncNullDefInt(dr("Nen").ToString())
                    entity.SubjectCd = gfncNullDefInt(dr("SubjectCd").ToString())
                    entity.SubjectNm = dr("SubjectNm").ToString()
                    entity.PrintSubNm = dr("PrintSubNm").ToString()
                    entity.ChangeFlg = gfncNullDefInt(dr("ChangeFlg").ToString())
                    entity.Sort = gfncNullDefInt(dr("Sort").ToString())
                    entity.KeiHyojiFlg = gfncNullDefInt(dr("KeiHyojiFlg").ToString())
                    entity.KeiKbn = dr("KeiKbn").ToString()
                    entity.SenkaNen = gfncNullDefInt(dr("SenkaNen").ToString())

                    ' SelectData already turns NULL into 0 for these fifteen columns. A subject
                    ' with no joined row therefore arrives here with 0 in each of them.
                    entity.Default1 = gfncNullDefDec(dr("Default1").ToString())
                    entity.Default2 = gfncNullDefDec(dr("Default2").ToString())
                    entity.Default3 = gfncNullDefDec(dr("Default3").ToString())
                    entity.Tuki1 = gfncNullDefDec(dr("Tuki1").ToString())
                    entity.Tuki2 = gfncNullDefDec(dr("Tuki2").ToString())
                    entity.Tuki3 = gfncNullDefDec(dr("Tuki3").ToString())
                    entity.Tuki4 = gfncNullDefDec(dr("Tuki4").ToString())
                    entity.Tuki5 = gfncNullDefDec(dr("Tuki5").ToString())
                    entity.Tuki6 = gfncNullDefDec(dr("Tuki6").ToString())
                    entity.Tuki7 = gfncNullDefDec(dr("Tuki7").ToString())
                    entity.Tuki8 = gfncNullDefDec(dr("Tuki8").ToString())
                    entity.Tuki9 = gfncNullDefDec(dr("Tuki9").ToString())
                    entity.Tuki10 = gfncNullDefDec(dr("Tuki10").ToString())
                    entity.Tuki11 = gfncNullDefDec(dr("Tuki11").ToString())
                    entity.Tuki12 = gfncNullDefDec(dr("Tuki12").ToString())

                    ' Entries are added in the query's ORDER BY sbj.Sort order, which FindData
                    ' depends on when it returns the first match.
                    LIST.Add(entity)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmType As LIST_JD_SUBJECT_JISUU.Enum週案種別, ByVal prmNen As Integer, ByVal prmOption As String) As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim sb As New System.Text.StringBuilder()
            sb.AppendLine(" SELECT ")
            sb.AppendLine("     sbj.TeacherId ")
            sb.AppendLine("     ,sbj.Nendo ")
            sb.AppendLine("     ,sbj.ClassId ")
            sb.AppendLine("     ,sbj.SubjectSeqNo ")
            sb.AppendLine("     ,sbj.Nen ")
            sb.AppendLine("     ,sbj.SubjectCd ")
            sb.AppendLine("     ,sbj.SubjectNm ")
            sb.AppendLine("     ,sbj.PrintSubNm ")
            ' Any ChangeFlg other than 1 is read as 0, so a NULL or a value of 2 both become 0.
            ' KeiHyojiFlg below follows the same rule.
            sb.AppendLine("     ,CASE sbj.ChangeFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE 0 END AS ChangeFlg ")
            sb.AppendLine("     ,sbj.Sort ")
            sb.AppendLine("     ,CASE sbj.KeiHyojiFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE 0 END AS KeiHyojiFlg")
            sb.AppendLine("     ,sbj.KeiKbn ")
            sb.AppendLine("     ,sbj.SenkaNen")
            ' Because the join is a LEFT JOIN, a subject with no row in the joined table still
            ' appears, and these CASE expressions give it zeros.
            sb.AppendLine("     ,CASE WHEN jis.Default1 IS NULL THEN 0 ELSE jis.Default1 END AS Default1 ")
            sb.AppendLine("     ,CASE WHEN jis.Default2 IS NULL THEN 0 ELSE jis.Default2 END AS Default2 ")
            sb.AppendLine("     ,CASE WHEN jis.Default3 IS NULL THEN 0 ELSE jis.Default3 END AS Default3 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki1 IS NULL THEN 0 ELSE jis.Tuki1 END AS Tuki1 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki2 IS NULL THEN 0 ELSE jis.Tuki2 END AS Tuki2 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki3 IS NULL THEN 0 ELSE jis.Tuki3 END AS Tuki3 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki4 IS NULL THEN 0 ELSE jis.Tuki4 END AS Tuki4 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki5 IS NULL THEN 0 ELSE jis.Tuki5 END AS Tuki5 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki6 IS NULL THEN 0 ELSE jis.Tuki6 END AS Tuki6 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki7 IS NULL THEN 0 ELSE jis.Tuki7 END AS Tuki7 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki8 IS NULL THEN 0 ELSE jis.Tuki8 END AS Tuki8 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki9 IS NULL THEN 0 ELSE jis.Tuki9 END AS Tuki9 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki10 IS NULL THEN 0 ELSE jis.Tuki10 END AS Tuki10 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki11 IS NULL THEN 0 ELSE jis.Tuki11 END AS Tuki11 ")
            sb.AppendLine("     ,CASE WHEN jis.Tuki12 IS NULL THEN 0 ELSE jis.Tuki12 END AS Tuki12 ")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     M_SUBJECT sbj ")
            sb.AppendLine(" LEFT JOIN ")
            ' Both クラス単位 and 先生単位 read M_JISUU. Only 児童単位 reads M_JISUU_JIDO.
            If Not prmType = Enum週案種別.児童単位 Then
                '先生or学級単位
                sb.AppendLine("     M_JISUU jis ")
            Else
                sb.AppendLine("     M_JISUU_JIDO jis ")
            End If

            sb.AppendLine(" ON ")
            sb.AppendLine("     sbj.TeacherId = jis.TeacherId")
            sb.AppendLine(" AND ")
            sb.AppendLine("     sbj.Nendo = jis.Nendo")
            sb.AppendLine(" AND ")
            sb.AppendLine("     sbj.Nen = jis.Nen")
            ' prmOption is matched against the joined table inside the ON clause, not in WHERE. A
            ' mismatch therefore only blanks the numbers to 0 and never removes the subject row.
            If Not prmType = Enum週案種別.児童単位 Then
                sb.AppendLine(" AND ")
                sb.AppendLine("     jis.ClassId = " & gfncNullCnvStr(prmOption))
            Else
                sb.AppendLine(" AND ")
                sb.AppendLine("     jis.JidoId = " & gfncNullCnvStr(prmOption))
            End If

            sb.AppendLine(" AND ")
            sb.AppendLine("     sbj.SubjectSeqNo = jis.SubjectSeqNo")
            sb.AppendLine(" WHERE ")
            ' The always-true condition lets every following filter begin with AND, whichever
            ' optional filters are added.
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     sbj.TeacherId = " + gfncNullCnvStr(prmTeacherId))
            sb.AppendLine(" AND ")
            ' The year filter uses the global G_Nendo, while the join ties jis.Nendo to sbj.Nendo,
            ' so both tables are read for the same year.
            sb.AppendLine("     sbj.Nendo =  " + gfncNullCnvInt(G_Nendo.ToString()))
            If Not prmType = Enum週案種別.先生単位 Then
                sb.AppendLine(" AND ")
                sb.AppendLine("     sbj.Nen =  " + gfncNullCnvInt(prmNen.ToString()))

                sb.AppendLine(" AND ")
                ' The class filter on M_SUBJECT uses the global G_ClassId, not prmOption, which is
                ' used only in the join.
                sb.AppendLine("     sbj.ClassId = " & gfncNullCnvStr(G_ClassId))
            End If

            sb.AppendLine(" AND ")
            ' Subjects with an empty name are left out of LIST altogether.
            sb.AppendLine("     sbj.SubjectNm <> '' ")

            sb.AppendLine(" ORDER BY ")
            sb.AppendLine("      sbj.Sort ")
            dt = _DB.Fill(sb.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "FindList"
    ''' <summary>
    ''' Holds the code that Find compares against. FindList and FindData write it just before
    ''' calling FindAll, so Find must only run through them.
    ''' </summary>
    Private _FindStructure As New FindStructure

    Private Structure FindStructure
        Dim SubjectCd As Integer
    End Structure

    ''' <summary>
    ''' Returns a new list of the matching entries in Sort order. Passing -1 returns every entry;
    ''' for example, with codes 3, 5, 3, FindList(3) gives two entries and FindList(-1) gives three.
    ''' </summary>
    Public Function FindList(ByVal prmSubjectCd As Integer) As List(Of JD_SUBJECT_JISUU)
        Try
            _FindStructure.SubjectCd = prmSubjectCd

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Never returns Nothing. With no match, it returns a newly constructed JD_SUBJECT_JISUU, so
    ''' callers must tell an empty result apart by its field values.
    ''' </summary>
    Public Function FindData(ByVal prmSubjectCd As Integer) As JD_SUBJECT_JISUU
        Try
            _FindStructure.SubjectCd = prmSubjectCd

            Dim al As List(Of JD_SUBJECT_JISUU) = Me.LIST.FindAll(AddressOf Find)
            If al.Count = 0 Then
                Return New JD_SUBJECT_JISUU()
            Else
                ' When several entries share the code, the one with the lowest Sort wins, because
                ' LIST keeps the query order.
                Return al(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function Find(ByVal x As JD_SUBJECT_JISUU) As Boolean
        Try
            ' -1 works as a wildcard that matches every entry, whatever its SubjectCd.
            If (x.SubjectCd = _FindStructure.SubjectCd) _
                OrElse (_FindStructure.SubjectCd = -1) Then

                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region


    Private _SyuuanType As Enum週案種別
    '再読み込みメソッド
    Private _Option As String = String.Empty
    ''' <summary>
    ''' Reloads with the globals G_TeacherId and G_Nen rather than the teacher and grade given to
    ''' the constructor. The type and option stay as they were stored at construction.
    ''' </summary>
    Public Sub Reload()
        SelectList(G_TeacherId, _SyuuanType, G_Nen, Me._Option)
    End Sub


End Class

''' <summary>
''' Holds JD_SYUSSEKI_BO entries per pupil, month and day for the year G_Nendo. The list can be
''' edited in memory and then saved with Update, which replaces the stored rows of every pupil in
''' the list.
''' </summary>
Public Class LIST_JD_SYUSSEKI_BO
    '************************************************************************************************
    '　自クラス変数定義
    '************************************************************************************************
    Public Property LIST As List(Of JD_SYUSSEKI_BO) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing

    '************************************************************************************************
    '　コンストラクタ
    '************************************************************************************************
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">DBオブジェクト</param>
    ''' <param name="prmClassId">データ取得のキー</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            ' An empty or Nothing prmClassId does not mean "no rows". It switches SelectData to
            ' reading every class of one class kind and grade.
            SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    '************************************************************************************************
    '　メソッド定義
    '************************************************************************************************
    ''' <summary>
    ''' リスト取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            ' Each load starts a new list, so entries edited by 参照済 but not yet saved are lost if
            ' the list is loaded again.
            LIST = New List(Of JD_SYUSSEKI_BO)

            Using dt As DataTable = SelectData(prmClassId)
                For Each dr As DataRow In dt.Rows
                    Dim entity As New JD_SYUSSEKI_BO
                    entity.JidoId = dr("JidoId").ToString()
                    ' Month and Day come back as integers, and FindData and 参照済 compare them with
                    ' plain equality.
                    entity.Month = gfncNullDefInt(dr("Month").ToString())
                    entity.Day = gfncNullDefInt(dr("Day").ToString())
                    entity.TenNyuSyu = gfncNullDefInt(dr("TenNyuSyu").ToString())

                    LIST.Add(entity)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim sb As New System.Text.StringBuilder()
            sb.AppendLine(" SELECT ")
            sb.AppendLine("      B.JidoId")
            sb.AppendLine("     ,B.Month")
            sb.AppendLine("     ,B.Day")
            sb.AppendLine("     ,B.TenNyuSyu")
            sb.AppendLine(" FROM ")
            sb.AppendLine("     D_JIDO_CLASS A ")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("     D_SYUSSEKI_BO B ")
            sb.AppendLine(" ON ")
            sb.AppendLine("     A.JidoId = B.JidoId ")

            ' M_CLASS is joined only for the no-class case, because only that case filters and
            ' sorts on M_CLASS columns.
            If String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" INNER JOIN ")
                sb.AppendLine("     M_CLASS C ")
                sb.AppendLine(" ON ")
                sb.AppendLine("     A.ClassId = C.ClassId ")
            End If

            sb.AppendLine(" WHERE ")
            sb.AppendLine("     0 = 0 ")
            sb.AppendLine(" AND ")
            sb.AppendLine("     B.Nendo = " + gfncNullCnvInt(G_Nendo.ToString()))
            ' With a class id, rows are limited to that class. Without one, they are limited to
            ' classes whose ClassKbn equals the ID that InputCharTypeExtend.ToID gives for
            ' clsCst.クラス区分.MsDB_Tougou, and whose Nen equals G_Nen.
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine(" AND ")
                sb.AppendLine("     A.ClassId = " + gfncNullCnvStr(prmClassId))
            Else
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.ClassKbn = " + gfncNullCnvInt(InputCharTypeExtend.ToID(clsCst.クラス区分.MsDB_Tougou)))
                sb.AppendLine(" AND ")
                sb.AppendLine("     C.Nen = " + gfncNullCnvInt(G_Nen.ToString()))
            End If
            sb.AppendLine(" ORDER BY ")
            ' In the single-class case rows are ordered by MeiboNo, then Month and Day. In the
            ' multi-class case they are first grouped by Kumi and ClassId.
            If Not String.IsNullOrEmpty(prmClassId) Then
                sb.AppendLine("      A.MeiboNo ")
                sb.AppendLine("     ,B.Month ")
                sb.AppendLine("     ,B.Day ")
            Else
                sb.AppendLine("      C.Kumi ")
                sb.AppendLine("     ,C.ClassId ")
                sb.AppendLine("     ,A.MeiboNo ")
                sb.AppendLine("     ,B.Month ")
                sb.AppendLine("     ,B.Day ")
            End If

            dt = _DB.Fill(sb.ToString())

            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 該当データの取得
    ''' </summary>
    ''' <param name="prmJidoId">特定キー</param>
    ''' <param name="prmMonthVal">特定キー（月）</param>
    ''' <param name="intDay">特定キー（日）</param>
    ''' <returns>データレコードクラス</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmMonthVal As Integer, ByVal intDay As Integer) As JD_SYUSSEKI_BO

        ' Linear scan. The first entry matching all three keys is returned, so the list order
        ' decides ties.
        For Each data As JD_SYUSSEKI_BO In Me.LIST
            If data.JidoId = prmJidoId _
                AndAlso data.Month = prmMonthVal _
                AndAlso data.Day = intDay Then

                Return data
            End If

        Next

        ' Unlike FindData in LIST_JD_SUBJECT_JISUU, a miss here returns Nothing, so callers must
        ' check for it.
        Return Nothing

    End Function

    '************************************************************************************************
    '　指定月の要素のTenNyuSyuを0で更新
    '************************************************************************************************
    ''' <summary>
    ''' 指定月のデータを未処理に戻す
    ''' </summary>
    ''' <param name="prmMonthVal">対象月</param>
    ''' <remarks></remarks>
    Public Sub 参照済(ByVal prmMonthVal As Integer)
        ' Changes only the in-memory entries. The database is not touched until Update runs, which
        ' then leaves out these entries because their TenNyuSyu is no longer 1.
        For Each data As JD_SYUSSEKI_BO In Me.LIST
            If data.Month = prmMonthVal Then
                data.TenNyuSyu = 0
            End If
        Next
    End Sub

    '************************************************************************************************
    '　更新処理
    '************************************************************************************************
    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Update()
        ' Works in two steps: first it deletes this year's stored rows for every pupil present in
        ' LIST, then it inserts only the entries flagged 1.
        Dim sbSql As New StringBuilderEx
        ' The year must be the first parameter, because the first ? in the DELETE text is Nendo.
        ' The pupil ids follow in the same order as the IN placeholders.
        Dim prms As New List(Of Object) From {G_Nendo}
        ' Distinct gives one placeholder per pupil. For example, entries for pupils A, A and B
        ' give the parameters {G_Nendo, A, B} and the text IN (?,?).
        prms.AddRange(Me.LIST.Select(Function(x) x.JidoId).Distinct())
        With sbSql
            .AppendLine("DELETE FROM")
            .AppendLine("    D_SYUSSEKI_BO")
            ' prms.Count - 1 leaves out the year parameter, so the number of ? marks inside IN
            ' equals the number of distinct pupil ids.
            .AppendLine("WHERE Nendo = ? AND JidoId IN (" & String.Join(",", Enumerable.Repeat("?", prms.Count - 1)) & ")")
        End With
        ' Only this year's rows of the pupils in LIST are removed; other classes' and years' rows
        ' stay. After Update those pupils hold exactly the entries of this LIST whose TenNyuSyu is 1.
        _DB.ExecuteParams(sbSql.ToString(), prms.ToArray())

        ' An entry whose TenNyuSyu is 0 or any value other than 1 is not inserted. Since its old
        ' row was just deleted, it is not stored after Update.
        For Each data As JD_SYUSSEKI_BO In Me.LIST
            If Not data.TenNyuSyu = 1 Then
                '未処理
            Else
                'Insert
                Dim sql As New SqlSupporter
                ' The SQL is built from the entity itself by SqlSupporter, and Nendo is then added
                ' as G_Nendo, so the inserted year always matches the year used in the DELETE.
                sql.Add(data)
                sql.Add("Nendo", G_Nendo, SqlSupporter.Enum種類.通常)
                _DB.Execute(sql.InsertSql("D_SYUSSEKI_BO"), False)
            End If
        Next

    End Sub

End Class
