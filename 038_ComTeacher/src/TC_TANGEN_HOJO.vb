Namespace Global.ComTeacher

    ''' <summary>
    ''' 単元の補助簿の項目（M_TANGEN_HOJO の1行）。表の KantenCd は親観点、RyoikiCd は子観点。
    ''' プロパティ KantenCd は親観点と子観点をまとめた観点コード。
    ''' UseTest 1 の項目はテストの態度の評価を入れる項目。
    ''' </summary>
    Public Class TC_TANGEN_HOJO
        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '連番
        Public Property RenNo As Integer = -1
        '親観点・子観点
        Public Property PKantenCd As Integer = -1
        ''' <summary>
        ''' PKantenCd and CKantenCd are the stored parts; the KantenCd property below holds no value
        ''' of its own.
        ''' </summary>
        Public Property CKantenCd As Integer = -1
        '観点名
        Public Property KantenNm As String = String.Empty
        '項目
        Public Property Komoku As String = String.Empty
        'テストの評価を使う
        Public Property UseTest As Integer = 0
        '言語
        Public Property Gengo As Integer = 0
        '並び順
        Public Property Sort As Integer = 0
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>
        ''' 観点コード（親観点と子観点をまとめたもの）
        ''' </summary>
        Public Property KantenCd As Integer
            Get
                ' The combined code is rebuilt by GetKanten on every read, so it follows the
                ' current parent and child.
                Return ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd)
            End Get
            Set(ByVal Value As Integer)
                ' Setting splits the value with GetPKanten and GetCKanten and overwrites both
                ' parts together.
                PKantenCd = ComShare.clsUtil.GetPKanten(Value)
                CKantenCd = ComShare.clsUtil.GetCKanten(Value)
            End Set
        End Property

        ''' <summary>M_TANGEN_HOJO の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "SubjectCd", "TangenCd", "RenNo", "KantenCd=PKantenCd", "RyoikiCd=CKantenCd", "KantenNm", _
                                                 "Komoku", "UseTest", "Gengo", "Sort"}
        ''' <summary>M_TANGEN_HOJO のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Nendo", "Nen", "SubjectCd", "TangenCd", "RenNo"}

        ''' <summary>
        ''' M_TANGEN_HOJO の行から作る（KantenCd・RyoikiCd を親観点・子観点に）
        ''' </summary>
        Friend Shared Function FromRow(ByVal dt As DataTable, ByVal dr As DataRow) As TC_TANGEN_HOJO
            Dim DAT As New TC_TANGEN_HOJO
            ' SetDataValue gets the table and row first; the next two lines then set the viewpoint
            ' parts explicitly from the KantenCd and RyoikiCd columns, overriding whatever it
            ' assigned to them.
            ComLib.DB.clsDB.SetDataValue(DAT, dt, dr)
            ' The parent comes from the KantenCd column text through gfncNullDefInt.
            DAT.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
            ' A table without a RyoikiCd column gives child 0; without the Contains check,
            ' dr("RyoikiCd") would throw an ArgumentException for such tables.
            DAT.CKantenCd = If(dt.Columns.Contains("RyoikiCd"), ComShare.clsUtil.gfncNullZeroInt(dr("RyoikiCd").ToString), 0)
            ' Rows read from the table are marked not new, so the default AddFlg 1 only applies to
            ' objects built in code.
            DAT.AddFlg = 0
            Return DAT
        End Function

        '更新処理
        Public Sub updateM_TANGEN_HOJO(ByVal prmDB As ComLib.DB.clsDB)
            ' 列 writes PKantenCd into the KantenCd column and CKantenCd into RyoikiCd; within one
            ' unit, items differ only by RenNo, the last key part.
            TCDB.WriteRow(prmDB, "M_TANGEN_HOJO", Me, 列, キー, DelFlg)
            ' Only AddFlg is reset; this class has no ModFlg.
            AddFlg = 0
        End Sub
    End Class

End Namespace
