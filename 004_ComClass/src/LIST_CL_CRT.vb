' Loads the D_CRT score rows for the classes matching the global G_Nen, G_Nendo and class settings
' into an in-memory list of JD_CRT, then serves lookups, edits, write-back and averages from that
' list. The constructor stores the connection and calls SelectList, which runs the query built by
' SelectData and maps each row. FindList, FindData and SetData write their criteria into the
' shared _FindStructure and then pass Find to LIST.FindAll, so the criteria must be set
' immediately before each search. updateD_CRT hands each entry the connection and drops entries
' flagged as deleted. The average methods skip rows with Ketsu = 1 or Tokuten = -1 and round
' through ToHalfAdjust.
Option Strict On
Option Explicit On
Imports System.Text

''' <summary>
''' Class  : LIST_CL_CRT
''' 
''' <para>Summary    : D_CRT Class()</para>
''' <para>Creation   : 2014/04/01</para>
''' </summary>
Public Class LIST_CL_CRT

#Region "       "
    ''' <summary>
    ''' Criteria read by Find; an empty JidoId or a SubjectCd or KantenCd of -1 matches any value.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public SubjectCd As Integer
        Public KantenCd As Integer
    End Structure
#End Region

#Region "         宣言"
    ' D_CRT プロパティ
    Public Property LIST As List(Of JD_CRT) = Nothing
    ' DB  
    Private _DB As ComLib.DB.clsDB = Nothing
    ' FIND条件
    Private _FindStructure As FindStructure = New FindStructure
#End Region

#Region "          コンストラクタ"
    ''' <summary>
    ''' D_CRT コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)
        Try
            ' The connection must be stored before SelectList runs, because SelectData reads it
            ' through _DB.Fill.
            _DB = prmDB
            ' データの取得
            Call SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "          パブリック関数"
    ''' <summary>
    ''' リストの取得
    ''' </summary>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            ' LIST is replaced with a new list, and every loaded entry starts with AddFlg and
            ' ModFlg at 0, which separates loaded rows from rows later added by SetData.
            LIST = New List(Of JD_CRT)

            ' 【D_CRT】
            Using dt As DataTable = SelectData(prmClassId)
                For Each dr As DataRow In dt.Rows
                    Dim od As New JD_CRT
                    od.JidoId = dr("JidoId").ToString()
                    od.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString())
                    od.KantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString())
                    od.Tokuten = ComShare.clsUtil.gfncNullDefInt(dr("Tokuten").ToString())
                    od.Hyoka = dr("Hyoka").ToString()
                    od.Goukei = ComShare.clsUtil.gfncNullDefInt(dr("Goukei").ToString())
                    od.Hyotei = dr("Hyotei").ToString()
                    od.Ketsu = ComShare.clsUtil.gfncNullDefInt(dr("Ketsu").ToString())
                    od.AddFlg = 0
                    od.ModFlg = 0
                    LIST.Add(od)
                Next dr
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データ取得
    ''' </summary>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim strSQL As New StringBuilder

            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      B.JidoId")
            strSQL.AppendLine("     ,B.SubjectCd")
            strSQL.AppendLine("     ,B.KantenCd")
            strSQL.AppendLine("     ,B.Tokuten")
            strSQL.AppendLine("     ,B.Hyoka")
            strSQL.AppendLine("     ,B.Goukei")
            strSQL.AppendLine("     ,B.Hyotei")
            strSQL.AppendLine("     ,B.Ketsu")
            strSQL.AppendLine(" FROM ")
            strSQL.AppendLine("     D_JIDO_CLASS A ")
            strSQL.AppendLine(" INNER JOIN ")
            strSQL.AppendLine("     D_CRT B ")
            strSQL.AppendLine(" ON ")
            strSQL.AppendLine("     A.JidoId = B.JidoId ")
            strSQL.AppendLine(" INNER JOIN ")
            strSQL.AppendLine("     M_CLASS C ")
            strSQL.AppendLine(" ON ")
            strSQL.AppendLine("     A.ClassId = C.ClassId ")
            strSQL.AppendLine(" WHERE ")
            ' A condition that is always true, so every following condition can begin with AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' The year values are converted by gfncNullCnvInt and written into the SQL text
            ' itself.
            strSQL.AppendLine("     C.Nen = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nen.ToString()))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     C.Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString()))
            strSQL.AppendLine(" AND ")
            ' Rows with KantenCd 9 are never loaded, so no search or average can see them.
            strSQL.AppendLine("     B.KantenCd <> 9 ")
            ' When the global class kind equals the 担任 ID, rows are limited to classes of that
            ' kind; otherwise they are limited to 補助講座 classes whose TeacherId is the current
            ' teacher.
            If ComShare.GL.clsGlobal.G_ClassKbn.ToString() = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.担任) Then
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.ClassKbn = " & ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.担任))
            Else
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.ClassKbn = " & ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.クラス区分.補助講座))
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     C.TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(ComShare.GL.clsGlobal.G_TeacherId))
            End If
            ' The order is kept in LIST, so searches return rows grouped by MeiboNo, then subject,
            ' then KantenCd, and FindData and SetData act on the first of these.
            strSQL.AppendLine(" ORDER BY ")
            strSQL.AppendLine("      A.MeiboNo ")
            strSQL.AppendLine("     ,B.SubjectCd ")
            strSQL.AppendLine("     ,B.KantenCd ")

            dt = _DB.Fill(strSQL.ToString())

            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function

