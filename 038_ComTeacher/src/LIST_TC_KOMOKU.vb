Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の特別活動などの選択肢（M_KOMOKU）。項目名（Gkatsu など）ごとに選択肢を並べて使う。
    ''' </summary>
    Public Class LIST_TC_KOMOKU
        ''' <summary>
        ''' Ordered by RenNo; each row carries one choice per column (Gkatsu, Jkatsu, Ckatsu,
        ''' Gyoji), so the choices for one column are read down the rows.
        ''' </summary>
        Public Property LIST As List(Of TC_KOMOKU) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                LIST = TCDB.SelectList(Of TC_KOMOKU)(_DB, "M_KOMOKU", _TeacherId, -1, False, "RenNo")
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 選択肢がないときは既定の選択肢（S_DEFAULT_KOMOKU）を写す（保存は updateM_KOMOKU）
        ''' </summary>
        Friend Sub SetDefault(ByVal prmDEFAULT As TaldeLix.LIST_SY_DEFAULT_KOMOKU)
            ' Defaults are copied only into an empty list, so existing choices are never merged
            ' with them.
            If LIST.Count > 0 OrElse prmDEFAULT Is Nothing Then Return
            For Each SY As TaldeLix.SY_DEFAULT_KOMOKU In prmDEFAULT.LIST
                Dim DAT As New TC_KOMOKU
                DAT.TeacherId = _TeacherId
                DAT.RenNo = SY.RenNo
                DAT.Gkatsu = SY.Gkatsu
                DAT.Jkatsu = SY.Jkatsu
                DAT.Ckatsu = SY.Ckatsu
                DAT.Gyoji = SY.Gyoji
                LIST.Add(DAT)
            Next
        End Sub

        ''' <summary>
        ''' 項目の選択肢（空でないもの、連番順）
        ''' </summary>
        Friend Function GetItems(ByVal prmKomoku As String) As List(Of String)
            Dim ret As New List(Of String)
            For Each DAT As TC_KOMOKU In LIST
                ' The column is read by property name through CallByName, so prmKomoku must be the
                ' name of a TC_KOMOKU property such as Gkatsu.
                Dim Value As String = CStr(CallByName(DAT, prmKomoku, CallType.Get))
                ' Empty values and duplicates are skipped, and the first occurrence keeps its
                ' place.
                If Not String.IsNullOrEmpty(Value) AndAlso Not ret.Contains(Value) Then
                    ret.Add(Value)
                End If
            Next
            Return ret
        End Function

        ''' <summary>
        ''' 新しい選択肢を、項目が空の最初の行か新しい行に入れる
        ''' </summary>
        Friend Sub AddItem(ByVal prmKomoku As String, ByVal prmValue As String)
            ' An empty value or one already present is ignored.
            If String.IsNullOrEmpty(prmValue) OrElse GetItems(prmKomoku).Contains(prmValue) Then Return
            For Each DAT As TC_KOMOKU In LIST
                ' The first row whose column is empty is reused, so columns of different lengths
                ' share rows.
                If String.IsNullOrEmpty(CStr(CallByName(DAT, prmKomoku, CallType.Get))) Then
                    CallByName(DAT, prmKomoku, CallType.Let, prmValue)
                    Return
                End If
            Next
            Dim NewDAT As New TC_KOMOKU
            NewDAT.TeacherId = _TeacherId
            ' The new RenNo is one past the largest; for RenNo 1, 2 and 5 the new row gets 6, and
            ' an empty list starts at 1.
            NewDAT.RenNo = If(LIST.Count = 0, 1, LIST.Max(Function(x) x.RenNo) + 1)
            CallByName(NewDAT, prmKomoku, CallType.Let, prmValue)
            LIST.Add(NewDAT)
        End Sub

        ''' <summary>
        ''' この先生の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_KOMOKU()
            ' Deletes the teacher's rows and inserts all of LIST again, including any defaults
            ' copied in by SetDefault.
            TCDB.DeleteScope(_DB, "M_KOMOKU", _TeacherId, -1, False)
            For Each DAT As TC_KOMOKU In LIST
                TCDB.InsertRow(_DB, "M_KOMOKU", DAT, TC_KOMOKU.列)
            Next
        End Sub

    End Class

End Namespace
