' Loads the D_DOTOKU_MEMO rows of the children in one class into a list, supports searching and
' editing that list by child and material, and saves it back item by item. The constructor fills
' LIST through SelectList and SelectData. Each search sets the shared _FindStructure and passes
' the private Find predicate to FindAll, treating an empty JidoId or KyozaiCd as matching
' anything. SetData either appends a record flagged as new or hands it to the first matching row,
' and updateD_DOTOKU_MEMO saves every item and drops those flagged as deleted.
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComShare.clsComFunc
Imports ComShare.clsUtil
Imports ComShare.GL
Imports ComShare.StrFunc

Public Class LIST_JD_DOTOKU_MEMO
    ''' <summary>
    ''' Holds the records loaded for the class plus those appended by SetData; updateD_DOTOKU_MEMO
    ''' removes entries with DelFlg 1.
    ''' </summary>
    Public Property LIST As List(Of JD_DOTOKU_MEMO) = Nothing
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' Criteria read by Find; an empty JidoId or KyozaiCd turns off that check.
    ''' </summary>
    Private Structure FindStructure
        Public JidoId As String
        Public KyozaiCd As String
    End Structure
    ''' <summary>
    ''' Shared by all searches, so each search method overwrites both fields before calling FindAll.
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
            SelectList(prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' D_DOTOKU_MEMO の Data を Select し List をセットする
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    Private Sub SelectList(ByVal prmClassId As String)
        Try
            Dim dr As DataRow
            Dim DAT As JD_DOTOKU_MEMO

            LIST = New List(Of JD_DOTOKU_MEMO)
            Using dt As DataTable = SelectData(prmClassId)
                For Each dr In dt.Rows
                    DAT = New JD_DOTOKU_MEMO()
                    With DAT
                        ' Values are read as text; ToString turns a database null into an empty
                        ' string.
                        .JidoId = dr("JidoId").ToString
                        .KyozaiCd = dr("KyozaiCd").ToString
                        .Memo = dr("Memo").ToString
                        .Jyugyobi = dr("Jyugyobi").ToString
                        ' Loaded rows start with no flags set; only SetData marks appended records
                        ' with AddFlg 1.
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
    ''' D_DOTOKU_MEMO の Data を Select する
    ''' </summary>
    ''' <param name="prmClassId">ClassId</param>
    ''' <returns>Data を格納した DataTable</returns>
    Private Function SelectData(ByVal prmClassId As String) As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim sbSQL As New Text.StringBuilder
            ' Joins the class roster (A) to the memo rows by JidoId alone and to M_CLASS through
            ' A.ClassId. This query has no year condition.
            sbSQL.AppendLine(" SELECT ")
            sbSQL.AppendLine("      B.JidoId")
            sbSQL.AppendLine("     ,B.KyozaiCd")
            sbSQL.AppendLine("     ,B.Memo")
            sbSQL.AppendLine("     ,B.Jyugyobi")
            sbSQL.AppendLine(" FROM ")
            sbSQL.AppendLine("     D_JIDO_CLASS A ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     D_DOTOKU_MEMO B ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.JidoId = B.JidoId ")
            sbSQL.AppendLine(" INNER JOIN ")
            sbSQL.AppendLine("     M_CLASS C ")
            sbSQL.AppendLine(" ON ")
            sbSQL.AppendLine("     A.ClassId = C.ClassId ")
            sbSQL.AppendLine(" WHERE ")
            sbSQL.AppendLine("     0 = 0 ")
            sbSQL.AppendLine(" AND ")
            ' The class id is concatenated into the SQL text after conversion by gfncNullCnvStr.
            sbSQL.AppendLine("     A.ClassId = " & gfncNullCnvStr(prmClassId))
            ' Rows are ordered by MeiboNo, then KyozaiCd, and search results keep this order.
            sbSQL.AppendLine(" ORDER BY ")
            sbSQL.AppendLine("      A.MeiboNo ")
            sbSQL.AppendLine("     ,B.KyozaiCd ")
            dt = _DB.Fill(sbSQL.ToString())
            Return dt
        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " Find メソッド "
    ''' <summary>
    ''' D_DOTOKU_MEMO の List から指定児童の Data を探す
    ''' </summary>
    ''' <param name="prmJidoId">JidoId</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_DOTOKU_MEMO)
        Try
            _FindStructure.JidoId = prmJidoId
            ' An empty KyozaiCd makes every material of this child match.
            _FindStructure.KyozaiCd = String.Empty

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_MEMO の List から指定児童・教材の Data を探す
    ''' </summary>
    ''' <param name="prmJidoId">JidoId</param>
    ''' <param name="prmKyozaiCd">KyozaiCd</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindList(ByVal prmJidoId As String _
                           , ByVal prmKyozaiCd As String) As List(Of JD_DOTOKU_MEMO)
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.KyozaiCd = prmKyozaiCd

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_MEMO の List から指定教材の Data を探す
    ''' </summary>
    ''' <param name="prmKyozaiCd">KyozaiCd</param>
    ''' <returns>条件に該当したDataのList</returns>
    Public Function FindKyozaiList(ByVal prmKyozaiCd As String) As List(Of JD_DOTOKU_MEMO)
        Try
            ' An empty JidoId makes every child match, giving all memos for the material.
            _FindStructure.JidoId = String.Empty
            _FindStructure.KyozaiCd = prmKyozaiCd

            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_MEMO の List から該当 Data を取得する
    ''' </summary>
    ''' <param name="prmJidoId">JidoId</param>
    ''' <param name="prmKyozaiCd">KyozaiCd</param>
    ''' <returns>条件に該当したData</returns>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmKyozaiCd As String) As JD_DOTOKU_MEMO
        Try
            _FindStructure.JidoId = prmJidoId
            _FindStructure.KyozaiCd = prmKyozaiCd

            Dim subList As List(Of JD_DOTOKU_MEMO) = Me.LIST.FindAll(AddressOf Find)
            ' With no match a new, empty JD_DOTOKU_MEMO is returned instead of Nothing, and it is
            ' not added to LIST. An empty argument acts as a wildcard, and then the first of
            ' several matches is returned.
            If subList.Count = 0 Then
                Return New JD_DOTOKU_MEMO()
            End If
            Return subList(0)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_MEMO の List から該当 Data を取得する
    ''' </summary>
    ''' <param name="x">D_DOTOKU_MEMO Object</param>
    ''' <returns>該当の場合 true</returns>
    Private Function Find(ByVal x As JD_DOTOKU_MEMO) As Boolean
        Try
            ' Example: criteria with an empty JidoId and KyozaiCd "K1" accept every child's "K1"
            ' memo; when both criteria are empty, every row matches.
            If (x.JidoId = _FindStructure.JidoId _
               OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) _
            AndAlso _
               (x.KyozaiCd = _FindStructure.KyozaiCd _
               OrElse String.IsNullOrEmpty(_FindStructure.KyozaiCd)) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' D_DOTOKU_MEMO にデータをセットする
    ''' </summary>
    ''' <param name="prmDAT">D_DOTOKU_MEMO Object</param>
    Public Sub SetData(ByVal prmDAT As JD_DOTOKU_MEMO)
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.KyozaiCd = prmDAT.KyozaiCd

        ' With both keys set, this finds the memos for that child and material pair. Empty keys in
        ' prmDAT match more rows, and only the first of them is used.
        Dim subList As List(Of JD_DOTOKU_MEMO) = Me.LIST.FindAll(AddressOf Find)
        If subList.Count = 0 Then
            ' A record with no match is appended and flagged as new. Otherwise the first match's
            ' CopyProperty is called with prmDAT, which itself is not stored.
            prmDAT.AddFlg = 1
            Me.LIST.Add(prmDAT)
        Else
            subList(0).CopyProperty(prmDAT)
        End If
    End Sub
#End Region

#Region " DB処理(更新系) "
    ''' <summary>
    ''' D_DOTOKU_MEMO をまとめて更新する
    ''' </summary>
    Public Sub updateD_DOTOKU_MEMO()
        Try
            ' Iterating backward keeps RemoveAt from shifting the items not yet saved.
            For ii As Integer = Me.LIST.Count - 1 To 0 Step -1
                Me.LIST(ii).updateD_DOTOKU_MEMO(_DB)
                If Me.LIST(ii).DelFlg = 1 Then
                    Me.LIST.RemoveAt(ii)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class
