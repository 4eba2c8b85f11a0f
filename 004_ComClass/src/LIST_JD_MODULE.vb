Imports ComShare.CS
Imports ComShare.GL

''' <summary>
''' A list of module entries with helpers that look up subject data through the passed CL object and
''' judge which entries hold content.
''' </summary>
Public Class LIST_JD_MODULE
    Inherits List(Of JD_MODULE)


    Public Function GetKamokuName(prmCL As CL _
                                  , intIndex As Integer) As String

        ' Looks up the subject by the SubjectSeqNo of the entry at intIndex; the code reads
        ' SubjectNm directly, so it expects a match to exist.
        Dim dat As JD_MSUBJECT = prmCL.L_JD_MSUBJECT.FindData(Me(intIndex).SubjectSeqNo)

        Return dat.SubjectNm

    End Function

    Public Function GetKamokuName(prmCL As CL _
                                  , intNen As Integer _
                                  , intIndex As Integer) As String

        ' Same as the overload above, but the lookup also uses the school year intNen.
        Dim dat As JD_MSUBJECT = prmCL.L_JD_MSUBJECT.FindDataEx(intNen, Me(intIndex).SubjectSeqNo)

        Return dat.SubjectNm

    End Function

    ''' <summary>
    ''' An entry counts as used if it has a non-zero subject code or a non-empty comment; Cleanup
    ''' removes exactly the entries that fail this test.
    ''' </summary>
    Public Function GetYukoCount() As Integer

        Dim cnt As Integer = 0

        For Each r As JD_MODULE In Me
            If r.SubjectCd <> 0 OrElse Not String.IsNullOrEmpty(r.Comment) Then
                cnt += 1
            End If
        Next

        Return cnt

    End Function

    Public Sub Cleanup()

        ' Walks backwards so that RemoveAt does not shift the indices of entries not yet visited.
        For intIndex As Integer = Me.Count - 1 To 0 Step -1

            If Me(intIndex).SubjectCd = 0 AndAlso String.IsNullOrEmpty(Me(intIndex).Comment) Then
                Me.RemoveAt(intIndex)
            End If

        Next

    End Sub
    ''' <summary>
    ''' Builds new JD_MODULE objects field by field, so changing the copy does not change this
    ''' list's entries.
    ''' </summary>
    Public Function Copy() As LIST_JD_MODULE

        Dim dat As New LIST_JD_MODULE

        For Each r As JD_MODULE In Me
            Dim d As New JD_MODULE

            d.Comment = r.Comment
            d.Kaisuu = r.Kaisuu
            d.Minutes = r.Minutes
            d.SubjectCd = r.SubjectCd
            d.SubjectSeqNo = r.SubjectSeqNo
            d.TangenCd = r.TangenCd

            dat.Add(d)
        Next

        Return dat

    End Function

    Public Function SenkaClassName(prmCL As CL) As String

        Dim strResult As String = String.Empty

        For Each r As JD_MODULE In Me
            ' Entries whose subject is not found are skipped; the others add "Nen-Kumi", with two
            ' spaces between entries, for example "3-2  4-1".
            Dim dat As JD_MSUBJECT_MASTER = prmCL.L_JD_MSUBJECT_MASTER.FindData(-1, r.SubjectSeqNo)
            If dat Is Nothing Then
                Continue For
            End If
            If Not String.IsNullOrEmpty(strResult) Then
                strResult &= "  "
            End If
            strResult &= dat.Nen.ToString & "-" & dat.Kumi
        Next

        Return strResult
    End Function

    Public Function TotalMinutes() As Decimal

        Dim intResult As Decimal = 0

        For Each r As JD_MODULE In Me
            ' Adds minutes only for entries with a subject code; for the 専科 teacher kind the loop
            ' stops after the first entry, so only that entry can count.
            If r.SubjectCd <> 0 Then
                intResult += r.Minutes
            End If
            If clsGlobal.G_TeacherKbn.ToString = clsCst.先生区分.専科.ToID() Then
                Exit For
            End If
        Next

        Return intResult
    End Function
    ''' <summary>
    ''' 3コマかを返す
    ''' </summary>
    Public Function IsThreeColumns() As Boolean
        ' Returns False only when there is exactly one entry whose subject code is above 0 and not
        ' 99; an empty list or several entries give True.
        If Count = 0 Then
            Return True
        ElseIf Count > 1 Then
            Return True
        ElseIf Me(0).SubjectCd <> 99 AndAlso Me(0).SubjectCd > 0 Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Module内に科目があるかを判定する
    ''' </summary>
    Public Function HaveKamoku() As Boolean
        ' True for any entry at all, even one with subject code 0 and no comment.
        If Count = 0 Then
            Return False
        Else
            Return True
        End If
    End Function
End Class
