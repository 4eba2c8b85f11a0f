Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 今年度(G_Nendo)のクラス一覧（M_CLASS）。先生IDか学年で絞って読み、担任の先生名・先生区分と
    ''' 児童数を付ける。検索では、専科のクラスは先生がその学年で受け持つ教科（M_SENKA_TANTO）ごとに
    ''' 1行で、教科コードはその教科。検索の -1 はすべてに一致する。
    ''' </summary>
    Public Class LIST_TC_CLASS
        ''' <summary>
        ''' LIST has one row per ClassId, which is the first row SelectList read for that class.
        ''' </summary>
        Public Property LIST As List(Of TC_CLASS) = Nothing
        '検索するクラス（専科のクラスは教科ごと）
        Private _教科ごと As List(Of TC_CLASS) = Nothing
        Private _DB As clsDB = Nothing

        ''' <summary>
        ''' 先生のクラスを読む（空の先生IDは全クラス）
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                _DB = prmDB
                Call SelectList(prmTeacherId, -1)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 学年の全クラスを読む
        ''' </summary>
        Public Sub New(ByVal prmDB As clsDB, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                ' A grade of 0 or below adds no grade filter in SelectList, so every class of the
                ' year is read.
                Call SelectList(String.Empty, prmNen)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList(ByVal prmTeacherId As String, ByVal prmNen As Integer)
            ' Both lists are rebuilt on each call. _教科ごと gets every row of the query, and LIST
            ' gets only the first row for each class.
            LIST = New List(Of TC_CLASS)
            _教科ごと = New List(Of TC_CLASS)

            Dim SQL As New System.Text.StringBuilder
            Dim Values As New List(Of Object)
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      A.ClassId ")
            SQL.AppendLine("     ,A.Nendo ")
            SQL.AppendLine("     ,A.Nen ")
            SQL.AppendLine("     ,A.Kumi ")
            SQL.AppendLine("     ,A.ClassKbn ")
            SQL.AppendLine("     ,A.TeacherId ")
            ' For a 専科 class, the join on S gives one row for each distinct subject its teacher
            ' has in that grade, and the subject code becomes that subject. Other classes find no
            ' S match, so IFNULL keeps the class's own SubjectCd.
            SQL.AppendLine("     ,IFNULL(S.SubjectCd, A.SubjectCd) AS SubjectCd ")
            SQL.AppendLine("     ,A.ClassNo ")
            SQL.AppendLine("     ,B.TeacherNm ")
            SQL.AppendLine("     ,B.TeacherKbn ")
            ' Ninzu is the number of D_JIDO_CLASS rows for the class.
            SQL.AppendLine("     ,(SELECT COUNT(*) FROM D_JIDO_CLASS C WHERE C.ClassId = A.ClassId) AS Ninzu ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     M_CLASS A ")
            SQL.AppendLine(" LEFT JOIN ")
            SQL.AppendLine("     M_SENSEI B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.TeacherId = B.TeacherId ")
            SQL.AppendLine(" LEFT JOIN ")
            SQL.AppendLine("     (SELECT DISTINCT TeacherId, Nen, SubjectCd FROM M_SENKA_TANTO) S ")
            SQL.AppendLine(" ON ")
            ' The ClassKbn condition sits in the ON clause, not in WHERE, so non-専科 classes still
            ' come back once, with S empty, instead of being filtered out. A 専科 class whose
            ' teacher has no M_SENKA_TANTO row for that grade also comes back once.
            SQL.AppendLine("     A.ClassKbn = ? AND A.TeacherId = S.TeacherId AND A.Nen = S.Nen ")
            ' This value is added before the Nendo value because its placeholder comes earlier in
            ' the SQL text. The order of Values must follow the order of the ? marks.
            Values.Add(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.専科)))
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     A.Nendo = ? ")
            Values.Add(ComShare.GL.clsGlobal.G_Nendo)
            If Not String.IsNullOrEmpty(prmTeacherId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.TeacherId = ? ")
                Values.Add(prmTeacherId)
            End If
            If prmNen > 0 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.Nen = ? ")
                Values.Add(prmNen)
            End If
            ' Sorting by S.SubjectCd last puts a 専科 class's subjects in ascending order, so the
            ' row LIST keeps for that class carries the lowest subject code.
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      A.Nen ")
            SQL.AppendLine("     ,A.ClassNo ")
            SQL.AppendLine("     ,A.ClassKbn ")
            SQL.AppendLine("     ,A.SubjectCd ")
            SQL.AppendLine("     ,S.SubjectCd ")

            Using dt As DataTable = _DB.FillParams(SQL.ToString, Values.ToArray)
                For Each dr As DataRow In dt.Rows
                    Dim DAT As New TC_CLASS
                    clsDB.SetDataValue(DAT, dt, dr)
                    _教科ごと.Add(DAT)
                    ' Example: a 専科 class with subjects 3 and 5 adds two rows to _教科ごと, but only
                    ' the subject 3 row goes into LIST.
                    If Not LIST.Exists(Function(x) x.ClassId = DAT.ClassId) Then LIST.Add(DAT)
                Next
            End Using
        End Sub

        ''' <param name="prmTeacherKbn">先生区分</param>
        ''' <param name="prmClassKbn">クラス区分</param>
        Public Function FindList(ByVal prmTeacherKbn As Integer, ByVal prmClassKbn As Integer) As List(Of TC_CLASS)
            ' -1 leaves the grade and subject unfiltered.
            Return FindList(prmTeacherKbn, prmClassKbn, -1, -1)
        End Function

        ''' <summary>
        ''' 名簿のクラス（クラス区分の空はすべて）。専科の教科ごとの行はクラスごとに1つにする。
        ''' </summary>
        Public Function FindList(ByVal prmTeacherKbn As Integer, ByVal prmClassKbn As String) As List(Of TC_CLASS)
            ' Filtering through LIST.Contains keeps only the rows that are also in LIST, so each
            ' class appears once even when _教科ごと has several subject rows for it.
            Return FindList(prmTeacherKbn, ComShare.clsUtil.gfncNullDefInt(prmClassKbn)).FindAll(AddressOf LIST.Contains)
        End Function

        ''' <param name="prmNen">学年</param>
        Public Function FindList(ByVal prmTeacherKbn As Integer, ByVal prmClassKbn As Integer, ByVal prmNen As Integer) As List(Of TC_CLASS)
            Return FindList(prmTeacherKbn, prmClassKbn, prmNen, -1)
        End Function

        ''' <param name="prmSubjectCd">教科コード</param>
        Public Function FindList(ByVal prmTeacherKbn As Integer, ByVal prmClassKbn As Integer, ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As List(Of TC_CLASS)
            Dim ret As New List(Of TC_CLASS)
            For Each DAT As TC_CLASS In _教科ごと
                ' Any argument of -1 matches anything. A grade of 0 is not a wildcard and matches
                ' only rows whose Nen is 0. Because _教科ごと is the list searched, a 専科 class can
                ' come back once per subject when prmSubjectCd is -1, and a subject search finds
                ' the class through any of its subjects.
                If (DAT.TeacherKbn = prmTeacherKbn OrElse prmTeacherKbn = -1) AndAlso _
                   (DAT.ClassKbn = prmClassKbn OrElse prmClassKbn = -1) AndAlso _
                   (DAT.Nen = prmNen OrElse prmNen = -1) AndAlso _
                   (DAT.SubjectCd = prmSubjectCd OrElse prmSubjectCd = -1) Then
                    ret.Add(DAT)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 先生ID・クラスIDのクラス。ないときはリストにない新しい TC_CLASS を返す。
        ''' </summary>
        Public Function FindData(ByVal prmTeacherId As String, ByVal prmClassId As String) As TC_CLASS
            For Each DAT As TC_CLASS In LIST
                ' An empty prmTeacherId matches any teacher, so the first class with that ClassId
                ' in LIST order is returned.
                If (DAT.TeacherId = prmTeacherId OrElse String.IsNullOrEmpty(prmTeacherId)) AndAlso _
                   DAT.ClassId = prmClassId Then
                    Return DAT
                End If
            Next
            Return New TC_CLASS
        End Function

        ''' <summary>
        ''' クラス区分の最初のクラスのID（ないときは空）
        ''' </summary>
        Public Function GetClassID(ByVal prmClassKbn As Integer) As String
            ' LIST keeps the query's order (Nen, then ClassNo), so this returns the class of that
            ' kind with the lowest grade and class number.
            For Each DAT As TC_CLASS In LIST
                If DAT.ClassKbn = prmClassKbn Then
                    Return DAT.ClassId
                End If
            Next
            Return String.Empty
        End Function

    End Class

End Namespace
