' Defines the launch modes and the grid and spreadsheet layout enums for this form, and two button
' handlers that rewrite stored per-child text across the class. The first handler converts
' sentence endings in the saved text fields using settings from a dialog. The second handler
' appends each child's term 1 to 3 text onto that child's record for term 9. Both handlers follow
' the same order: return if the grid is empty, return unless the dialog ends with OK, clear
' undo/redo, and flush the grid with SetJD_INFO. They then loop over the class's children,
' optionally keeping only the child on the active row, save each record, and finally call
' ProcSearch to redisplay. Flushing first means edits still on screen are stored before the
' records are read and overwritten.
Option Explicit On

Imports ComShare.GL.clsGlobal
Imports FarPoint.Win.Spread

Partial Public Class F_EnglishL
    Inherits ComControl.ComHimaFormC

#Region "列挙体"

    ''' <summary>
    ''' 起動モード
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum KidoMode
        ''' <summary>
        ''' メニュー
        ''' </summary>
        ''' <remarks></remarks>
        MENU = 0
        ''' <summary>
        ''' 歩み
        ''' </summary>
        ''' <remarks></remarks>
        AYUMI = 1
        ''' <summary>
        ''' 通知表（通知表の画面から開くとき。歩みと同じ）
        ''' </summary>
        通知表 = AYUMI
        ''' <summary>
        ''' その他
        ''' </summary>
        ''' <remarks></remarks>
        OTHER = 9
    End Enum

    ''' <summary>
    ''' スプレッド行
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum SpreadRow As Integer
        ''' <summary>
        ''' 項目欄
        ''' </summary>
        ''' <remarks></remarks>
        COL_HEADER = 0
        ''' <summary>
        ''' 児童名開始行
        ''' </summary>
        ''' <remarks></remarks>
        JIDO_NM_START = 1
    End Enum

    ''' <summary>
    ''' スプレッド列
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum SpreadCol As Integer
        ''' <summary>
        ''' 名簿番号列
        ''' </summary>
        ''' <remarks></remarks>
        MEIBO_NO = 0
        ''' <summary>
        ''' 児童名列
        ''' </summary>
        ''' <remarks></remarks>
        JIDO_NM = 1
        ''' <summary>
        ''' 活動側列
        ''' </summary>
        ''' <remarks></remarks>
        KATSUDO = 3
        ''' <summary>
        ''' 観点側列
        ''' </summary>
        ''' <remarks></remarks>
        KANTEN = 5
        ''' <summary>
        ''' 評価側列
        ''' </summary>
        ''' <remarks></remarks>
        HYOKA = 7
        ''' <summary>
        ''' 所見欄列
        ''' </summary>
        ''' <remarks></remarks>
        SYOKEN = 8
        ''' <summary>
        ''' 児童ID列
        ''' </summary>
        ''' <remarks></remarks>
        JIDO_ID = 9
    End Enum

    ''' <summary>
    ''' スプレッド行数
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum SpreadCount As Integer
        ''' <summary>
        ''' 固定列数
        ''' </summary>
        ''' <remarks></remarks>
        FROZEN_COL = 2
        ''' <summary>
        ''' 印刷時固定列数
        ''' </summary>
        ''' <remarks></remarks>
        PRINT_FROZEN_COL = 0
        ''' <summary>
        ''' 固定行数
        ''' </summary>
        ''' <remarks></remarks>
        FROZEN_ROW = 1
    End Enum

    ''' <summary>
    ''' スプレッド幅
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum SpreadSize As Integer
        ''' <summary>
        ''' 名簿番号列
        ''' </summary>
        ''' <remarks></remarks>
        WIDTH_MEIBO_NO = 25
        ''' <summary>
        ''' 児童名列
        ''' </summary>
        ''' <remarks></remarks>
        WIDTH_JIDO_NM = 135
        ''' <summary>
        ''' 活動列
        ''' </summary>
        ''' <remarks></remarks>
        WIDTH_KATSUDO = 229
        ''' <summary>
        ''' 観点列
        ''' </summary>
        ''' <remarks></remarks>
        WIDTH_KANTEN = 228
        ''' <summary>
        ''' 評価列
        ''' </summary>
        ''' <remarks></remarks>
        WIDTH_HYOKA = 228
        ''' <summary>
        ''' 所見欄列
        ''' </summary>
        ''' <remarks></remarks>
        WIDTH_SYOKEN = 685

        ''' <summary>
        ''' 項目欄行
        ''' </summary>
        ''' <remarks></remarks>
        HEIGHT_COL_HEADER = 20
        ''' <summary>
        ''' データ行
        ''' </summary>
        ''' <remarks></remarks>
        HEIGHT_DATA = 60
    End Enum

    ''' <summary>
    ''' エクセルシート列
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ExcelCol As Integer
        ''' <summary>
        ''' 名簿番号列
        ''' </summary>
        ''' <remarks></remarks>
        MEIBO_NO = 1
        ''' <summary>
        ''' 児童名列
        ''' </summary>
        ''' <remarks></remarks>
        JIDO_NM = 2
        ''' <summary>
        ''' 活動列
        ''' </summary>
        ''' <remarks></remarks>
        KATSUDO = 3
        ''' <summary>
        ''' 観点列
        ''' </summary>
        ''' <remarks></remarks>
        KANTEN = 6
        ''' <summary>
        ''' 評価列
        ''' </summary>
        ''' <remarks></remarks>
        HYOKA = 8
    End Enum

    ''' <summary>
    ''' エクセルシート行
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ExcelRow As Integer
        ''' <summary>
        ''' タイトル行
        ''' </summary>
        ''' <remarks></remarks>
        TITLE = 1
        ''' <summary>
        ''' タイトル(2行目)行
        ''' </summary>
        ''' <remarks></remarks>
        TITLE2 = 2
    End Enum

    ''' <summary>
    ''' エクセル幅
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ExcelSize As Integer
        KENIN_MARGIN = 65
        KENIN_TOP = 0
        ''' <summary>
        ''' KENIN_WIDTH and KENIN_HEIGHT_GEDAN share the value 48, so a value of 48 cannot be mapped
        ''' back to one member name; refer to the members by name.
        ''' </summary>
        KENIN_WIDTH = 48
        KENIN_HEIGHT_JODAN = 16
        KENIN_HEIGHT_GEDAN = 48
    End Enum
#End Region

#Region "Field"

    ''' <summary>
    ''' Converts sentence endings in the stored text of the current term, either for the whole class
    ''' or only for the child on the active row, and writes the results back. Which fields are
    ''' converted depends on the launch mode and on rdbGaiInput2.
    ''' </summary>
    Private Sub btn_SidoWordChanged_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordChanged.Click

        ' -------------------------------------------------------------------------------------------------------
        ' 変換中にアンドゥするとエラーになるため、アンドゥ情報を全てクリアする (2013/08/19)
        ' -------------------------------------------------------------------------------------------------------
        AllClearUndoRedo()

        Dim rslt As DialogResult = Windows.Forms.DialogResult.Cancel

        ' データがない場合は何もしない (2015/5/19)
        If sprBody_Sheet1.Rows.Count = 0 Then
            Exit Sub
        End If

        ' 児童指定フォームを表示
        Using frmSettei As New PRJ_Sido.F_EndWordChangedSettei
            ' 起動区分の設定
            If _KidoModeKbn = KidoMode.AYUMI Then
                ' 通知表 has the same value as AYUMI, so it also opens the dialog in AYUMI mode;
                ' MENU, OTHER and any other value open it in OTHER mode.
                frmSettei.kidoMode = PRJ_Sido.F_EndWordChangedSettei.Mode.AYUMI
            Else
                frmSettei.kidoMode = PRJ_Sido.F_EndWordChangedSettei.Mode.OTHER
            End If


            ' アクティブフォームの子画面をモーダルで表示
            rslt = frmSettei.ShowDialog(Me)

            ' 設定ボタン押下時以外は移行処理を行わない
            If rslt <> Windows.Forms.DialogResult.OK Then
                ' Returning here comes before the second undo clear and before SetJD_INFO, so
                ' nothing is saved when the dialog is cancelled.
                Exit Sub
            End If

            ' --------------------------------------------------------------------------------
            ' 一括変換ボタン押す→キャンセルしてデータ更新する→文字列置換えロスト (2016/03/15)
            ' --------------------------------------------------------------------------------
            AllClearUndoRedo()

            ' -----------------------------
            ' データの保存(児童IDをカギとする)
            ' -----------------------------
            SetJD_INFO()

            ' Visits every child listed for the class G_ClassId; the dialog's Jido choice below
            ' decides which of them are converted.
            For Each bDto As ComClass.JD_BASE In _
                C_CL.L_JD_BASE.FindList(G_ClassId)

                '歩み（クラス全員）
                Dim strCurJidoId As String = sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, SpreadCol.JIDO_ID).Value

                ' Unless the whole class was chosen, only the child whose ID sits in the hidden
                ' JIDO_ID column of the active row is converted. The comparison is a plain string
                ' comparison.
                If frmSettei.Jido <> PRJ_Sido.F_PasteOption.児童.クラス AndAlso bDto.JidoId <> strCurJidoId Then
                    Continue For
                End If

                ' 通知表 shares AYUMI's value and so takes the AYUMI branch. A mode value other than
                ' 0, 1 or 9 matches no case, and that child is left unchanged.
                Select Case _KidoModeKbn
                    Case KidoMode.AYUMI
                        '既存データ
                        Dim dtoA As ComClass.JD_AYUMI_JIDO = C_CL.L_JD_AYUMI_JIDO.FindData(bDto.JidoId, G_Gaki)

                        '置換え
                        Dim ayumiLanguage As New PRJ_Sido.EndWordChanged(dtoA.Language)
                        Dim ayumiKanten As New PRJ_Sido.EndWordChanged(dtoA.LKanten)
                        Dim ayumiHyouka As New PRJ_Sido.EndWordChanged(dtoA.LHyouka)

                        '更新
                        dtoA.JidoId = bDto.JidoId '(2015/05/25 追加)
                        ' Each field gets its own EndWordChanged wrapper, but all three are
                        ' converted with the same changedDto settings from the dialog.
                        dtoA.Language = ayumiLanguage.getEndWordChanged(frmSettei.changedDto)
                        dtoA.LKanten = ayumiKanten.getEndWordChanged(frmSettei.changedDto)
                        dtoA.LHyouka = ayumiHyouka.getEndWordChanged(frmSettei.changedDto)

                        '保存
                        If String.IsNullOrEmpty(dtoA.JidoId) Then
                            ' JidoId was just copied from the base record, so this only skips a
                            ' child whose base record has an empty ID.
                            Continue For
                        End If

                        C_CL.L_JD_AYUMI_JIDO.SetData(dtoA)

                    ' JD_INFO.FindData takes the term first and the child ID second, which is the
                    ' reverse of the JD_AYUMI_JIDO lookup. Both lookups use the current term
                    ' G_Gaki.
                    Case KidoMode.MENU, KidoMode.OTHER
                        '既存データ
                        Dim dto As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(G_Gaki, bDto.JidoId)

                        ' When checked, only the single comment field GSyoken is converted and the
                        ' three split fields are left as they are; otherwise the three split
                        ' fields are converted and GSyoken is untouched.
                        If rdbGaiInput2.Checked Then
                            '置換え
                            Dim sid10 As New PRJ_Sido.EndWordChanged(dto.GSyoken)
                            '更新
                            dto.GSyoken = sid10.getEndWordChanged(frmSettei.changedDto)
                        Else
                            '置換え
                            Dim gkatsudo As New PRJ_Sido.EndWordChanged(dto.GKatsudo)
                            Dim gkanten As New PRJ_Sido.EndWordChanged(dto.GKanten)
                            Dim ghyouka As New PRJ_Sido.EndWordChanged(dto.GHyouka)

                            '更新
                            dto.GKatsudo = gkatsudo.getEndWordChanged(frmSettei.changedDto)
                            dto.GKanten = gkanten.getEndWordChanged(frmSettei.changedDto)
                            dto.GHyouka = ghyouka.getEndWordChanged(frmSettei.changedDto)
                        End If

                        '保存
                        If String.IsNullOrEmpty(dto.JidoId) Then
                            ' Unlike the AYUMI branch, JidoId is not assigned here, so the save is
                            ' skipped whenever the record returned by FindData carries no child
                            ' ID.
                            Continue For
                        End If

                        C_CL.L_JD_INFO.SetData(dto)

                End Select

            Next
            ' Redisplay runs once, after every record has been saved, so the grid shows the
            ' converted text.
            ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)

        End Using

    End Sub