#Region "１．リストデータの検索"
    ''' <summary>
    ''' リストの検索
    ''' </summary>
    ''' <param name="prmJidoId">生徒ID</param>
    Public Function FindList(ByVal prmJidoId As String) As List(Of ComClass.JD_CRT)
        Try
            ' A subject code of -1 makes the subject a wildcard, giving every row for the student.
            Return FindList(prmJidoId, -1)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' リストの検索
    ''' </summary>
    ''' <param name="prmJidoId">生徒ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As List(Of ComClass.JD_CRT)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            ' KantenCd is set to -1 so rows with any KantenCd match.
            _FindStructure.KantenCd = -1

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "２．データの検索"
    ''' <summary>
    ''' データの検索
    ''' </summary>
    ''' <param name="prmJidoId">生徒ID</param>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmKantenCd">観点コード</param>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_CRT
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.SubjectCd = prmSubjectCd
            _FindStructure.KantenCd = prmKantenCd

            Dim ret As List(Of JD_CRT) = Me.LIST.FindAll(AddressOf Find)

            ' When nothing matches, a new empty JD_CRT is returned instead of Nothing; when
            ' several match, the first in list order wins.
            If ret.Count = 0 Then
                Return New JD_CRT
            Else
                Return ret(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "３．データ検索関数"
    ''' <summary>
    ''' データ検索関数
    ''' </summary>
    Private Function Find(ByVal x As JD_CRT) As Boolean
        Try
            ' An empty or null JidoId in the criteria skips the student check, which
            ' GetSubjectAverage and GetKantenAverage use to cover all students.
            If (x.JidoId <> _FindStructure.JidoId) AndAlso (String.IsNullOrEmpty(_FindStructure.JidoId) = False) Then
                Return False
            End If
            ' A numeric criterion of -1 is a wildcard: with SubjectCd 3 and KantenCd -1, a row
            ' with SubjectCd 3 and KantenCd 2 matches, while one with SubjectCd 4 does not.
            If (x.SubjectCd <> _FindStructure.SubjectCd AndAlso _FindStructure.SubjectCd <> -1) OrElse (x.KantenCd <> _FindStructure.KantenCd AndAlso _FindStructure.KantenCd <> -1) Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region "５．データ設定"
    ''' <summary>
    ''' データ設定
    ''' </summary>
    ''' <param name="prmDAT">クラス</param>
    Public Sub SetData(ByVal prmDAT As ComClass.JD_CRT)
        ' The key comes from prmDAT, so the same wildcard rules apply; an empty JidoId there
        ' matches the first row of any student.
        Me._FindStructure.JidoId = prmDAT.JidoId
        Me._FindStructure.SubjectCd = prmDAT.SubjectCd
        Me._FindStructure.KantenCd = prmDAT.KantenCd

        Dim retDAT As List(Of ComClass.JD_CRT) = Me.LIST.FindAll(AddressOf Find)
        ' With no match, the passed object itself is marked AddFlg = 1 and added to LIST;
        ' otherwise the first match is updated through CopyProperty and stays in place in the
        ' list.
        If retDAT.Count = 0 Then
            prmDAT.AddFlg = 1
            Me.LIST.Add(prmDAT)
        Else

            retDAT(0).CopyProperty(prmDAT)

        End If
    End Sub
#End Region

#Region "６．テーブルデータ更新"
    ''' <summary>
    ''' テーブルデータ更新
    ''' </summary>
    Public Sub updateD_CRT()
        Try
            ' The loop runs from the end so that RemoveAt does not shift the index of entries not
            ' yet visited.
            For LoopCnt As Integer = Me.LIST.Count - 1 To 0 Step -1
                Me.LIST(LoopCnt).updateD_CRT(_DB)
                ' DelFlg is checked after each entry's updateD_CRT call, so a deleted entry gets
                ' that call before it leaves the list.
                If Me.LIST(LoopCnt).DelFlg = 1 Then
                    Me.LIST.RemoveAt(LoopCnt)
                End If
            Next LoopCnt
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region "９．合計所得得点"
    ''' <summary>
    ''' 合計得点取得
    ''' </summary>
    ''' <param name="prmJidoId"></param>
    ''' <param name="prmSubjectCd"></param>
    Public Function GetTotalTokuten(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As Integer
        Dim Tokuten As Integer = 0
        Dim CNT As Integer = 0

        Dim u As List(Of JD_CRT) = FindList(prmJidoId, prmSubjectCd)
        Dim isDisp As Boolean = False

        Dim CRT As JD_CRT
        For Each CRT In u

            ' Absent rows, -1 scores and KantenCd 99 rows are left out; scores 3 and 4 plus one
            ' absent row give 7 / 2 = 3.5, which ToHalfAdjust rounds to zero decimals. If no row
            ' is counted, -1 is returned.
            If (CRT.Ketsu = 1) OrElse (CRT.Tokuten = -1) OrElse (CRT.KantenCd = 99) Then
                Continue For
            End If

            Tokuten += CRT.Tokuten
            CNT += 1

        Next CRT

        If CNT = 0 Then
            Return -1
        Else
            ' The / operator divides as floating point, so the fraction reaches ToHalfAdjust
            ' before CInt converts the result.
            Return CInt(ComShare.clsUtil.ToHalfAdjust((Tokuten / CNT), 0))
        End If

    End Function

    ''' <summary>
    ''' Same filters as GetTotalTokuten, but returns a JD_RESULT: any absent row yields a result
    ''' with only Ketsu = 1 set, and with no usable score the result is returned as constructed
    ''' instead of -1.
    ''' </summary>
    Public Function GetTotalTokutenEx(ByVal prmJidoId As String, ByVal prmSubjectCd As Integer) As JD_RESULT
        Dim WkList As List(Of JD_CRT) = FindList(prmJidoId, prmSubjectCd)
        Dim Tokuten As Integer = 0
        Dim WkTokuten As Integer = 0
        Dim Ketsu As Integer = 0
        Dim ret As JD_RESULT

        For Each wkTab As JD_CRT In WkList
            ' The loop stops at the first absent row and discards any partial sum.
            If wkTab.Ketsu = 1 Then
                Ketsu = 1
                Exit For
            End If
            If (wkTab.Tokuten <> -1) AndAlso (wkTab.KantenCd <> 99) Then
                Tokuten = Tokuten + wkTab.Tokuten
                WkTokuten = WkTokuten + 1
            End If
        Next

        ret = New JD_RESULT
        If Ketsu = 1 Then
            ret.Ketsu = 1
            Return ret
        End If

        If WkTokuten = 0 Then
            Return ret
        Else
            ret.Tokuten = CInt(ComShare.clsUtil.ToHalfAdjust((Tokuten / WkTokuten), 0))
            Return ret
        End If
    End Function
#End Region

#Region "９．教科・科目平均点取得"

    ''' <summary>
    ''' 教科・科目の平均点データ
    ''' </summary>
    ''' <param name="KantenAvg">観点別平均点</param>
    ''' <param name="TotalAvg">総合平均点</param>
    Public Sub GetSubjectAverage(ByVal prmSubjectCd As Integer, ByRef KantenAvg As Integer(), ByRef TotalAvg As Integer)
        ' String.Empty matches every student, so WkList holds all rows for the subject.
        Dim WkList As List(Of JD_CRT) = FindList(String.Empty, prmSubjectCd)

        ' One slot for each KantenCd from 1 to 4; a slot stays -1 when that KantenCd has no usable
        ' score.
        KantenAvg = New Integer(3) {-1, -1, -1, -1}
        Dim WkTokuten As Integer = 0
        Dim WkCnt As Integer = 0
        For Kanten As Integer = 1 To 4

            WkTokuten = 0
            WkCnt = 0

            For Each wkTab As JD_CRT In WkList
                ' Only KantenCd 1 to 4 are tested, so rows with KantenCd 99 never enter these
                ' averages.
                If (wkTab.Ketsu = 1) OrElse (wkTab.Tokuten = -1) OrElse (wkTab.KantenCd <> Kanten) Then
                    Continue For
                End If
                WkTokuten = WkTokuten + wkTab.Tokuten
                WkCnt = WkCnt + 1
            Next

            If WkCnt <> 0 Then
                KantenAvg(Kanten - 1) = CInt(ComShare.clsUtil.ToHalfAdjust((WkTokuten / WkCnt), 0))
            End If
        Next

        ' wkJidoId lets each student be counted once; each student's rounded average from
        ' GetTotalTokuten is then averaged, so students averaging 4 and 3 plus one with -1 give 7
        ' / 2 = 3.5 before rounding.
        Dim wkJidoId As New List(Of String)
        Dim hAvg As Integer

        WkTokuten = 0
        WkCnt = 0
        For Each wkTab As JD_CRT In WkList

            If wkJidoId.Contains(wkTab.JidoId) = True Then
                Continue For
            End If

            ' GetTotalTokuten overwrites _FindStructure through FindList, which is harmless here
            ' because WkList was already filled.
            hAvg = GetTotalTokuten(wkTab.JidoId, prmSubjectCd)
            If hAvg <> -1 Then
                WkTokuten = WkTokuten + hAvg
                WkCnt = WkCnt + 1
            End If

            wkJidoId.Add(wkTab.JidoId)
        Next

        If WkCnt <> 0 Then
            TotalAvg = CInt(ComShare.clsUtil.ToHalfAdjust((WkTokuten / WkCnt), 0))
        Else
            TotalAvg = -1
        End If

    End Sub

#End Region

#Region "９．項目平均点取得"

    Public Function GetKantenAverage(ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT
        Dim WkList As List(Of JD_CRT) = FindList(String.Empty, prmSubjectCd)
        Dim WkTokuten As Integer = 0
        Dim WkCnt As Integer = 0
        Dim ret As New JD_RESULT

        For Each wkTab As JD_CRT In WkList

            ' Rows with KantenCd 99 are always skipped, including when prmKantenCd is 99.
            If wkTab.KantenCd = 99 Then
                Continue For
            End If

            ' prmKantenCd 99 turns off the KantenCd filter, so the result averages every usable
            ' score of the subject across all other KantenCd values.
            If (wkTab.Ketsu = 1) OrElse (wkTab.Tokuten = -1) OrElse (wkTab.KantenCd <> prmKantenCd AndAlso prmKantenCd <> 99) Then
                Continue For
            End If
            WkTokuten = WkTokuten + wkTab.Tokuten
            WkCnt = WkCnt + 1

        Next

        ' With no counted score, the result is returned as constructed.
        If WkCnt = 0 Then
            Return ret
        Else
            ret.Tokuten = CInt(ComShare.clsUtil.ToHalfAdjust((WkTokuten / WkCnt), 0))
            Return ret
        End If
    End Function

#End Region
#End Region

End Class
