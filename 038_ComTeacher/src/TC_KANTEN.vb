Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生の単元の観点と配点（M_KANTEN の1行）。表の KantenCd は親観点(PKantenCd)、RyoikiCd は子観点(CKantenCd)で、
    ''' KantenCd は両方をまとめた観点コード（clsUtil.GetKanten）。HaitenEx 以下は集計で使うだけの値。
    ''' </summary>
    Public Class TC_KANTEN
        '先生ID
        Public Property TeacherId As String = String.Empty
        '年度
        Public Property Nendo As Integer = ComShare.GL.clsGlobal.G_Nendo
        '学年
        Public Property Nen As Integer = -1
        '学期
        Public Property Gaki As Integer = -1
        '教科コード
        Public Property SubjectCd As Integer = -1
        '単元コード
        Public Property TangenCd As String = String.Empty
        '単元区分
        Public Property TangenKbn As Integer = -1
        '導入順
        Public Property Nyujun As Integer = -1
        '親観点・子観点
        Public Property PKantenCd As Integer = -1
        ''' <summary>
        ''' In 列 and キー the mapping "RyoikiCd=CKantenCd" writes the child kanten into the RyoikiCd
        ''' column and "KantenCd=PKantenCd" writes the parent into KantenCd.
        ''' </summary>
        Public Property CKantenCd As Integer = -1
        '配点・A基準・B基準
        Public Property Haiten As Integer = 0
        ''' <summary>
        ''' HyokaA and HyokaB are the score thresholds for grade A and grade B, kept with Haiten.
        ''' </summary>
        Public Property HyokaA As Integer = 0
        Public Property HyokaB As Integer = 0
        '保留フラグ
        Public Property HoryuFlg As Integer = 0
        '重みを掛けた配点・基準（集計用）
        Public Property HaitenEx As Decimal = 0
        ''' <summary>
        ''' The Ex values are not in 列, so they are never written and must be set again by the
        ''' totals code after each load.
        ''' </summary>
        Public Property HyokaAEx As Decimal = 0
        Public Property HyokaBEx As Decimal = 0
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>
        ''' 観点コード（親観点と子観点をまとめたもの）
        ''' </summary>
        Public Property KantenCd As Integer
            Get
                ' No combined value is stored; every read rebuilds it from the two parts, so a
                ' change to either part shows at once.
                Return ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd)
            End Get
            Set(ByVal Value As Integer)
                ' Setting the combined code replaces both parts, so the same value can be read
                ' back through the getter.
                PKantenCd = ComShare.clsUtil.GetPKanten(Value)
                CKantenCd = ComShare.clsUtil.GetCKanten(Value)
            End Set
        End Property

        ''' <summary>M_KANTEN の列（KantenCd 列には親観点を書く）</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nendo", "Nen", "Gaki", "SubjectCd", "TangenCd", "TangenKbn", "Nyujun", _
                                                 "KantenCd=PKantenCd", "RyoikiCd=CKantenCd", "Haiten", "HyokaA", "HyokaB", "HoryuFlg"}
        ''' <summary>M_KANTEN のキー</summary>
        Friend Shared ReadOnly キー As String() = {"TeacherId", "Nendo", "Nen", "Gaki", "SubjectCd", "TangenCd", "Nyujun", "KantenCd=PKantenCd", "RyoikiCd=CKantenCd"}

        ''' <summary>
        ''' 表の1行から作る（KantenCd 列は親観点、RyoikiCd 列は子観点）
        ''' </summary>
        Friend Shared Function FromRow(ByVal dt As DataTable, ByVal dr As DataRow) As TC_KANTEN
            ' The generic fill runs first, and the parent and child kanten are then set again from
            ' the raw columns, because the table column KantenCd holds only the parent.
            Dim DAT As New TC_KANTEN
            ComLib.DB.clsDB.SetDataValue(DAT, dt, dr)
            ' The two columns go through different null helpers, so a null parent and a null child
            ' can end up with different values.
            DAT.PKantenCd = ComShare.clsUtil.gfncNullDefInt(dr("KantenCd").ToString)
            DAT.CKantenCd = ComShare.clsUtil.gfncNullZeroInt(dr("RyoikiCd").ToString)
            ' A row read from the table is already stored, so both flags start at 0 here and not
            ' at the class defaults.
            DAT.AddFlg = 0
            DAT.ModFlg = 0
            Return DAT
        End Function

        '更新処理
        Public Sub updateM_KANTEN(ByVal prmDB As ComLib.DB.clsDB)
            ' The row's own DelFlg is passed, unlike TC_INFO and TC_PRINT_DEFAULT, which pass 0.
            TCDB.WriteRow(prmDB, "M_KANTEN", Me, 列, キー, DelFlg)
            ' Both flags are cleared only after the write returns without an exception.
            AddFlg = 0
            ModFlg = 0
        End Sub
    End Class

End Namespace
