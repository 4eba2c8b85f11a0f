Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の画面・帳票の既定値（M_PRINT_DEFAULT）。Title で引き、ないときは Title だけを入れた
    ''' リストにない行（TeacherId は空）を返す。
    ''' </summary>
    Public Class LIST_TC_PRINT_DEFAULT
        Public Property LIST As List(Of TC_PRINT_DEFAULT) = Nothing
        ''' <summary>
        ''' Used only by updateM_PRINT_DEFAULT. Reload reads from whatever clsDB it is given, but
        ''' writes always go through this one.
        ''' </summary>
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                Call SelectList(prmDB)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList(ByVal prmDB As clsDB)
            ' Replaces LIST with a new list, so objects obtained earlier from FindData are no
            ' longer held. Clearing AddFlg and ModFlg marks freshly read rows as unchanged.
            LIST = TCDB.SelectList(Of TC_PRINT_DEFAULT)(prmDB, "M_PRINT_DEFAULT", _TeacherId, -1, False, "Title")
            For Each DAT As TC_PRINT_DEFAULT In LIST
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

        ''' <summary>
        ''' 読み直す（読む先は prmDB）
        ''' </summary>
        Public Sub Reload(ByVal prmDB As clsDB)
            Call SelectList(prmDB)
        End Sub

        ''' <param name="prmTitle">タイトル(画面名など)</param>
        Public Function FindData(ByVal prmTitle As String) As TC_PRINT_DEFAULT
            ' Exact Title match; the first hit in LIST, which is read in Title order, is returned.
            For Each DAT As TC_PRINT_DEFAULT In LIST
                If DAT.Title = prmTitle Then
                    Return DAT
                End If
            Next
            ' The fallback object is not added to LIST. The caller must pass it to SetData for it
            ' to be kept and written by updateM_PRINT_DEFAULT.
            Dim NewDAT As New TC_PRINT_DEFAULT
            NewDAT.Title = prmTitle
            '検印の設定（Kenin・KeninSido）をまだ保存していなければ検印なし（検印数 "0"）
            If prmTitle.StartsWith(ComShare.CS.clsCst.C_KeninKey) Then NewDAT.S01 = "0"
            Return NewDAT
        End Function

        ''' <summary>
        ''' 評価領域の換算（学期・教科・観点ごと）の既定値
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As TC_PRINT_DEFAULT
            ' Builds the Title key from the global grade and the arguments. For example, G_Nen 5,
            ' term 2, subject 3 and kanten 1 give "F_SisoKansan52_3_1".
            Return FindData("F_SisoKansan" & ComShare.GL.clsGlobal.G_Nen.ToString & prmGaki.ToString & "_" & prmSubjectCd.ToString & "_" & prmKantenCd.ToString)
        End Function

        ''' <summary>
        ''' 外国語活動の入力形式（S01 が "0" なら所見のみ）
        ''' </summary>
        Public Function 外国語活動形式() As TC_PRINT_DEFAULT
            Return FindData("外国語活動形式")
        End Function

        ''' <summary>
        ''' 単元バージョンアップのお知らせ（S01 が "1" なら今後表示しない）。読んだ値を G_AnnounceTangen に入れる。
        ''' </summary>
        Public Function 単元バージョンアップアナウンス() As TC_PRINT_DEFAULT
            Dim DAT As TC_PRINT_DEFAULT = FindData("単元バージョンアップアナウンス")
            ' Any other S01, including the unset value of a fallback row, sets the global to 0.
            If DAT.S01 = "1" Then
                ComShare.GL.clsGlobal.G_AnnounceTangen = 1
            Else
                ComShare.GL.clsGlobal.G_AnnounceTangen = 0
            End If
            Return DAT
        End Function

        ''' <summary>
        ''' 週案で参照する単元
        ''' </summary>
        Public ReadOnly Property 週案参照単元 As TC_PRINT_DEFAULT
            Get
                Return FindData("週案参照単元")
            End Get
        End Property

        ''' <summary>
        ''' 同じ Title の行を入れ替え、なければ追加する。先生IDが空ならこの一覧の先生にする。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_PRINT_DEFAULT)
            ' Rows created by FindData's fallback arrive with an empty TeacherId; they are stamped
            ' here so the row is written for this teacher.
            If String.IsNullOrEmpty(prmDAT.TeacherId) Then
                prmDAT.TeacherId = _TeacherId
            End If
            ' Replaces by index, so the list then holds prmDAT itself and the previous object for
            ' that Title is dropped.
            For i As Integer = 0 To LIST.Count - 1
                If LIST(i).Title = prmDAT.Title Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' この先生の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_PRINT_DEFAULT()
            ' All of this teacher's rows are deleted and LIST is inserted again, so a Title
            ' missing from LIST disappears from the table.
            TCDB.DeleteScope(_DB, "M_PRINT_DEFAULT", _TeacherId, -1, False)
            For Each DAT As TC_PRINT_DEFAULT In LIST
                If String.IsNullOrEmpty(DAT.TeacherId) Then
                    DAT.TeacherId = _TeacherId
                End If
                TCDB.InsertRow(_DB, "M_PRINT_DEFAULT", DAT, TC_PRINT_DEFAULT.列)
                ' Flags are cleared per row after its insert, marking it as matching the table.
                DAT.AddFlg = 0
                DAT.ModFlg = 0
            Next
        End Sub

    End Class

End Namespace