#End Region

#Region "歩み　保護者所見貼付"
    ''' <summary>
    ''' 歩み：全質問を貼り付ける
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnGakiPaste_Click(sender As Object, e As EventArgs) Handles btnGakiPaste.Click
        ' データがない場合は何もしない
        If sprBody_Sheet1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim rslt As DialogResult = Windows.Forms.DialogResult.Cancel
        ' Defaults to a single child. It is overwritten with the dialog's choice before the Using
        ' block disposes the dialog, which is why Jido is read inside the block.
        Dim intKubun As PRJ_Sido.F_PasteOption.児童 = PRJ_Sido.F_PasteOption.児童.児童_単一選択

        ' 貼付条件設定（学期・児童）
        Using frmSettei As New PRJ_Sido.F_PasteOption
            ' アクティブフォームの子画面をモーダルで表示
            frmSettei.ExecMode = PRJ_Sido.F_PasteOption.起動モード.GAKI
            ' ExecMode must be set before ShowDialog, because the dialog is shown in GAKI mode for
            ' term and child selection.
            rslt = frmSettei.ShowDialog(Me)
            ' 貼付条件設定の戻り値を取得
            intKubun = frmSettei.Jido
        End Using

        ' 設定ボタン押下時以外は以降処理を行わない
        If rslt <> Windows.Forms.DialogResult.OK Then
            ' Cancelling returns before anything is cleared or saved.
            Exit Sub
        End If

        AllClearUndoRedo()

        ' -----------------------------
        ' データの保存(児童IDをカギとする)
        ' -----------------------------
        SetJD_INFO()

        ' Unlike the conversion handler, the active row's child ID is read once, before the loop.
        Dim strCurJidoId As String = sprBody_Sheet1.Cells( _
                            sprBody_Sheet1.ActiveRowIndex, SpreadCol.JIDO_ID).Value
        ' The S01 value of this print-default record decides below whether the single GSyoken
        ' field or the three split fields are pasted.
        Dim tcPrintDefaultDao As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()

        For Each bDto As ComClass.JD_BASE In _
            C_CL.L_JD_BASE.FindList(G_ClassId)

            '歩み（クラス全員）
            If intKubun <> PRJ_Sido.F_PasteOption.児童.クラス AndAlso _
               bDto.JidoId <> strCurJidoId Then
                Continue For
            End If

            ' Term texts are appended in the order 1, 2, 3. Record 9 is read afresh on each pass,
            ' so it accumulates, provided FindData returns what SetData stored on the previous
            ' pass. For example, existing "X", term 1 "A", term 2 empty and term 3 "C" give "X",
            ' "A" and "C" on three lines.
            For intGaki As Integer = 1 To 3
                ' ----------------------
                ' 歩み：児童一覧
                '   チェック中児童は後ほど書き込み
                ' ----------------------
                Dim sdtoIch As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData(intGaki, bDto.JidoId)

                Dim ayumijiDtoIch As ComClass.JD_INFO = C_CL.L_JD_INFO.FindData( _
                                                        9, bDto.JidoId)

                ' Child ID and term 9 are set explicitly, so the saved record is keyed to this
                ' child and term 9 whatever FindData returned.
                ayumijiDtoIch.JidoId = bDto.JidoId
                ayumijiDtoIch.Gaki = 9

                ' S01 is compared as the string "0"; any other value, including empty, pastes the
                ' three split fields instead.
                If tcPrintDefaultDao.S01 = "0" Then
                    ayumijiDtoIch.GSyoken = PasteJidoInfo( _
                        ayumijiDtoIch.GSyoken, sdtoIch.GSyoken, String.Empty, String.Empty)
                Else
                    ayumijiDtoIch.GKatsudo = PasteJidoInfo( _
                        ayumijiDtoIch.GKatsudo, sdtoIch.GKatsudo, String.Empty, String.Empty)

                    ayumijiDtoIch.GKanten = PasteJidoInfo( _
                        ayumijiDtoIch.GKanten, sdtoIch.GKanten, String.Empty, String.Empty)

                    ayumijiDtoIch.GHyouka = PasteJidoInfo( _
                        ayumijiDtoIch.GHyouka, sdtoIch.GHyouka, String.Empty, String.Empty)
                End If

                ' Existing text in record 9 is kept, so pressing paste again appends the term
                ' texts a second time rather than replacing them.
                C_CL.L_JD_INFO.SetData(ayumijiDtoIch)
            Next
        Next
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.再表示, Nothing)
    End Sub

    ''' <summary>
    ''' 貼付処理：歩み所見用
    ''' </summary>
    ''' <param name="AyumiValue">貼付先</param>
    ''' <param name="JidoValue1">貼付元１</param>
    ''' <param name="JidoValue2">貼付元２</param>
    ''' <param name="JidoValue3">貼付元３</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PasteJidoInfo(ByVal AyumiValue As String,
                        ByVal JidoValue1 As String, ByVal JidoValue2 As String, ByVal JidoValue3 As String) As String
        ' Appends each non-empty source to the target, separating entries with CRLF. For example,
        ' ("X", "A", "", "C") returns "X", "A" and "C" on separate lines. ("", "A", "", "")
        ' returns "A" with no leading line break. If every source is empty, the target comes back
        ' unchanged, even when it is Nothing.
        Dim buff As String = AyumiValue

        If Not String.IsNullOrEmpty(JidoValue1) Then
            If Not String.IsNullOrEmpty(buff) Then
                ' A separator is added only when something already precedes the new text, so the
                ' result never starts with a blank line.
                buff &= vbCrLf
            End If
            buff &= JidoValue1
        End If

        If Not String.IsNullOrEmpty(JidoValue2) Then
            If Not String.IsNullOrEmpty(buff) Then
                buff &= vbCrLf
            End If
            buff &= JidoValue2
        End If

        If Not String.IsNullOrEmpty(JidoValue3) Then
            If Not String.IsNullOrEmpty(buff) Then
                buff &= vbCrLf
            End If
            buff &= JidoValue3
        End If

        ' When AyumiValue is Nothing and a source is non-empty, VB's & treats Nothing as empty, so
        ' the result is just the source text.
        Return buff
    End Function
#End Region

End Class
