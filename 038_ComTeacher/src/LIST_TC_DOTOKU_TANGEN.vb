Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の道徳の教材（M_DOTOKU_TANGEN）。学期 9 はすべての学期。
    ''' </summary>
    Public Class LIST_TC_DOTOKU_TANGEN
        Public Property LIST As List(Of TC_DOTOKU_TANGEN) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' Rows come ordered by Gaki then SortNo, and AddFlg is set to 0 on each loaded
                ' row.
                LIST = TCDB.SelectList(Of TC_DOTOKU_TANGEN)(_DB, "M_DOTOKU_TANGEN", _TeacherId, _Nen, False, "Gaki, SortNo")
                For Each DAT As TC_DOTOKU_TANGEN In LIST
                    DAT.AddFlg = 0
                Next
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 自作の教材があるか
        ''' </summary>
        Public ReadOnly Property CheckJisaku As Boolean
            Get
                ' Rows flagged for deletion are ignored.
                Return LIST.Exists(Function(x) x.JisakuFlg = 1 AndAlso x.DelFlg <> 1)
            End Get
        End Property

        ''' <summary>
        ''' 学期の教材（削除フラグ 1 を除き、学期・並び順の順）。学期 9 はすべて。
        ''' </summary>
        Public Function PickupByGaki(ByVal prmGaki As Integer) As IEnumerable(Of TC_DOTOKU_TANGEN)
            ' Flagged rows are left out. Sorting again here matters because SetData appends new
            ' rows at the end and ResetSortNo can change Gaki and SortNo after loading. ToList
            ' makes the result a snapshot, so later additions to or removals from LIST do not
            ' change it.
            Return LIST.Where(Function(x) x.DelFlg <> 1 AndAlso (x.Gaki = prmGaki OrElse prmGaki = 9)) _
                       .OrderBy(Function(x) x.Gaki).ThenBy(Function(x) x.SortNo).ToList()
        End Function

        ''' <summary>
        ''' 学期（9 はすべて）の教材に削除フラグを立てる
        ''' </summary>
        Public Sub SetAllDeleteFlag(ByVal prmGaki As Integer)
            For Each DAT As TC_DOTOKU_TANGEN In LIST
                ' Example: prmGaki 2 flags only the term 2 rows. prmGaki 9 flags every row,
                ' including ones already flagged.
                If DAT.Gaki = prmGaki OrElse prmGaki = 9 Then
                    DAT.DelFlg = 1
                End If
            Next
        End Sub

        ''' <summary>
        ''' 教材の学期と並び順を教科書どおりに戻す
        ''' </summary>
        Public Sub ResetSortNo()
            ' Every row is reset, flagged ones too, from OriginalGaki and OriginalSortNo, which
            ' SetDefaultData sets from the textbook order.
            For Each DAT As TC_DOTOKU_TANGEN In LIST
                DAT.Gaki = DAT.OriginalGaki
                DAT.SortNo = DAT.OriginalSortNo
            Next
        End Sub

        ''' <summary>
        ''' 教科書の教材構成（固定DBの S_DOTOKU_KOUSEI と教材 S_DOTOKU_TANGEN）から、学期制・学期（9 はすべて）の
        ''' 教材を入れる。prmFixDB は固定DBに接続済みであること。
        ''' </summary>
        Public Sub SetDefaultData(ByVal prmFixDB As clsDB, ByVal prmDotokuCd As String, ByVal prmGakisei As Integer, ByVal prmGaki As Integer)
            Dim SQL As New System.Text.StringBuilder
            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      A.Gaki ")
            SQL.AppendLine("     ,A.RenNo ")
            SQL.AppendLine("     ,A.KyozaiCd ")
            SQL.AppendLine("     ,B.KyozaiNm ")
            SQL.AppendLine("     ,B.ShitenCd ")
            SQL.AppendLine("     ,B.NaiyoCd ")
            SQL.AppendLine("     ,B.Nerai ")
            SQL.AppendLine("     ,C.ShitenNm ")
            SQL.AppendLine("     ,D.NaiyoNm ")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     S_DOTOKU_KOUSEI A ")
            ' The LEFT JOINs keep each S_DOTOKU_KOUSEI row even when its 教材, 視点 or 内容 row is
            ' missing, and leave those columns NULL.
            SQL.AppendLine(" LEFT JOIN ")
            SQL.AppendLine("     S_DOTOKU_TANGEN B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.Nendo = B.Nendo AND A.DotokuCd = B.DotokuCd AND A.KyozaiCd = B.KyozaiCd ")
            SQL.AppendLine(" LEFT JOIN ")
            SQL.AppendLine("     S_DOTOKU_SHITEN C ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.Nendo = C.Nendo AND B.DotokuCd = C.DotokuCd AND B.ShitenCd = C.ShitenCd ")
            SQL.AppendLine(" LEFT JOIN ")
            SQL.AppendLine("     S_DOTOKU_NAIYO D ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     B.Nendo = D.Nendo AND B.DotokuCd = D.DotokuCd AND B.ShitenCd = D.ShitenCd AND B.NaiyoCd = D.NaiyoCd ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     A.Nendo = ? ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.DotokuCd = ? ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     A.Gakisei = ? ")
            SQL.AppendLine(" ORDER BY ")
            SQL.AppendLine("      A.Gaki ")
            SQL.AppendLine("     ,A.RenNo ")

            ' The year comes from the global G_Nendo. The term filter is not in the SQL; it is
            ' applied to each row below.
            Using dt As DataTable = prmFixDB.FillParams(SQL.ToString, ComShare.GL.clsGlobal.G_Nendo, prmDotokuCd, prmGakisei)
                For Each dr As DataRow In dt.Rows
                    Dim DAT As New TC_DOTOKU_TANGEN
                    clsDB.SetDataValue(DAT, dt, dr)
                    ' Example: prmGaki 2 skips the rows of terms 1 and 3, while prmGaki 9 keeps
                    ' every row of the term system.
                    If DAT.Gaki <> prmGaki AndAlso prmGaki <> 9 Then Continue For
                    DAT.TeacherId = _TeacherId
                    DAT.Nen = _Nen
                    DAT.DotokuCd = prmDotokuCd
                    ' SortNo is taken from the row's RenNo column, which is the textbook sequence.
                    ' Gaki and SortNo are both saved as Original values so ResetSortNo can restore
                    ' them.
                    DAT.SortNo = ComShare.clsUtil.gfncNullDefInt(dr("RenNo").ToString)
                    DAT.OriginalGaki = DAT.Gaki
                    DAT.OriginalSortNo = DAT.SortNo
                    DAT.JisakuFlg = 0
                    DAT.HoryuFlg = 0
                    DAT.DelFlg = 0
                    ' SetData matches on KyozaiCd, so a 教材 the teacher already has is replaced by
                    ' this fresh row and loses its own Gaki, SortNo and flags. The teacher's other
                    ' rows stay as they are.
                    Call SetData(DAT)
                Next
            End Using
        End Sub

        ''' <summary>
        ''' 先生・学年・教材コードの行を入れ替え、なければ追加する（学年はこの一覧の学年にする）。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_DOTOKU_TANGEN)
            ' With _Nen above 0, the row takes this list's grade before matching. The key is
            ' teacher, grade and KyozaiCd, so SetData never adds a second row for the same three
            ' values.
            If _Nen > 0 Then prmDAT.Nen = _Nen
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).TeacherId = prmDAT.TeacherId AndAlso LIST(i).Nen = prmDAT.Nen AndAlso LIST(i).KyozaiCd = prmDAT.KyozaiCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて prmDB に書き直す（削除フラグ 1 の行は消す）。
        ''' </summary>
        Public Sub updateM_DOTOKU_TANGEN(ByVal prmDB As clsDB)
            ' DeleteScope uses the same teacher and grade as the read. Flagged rows leave LIST
            ' before the inserts, and each inserted row is reset to AddFlg 0.
            TCDB.DeleteScope(prmDB, "M_DOTOKU_TANGEN", _TeacherId, _Nen, False)
            LIST.RemoveAll(Function(x) x.DelFlg = 1)
            For Each DAT As TC_DOTOKU_TANGEN In LIST
                TCDB.InsertRow(prmDB, "M_DOTOKU_TANGEN", DAT, TC_DOTOKU_TANGEN.列)
                DAT.AddFlg = 0
            Next
        End Sub

    End Class

End Namespace
