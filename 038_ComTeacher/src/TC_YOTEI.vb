Namespace Global.ComTeacher

    ''' <summary>
    ''' 行事予定（M_YOTEI の1行）。日付(datDate)は表の Date 列に yyyyMMdd の文字列で持つ。
    ''' 先生ID "ZENKO" の行は全校の予定で、ClassId に学年（空なら全学年）を持つ。
    ''' </summary>
    Public Class TC_YOTEI
        '先生ID
        Public Property TeacherId As String = String.Empty
        'クラスID
        Public Property ClassId As String = String.Empty
        '年度
        Public Property Nendo As Integer = -1
        '日付(yyyyMMdd)
        Public Property datDate As String = String.Empty
        '予定
        Public Property Yotei As String = String.Empty
        '休日フラグ
        Public Property KyujitsuFlg As Integer = 0
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1

        ''' <summary>M_YOTEI の列（Date 列は datDate）</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "ClassId", "Nendo", "Date=datDate", "Yotei", "KyujitsuFlg"}
        ''' <summary>M_YOTEI のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "ClassId", "Date=datDate"}

        ''' <summary>
        ''' 予定の文か休日がある行か
        ''' </summary>
        Public ReadOnly Property 有効 As Boolean
            Get
                Return Not String.IsNullOrEmpty(Yotei) OrElse KyujitsuFlg = 1
            End Get
        End Property

        ''' <summary>
        ''' 表の1行から作る（Date 列を datDate に入れる）
        ''' </summary>
        Friend Shared Function FromRow(ByVal dt As DataTable, ByVal dr As DataRow) As TC_YOTEI
            Dim DAT As New TC_YOTEI
            ComLib.DB.clsDB.SetDataValue(DAT, dt, dr)
            DAT.datDate = dr("Date").ToString
            DAT.AddFlg = 0
            DAT.ModFlg = 0
            Return DAT
        End Function

        '更新処理
        Public Sub updateM_YOTEI(ByVal prmDB As ComLib.DB.clsDB)
            TCDB.WriteRow(prmDB, "M_YOTEI", Me, 列, キー, 0)
            AddFlg = 0
            ModFlg = 0
        End Sub
    End Class

End Namespace
