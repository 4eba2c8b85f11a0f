' Builds the sub-question list that the score sheet works from, choosing its source by input mode
' and unit type. In score-entry mode, rows come from fixed sub-question records, or from the
' unit's own sub-question records when JisakuFlg is 1. Each row gets an entry order from
' GetNyuJun, and an attitude row is appended when a supplementary test record exists. In training
' mode, rows come from the training records and are tagged as A or B problems. Each call replaces
' _小設問情報 and reads _InputMode, _TangenCd, _TC_TANGEN and _Disp, so those must be set first.
Imports ComTeacher
Imports ComTangen
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports ComDB.DBCommon
Imports ComDB

Partial Public Class ComTokutenSyo
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Selects which branch of Set小設問情報 builds the list: regular score entry, or the A/B problem
    ''' training layout.
    ''' </summary>
    Public Enum 入力モード
        得点入力
        学力調査トレーニング
    End Enum

#Region "設定項目"

    ''' <summary>
    ''' One row of the sub-question list. Training rows never set Nyujun or Taido, so they keep 0
    ''' and False.
    ''' </summary>
    Public Class 小設問情報
        Property AB As String = String.Empty
        ''' <summary>
        ''' True only for training rows whose GakutoreCd is not "01".
        ''' </summary>
        Property B As Boolean = False
        ''' <summary>
        ''' When _Disp is 2 this is cut to its first character, while KantenNmFull keeps the whole
        ''' name.
        ''' </summary>
        Property KantenNm As String = String.Empty
        Property KantenNmFull As String = String.Empty
        Property Daisetsu As String = String.Empty
        Property Cyusetsu As String = String.Empty
        Property Syosetsu As String = String.Empty
        Property Haiten As String = String.Empty
        Property RenNo As String = String.Empty
        Property KantenCd As Integer = -1
        Property Nyujun As Integer = 0
        ''' <summary>
        ''' Marks the appended attitude row, which has empty question numbers and points.
        ''' </summary>
        Property Taido As Boolean = False
    End Class

    ''' <summary>
    ''' Discards any earlier list and rebuilds it. Rows follow the order FindList returns them, and
    ''' the attitude row comes last.
    ''' </summary>
    Private Sub Set小設問情報()
        _小設問情報 = New List(Of 小設問情報)

        If _InputMode = 入力モード.得点入力 Then
            ' A non-Nothing result here makes the end of this branch append the attitude row.
            _TangenHojo = C_TCN.L_TC_TANGEN_HOJO.FindUseTest(ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
            If Not _TC_TANGEN.JisakuFlg = 1 Then
                ' Collects each viewpoint's points for the unit. GetNyuJun receives this list with
                ' each row's viewpoint code and points to compute the row's entry order.
                Dim hntList As New List(Of Integer)
                For Each kanten As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
                    hntList.Add(kanten.Haiten)
                Next
                ' Entry orders are written into the rows before the next loop copies NyuJun into
                ' each entry, so this pass must run first.
                For Each fx_s As FX_SYOSETSUMON In _L_FX_SYOSETSUMON.FindList(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)
                    fx_s.NyuJun = GetNyuJun(hntList, fx_s.KantenCd, fx_s.Haiten)
                Next
                For Each fx_s As FX_SYOSETSUMON In _L_FX_SYOSETSUMON.FindList(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)
                    ' Rows whose RenNo or KantenCd is -1 are left out of the list.
                    If fx_s.RenNo <> -1 AndAlso fx_s.KantenCd <> -1 Then
                        Dim s As New 小設問情報

                        s.KantenNm = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, fx_s.KantenCd).KantenNm
                        s.KantenNmFull = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, fx_s.KantenCd).KantenNm

                        s.Daisetsu = fx_s.Daisetsu
                        s.Cyusetsu = fx_s.Cyusetsu
                        s.Syosetsu = fx_s.Syosetsu
                        s.Haiten = ComShare.clsUtil.gfncEmptyCnvInt(fx_s.Haiten)
                        s.RenNo = ComShare.clsUtil.gfncEmptyCnvInt(fx_s.RenNo)
                        s.KantenCd = fx_s.KantenCd
                        s.Nyujun = fx_s.NyuJun

                        ' With _Disp = 2, a three-character name becomes just its first character.
                        ' The empty check keeps Substring from failing on a missing name.
                        If _Disp = 2 AndAlso Not String.IsNullOrEmpty(s.KantenNm) Then
                            s.KantenNm = s.KantenNm.Substring(0, 1)
                        End If

                        _小設問情報.Add(s)
                    End If
                Next
            Else
                Dim hntList As New List(Of Integer)
                For Each kanten As TC_KANTEN In C_TCN.L_TC_KANTEN.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
                    hntList.Add(kanten.Haiten)
                Next
                ' Same two-pass order as the fixed-record branch, this time over the unit's own
                ' sub-question rows.
                For Each tc_s As TC_TANGEN_SYO In C_TCN.L_TC_TANGEN_SYO.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
                    tc_s.Nyujun = GetNyuJun(hntList, tc_s.KantenCd, tc_s.Haiten)
                Next
                For Each tc_s As TC_TANGEN_SYO In C_TCN.L_TC_TANGEN_SYO.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)
                    If tc_s.RenNo <> -1 AndAlso tc_s.KantenCd <> -1 Then
                        Dim s As New 小設問情報

                        s.KantenNm = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, tc_s.KantenCd).KantenNm
                        s.KantenNmFull = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, tc_s.KantenCd).KantenNm

                        s.Daisetsu = tc_s.Daisetsu
                        s.Cyusetsu = tc_s.Cyusetsu
                        s.Syosetsu = tc_s.Syosetsu
                        s.Haiten = ComShare.clsUtil.gfncEmptyCnvInt(tc_s.Haiten)
                        s.RenNo = ComShare.clsUtil.gfncEmptyCnvInt(tc_s.RenNo)
                        s.KantenCd = tc_s.KantenCd
                        s.Nyujun = tc_s.Nyujun

                        If _Disp = 2 AndAlso Not String.IsNullOrEmpty(s.KantenNm) Then
                            s.KantenNm = s.KantenNm.Substring(0, 1)
                        End If

                        _小設問情報.Add(s)
                    End If
                Next
            End If

            ' Adds one attitude row after all question rows. Its KantenCd comes from GetKanten
            ' with the attitude and persistence constants, and Taido lets other code tell it
            ' apart.
            If Not _TangenHojo Is Nothing Then
                Dim s As New 小設問情報

                s.KantenNm = "態度"
                s.KantenNmFull = "態度"
                s.Daisetsu = String.Empty
                s.Cyusetsu = String.Empty
                s.Syosetsu = String.Empty
                s.Haiten = String.Empty
                s.RenNo = String.Empty
                s.KantenCd = ComShare.clsUtil.GetKanten(ComShare.CS.clsCst.C_態度, ComShare.CS.clsCst.C_粘り強さ)
                s.Taido = True

                If _Disp = 2 AndAlso Not String.IsNullOrEmpty(s.KantenNm) Then
                    s.KantenNm = s.KantenNm.Substring(0, 1)
                End If

                _小設問情報.Add(s)
            End If
        Else
            ' Training rows are not filtered on RenNo or KantenCd, and this mode adds no entry
            ' order and no attitude row.
            For Each fx_s As FX_SYOSETSUMON_GAKUTORE In _L_FX_SYOSETSUMON_GAKUTORE.FindList(ComShare.GL.clsGlobal.G_Nendo, _TangenCd)
                Dim s As New 小設問情報

                ' GakutoreCd "01" marks an A problem. Any other code, including empty, is treated
                ' as B.
                If fx_s.GakutoreCd = "01" Then
                    s.AB = "A問題"
                Else
                    s.AB = "B問題"
                    s.B = True
                End If
                s.KantenNm = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, fx_s.KantenCd).KantenNm
                s.KantenNmFull = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, fx_s.KantenCd).KantenNm
                s.Daisetsu = fx_s.Daisetsu
                s.Cyusetsu = fx_s.Cyusetsu
                s.Syosetsu = fx_s.Syosetsu
                s.Haiten = ComShare.clsUtil.gfncEmptyCnvInt(fx_s.Haiten)
                s.RenNo = ComShare.clsUtil.gfncEmptyCnvInt(fx_s.RenNo)
                s.KantenCd = fx_s.KantenCd

                If _Disp = 2 AndAlso Not String.IsNullOrEmpty(s.KantenNm) Then
                    s.KantenNm = s.KantenNm.Substring(0, 1)
                End If

                _小設問情報.Add(s)
            Next
        End If
    End Sub

#End Region

End Class
