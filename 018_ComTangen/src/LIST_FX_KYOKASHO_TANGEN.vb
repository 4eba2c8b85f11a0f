' Loads rows of S_DEFAULT_KYOUKASHO_TANGEN for the year in G_Nendo into this list when it is
' constructed, and afterwards answers every lookup from memory. The constructor calls SelectData
' and turns each row into an FX_KYOKASHO_TANGEN through SetDataValue, so the list keeps the
' query's order. GetJunkyoCode collects the distinct JunkyoCd values for a year and subject. The
' GetJunkyoData overloads resolve those codes through G_SY.L_SY_SYUUAN_JUNKYO, and Pickup returns
' the matching rows themselves.
Imports ComShare.clsUtil
Imports ComLib.DB.clsDB
Imports ComDB
Imports ComDB.DBGlobal
Imports ComLib
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports TaldeLix
''' <summary>
'''  教科書単元
''' </summary>
''' <remarks></remarks>
Public Class LIST_FX_KYOKASHO_TANGEN
    Inherits List(Of FX_KYOKASHO_TANGEN)

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)

        ' The DataTable is disposed when the loop ends, so the items are all that this list keeps.
        Using dt As DataTable = SelectData(prmDB)
            For Each dr As DataRow In dt.Rows
                Dim d As New FX_KYOKASHO_TANGEN
                SetDataValue(d, dt, dr)
                Me.Add(d)
            Next
        End Using


    End Sub


    ''' <summary>
    '''     データを取得する関数
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SelectData(prmDB As ComLib.DB.clsDB) As DataTable

        Dim sql As New ComLib.StringBuilderEx
        With sql
            .AppendLine("SELECT")
            .AppendLine("    KyokashoTangenCd")
            .AppendLine("   ,TangenNm")
            .AppendLine("   ,Nen")
            .AppendLine("   ,SubjectCd")
            .AppendLine("   ,JunkyoCd")
            .AppendLine("   ,DefaultGaki3")
            .AppendLine("   ,DefaultGaki2")
            .AppendLine("   ,DefaultSort")
            .AppendLine("   ,DefaultJisuu")
            .AppendLine("FROM")
            .AppendLine("    S_DEFAULT_KYOUKASHO_TANGEN")
            .AppendLine("WHERE")
            ' G_Nendo is passed as the argument for the {0} placeholder and is read only here, so
            ' the list must be rebuilt to follow a change of year.
            .AppendLine("    Nendo = {0}", G_Nendo)
            ' This ordering fixes the list order, which sets the order of codes from GetJunkyoCode
            ' and of rows from Pickup.
            .AppendLine("ORDER BY")
            .AppendLine("    Nen")
            .AppendLine("   ,SubjectCd")
            .AppendLine("   ,JunkyoCd")
            .AppendLine("   ,DefaultSort")
        End With

        Return prmDB.Fill(sql.ToString())
    End Function

    ''' <summary>
    ''' 順行コードリストを取得 
    ''' </summary>
    ''' <param name="prmNen"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetJunkyoData(prmNen As Integer, prmSubjectCd As Integer) As List(Of SY_SYUUAN_JUNKYO)

        ' Codes are resolved in first-seen order, and whatever FindData returns for a code is
        ' added unchanged, one entry per code.
        Dim lstCd As List(Of String) = GetJunkyoCode(prmNen, prmSubjectCd)
        Dim lst As New List(Of SY_SYUUAN_JUNKYO)

        For Each Cd As String In lstCd
            Dim c As SY_SYUUAN_JUNKYO = G_SY.L_SY_SYUUAN_JUNKYO.FindData(Cd)
            lst.Add(c)
        Next

        Return lst
    End Function

    ''' <summary>
    ''' A prmNen of -1 matches every year, but the subject must match exactly. Contains drops
    ''' repeats. For example, rows (1,5,"A"), (1,5,"B") and (2,5,"A") with prmNen -1 and subject 5
    ''' give ["A","B"].
    ''' </summary>
    Public Function GetJunkyoCode(prmNen As Integer, prmSubjectCd As Integer) As List(Of String)

        Dim lst As New List(Of String)

        For Each t As FX_KYOKASHO_TANGEN In Me
            If t.Nen = prmNen OrElse prmNen = -1 Then
                If t.SubjectCd = prmSubjectCd Then
                    If Not lst.Contains(t.JunkyoCd) Then
                        lst.Add(t.JunkyoCd)
                    End If
                End If
            End If
        Next

        Return lst
    End Function

    ''' <summary>
    ''' 対象科目がある年度の順行コードリストを取得 
    ''' </summary>
    ''' <param name="prmNen"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetJunkyoData(prmNen As List(Of Integer), prmSubjectCd As Integer) As List(Of SY_SYUUAN_JUNKYO)

        ' lstCd stays Nothing until a year qualifies. If none qualifies, the result is an empty
        ' list.
        Dim lstCd As List(Of String) = Nothing

        Dim i As Integer = 0
        For i = 0 To prmNen.Count - 1
            ' Subject code 13 bypasses the CheckUseSubject test for every year.
            If clsUtil.CheckUseSubject(prmNen(i), prmSubjectCd.ToString) OrElse prmSubjectCd = 13 Then
                Dim l As List(Of String) = GetJunkyoCode(prmNen(i), prmSubjectCd)
                ' The first qualifying year's codes are taken as they are, and each later year's
                ' codes are combined with them through ListMerge.
                If lstCd Is Nothing Then
                    lstCd = l
                Else
                    lstCd = ListMerge(lstCd, l)
                End If
            End If
        Next

        Dim lst As New List(Of SY_SYUUAN_JUNKYO)

        If Not lstCd Is Nothing Then
            For Each Cd As String In lstCd
                Dim c As SY_SYUUAN_JUNKYO = G_SY.L_SY_SYUUAN_JUNKYO.FindData(Cd)
                lst.Add(c)
            Next
        End If

        Return lst
    End Function

    ''' <summary>
    ''' This uses the same year and subject filters as GetJunkyoCode, plus an exact JunkyoCd match.
    ''' Because of the load order, the results for one year come in DefaultSort order, and with
    ''' prmNen -1 they are grouped by Nen.
    ''' </summary>
    Public Function Pickup(prmNen As Integer, prmSubjectCd As Integer, prmJunkyoCd As String) As List(Of FX_KYOKASHO_TANGEN)

        Dim lst As New List(Of FX_KYOKASHO_TANGEN)

        For Each t As FX_KYOKASHO_TANGEN In Me
            If t.Nen = prmNen OrElse prmNen = -1 Then
                If t.SubjectCd = prmSubjectCd Then
                    If t.JunkyoCd = prmJunkyoCd Then
                        lst.Add(t)
                    End If
                End If
            End If
        Next

        Return lst
    End Function


End Class
