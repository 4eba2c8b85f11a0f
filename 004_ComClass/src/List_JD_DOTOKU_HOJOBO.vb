' Loads one class's D_DOTOKU_HOJOBO records into an in-memory list, lets callers search and edit
' that list, and writes the changes back in one pass. The constructor runs SelectList, which turns
' each row of SelectData's join into a JD_DOTOKU_HOJOBO flagged as neither added nor modified.
' Every search method and SetData first store their criteria in the shared _FindStructure, then
' pass the private Find predicate to List.FindAll. updateD_DOTOKU_HOJOBO asks each item to save
' itself and drops the items flagged as deleted. Two shared methods work directly on the database
' for the current teacher and year: one tests given CheckPoint positions and the other clears
' them.
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComShare.clsComFunc
Imports ComShare.clsUtil
Imports ComShare.GL
Imports ComShare.GL.clsGlobal
Imports ComShare.StrFunc

Public Class LIST_JD_DOTOKU_HOJOBO
    ''' <summary>
    ''' Holds the records loaded for the class plus any that SetData appends; updateD_DOTOKU_HOJOBO
    ''' removes entries whose DelFlg is 1.
    ''' </summary>
    Public Property LIST As List(Of JD_DOTOKU_HOJOBO) = Nothing
    ''' <summary>
    ''' The connection passed to the constructor, reused by SelectData and by the per-item save
    ''' calls.
    ''' </summary>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Search criteria read by Find. A Gaki of -1 or 9, a RenNo of -1, or an empty JidoId or
    ''' KyozaiCd means that key is not checked.
    ''' </summary>
    Private Structure FindStructure
        Public Gaki As Integer
        Public JidoId As String
        Public KyozaiCd As String
        Public RenNo As Integer
    End Structure
    ''' <summary>
    ''' One instance is shared by every search, so each search method overwrites all four fields
    ''' before calling FindAll, and two searches on the same object must not run at the same time.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

#Region " 初期処理 "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">clsDB オブジェクト</param>
    ''' <param name="prmClassId">ClassId</param>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)
        Try
            _DB = prmDB
            ' Loading runs inside the constructor, so a failing query makes construction throw.
            SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の Data を Select し List をセットする
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            Dim dr As DataRow
            Dim DAT As JD_DOTOKU_HOJOBO

            ' Starting from a new list means the result holds exactly the rows of this query.
            LIST = New List(Of JD_DOTOKU_HOJOBO)
            Using dt As DataTable = SelectData(prmClassId)
                For Each dr In dt.Rows
                    DAT = New JD_DOTOKU_HOJOBO()
                    With DAT
                        .TeacherId = dr("TeacherId").ToString
                        ' Numeric columns are passed to gfncNullDefInt as text; ToString on a
                        ' database null gives an empty string.
                        .Nen = gfncNullDefInt(dr("Nen").ToString)
                        .ClassId = dr("ClassId").ToString
                        .JidoId = dr("JidoId").ToString
                        .Gaki = gfncNullDefInt(dr("Gaki").ToString)
                        .KyozaiCd = dr("KyozaiCd").ToString
                        .RenNo = gfncNullDefInt(dr("RenNo").ToString)
                        .Jyugyobi = dr("Jyugyobi").ToString
                        .CheckPoint = dr("CheckPoint").ToString
                        ' Loaded rows start with no flags set; only records that SetData appends
                        ' get AddFlg 1.
                        .AddFlg = 0
                        .ModFlg = 0
                    End With
                    LIST.Add(DAT)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の Data を Select する
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    ''' <returns>Data を格納した DataTable</returns>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim sbSQL As New Text.StringBuilder
            ' Links each child in the class (A) through D_JIDO (B) to that child's own class in
            ' M_CLASS (C), then to the F rows of the same child and the same year as C. TeacherId,
            ' Nen and ClassId therefore come from the class reached through B.ClassId, not from
            ' A.ClassId.
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      C.TeacherId ")
            sbSQL.AppendLine("     ,C.Nen ")
            sbSQL.AppendLine("     ,C.ClassId ")
            sbSQL.AppendLine("     ,F.JidoId ")
            sbSQL.AppendLine("     ,F.Gaki ")
            sbSQL.AppendLine("     ,F.KyozaiCd ")
            sbSQL.AppendLine("     ,F.RenNo ")
            sbSQL.AppendLine("     ,F.Jyugyobi ")
            sbSQL.AppendLine("     ,F.CheckPoint ")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     D_JIDO_CLASS A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_JIDO B ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_CLASS C ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     B.ClassId = C.ClassId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_DOTOKU_HOJOBO F ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.JidoId = F.JidoId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = F.Nendo ")
            sbSQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true, so every real condition can start with AND.
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            ' Only the year in G_Nendo and the given class are selected; both values are
            ' concatenated into the SQL text after conversion by gfncNullCnvInt and
            ' gfncNullCnvStr.
            sbSQL.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            ' Rows are sorted by KyozaiCd, then Gaki, then RenNo. FindAll keeps this order, so it
            ' is also the order in which FindData and SetData meet their first match.
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      F.KyozaiCd ")
            sbSQL.AppendLine("     ,F.Gaki ")
            sbSQL.AppendLine("     ,F.RenNo ")
            dt = _DB.Fill(sbSQL.ToString())
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " Find メソッド "
    ''' <summary>
    ''' D_DOTOKU_HOJOBO の List から指定学期の Data を探す
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_DOTOKU_HOJOBO)
        Try
            ' Empty JidoId and KyozaiCd switch those keys off, so every child and material in the
            ' term is returned; a term of 9 or -1 returns the whole list.
            Return FindList(prmGaki, String.Empty, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の List から指定学期・児童の Data を探す
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">JidoId</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindList(ByVal prmGaki As Integer _
                           , ByVal prmJidoId As String) As List(Of JD_DOTOKU_HOJOBO)
        Try
            ' An empty KyozaiCd is passed, so every material of this child in the term matches.
            Return FindList(prmGaki, prmJidoId, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の List から指定学期・児童・教材の Data を探す
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">JidoId</param>
    ''' <param name="prmKyozaiCd">KyozaiCd</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindList(ByVal prmGaki As Integer _
                           , ByVal prmJidoId As String _
                           , ByVal prmKyozaiCd As String) As List(Of JD_DOTOKU_HOJOBO)
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.KyozaiCd = prmKyozaiCd
            ' RenNo -1 turns off the sequence-number check, so matching rows of every RenNo are
            ' returned.
            _FindStructure.RenNo = -1

            ' FindAll keeps list order and returns an empty list, not Nothing, when nothing
            ' matches.
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の List から指定学期・教材の Data を探す
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmKyozaiCd">KyozaiCd</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindKyozaiList(ByVal prmGaki As Integer _
                                 , ByVal prmKyozaiCd As String) As List(Of JD_DOTOKU_HOJOBO)
        Try
            _FindStructure.Gaki = prmGaki
            ' An empty JidoId matches every child, giving the rows of all children for this
            ' material and term.
            _FindStructure.JidoId = String.Empty
            _FindStructure.KyozaiCd = prmKyozaiCd
            _FindStructure.RenNo = -1

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の List から指定学期・児童・教材・連番の Data を探す
    ''' </summary>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmJidoId">JidoId</param>
    ''' <param name="prmKyozaiCd">KyozaiCd</param>
    ''' <param name="prmRenNo">RenNo</param>
    ''' <returns>条件に該当したData</returns>
    Public Function FindData(ByVal prmGaki As Integer _
                           , ByVal prmJidoId As String _
                           , ByVal prmKyozaiCd As String _
                           , ByVal prmRenNo As Integer) As JD_DOTOKU_HOJOBO
        Try
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = prmJidoId
            _FindStructure.KyozaiCd = prmKyozaiCd
            ' All four keys are set here, but an empty string, a RenNo of -1, or a Gaki of 9 or -1
            ' still act as wildcards. Such a call can match several rows, and only the first is
            ' returned.
            _FindStructure.RenNo = prmRenNo

            Dim subList As List(Of JD_DOTOKU_HOJOBO) = Me.LIST.FindAll(AddressOf Find)
            If subList.Count > 0 Then
                Return subList(0)
            End If
            ' With no match a new, empty JD_DOTOKU_HOJOBO is returned instead of Nothing. It is
            ' not added to LIST.
            Return New JD_DOTOKU_HOJOBO()
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_HOJOBO の List から該当 Data を取得する
    ''' </summary>
    ''' <param name="x">D_DOTOKU_HOJOBO Object</param>
    ''' <returns>該当の場合 true</returns>
    Private Function Find(ByVal x As JD_DOTOKU_HOJOBO) As Boolean
        Try
            ' Each key matches when it equals the criterion or when the criterion is in its
            ' wildcard form. Example: criteria Gaki 2, JidoId empty, KyozaiCd "K1" and RenNo -1
            ' accept a row with Gaki 2 and KyozaiCd "K1" for any child or RenNo, but reject the
            ' same row with Gaki 3.
            If (x.KyozaiCd = _FindStructure.KyozaiCd _
               OrElse String.IsNullOrEmpty(_FindStructure.KyozaiCd)) Then
                If x.Gaki = _FindStructure.Gaki _
                OrElse _FindStructure.Gaki = -1 _
                OrElse _FindStructure.Gaki = 9 Then
                    If (x.JidoId = _FindStructure.JidoId _
                       OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
                    AndAlso _
                       (x.RenNo = _FindStructure.RenNo _
                       OrElse _FindStructure.RenNo = -1) Then
                        Return True
                    End If
                End If
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_HOJOBO にデータをセットする
    ''' </summary>
    ''' <param name="prmDAT">D_DOTOKU_HOJOBO Object</param>
    Public Sub SetData(ByVal prmDAT As JD_DOTOKU_HOJOBO)
        ' The record's own keys become the search criteria. A record whose JidoId or KyozaiCd is
        ' empty, whose RenNo is -1, or whose Gaki is 9 or -1 therefore matches more rows than one
        ' exact key.
        _FindStructure.Gaki = prmDAT.Gaki
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.KyozaiCd = prmDAT.KyozaiCd
        _FindStructure.RenNo = prmDAT.RenNo

        Dim subList As List(Of JD_DOTOKU_HOJOBO) = Me.LIST.FindAll(AddressOf Find)
        ' With no match the record is appended with AddFlg 1 and becomes part of LIST. Otherwise
        ' the first match's CopyProperty is called with it, and prmDAT itself is not stored.
        If subList.Count = 0 Then
            prmDAT.AddFlg = 1
            Me.LIST.Add(prmDAT)
        Else
            subList(0).CopyProperty(prmDAT)
        End If
    End Sub
#End Region

#Region " DB処理(更新系) "
    ''' <summary>
    ''' D_DOTOKU_HOJOBO をまとめて更新する
    ''' </summary>
    Public Sub updateD_DOTOKU_HOJOBO()
        Try
            ' Walking from the last index down lets RemoveAt drop an item without shifting the
            ' entries still to be visited.
            For ii As Integer = Me.LIST.Count - 1 To 0 Step -1
                Me.LIST(ii).updateD_DOTOKU_HOJOBO(_DB)
                ' DelFlg is read after the item's own update call. If any item throws, the loop
                ' stops, and the items at higher indices have already been processed.
                If Me.LIST(ii).DelFlg = 1 Then
                    Me.LIST.RemoveAt(ii)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

