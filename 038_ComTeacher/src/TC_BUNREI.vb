Namespace Global.ComTeacher

    ''' <summary>
    ''' 補助簿の文例（M_BUNREI の1行）。InsertDate（追加した日時 yyyyMMddHHmmssfff）で行を見分け、Id は並び順。
    ''' Fix 1 は固定の文例（並べ替えない）。
    ''' </summary>
    Public Class TC_BUNREI
        '先生ID
        Public Property TeacherId As String = String.Empty
        '追加日時
        Public Property InsertDate As String = String.Empty
        '並び順
        Public Property Id As Integer = -1
        '項目・学年・観点(教科)
        Public Property KomokuId As Integer = -1
        ''' <summary>
        ''' NEN is the grade the example sentence belongs to. Together with KomokuId and Point, it
        ''' classifies the sentence.
        ''' </summary>
        Public Property NEN As Integer = -1
        ''' <summary>
        ''' Point is the viewpoint or subject, per the field comment above.
        ''' </summary>
        Public Property Point As Integer = -1
        '文例
        Public Property Bunrei As String = String.Empty
        '固定
        Public Property Fix As Integer = 0
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_BUNREI の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "InsertDate", "Id", "KomokuId", "NEN", "Point", "Bunrei", "Fix"}
        ''' <summary>M_BUNREI のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "InsertDate"}

        ''' <summary>
        ''' 文例を追加する（追加日時を付ける）
        ''' </summary>
        Public Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)
            ' A row keeps an InsertDate it already has. A new stamp is made only when the key is
            ' empty, which marks a row not yet stored.
            If String.IsNullOrEmpty(InsertDate) Then
                ' The stamp has millisecond precision (17 digits), and it becomes the second half
                ' of the row key together with TeacherId.
                InsertDate = Now.ToString("yyyyMMddHHmmssfff")
            End If
            ' Only the columns in 列 are inserted, so DelFlg is never written to M_BUNREI.
            TCDB.InsertRow(prmDB, "M_BUNREI", Me, 列)
        End Sub

        ''' <summary>
        ''' 文例を書き直す
        ''' </summary>
        Public Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)
            ' An empty InsertDate means the row has no key yet, so an update cannot find it. The
            ' code falls back to InsertData, which stamps the key first.
            If String.IsNullOrEmpty(InsertDate) Then
                Call InsertData(prmDB)
            Else
                ' The row is matched on キー, TeacherId plus InsertDate, and the columns in 列 are
                ' written.
                TCDB.WriteRow(prmDB, "M_BUNREI", Me, 列, キー, 0)
            End If
        End Sub

        ''' <summary>
        ''' 文例を削除する
        ''' </summary>
        Public Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)
            ' The row is deleted by TeacherId and InsertDate alone, so the other fields do not
            ' affect which row is removed.
            TCDB.DeleteRow(prmDB, "M_BUNREI", Me, キー)
        End Sub
    End Class

End Namespace
