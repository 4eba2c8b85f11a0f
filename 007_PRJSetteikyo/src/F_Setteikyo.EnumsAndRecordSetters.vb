' Holds the form's selection enums and three routines that write unit settings into the shared
' in-memory lists on C_TCN and C_CL. SetTC_TANGEN_HOJO first flags existing auxiliary items for
' deletion, then walks the spreadsheet rows and writes three attitude items for each qualifying
' unit. SetTC_SINDAN_KAN stores default diagnostic settings for each term, then once more with no
' term argument. SetJD_SINDAN_TAN removes diagnostic unit records term by term. Every routine
' works on the current subject in GL.G_SubjectCd, and both term loops use the value from GetTGaki.
Imports ComShare
Imports ComDB
Imports ComTeacher
Imports TaldeLix

Partial Public Class F_Setteikyo
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' メーカー選択用コンボ
    ''' </summary>
    Public Enum コンボセット
        学期
        メーカー
        学期制
        テスト
        教科書
    End Enum
    ''' <summary>
    ''' メイン処理の実行状況
    ''' </summary>
    Public Enum 前回検索状況
        なし
        初期化
        未登録
        登録済
    End Enum

    ''' <summary>
    ''' 日付検索モード
    ''' </summary>
    Public Enum 検索モード
        新規
        既存
    End Enum


    ''' <summary>
    '''20150303 データ構造を変更
    ''' 単元テーブルの設定を診断単元テーブルに保存時実施
    ''' </summary>
    ''' <param name="lstTangenCd">削除した場合には除外する</param>
    Private Sub SetTC_TANGEN_HOJO(ByVal lstTangenCd As List(Of String))
        Dim intGaki As Integer = GetTGaki()
        Dim isExistTangen As Boolean

        'テスト構成単元がある単元に設定している場合
        Dim tangen As TC_TANGEN
        Dim hojoHatsugen As TC_TANGEN_HOJO
        ' First pass over every auxiliary item of the subject: an item gets DelFlg 1 unless its
        ' unit has a teacher id, is not deleted, and is not a basic, consideration or kind 7 unit.
        ' The row loop below sets DelFlg back to 0 on the items it rewrites, so only items of
        ' units missing from the sheet stay flagged.
        For Each hojo As TC_TANGEN_HOJO In C_TCN.L_TC_TANGEN_HOJO.FindList(GL.G_SubjectCd)
            tangen = C_TCN.L_TC_TANGEN.FindData(-1, GL.G_SubjectCd, hojo.TangenCd)

            isExistTangen = False
            If Not String.IsNullOrEmpty(tangen.TeacherId) AndAlso tangen.DelFlg <> 1 Then
                ' Kind 7 is compared as a bare number here and as the text "7" in the row loop, so
                ' both passes exclude the same three kinds.
                If tangen.TangenKbn <> CDbl(CS.InputCharTypeExtend.ToID(CS.clsCst.単元区分.基本単元)) AndAlso
                    tangen.TangenKbn <> CDbl(CS.InputCharTypeExtend.ToID(CS.clsCst.単元区分.考察単元)) AndAlso
                     tangen.TangenKbn <> 7 Then
                    isExistTangen = True
                End If
            End If
            If Not isExistTangen Then
                hojo.DelFlg = 1
            End If
        Next
        ' Data rows start after the second title row; rows with no unit name are blank and are
        ' skipped.
        For rowIdx As Integer = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(rowIdx, COL_TangenNm).Text) Then Continue For
            ' A term row has no unit code; as an empty code it would take over another unit's items.
            If FpSpread1_Sheet1.Cells(rowIdx, COL_GakiRowFlg).Text = "1" Then Continue For
            If FpSpread1_Sheet1.Cells(rowIdx, COL_TangenKbn).Text = CS.InputCharTypeExtend.ToID(CS.clsCst.単元区分.基本単元) Then Continue For
            If FpSpread1_Sheet1.Cells(rowIdx, COL_TangenKbn).Text = CS.InputCharTypeExtend.ToID(CS.clsCst.単元区分.考察単元) Then Continue For
            If FpSpread1_Sheet1.Cells(rowIdx, COL_TangenKbn).Text = "7" Then Continue For

            ' Units in the given deleted list are not rewritten, so any DelFlg set in the first
            ' pass stays on their items.
            Dim isDeleted As Boolean = lstTangenCd.Contains(FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text)
            If isDeleted = True Then
                Continue For
            End If
            Dim tangenRow As TC_TANGEN = C_TCN.L_TC_TANGEN.FindData(-1, GL.G_SubjectCd, FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text)

            ' Each item is found by subject, unit code, combined parent/child viewpoint code and
            ' sequence, then every field is overwritten before SetData stores it; the three items
            ' get RenNo and Sort of 1, 2 and 3.
            Dim hojoTaido As TC_TANGEN_HOJO = C_TCN.L_TC_TANGEN_HOJO.FindData(GL.G_SubjectCd, FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text, clsUtil.GetKanten(CS.clsCst.C_態度, CS.clsCst.C_粘り強さ), 1)
            hojoTaido.TeacherId = GL.G_TeacherId
            hojoTaido.Nen = GL.G_Nen
            hojoTaido.SubjectCd = GL.G_SubjectCd
            hojoTaido.TangenCd = FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text
            hojoTaido.PKantenCd = CS.clsCst.C_態度
            hojoTaido.CKantenCd = CS.clsCst.C_粘り強さ
            hojoTaido.RenNo = 1
            hojoTaido.KantenNm = G_SY.L_SY_KANTEN.FindData(GL.G_SubjectCd, clsUtil.GetKanten(CS.clsCst.C_態度, CS.clsCst.C_粘り強さ)).KantenNm
            hojoTaido.Komoku = "テストの態度評価"
            hojoTaido.Gengo = 0
            hojoTaido.Sort = 1
            hojoTaido.DelFlg = 0
            hojoTaido.UseTest = 0
            '2016/02追加　テストを利用する場合にテスト態度評価を利用する（デフォルト１）
            If tangenRow.JisakuFlg <> 1 Then
                If tangenRow.TaidoFlg = 1 Then hojoTaido.UseTest = CS.clsCst.使用区分._1_はい_
            End If
            C_TCN.L_TC_TANGEN_HOJO.SetData(hojoTaido)


            ' Looked up under the attitude/other combination with sequence 1; the note item below
            ' uses the same combination with sequence 2, although the stored child codes differ.
            hojoHatsugen = C_TCN.L_TC_TANGEN_HOJO.FindData(GL.G_SubjectCd, FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text, clsUtil.GetKanten(CS.clsCst.C_態度, CS.clsCst.C_その他), 1)
            hojoHatsugen.TeacherId = GL.G_TeacherId
            hojoHatsugen.Nen = GL.G_Nen
            hojoHatsugen.SubjectCd = GL.G_SubjectCd
            hojoHatsugen.TangenCd = FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text
            hojoHatsugen.PKantenCd = CS.clsCst.C_態度
            hojoHatsugen.CKantenCd = CS.clsCst.C_粘り強さ
            hojoHatsugen.RenNo = 2
            hojoHatsugen.KantenNm = G_SY.L_SY_KANTEN.FindData(GL.G_SubjectCd, clsUtil.GetKanten(CS.clsCst.C_態度, CS.clsCst.C_粘り強さ)).KantenNm
            hojoHatsugen.Komoku = "発言"
            hojoHatsugen.Gengo = 0
            hojoHatsugen.Sort = 2
            hojoHatsugen.DelFlg = 0
            hojoHatsugen.UseTest = 0
            C_TCN.L_TC_TANGEN_HOJO.SetData(hojoHatsugen)


            Dim hojoNote As TC_TANGEN_HOJO = C_TCN.L_TC_TANGEN_HOJO.FindData(GL.G_SubjectCd, FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text, clsUtil.GetKanten(CS.clsCst.C_態度, CS.clsCst.C_その他), 2)
            hojoNote.TeacherId = GL.G_TeacherId
            hojoNote.Nen = GL.G_Nen
            hojoNote.SubjectCd = GL.G_SubjectCd
            hojoNote.TangenCd = FpSpread1_Sheet1.Cells(rowIdx, COL_TangenCd).Text
            hojoNote.PKantenCd = CS.clsCst.C_態度
            ' The note item is the only one of the three stored with the self-regulation child
            ' code and its viewpoint name.
            hojoNote.CKantenCd = CS.clsCst.C_自己調整
            hojoNote.RenNo = 3
            hojoNote.KantenNm = G_SY.L_SY_KANTEN.FindData(GL.G_SubjectCd, clsUtil.GetKanten(CS.clsCst.C_態度, CS.clsCst.C_自己調整)).KantenNm
            hojoNote.Komoku = "ノート"
            hojoNote.Gengo = 0
            hojoNote.Sort = 3
            hojoNote.DelFlg = 0
            hojoNote.UseTest = 0
            C_TCN.L_TC_TANGEN_HOJO.SetData(hojoNote)
        Next
    End Sub

    ''' <summary>
    ''' 診断観設定
    ''' </summary>
    Private Sub SetTC_SINDAN_KAN()
        Dim intGaki As Integer = GetTGaki()

        ' One SetDefault call per term returned for the term system in D_TC_INFO and the value
        ' from GetTGaki.
        For Each syGaki As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei, intGaki)
            C_TCN.L_TC_SINDAN_KAN.SetDefault(C_TCN, C_FX.L_FX_TEST, C_FX.L_FX_SINDAN_KAN_ID, C_FX.L_FX_SINDAN_KAN_COMENT, syGaki.Gaki, GL.G_SubjectCd)
        Next
        ' This overload takes no term and runs once after the per-term calls.
        C_TCN.L_TC_SINDAN_KAN.SetDefault(C_TCN, C_FX.L_FX_TEST, C_FX.L_FX_SINDAN_KAN_ID, C_FX.L_FX_SINDAN_KAN_COMENT, GL.G_SubjectCd)

    End Sub

    ''' <summary>
    ''' Deletes the diagnostic unit records of the current subject for each term from the same term
    ''' lookup as SetTC_SINDAN_KAN.
    ''' </summary>
    Private Sub SetJD_SINDAN_TAN()
        Dim intGaki As Integer = GetTGaki()

        For Each syGaki As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei, intGaki)
            C_CL.L_JD_SINDAN_TAN.Delete(G_TC, C_TCN, C_CL, syGaki.Gaki, GL.G_SubjectCd)
        Next
    End Sub

End Class
