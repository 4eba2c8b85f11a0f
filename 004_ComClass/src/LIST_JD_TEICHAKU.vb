' Loads score records for students into an in-memory list of JD_TEICHAKU when constructed, and
' offers lookups, edits, saving and score totals over that list. The records come from
' D_JIDO_CLASS joined to D_TEICHAKU, either for one ClassId or for every class whose ClassKbn and
' Nen match a fixed constant and GL.clsGlobal.G_Nen. Every finder first writes its criteria into
' the shared _FindStructure and then runs List.FindAll with the Find predicate, so each search
' depends on the filter being set just before it. A score of -1 marks a missing value, and the
' clearing and totalling methods keep to that rule.
Imports ComShare

Public Class LIST_JD_TEICHAKU

    Public Property LIST As List(Of JD_TEICHAKU) = Nothing

    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' Search criteria read by Find, where an empty JidoId or a SubjectCd of -1 matches any value.
    ''' </summary>
    Private Structure FindStructure '検索用構造体
        Dim JidoId As String
        Dim SubjectCd As Integer
    End Structure
    ''' <summary>
    ''' This one instance is overwritten by each finder, so a search must not begin while another is
    ''' still using it.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' Loads the list right away and keeps prmDB, because updateD_TEICHAKU later writes through the
    ''' same connection object.
    ''' </summary>
    Public Sub New(prmDB As ComLib.DB.clsDB, prmClassId As String)

        Try

            _DB = prmDB
            'データリスト生成
            SelectList(prmClassId)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データリストのフィル
    ''' </summary>
    Private Sub SelectList(prmClassId As String)

        Try

            ' A new empty list is created before the query runs, so a query that returns no rows
            ' still leaves LIST as an empty list rather than Nothing.
            LIST = New List(Of JD_TEICHAKU)

            Using dt_JD_TEICHAKU As DataTable = SelectData(prmClassId)

                Dim dr As DataRow
                Dim oJD_TEICHAKU As JD_TEICHAKU

                For Each dr In dt_JD_TEICHAKU.Rows

                    oJD_TEICHAKU = New JD_TEICHAKU

                    oJD_TEICHAKU.JidoId = dr("JidoId").ToString()
                    ' Each numeric column is turned into its string form and then passed through
                    ' gfncNullDefInt.
                    oJD_TEICHAKU.SubjectCd = gfncNullDefInt(dr("SubjectCd").ToString())
                    oJD_TEICHAKU.Tokuten1 = gfncNullDefInt(dr("Tokuten1").ToString())
                    oJD_TEICHAKU.Tokuten2 = gfncNullDefInt(dr("Tokuten2").ToString())
                    oJD_TEICHAKU.Ketsu = gfncNullDefInt(dr("Ketsu").ToString())
                    oJD_TEICHAKU.OmoteFlg = gfncNullDefInt(dr("OmoteFlg").ToString())
                    oJD_TEICHAKU.UraFlg = gfncNullDefInt(dr("UraFlg").ToString())
                    ' Loaded rows start with AddFlg and ModFlg at 0, whereas SetData sets AddFlg
                    ' to 1 on records it appends.
                    oJD_TEICHAKU.AddFlg = 0
                    oJD_TEICHAKU.ModFlg = 0
                    LIST.Add(oJD_TEICHAKU)

                Next

            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' データリストから該当データの取得
    ''' </summary>
    Private Function SelectData(prmClassId As String) As DataTable

        Try

            SelectData = Nothing

            '○SELECT文の設定
            Dim Sql As New System.Text.StringBuilder
            Sql.AppendLine(" SELECT ")
            Sql.AppendLine("      B.JidoId")
            Sql.AppendLine("     ,B.SubjectCd")
            Sql.AppendLine("     ,B.Tokuten1")
            Sql.AppendLine("     ,B.Tokuten2")
            Sql.AppendLine("     ,B.Ketsu")
            Sql.AppendLine("     ,B.OmoteFlg")
            Sql.AppendLine("     ,B.UraFlg")
            Sql.AppendLine(" FROM ")
            Sql.AppendLine("     D_JIDO_CLASS A ")
            Sql.AppendLine(" INNER JOIN ")
            Sql.AppendLine("     D_TEICHAKU B ")
            Sql.AppendLine(" ON ")
            Sql.AppendLine("     A.JidoId = B.JidoId ")
            ' M_CLASS is joined only when no class id is given, because only that branch filters
            ' and sorts on columns of C.
            If String.IsNullOrEmpty(prmClassId) Then
                Sql.AppendLine(" INNER JOIN ")
                Sql.AppendLine("     M_CLASS C ")
                Sql.AppendLine(" ON ")
                Sql.AppendLine("     A.ClassId = C.ClassId ")
            End If
            Sql.AppendLine(" WHERE ")
            ' The always-true condition lets each later filter be added with a leading AND,
            ' whichever branch runs.
            Sql.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                Sql.AppendLine(" AND ")
                Sql.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            Else
                Sql.AppendLine(" AND ")
                Sql.AppendLine("     C.ClassKbn = " & gfncNullCnvInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.生徒)))
                Sql.AppendLine(" AND ")
                Sql.AppendLine("     C.Nen = " & gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString()))
            End If
            Sql.AppendLine(" ORDER BY ")
            ' With one class, rows are sorted by MeiboNo and then subject; across classes they are
            ' first grouped by Kumi and ClassId.
            If Not String.IsNullOrEmpty(prmClassId) Then
                Sql.AppendLine("      A.MeiboNo ")
                Sql.AppendLine("     ,B.SubjectCd ")
            Else
                Sql.AppendLine("      C.Kumi ")
                Sql.AppendLine("     ,C.ClassId ")
                Sql.AppendLine("     ,A.MeiboNo ")
                Sql.AppendLine("     ,B.SubjectCd ")
            End If
            ' The DataTable is handed back to SelectList, which disposes it through its Using
            ' block.
            SelectData = _DB.Fill(Sql.ToString())

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' SubjectCd -1 acts as a wildcard here, so the result is every subject record of one JidoId.
    ''' </summary>
    Public Function FindList(prmJidoId As String) As List(Of JD_TEICHAKU)

        Try

            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = -1
            Return _LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' An empty JidoId acts as a wildcard, so the result is the record of every student for one
    ''' subject.
    ''' </summary>
    Public Function FindList(prmSubjectCd As Integer) As List(Of JD_TEICHAKU)

        Try

            _FindStructure.JidoId = String.Empty
            _FindStructure.SubjectCd = prmSubjectCd
            Return _LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Returns the first record that matches both keys, or a fresh JD_TEICHAKU that is not added to
    ''' LIST, so the result is never Nothing.
    ''' </summary>
    Public Function FindData(prmJidoId As String, prmSubjectCd As Integer) As JD_TEICHAKU

        Try

            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            Dim myList As List(Of JD_TEICHAKU) = LIST.FindAll(AddressOf Find)
            If myList.Count = 0 Then
                Return New JD_TEICHAKU
            Else
                Return myList(0)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' A record is rejected only when a criterion that is not a wildcard differs. For example, with
    ''' JidoId "" and SubjectCd 3, every record whose SubjectCd is 3 matches.
    ''' </summary>
    Private Function Find(x As JD_TEICHAKU) As Boolean

        Try

            If (x.JidoId <> _FindStructure.JidoId) AndAlso Not String.IsNullOrEmpty(_FindStructure.JidoId) Then Return False
            If (x.SubjectCd <> _FindStructure.SubjectCd) AndAlso _FindStructure.SubjectCd <> -1 Then Return False

            Return True

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Matches on JidoId and SubjectCd. If nothing matches, prmDAT itself is appended with AddFlg
    ''' 1; otherwise its values go into the first match through CopyProperty. An empty prmDAT.JidoId
    ''' is treated as a wildcard by Find.
    ''' </summary>
    Public Sub SetData(prmDAT As JD_TEICHAKU)

        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.SubjectCd = prmDAT.SubjectCd
        Dim myList As List(Of JD_TEICHAKU) = LIST.FindAll(AddressOf Find)
        If myList.Count = 0 Then
            prmDAT.AddFlg = 1
            LIST.Add(prmDAT)
        Else
            myList(0).CopyProperty(prmDAT)
        End If

    End Sub

    Public Sub updateD_TEICHAKU()

        Try

            ' The loop runs from the end so that RemoveAt does not shift records that have not
            ' been visited yet. DelFlg is checked after updateD_CRT has run on that record.
            For i As Integer = LIST.Count - 1 To 0 Step -1
                LIST(i).updateD_CRT(_DB)
                If LIST(i).DelFlg = 1 Then LIST.RemoveAt(i)
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Resets both scores to -1 and Ketsu to 0 for every record of the subject, and leaves OmoteFlg
    ''' and UraFlg as they are.
    ''' </summary>
    Public Sub ClearTokuten(prmCL As CL, prmSubjectCd As Integer)
        For Each oJD_TEICHAKU As JD_TEICHAKU In FindList(prmSubjectCd)
            Dim oJD_BASE As JD_BASE = prmCL.L_JD_BASE.FindData(oJD_TEICHAKU.JidoId)
            oJD_TEICHAKU.Tokuten1 = -1
            oJD_TEICHAKU.Tokuten2 = -1
            oJD_TEICHAKU.Ketsu = 0
        Next
    End Sub

    ''' <summary>prmOmote/prmUraがFalseの場合は得点を-1とし、各flgも0にする</summary>
    Public Sub ClearTokuten(prmSubjectCd As Integer, prmOmote As Boolean, prmUra As Boolean)
        ' When a side's flag argument is True, its score is kept and only its flag is set to 1.
        For Each oJD_TEICHAKU As JD_TEICHAKU In FindList(prmSubjectCd)
            If Not prmOmote Then
                oJD_TEICHAKU.Tokuten1 = -1
                oJD_TEICHAKU.OmoteFlg = 0
            Else
                oJD_TEICHAKU.OmoteFlg = 1
            End If
            If Not prmUra Then
                oJD_TEICHAKU.Tokuten2 = -1
                oJD_TEICHAKU.UraFlg = 0
            Else
                oJD_TEICHAKU.UraFlg = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the flags of the first record for the subject only. OmoteFlg 1 with UraFlg 0 gives
    ''' 100, both set give 200, and no record for the subject gives -1.
    ''' </summary>
    Public Function GetHaiten(prmSubjectCd As Integer) As Integer
        Dim myList As List(Of JD_TEICHAKU) = FindList(prmSubjectCd)
        If myList.Count = 0 Then Return -1
        GetHaiten = 0
        If myList(0).OmoteFlg = 1 Then GetHaiten += 100
        If myList(0).UraFlg = 1 Then GetHaiten += 100
    End Function

    Public Sub GetSubjectAverage(prmSubjectCd As Integer _
        , ByRef Tokuten1 As Integer _
        , ByRef Tokuten2 As Integer _
        , ByRef TokutenGokei As Integer _
        , ByRef TotatsuRitu As Integer _
        , ByRef Average1 As Integer _
        , ByRef Average2 As Integer _
        , ByRef AverageGokei As Integer)

        ' Totals and averages are taken over all students for this one subject.
        Dim myList As List(Of JD_TEICHAKU) = FindList(prmSubjectCd)

        GetTotalAndAverage(myList, Tokuten1, Tokuten2, TokutenGokei, TotatsuRitu _
            , Average1, Average2, AverageGokei)

    End Sub

    Public Sub GetAllSubject(prmJidoId As String _
        , ByRef Tokuten1 As Integer _
        , ByRef Tokuten2 As Integer _
        , ByRef TokutenGokei As Integer _
        , ByRef TotatsuRitu As Integer)

        ' These averages are filled by GetTotalAndAverage but never returned, because this
        ' overload reports only totals for one JidoId.
        Dim Average1 As Integer
        Dim Average2 As Integer
        Dim AverageGokei As Integer

        Dim myList As List(Of JD_TEICHAKU) = FindList(prmJidoId)

        GetTotalAndAverage(myList, Tokuten1, Tokuten2, TokutenGokei, TotatsuRitu _
            , Average1, Average2, AverageGokei)

    End Sub

    Public Sub GetAllSubject(ByRef Tokuten1 As Integer _
        , ByRef Tokuten2 As Integer _
        , ByRef TokutenGokei As Integer _
        , ByRef TotatsuRitu As Integer _
        , ByRef Average1 As Integer _
        , ByRef Average2 As Integer _
        , ByRef AverageGokei As Integer)

        ' The totals cover every record in LIST, across all students and subjects. The three
        ' average outputs are then replaced by the loop below.
        GetTotalAndAverage(LIST, Tokuten1, Tokuten2, TokutenGokei, TotatsuRitu _
            , Average1, Average2, AverageGokei)

        Dim lngAverage1 As Integer
        Dim lngAverage2 As Integer
        Dim lngAverageGokei As Integer
        Dim Tokuten1Tmp As Integer
        Dim Tokuten2Tmp As Integer
        Dim TokutenGokeiTmp As Integer
        Dim TotatsuRituTmp As Integer

        ' The four subject codes whose per-subject averages are added up into the overall
        ' averages.
        Dim lngSubjectCd() As Integer = New Integer(3) {
            CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)),
            CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)),
            CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.数学)),
            CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科))
        }

        ' A value of -1 is left in place only if none of the four subjects has a counted score on
        ' that side.
        Average1 = -1
        Average2 = -1
        AverageGokei = -1

        For i As Integer = 0 To 3

            GetSubjectAverage(lngSubjectCd(i) _
                , Tokuten1Tmp, Tokuten2Tmp, TokutenGokeiTmp, TotatsuRituTmp _
                , lngAverage1, lngAverage2, lngAverageGokei)

            If lngAverage1 <> -1 Then
                ' The first valid subject average turns the -1 into 0 before it is added, so the
                ' marker never enters the sum. For example, subject averages 60, -1, 70 and -1
                ' give 130.
                If Average1 = -1 Then Average1 = 0
                Average1 = Average1 + lngAverage1
            End If

            If lngAverage2 <> -1 Then
                If Average2 = -1 Then Average2 = 0
                Average2 = Average2 + lngAverage2
            End If

            If lngAverageGokei <> -1 Then
                If AverageGokei = -1 Then AverageGokei = 0
                AverageGokei = AverageGokei + lngAverageGokei
            End If

        Next

    End Sub

    Private Sub GetTotalAndAverage(prmL_JD_TEICHAKU As List(Of JD_TEICHAKU) _
        , ByRef Tokuten1 As Integer _
        , ByRef Tokuten2 As Integer _
        , ByRef TokutenGokei As Integer _
        , ByRef TotatsuRitu As Integer _
        , ByRef Average1 As Integer _
        , ByRef Average2 As Integer _
        , ByRef AverageGokei As Integer)

        ' A side counts only when Ketsu is not 1, its flag is 1 and its score is not -1.
        Dim TargetCount1 As Integer = 0
        Dim TargetCount2 As Integer = 0

        Tokuten1 = 0
        Tokuten2 = 0

        For Each rec As JD_TEICHAKU In prmL_JD_TEICHAKU
            If rec.Ketsu <> 1 Then
                If rec.OmoteFlg = 1 AndAlso rec.Tokuten1 <> -1 Then
                    Tokuten1 = Tokuten1 + rec.Tokuten1
                    TargetCount1 = TargetCount1 + 1
                End If
                If rec.UraFlg = 1 AndAlso rec.Tokuten2 <> -1 Then
                    Tokuten2 = Tokuten2 + rec.Tokuten2
                    TargetCount2 = TargetCount2 + 1
                End If
            End If
        Next

        If TargetCount1 > 0 AndAlso TargetCount2 > 0 Then
            ' The factors of 100 cancel, so this is the sum of counted scores divided by how many
            ' were counted. For example, a Tokuten1 of 150 over 2 records and a Tokuten2 of 80
            ' over 1 record give 230/3 = 76.67 before ToRoundDown.
            TotatsuRitu = CInt(ToRoundDown(CDbl((Tokuten1 + Tokuten2) * 100) / CDbl((TargetCount1 + TargetCount2) * 100), 0))
        ElseIf TargetCount1 > 0 Then
            TotatsuRitu = CInt(ToRoundDown(CDbl(Tokuten1 * 100) / CDbl(TargetCount1 * 100), 0))
        ElseIf TargetCount2 > 0 Then
            TotatsuRitu = CInt(ToRoundDown(CDbl(Tokuten2 * 100) / CDbl(TargetCount2 * 100), 0))
        Else
            TotatsuRitu = -1
        End If

        If TargetCount1 > 0 Then
            ' The per-side average is rounded with ToHalfAdjust, so 150 over 2 records gives 75.
            Average1 = CInt(ToHalfAdjust(CDbl(Tokuten1) / CDbl(TargetCount1), 0))
        Else
            ' With nothing counted, the 0 accumulator is replaced by -1 so callers can tell there
            ' was no data from a true zero total.
            Tokuten1 = -1
            Average1 = -1
        End If
        If TargetCount2 > 0 Then
            Average2 = CInt(ToHalfAdjust(CDbl(Tokuten2) / CDbl(TargetCount2), 0))
        Else
            Tokuten2 = -1
            Average2 = -1
        End If

        ' Only sides that have data are added, so -1 never enters a total. AverageGokei adds the
        ' already rounded side averages, for example 75 + 80 = 155.
        If TargetCount1 > 0 AndAlso TargetCount2 > 0 Then
            TokutenGokei = Tokuten1 + Tokuten2
            AverageGokei = Average1 + Average2
        ElseIf TargetCount1 > 0 Then
            TokutenGokei = Tokuten1
            AverageGokei = Average1
        ElseIf TargetCount2 > 0 Then
            TokutenGokei = Tokuten2
            AverageGokei = Average2
        Else
            TokutenGokei = -1
            AverageGokei = -1
        End If

    End Sub


End Class
