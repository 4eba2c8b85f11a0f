''' <summary>
''' リスト　規定科目
''' </summary>
Public Class LIST_SY_DEFAULT_SUBJECT

    ''' <summary>
    ''' Filled once by the constructor and never reloaded. Every search below scans this in-memory
    ''' list, which holds rows in the query's Nendo, Nen, ParentSeqNo, Sort order.
    ''' </summary>
    Public Property LIST As List(Of SY_DEFAULT_SUBJECT) = Nothing

    '　検索用構造体
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Holds the current search criteria, shared between the public searches and the Find
    ''' predicate. Each search must set all three fields before calling FindAll, because Find reads
    ''' whatever is left here.
    ''' </summary>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' 検索用の構造体
    ''' </summary>
    Private Structure FindStructure
        Dim Nendo As Integer
        Dim Nen As Integer
        ''' <summary>
        ''' A value of -1 in any field makes Find accept every row for that field.
        ''' </summary>
        Dim SubjectCd As Integer
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            ' The table is read right here, so building the object costs one query, and a failure
            ' propagates out of New.
            Call SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 項目の取得
    ''' </summary>
    Private Sub SelectList()
        Try
            Me.LIST = New List(Of SY_DEFAULT_SUBJECT)

            Using dt As DataTable = SelectData()
                For Each dr As DataRow In dt.Rows
                    Dim obj As New SY_DEFAULT_SUBJECT
                    ' Numeric columns go through gfncNullDefInt or gfncNullDefDec on the cell's
                    ' text. Text columns use ToString directly, so a DBNull cell becomes an empty
                    ' string.
                    obj.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    obj.Nen = ComShare.clsUtil.gfncNullDefInt(dr("Nen").ToString)
                    obj.SubjectSeqNo = ComShare.clsUtil.gfncNullDefInt(dr("SubjectSeqNo").ToString)
                    obj.SubjectCd = ComShare.clsUtil.gfncNullDefInt(dr("SubjectCd").ToString)
                    obj.SubjectNm = dr("SubjectNm").ToString
                    obj.PrintSubNm = dr("PrintSubNm").ToString
                    obj.ChangeFlg = ComShare.clsUtil.gfncNullDefDec(dr("ChangeFlg").ToString)
                    obj.Sort = ComShare.clsUtil.gfncNullDefInt(dr("Sort").ToString)
                    obj.KeiHyojiFlg = ComShare.clsUtil.gfncNullDefDec(dr("KeiHyojiFlg").ToString)
                    obj.ParentSeqNo = ComShare.clsUtil.gfncNullDefInt(dr("ParentSeqNo").ToString)
                    Me.LIST.Add(obj)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' データの取得
    ''' </summary>
    Private Function SelectData() As DataTable
        Try
            Dim dt As DataTable = Nothing

            Dim StrSql As New System.Text.StringBuilder
            StrSql.AppendLine(" SELECT ")
            StrSql.AppendLine("       Nendo ")
            StrSql.AppendLine("      ,Nen ")
            StrSql.AppendLine("      ,SubjectSeqNo")
            StrSql.AppendLine("      ,SubjectCd ")
            StrSql.AppendLine("      ,SubjectNm ")
            StrSql.AppendLine("      ,PrintSubNm ")
            StrSql.AppendLine("      ,ChangeFlg ")
            StrSql.AppendLine("      ,Sort ")
            StrSql.AppendLine("      ,KeiHyojiFlg ")
            StrSql.AppendLine("      ,ParentSeqNo ")
            StrSql.AppendLine(" FROM ")
            StrSql.AppendLine("      S_DEFAULT_SUBJECT ")
            ' This order decides which row FindData returns when several match, because FindData
            ' takes the first one.
            StrSql.AppendLine(" ORDER BY ")
            StrSql.AppendLine("      Nendo ")
            StrSql.AppendLine("     ,Nen ")
            StrSql.AppendLine("     ,ParentSeqNo")
            StrSql.AppendLine("     ,Sort ")

            dt = _DB.Fill(StrSql.ToString())
            Return dt

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' データの取り出し
    ''' </summary>
    Public Function FindList(ByVal prmNendo As Integer _
                           , ByVal prmNen As Integer _
                             ) As List(Of SY_DEFAULT_SUBJECT)
        Try
            ' FindDataの構造体へ取り出す文字を格納
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            ' -1 disables the subject filter, so every subject for the given Nendo and Nen is
            ' returned. Passing -1 for prmNendo or prmNen widens the search the same way. The
            ' result is a new list, but its elements are the same objects held in LIST.
            _FindStructure.SubjectCd = -1

            '　検索と取得
            Return Me.LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindData(ByVal prmNendo As Integer _
                           , ByVal prmNen As Integer _
                             , ByVal prmSubject As Integer _
                             ) As SY_DEFAULT_SUBJECT
        Try
            ' FindDataの構造体へ取り出す文字を格納
            _FindStructure.Nendo = prmNendo
            _FindStructure.Nen = prmNen
            _FindStructure.SubjectCd = prmSubject

            '　検索と取得
            Dim objList As List(Of SY_DEFAULT_SUBJECT) = Me.LIST.FindAll(AddressOf Find)
            Dim obj As SY_DEFAULT_SUBJECT
            ' With no match, a new default object is returned instead of Nothing. Example: if rows
            ' (7, 2, 30) exist under ParentSeqNo 1 and 4, FindData(7, 2, 30) returns the
            ' ParentSeqNo 1 row, since it comes first in list order.
            If objList.Count = 0 Then
                obj = New SY_DEFAULT_SUBJECT
            Else
                obj = objList(0)
            End If
            Return obj

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 主キーで検索
    ''' </summary>
    Private Function Find(ByVal x As SY_DEFAULT_SUBJECT) As Boolean
        Try

            ' Each field matches when it is equal to its criterion or when that criterion is -1.
            ' Example: criteria (7, 2, -1) accept a row (7, 2, 30) but reject (7, 3, 30) on Nen.
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) AndAlso _
                        (x.Nen = _FindStructure.Nen OrElse _FindStructure.Nen = -1) AndAlso _
                        (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function


End Class
