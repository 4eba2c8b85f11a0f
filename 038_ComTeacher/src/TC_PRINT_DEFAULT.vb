Namespace Global.ComTeacher

    ''' <summary>
    ''' 画面・帳票ごとの既定値（M_PRINT_DEFAULT の1行）。Title が画面名などのキーで、S01〜 に値を文字列で持つ。
    ''' TeacherId が空の行はまだ保存されていない行。
    ''' </summary>
    Public Class TC_PRINT_DEFAULT
        '先生ID
        Public Property TeacherId As String = String.Empty
        'タイトル(キー)
        Public Property Title As String = String.Empty
        '設定値
        Public Property S01 As String = String.Empty
        ''' <summary>
        ''' S01 to S13 are reached by number through Value, so their names must keep the "S" plus
        ''' two-digit form.
        ''' </summary>
        Public Property S02 As String = String.Empty
        Public Property S03 As String = String.Empty
        Public Property S04 As String = String.Empty
        Public Property S05 As String = String.Empty
        Public Property S06 As String = String.Empty
        Public Property S07 As String = String.Empty
        Public Property S08 As String = String.Empty
        Public Property S09 As String = String.Empty
        Public Property S10 As String = String.Empty
        Public Property S11 As String = String.Empty
        Public Property S12 As String = String.Empty
        Public Property S13 As String = String.Empty
        ''' <summary>
        ''' There is no S14 to S20, so through Value only the indexes 1 to 13 and 21 match a
        ''' property.
        ''' </summary>
        Public Property S21 As String = String.Empty
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1

        ''' <summary>M_PRINT_DEFAULT の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Title", "S01", "S02", "S03", "S04", "S05", "S06", "S07", _
                                                 "S08", "S09", "S10", "S11", "S12", "S13", "S21"}
        ''' <summary>M_PRINT_DEFAULT のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Title"}

        ''' <summary>
        ''' 番号で S01〜S13 を読み書きする（1 が S01）。
        ''' </summary>
        Public Property Value(ByVal prmIndex As Integer) As String
            Get
                ' Example: index 5 reads "S05". Index 0 builds "S00", which has no property and
                ' fails at run time.
                Return CStr(CallByName(Me, "S" & prmIndex.ToString("00"), CallType.Get))
            End Get
            Set(ByVal Value As String)
                ' The setter builds the name the same way, so the same index rules hold when
                ' writing.
                CallByName(Me, "S" & prmIndex.ToString("00"), CallType.Let, Value)
            End Set
        End Property

        ''' <summary>
        ''' この行を書き込む（あれば入れ替える）。先生IDが空ならログイン中の先生の行にする。
        ''' </summary>
        Public Sub updateM_PRINT_DEFAULT(ByVal prmDB As ComLib.DB.clsDB)
            ' An empty TeacherId is replaced on the object itself, so the row stays tied to the
            ' logged-in teacher after the save.
            If String.IsNullOrEmpty(TeacherId) Then
                TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            End If
            ' The key is TeacherId plus Title, so there is one row per teacher for each screen or
            ' form.
            TCDB.WriteRow(prmDB, "M_PRINT_DEFAULT", Me, 列, キー, 0)
            'フラグを戻す
            AddFlg = 0
            ' Both flags are cleared only after the write completes.
            ModFlg = 0
        End Sub

    End Class

End Namespace
