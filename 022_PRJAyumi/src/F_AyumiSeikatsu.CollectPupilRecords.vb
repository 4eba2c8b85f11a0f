' Copies what the teacher entered on this form back into the pupil record lists held by C_CL,
' keyed by the current pupil (_JidoId) and term (G_Gaki). Learning evaluations, grades, lifestyle
' items, special activities and written findings each come from their own spreadsheet or text
' boxes. A record is looked up with FindData, its key fields are reassigned, and it is written
' back with SetData. For evaluations and grades, the confirmed flag is also copied to every pupil
' of class G_ClassId and to the matching C_TCN record. Specialist teachers (専科) skip the
' lifestyle, special-activity and findings sections.
Imports ComClass
Imports ComTeacher
Imports ComShare
Imports ComShare.GL.clsGlobal
Imports ComDB
Imports PRJ_TsutiSakusei

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "メンバー"

#End Region

#Region "コントロール"

#End Region

    ''' <summary>
    ''' 評価の設定
    ''' </summary>
    Private Sub SetJD_AYUMI_HYOKA()
        'データ用学期
        Dim SyoshikiGaki As Integer = Me.GetSyoshikiGaki(mdlDefine.EnumPage.P_学習の記録)

        '科目行
        Dim r As Integer
        ' Each subject/viewpoint pair spans two rows and only the first is read. For example, if
        ' ROW_GAK_TITLE were 1 and RowCount 8, r would take 2, 4 and 6. Tags are converted to
        ' Integer implicitly, so a non-numeric tag throws.
        For r = ROW_GAK_TITLE + 1 To Me.FpSpreadGak.ActiveSheet.RowCount - 2 Step 2
            '科目
            Dim subject As Integer = Me.FpSpreadGak.ActiveSheet.Cells(r, COL_GAK_SubjectNm).Tag.ToString
            '観点
            Dim kanten As Integer = Me.FpSpreadGak.ActiveSheet.Cells(r, COL_GAK_KantenNm).Tag.ToString
            '評価
            Dim buf = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(_JidoId, G_Gaki, subject, kanten)

            ' Keys are reassigned so the record written back carries this pupil, term, subject and
            ' viewpoint, whatever FindData returned.
            buf.JidoId = _JidoId
            buf.Gaki = G_Gaki
            buf.SubjectCd = subject
            buf.KantenCd = kanten
            buf.Hyoka = Me.FpSpreadGak.ActiveSheet.Cells(r, COL_GAK_Hyoka).Text 'テキスト

            ' Only a checked cell gives 1. Any other cell value leaves the row unconfirmed (0).
            If Me.FpSpreadGak.ActiveSheet.Cells(r, COL_GAK_KakuteiFlg).Value = True Then
                buf.KakuteiFlg = 1
            Else
                buf.KakuteiFlg = 0
            End If

            Me.C_CL.L_JD_AYUMI_HYOKA.SetData(buf)

            'クラスの児童全員にも確定状態を入れる
            For Each bufj In Me.C_CL.L_JD_BASE.FindList(G_ClassId)
                ' Only KakuteiFlg is set for classmates, so their Hyoka stays untouched. If the
                ' current pupil is in the list, its record is written again with the same flag.
                Dim buf1 = Me.C_CL.L_JD_AYUMI_HYOKA.FindData(bufj.JidoId, G_Gaki, subject, kanten)
                buf1.JidoId = bufj.JidoId
                buf1.Gaki = G_Gaki
                buf1.SubjectCd = subject
                buf1.KantenCd = kanten

                If Me.FpSpreadGak.ActiveSheet.Cells(r, COL_GAK_KakuteiFlg).Value = True Then
                    buf1.KakuteiFlg = 1
                Else
                    buf1.KakuteiFlg = 0
                End If
                Me.C_CL.L_JD_AYUMI_HYOKA.SetData(buf1)
            Next bufj

            '学習の記録の評価要素数の確定
            Dim tbuf As TC_GAKUSYU_YOSU_SAVE = C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindData(SyoshikiGaki, subject, kanten)
            ' A record with an empty or null TeacherId keeps its flag. Only one that names a
            ' teacher gets the row's confirmed state.
            If String.IsNullOrEmpty(tbuf.TeacherId) = False Then
                '確定
                If Me.FpSpreadGak.ActiveSheet.Cells(r, COL_GAK_KakuteiFlg).Value = True Then
                    tbuf.KakuteiFlg = 1
                Else
                    tbuf.KakuteiFlg = 0
                End If
            End If

        Next r

    End Sub

    ''' <summary>
    ''' 評定の設定
    ''' </summary>
    Private Sub SetJD_AYUMI_HYOTEI()

        '評定入力可能モードでない場合は処理しない
        If _HyoteiEnabled = False Then
            ' When grade entry is disabled, the grade records are left exactly as they were.
            Exit Sub
        End If

        '学習の記録データ用学期
        Dim SyoshikiGaki As Integer = Me.GetSyoshikiGaki(mdlDefine.EnumPage.P_学習の記録)

        '教科列
        Dim c As Integer
        For c = COL_HYO_TITLE + 1 To Me.FpSpreadHyo.ActiveSheet.ColumnCount - 1
            ' Columns whose confirm-row tag is empty are not grade columns and are skipped. A
            ' Nothing tag would throw here.
            If String.IsNullOrEmpty(Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Tag.ToString) Then
                Continue For
            End If
            Dim buf As JD_AYUMI_HYOTEI
            '科目
            Dim subject As Integer = Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_SubjectNm, c).Tag.ToString

            ' Subjects for which IsHyoteiEnabled returns False for this teacher category, grade
            ' and term are skipped. The pupil, the classmates and the teacher record all keep
            ' their current grade data.
            If Not mdlInterface.IsHyoteiEnabled(DBGlobal.G_TC, Me.C_TCN, G_TeacherKbn, G_Nen, G_Gaki, subject, False) Then
                Continue For
            End If

            buf = Me.C_CL.L_JD_AYUMI_HYOTEI.FindData(_JidoId, G_Gaki, subject)

            buf.JidoId = _JidoId
            buf.Gaki = G_Gaki
            buf.SubjectCd = subject
            buf.Hyotei = clsUtil.gfncNullDefInt(Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_Hyotei, c).Text)

            ' Both conditions are needed: the confirm tag must be "1" and the cell must be
            ' checked. A checked column with any other non-empty tag is stored as 0.
            If Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Tag.ToString = "1" AndAlso Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Value = True Then
                '確定状態
                buf.KakuteiFlg = 1
            Else
                buf.KakuteiFlg = 0
            End If

            Me.C_CL.L_JD_AYUMI_HYOTEI.SetData(buf)

            'クラスの児童全員にも確定状態を入れる
            For Each bufj In Me.C_CL.L_JD_BASE.FindList(G_ClassId)
                Dim buf1 = Me.C_CL.L_JD_AYUMI_HYOTEI.FindData(bufj.JidoId, G_Gaki, subject)
                buf1.JidoId = bufj.JidoId
                buf1.Gaki = G_Gaki
                buf1.SubjectCd = subject

                If Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Tag.ToString = "1" AndAlso Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Value = True Then
                    '確定状態
                    buf1.KakuteiFlg = 1
                Else
                    buf1.KakuteiFlg = 0
                End If

                Me.C_CL.L_JD_AYUMI_HYOTEI.SetData(buf1)
            Next bufj

            '学習の記録の評定の確定
            Dim tbuf As TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(SyoshikiGaki, subject)
            ' As with evaluations, only a teacher record with a TeacherId receives the grade
            ' confirmed flag.
            If String.IsNullOrEmpty(tbuf.TeacherId) = False Then
                If Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Tag.ToString = "1" AndAlso Me.FpSpreadHyo.ActiveSheet.Cells(ROW_HYO_KakuteiFlg, c).Value = True Then
                    '確定状態
                    tbuf.KakuteiFlg = 1
                Else
                    tbuf.KakuteiFlg = 0
                End If
            End If

        Next c
    End Sub

    ''' <summary>
    ''' 生活の設定
    ''' </summary>
    Private Sub SetJD_AYUMI_SEIKATSU()
        ' Specialist teachers do not edit lifestyle items, so nothing is saved here for them.
        If G_TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.専科) Then
            Exit Sub
        End If

        '項目行
        Dim r As Integer
        For r = ROW_SEI_TITLE + 1 To Me.FpSpreadSei.ActiveSheet.RowCount - 1
            Dim Komoku As Integer = Me.FpSpreadSei.ActiveSheet.Cells(r, COL_SEI_Komoku).Tag.ToString
            Dim buf = Me.C_CL.L_JD_AYUMI_SEIKATSU.FindData(_JidoId, G_Gaki, Komoku)
            buf.JidoId = _JidoId
            buf.Gaki = G_Gaki
            ' The item code from the row tag is stored in RenNo, which is the third lookup key for
            ' this list.
            buf.RenNo = Komoku
            ' Each term has its own column, offset from COL_SEI_Yosu by the term number; in term 2
            ' the value comes from COL_SEI_Yosu + 2. The cell's Tag is stored, not its displayed
            ' text.
            buf.Hyoka = Me.FpSpreadSei.ActiveSheet.Cells(r, COL_SEI_Yosu + G_Gaki).Tag.ToString

            Me.C_CL.L_JD_AYUMI_SEIKATSU.SetData(buf)
        Next r
    End Sub

    ''' <summary>
    ''' 特別活動の設定
    ''' </summary>
    Private Sub SetJD_AYUMI_TOKUGAKU()
        If G_TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.専科) Then
            Exit Sub
        End If

        '項目行
        Dim r As Integer
        For r = ROW_KOU_TITLE + 1 To Me.FpSpreadKou.ActiveSheet.RowCount - 1
            Dim subject As Integer = Me.FpSpreadKou.ActiveSheet.Cells(r, COL_KOU_SubjectNm).Tag.ToString
            Dim buf = Me.C_CL.L_JD_AYUMI_TOKUGAKU.FindData(_JidoId, G_Gaki, subject)
            buf.JidoId = _JidoId
            buf.Gaki = G_Gaki
            buf.SubjectCd = subject
            buf.Hyoka = Me.FpSpreadKou.ActiveSheet.Cells(r, COL_KOU_Hyoka).Text
            ' Komoku is overwritten only when individual items are enabled for grade G_Nen.
            ' Otherwise it keeps whatever FindData returned.
            If G_Page(G_Nen).GAKUSYU.TokuGakuYosu.HeaderKihon.KobetsuOption = True Then
                '個別
                buf.Komoku = Me.FpSpreadKou.ActiveSheet.Cells(r, COL_KOU_Komoku).Text
            End If

            Me.C_CL.L_JD_AYUMI_TOKUGAKU.SetData(buf)
        Next r
    End Sub

    ''' <summary>
    ''' 総合所見の設定
    ''' </summary>
    Private Sub SetJD_AYUMI_JIDO()
        ' Findings are left unchanged for specialist teachers.
        If G_TeacherKbn = CS.InputCharTypeExtend.ToID(CS.clsCst.先生区分.専科) Then
            Exit Sub
        End If

        Dim buf As JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(_JidoId, G_Gaki)
        buf.JidoId = _JidoId
        buf.Gaki = G_Gaki
        ' The per-term text boxes are found by name plus term number, searching child containers;
        ' term 3 reads "txtSougou3". Indexing (0) throws if no control with that name exists.
        buf.Sougou = Me.Controls.Find("txtSougou" & G_Gaki.ToString, True)(0).Text
        buf.SKanten = Me.Controls.Find("txtSKanten" & G_Gaki.ToString, True)(0).Text
        buf.SHyouka = Me.Controls.Find("txtSHyouka" & G_Gaki.ToString, True)(0).Text

        buf.Language = Me.Controls.Find("txtLanguage" & G_Gaki.ToString, True)(0).Text
        buf.LKanten = Me.Controls.Find("txtLKanten" & G_Gaki.ToString, True)(0).Text
        buf.LHyouka = Me.Controls.Find("txtLHyouka" & G_Gaki.ToString, True)(0).Text
        buf.LSyoken = Me.Controls.Find("txtLSyoken" & G_Gaki.ToString, True)(0).Text

        buf.Syoken = Me.Controls.Find("txtSyoken" & G_Gaki.ToString, True)(0).Text

        buf.DotokuSyoken = Me.Controls.Find("txtDotoku" & G_Gaki.ToString, True)(0).Text
        ' From here on the text boxes are single controls, not per-term, so the same text is
        ' stored whatever the current term is.
        buf.KoryuSyoken = Me.txtKoryuSyoken.Text

        buf.Yobi1 = Me.txtYobi1.Text
        buf.Yobi2 = Me.txtYobi2.Text
        buf.Yobi3 = Me.txtYobi3.Text
        buf.Yobi4 = Me.txtYobi4.Text
        buf.Yobi5 = Me.txtYobi5.Text
        buf.Yobi6 = Me.txtYobi6.Text
        buf.Yobi7 = Me.txtYobi7.Text
        buf.Yobi8 = Me.txtYobi8.Text
        buf.Yobi9 = Me.txtYobi9.Text
        buf.Yobi10 = Me.txtYobi10.Text
        buf.Yobi11 = Me.txtYobi11.Text
        buf.Yobi12 = Me.txtYobi12.Text
        buf.Yobi13 = Me.txtYobi13.Text
        buf.Yobi14 = Me.txtYobi14.Text
        buf.Yobi15 = Me.txtYobi15.Text
        buf.Yobi16 = Me.txtYobi16.Text
        buf.Yobi17 = Me.txtYobi17.Text
        buf.Yobi18 = Me.txtYobi18.Text
        buf.Yobi19 = Me.txtYobi19.Text
        buf.Yobi20 = Me.txtYobi20.Text

        buf.GSyoken = Me.txtGSyoken.Text
        ' The reading count is stored as an integer converted by gfncNullDefInt, not as the raw
        ' text.
        buf.Dokusho = clsUtil.gfncNullDefInt(Me.txtDokusho.Text)

        Me.C_CL.L_JD_AYUMI_JIDO.SetData(buf)
    End Sub

    ''' <summary>
    ''' プレビューチェックボックスの設定
    ''' </summary>
    Private Sub SetTC_PRINT_DEFAULT()
        ' Print defaults are keyed by the form's Name. S01 records the preview check as "1" or "0"
        ' for the teacher G_TeacherId.
        Dim buf As TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        buf.TeacherId = G_TeacherId
        buf.Title = Me.Name
        If _Preview = True Then
            buf.S01 = "1"
        Else
            buf.S01 = "0"
        End If

        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(buf)
    End Sub

    ''' <summary>
    ''' One handler serves the Click events of all eleven Excel buttons listed in Handles.
    ''' </summary>
    Private Sub btnExcelRW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcelRWGak.Click, btnExcelRWOth.Click, btnExcelRWDtk.Click, btnExcelRWSyu.Click, btnExcelRWKou.Click, btnExcelRWYob.Click, btnExcelRWSou.Click, btnExcelRWTok.Click, btnExcelRWSei.Click, btnExcelRWSkn.Click, btnExcelRWGai.Click

    End Sub

End Class