#Region " チェックポイント使用判定処理 "
    ''' <summary>
    ''' 指定チェック欄を使用している児童が存在しているか判定を行う
    ''' </summary>
    ''' <param name="prmDB">clsDB オブジェクト</param>
    ''' <param name="lstRenNo">チェック欄(1-5) のList</param>
    ''' <returns>True:使用している / False:使用していない</returns>
    Public Shared Function CheckCheckPointUsed(ByVal prmDB As clsDB _
                                             , ByVal lstRenNo As List(Of Integer)) As Boolean
        ' Returns True when any record of the current teacher's classes in year G_Nendo has "1" at
        ' one of the given CheckPoint positions.
        Dim result As Boolean = False
        Try
            Dim sbSQL As New Text.StringBuilder
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      F.JidoId ")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     D_JIDO_CLASS A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_JIDO B ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_CLASS C ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     B.ClassId = C.ClassId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_DOTOKU_HOJOBO F ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.JidoId = F.JidoId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = F.Nendo ")
            sbSQL.AppendLine(" AND ")
            ' Unlike SelectData, rows are limited by C.TeacherId taken from G_TeacherId rather
            ' than by a class id.
            sbSQL.AppendLine("     C.TeacherId = " & gfncNullCnvStr(G_TeacherId))
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            sbSQL.AppendLine(" AND (")
            ' Builds one condition per position, joined by OR. SUBSTR counts from 1, so lstRenNo
            ' {2, 4} gives SUBSTR(F.CheckPoint,2,1) = '1' OR SUBSTR(F.CheckPoint,4,1) = '1'.
            For ii As Integer = 0 To lstRenNo.Count - 1
                If ii <> 0 Then
                    sbSQL.AppendLine(" OR")
                End If
                sbSQL.AppendLine("     SUBSTR(F.CheckPoint," & lstRenNo(ii).ToString & ",1) = '1'")
            Next
            sbSQL.AppendLine(" )")
            Using dt As DataTable = prmDB.Fill(sbSQL.ToString())
                ' Only whether a row exists matters; the selected JidoId values are not read.
                If dt.Rows.Count > 0 Then
                    result = True
                End If
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return result
    End Function

    ''' <summary>
    ''' 学期DATに存在する指定チェック欄のCheckPoint項目をオフにする
    ''' </summary>
    ''' <param name="prmDB">clsDB オブジェクト</param>
    ''' <param name="lstRenNo">チェック欄(1-5) のList</param>
    Public Shared Sub SetCheckPointOff(ByVal prmDB As clsDB _
                                     , ByVal lstRenNo As List(Of Integer))
        Try
            Dim saveDat As JD_DOTOKU_HOJOBO
            Dim sbSQL As New Text.StringBuilder
            ' Selects the same rows as CheckCheckPointUsed, with the key columns plus Jyugyobi and
            ' CheckPoint, which are all that each saved record is given.
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      F.JidoId ")
            sbSQL.AppendLine("     ,F.Gaki ")
            sbSQL.AppendLine("     ,F.KyozaiCd ")
            sbSQL.AppendLine("     ,F.RenNo ")
            sbSQL.AppendLine("     ,F.Jyugyobi ")
            sbSQL.AppendLine("     ,F.CheckPoint ")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     D_JIDO_CLASS A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_JIDO B ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_CLASS C ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     B.ClassId = C.ClassId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_DOTOKU_HOJOBO F ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.JidoId = F.JidoId ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = F.Nendo ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.TeacherId = " & gfncNullCnvStr(G_TeacherId))
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            sbSQL.AppendLine("     C.Nendo = " & gfncNullCnvInt(G_Nendo.ToString))
            sbSQL.AppendLine(" AND (")
            For ii As Integer = 0 To lstRenNo.Count - 1
                If ii <> 0 Then
                    sbSQL.AppendLine(" OR")
                End If
                sbSQL.AppendLine("     SUBSTR(F.CheckPoint," & lstRenNo(ii).ToString & ",1) = '1'")
            Next
            sbSQL.AppendLine(" )")
            Using dt As DataTable = prmDB.Fill(sbSQL.ToString())
                For Each dr As DataRow In dt.Rows
                    saveDat = New JD_DOTOKU_HOJOBO()
                    saveDat.JidoId = dr("JidoId").ToString
                    saveDat.Gaki = gfncNullDefInt(dr("Gaki").ToString)
                    saveDat.KyozaiCd = dr("KyozaiCd").ToString
                    saveDat.RenNo = gfncNullDefInt(dr("RenNo").ToString)
                    saveDat.Jyugyobi = dr("Jyugyobi").ToString
                    saveDat.CheckPoint = dr("CheckPoint").ToString
                    ' AddFlg 0 marks the record as existing, as SelectList does for loaded rows.
                    ' TeacherId, Nen and ClassId are left unset here.
                    saveDat.AddFlg = 0
                    ' Every listed position is cleared, because a row is selected when any one of
                    ' those positions is on.
                    For Each RenNo As Integer In lstRenNo
                        saveDat.SetCheckPointValue(RenNo, False)
                    Next
                    ' Each row is saved at once through prmDB. This method works only on the
                    ' database, so a LIST_JD_DOTOKU_HOJOBO already loaded keeps the CheckPoint
                    ' values it read.
                    saveDat.updateD_DOTOKU_HOJOBO(prmDB)
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class
