' Lays out, clears and saves a grid where grades and overall ratings are entered for each student,
' subject and viewpoint, in two start modes: report card (通知表) and guidance record (指導要録).
' ControlGaki works out how many rating levels the current term needs, sizes the main, bottom and
' right spreads to fit, and picks the term or full-year panel. GetGakDankai, GetHyoteiAutoFlg and
' GetSyoshikiGaki read the global page settings for G_Nen and G_Gaki. The clear and save routines
' walk the same body range of FpSpreadGak, so they depend on the title rows and columns and the
' five trailing rows and columns. _TC_PRINT_DEFAULT holds the symbol labels S05 to S09 that the
' legend builders and PrintHyoka print, and SetTC_PRINT_DEFAULT stores them together with the
' screen options.
Imports ComClass
Imports ComTeacher
Imports ComShare.clsUtil
Imports ComShare.GL
Imports ComShare.F_UtilSpd
Imports ComDB.clsC_CL
Imports ComDB.clsC_TCN
Imports ComDB.clsC_GVIEW
Imports ComDB.DBGlobal
Imports TaldeLix
Imports PRJ_TsutiSakusei.mdlGlobals

Partial Public Class F_AyumiL
    Inherits ComControl.ComHimaFormC

#Region " Windows フォーム デザイナで必要です。 "

#End Region

#Region "定数(画面用) Enum"
    ''' <summary>
    ''' 起動モードEnumクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 起動モード
        通知表 = 0
        指導要録 = 1
    End Enum


#End Region

#Region "定数(業務ロジック) Enum"

    ''' <summary>
    ''' 評価Enumクラス
    ''' </summary>
    ''' <remarks></remarks>
    Enum 評価
        テスト = 0
        補助簿 = 1
    End Enum

    ''' <summary>
    ''' 児童Enumクラス
    ''' </summary>
    ''' <remarks></remarks>
    Enum 児童
        選択中 = 0
        全児童 = 1
    End Enum

#End Region

#Region "定数宣言(業務ロジック) Const"

#End Region

#Region "グロ－バル変数宣言"


    '固定ヘッダー(Row)
    '固定ヘッダー(Col)

    '教科フッダ(Row)
    '教科フッダ(Col)

#End Region

#Region "コントロール処理(Enabled等)"
    ''' <summary>
    ''' コントロール制御処理(学期に対する処理)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlGaki()

        ' Default level count, used as is only when the mode matches neither case below.
        _FooterHyokaCount = 3

        Select Case _ExecMode

            Case 起動モード.通知表

                ' The button shows only when the term's level count is 3 or fewer and the rating
                ' level count is at least 3. GetHyoteiAutoFlg uses the opposite of this test to
                ' skip automatic calculation.
                Me.btnFncHyotei.Visible = (GetGakDankai(G_Gaki) > 3 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 3) = False

                _FooterHyokaCount = GetGakDankai(G_Gaki)
                _FooterHyoteiCount = G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai

                ' The footer is as large as the larger of the two scales. For example, 3 term
                ' levels and 5 rating levels give 5.
                If _FooterHyokaCount > _FooterHyoteiCount Then
                    _FooterCount = _FooterHyokaCount
                Else
                    _FooterCount = _FooterHyoteiCount
                End If
                ' A two-level scale still takes three footer slots, so the layout never shrinks
                ' below three rows or columns.
                If _FooterCount = 2 Then
                    _FooterCount = 3
                End If


            Case 起動モード.指導要録

                ' Guidance-record mode always uses fixed three-level scales and always shows the
                ' rating button.
                Me.btnFncHyotei.Visible = True
                _FooterCount = 3
                _FooterHyoteiCount = 3

        End Select

        'スプレッドの調整
        Me.pnlFill.Width = 876
        Me.pnlFill.Height = 560
        ' Every slot fewer than five moves 20 pixels from the footer area to the main grid. With
        ' _FooterCount 3 the offset is 40: the grid becomes 790 by 473, the bottom spread starts
        ' at 475 and is 79 high, and the right spread starts at 792 and is 79 wide. The grid and
        ' the footer spreads always add up to the same total size.
        FpSpreadGak.Width = 750 + (5 - _FooterCount) * 20
        FpSpreadGak.Height = 433 + (5 - _FooterCount) * 20
        FpSpreadD.Top = 435 + (5 - _FooterCount) * 20
        FpSpreadD.Width = 750 + (5 - _FooterCount) * 20
        FpSpreadD.Height = 119 - (5 - _FooterCount) * 20
        FpSpreadR.Left = 752 + (5 - _FooterCount) * 20
        FpSpreadR.Width = 119 - (5 - _FooterCount) * 20
        FpSpreadR.Height = 433 + (5 - _FooterCount) * 20
        pnlSum.Left = 752 + (5 - _FooterCount) * 20
        pnlSum.Top = 435 + (5 - _FooterCount) * 20
        pnlSum.Width = 119 - (5 - _FooterCount) * 20
        pnlSum.Height = 119 - (5 - _FooterCount) * 20

        ' This fit to the base panel replaces the fixed 876 by 560 set just above, so only the
        ' margins of 26 and 60 decide the final panel size.
        Me.pnlFill.Width = Me.pnlBase.Width - 26
        Me.pnlFill.Height = Me.pnlBase.Height - 60

        ' Footer rows from ROW_D_1 are shown while index plus one is within _FooterCount. With 3,
        ' for example, indexes 0 to 2 are visible. Both viewpoint layouts use the same rule.
        For j As Integer = Me.ROW_D_1 To Me.FpSpreadD.ActiveSheet.RowCount - 1
            Select Case _Disp
                Case 観点の位置.左側

                    Me.FpSpreadD.ActiveSheet.Rows(j).Visible = (j + 1 <= _FooterCount)

                Case 観点の位置.上側
                    Me.FpSpreadD.ActiveSheet.Rows(j).Visible = (j + 1 <= _FooterCount)

            End Select
        Next
        ' The right spread's footer columns follow the same visibility rule as the bottom spread's
        ' rows.
        For i As Integer = Me.COL_R_1 To Me.FpSpreadR.ActiveSheet.ColumnCount - 1
            Select Case _Disp
                Case 観点の位置.左側
                    Me.FpSpreadR.ActiveSheet.Columns(i).Visible = (i + 1 <= _FooterCount)

                Case 観点の位置.上側
                    Me.FpSpreadR.ActiveSheet.Columns(i).Visible = (i + 1 <= _FooterCount)


            End Select
        Next
        Select Case _Disp
            Case 観点の位置.左側

            Case 観点の位置.上側

        End Select

        '自動算出の初期値
        _HyoteiAutoFlg = GetHyoteiAutoFlg()

        '年間評価を表示するか否か
        _NenkanHyojiFlg = (C_CL.L_CL_INFO.FindData(G_ClassId).NenkanHyojiFlg <> 0)

        '年間ボタンの表示/非表示切り替え
        If G_Gaki = 9 Then

            ' Term value 9 switches the screen to the full-year panel and the full-year paste
            ' button image.
            Me.pnlNenkan.Visible = True
            Me.pnlGaki.Visible = False
            Me.btnPasteHyoka.ImageName = "B_年間評価の貼り付け"

        Else

            Me.pnlNenkan.Visible = False
            Me.pnlGaki.Visible = True
            ' The term panel is moved to where the full-year panel sits, so the two panels share
            ' one place on screen.
            Me.pnlGaki.Location = pnlNenkan.Location

            '学期表示
            Dim ClsSyGaki As TaldeLix.SY_GAKI = ComDB.DBGlobal.G_SY.L_SY_GAKI.FindData(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei, G_Gaki)
            ' The radio label uses the term name from the school's term setup (Gakisei) for the
            ' current G_Gaki.
            Me.rdbGakiNow.Text = ClsSyGaki.NmGaki & "のみ表示"


            Select Case _ExecMode
                Case 起動モード.通知表
                    '貼付ボタンの文字列
                    Me.btnPasteHyoka.ImageName = "B_評価の貼り付け"

                Case 起動モード.指導要録
                    '貼付ボタンの文字列
                    Me.btnPasteHyoka.ImageName = "B_テスト補助簿の評価を貼り付け"

            End Select

        End If

    End Sub

    ''' <summary>
    ''' カーソル移動制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ControlCursor()

        ' Select Case True takes the first radio button that is checked. If neither is checked,
        ' the Enter key direction stays as it was.
        Select Case True

            Case Me.rdbCursor1.Checked
                Me.FpSpreadGak.EnterKeyAction = ComSpread.ComSpread.移動方向.右

            Case Me.rdbCursor2.Checked
                Me.FpSpreadGak.EnterKeyAction = ComSpread.ComSpread.移動方向.下

        End Select

    End Sub
#End Region

#Region "キー制御処理"
#End Region

#Region "スプレッド制御処理"
#End Region

#Region "イベントの定義(Preview関連)"
#End Region

#Region "イベントの定義(ボタンクリック"

#End Region

#Region "共通関数"
    ''' <summary>
    ''' 表記する学期取得
    ''' </summary>
    ''' <param name="Page">EnumPage</param>
    ''' <returns>表記する学期</returns>
    ''' <remarks></remarks>
    Private Function GetSyoshikiGaki(ByVal Page As PRJ_TsutiSakusei.mdlDefine.EnumPage) As Integer

        ' Starts from the current term and falls back to term 1 when the page's report is set to
        ' 未使用. For example, with G_Gaki 2 and an unused learning page, the result is 1. Page
        ' values outside the four cases keep G_Gaki.
        GetSyoshikiGaki = G_Gaki

        Select Case Page

            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.通知表
                If G_Page(G_Nen).HYOSHI.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.未使用 Then
                    GetSyoshikiGaki = 1
                End If

            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.学習
                If G_Page(G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.未使用 Then
                    GetSyoshikiGaki = 1
                End If

            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.生活
                If G_Page(G_Nen).SEIKATSU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.未使用 Then
                    GetSyoshikiGaki = 1
                End If

            Case PRJ_TsutiSakusei.mdlDefine.EnumPage.終了式
                If G_Page(G_Nen).SYURYOSYO.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport.未使用 Then
                    GetSyoshikiGaki = 1
                End If

        End Select

    End Function

    ''' <summary>
    ''' 学期の刻み数
    ''' </summary>
    ''' <param name="Gaki">学期</param>
    ''' <returns>学期の刻み数</returns>
    ''' <remarks></remarks>
    Private Function GetGakDankai(ByVal Gaki As Integer) As Integer

        ' A column count of 1 in term slot 1 means list display. In that case the level count
        ' comes from the detail settings of the given term.
        If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
            '一覧表示

            Return G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(Gaki).Dankai

        Else
            ' Otherwise the term's column count is the level count, with 3 as the minimum. For
            ' example, 4 gives 4, while 1 or 2 give 3.
            If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(Gaki) <= 2 Then
                '初期値は３にする
                Return 3

            End If
            Return G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(Gaki)

        End If

    End Function

    ''' <summary>
    ''' 判定自動算出を行うかチェックする
    ''' </summary>
    ''' <returns>判定自動算出する = true  しない = false</returns>
    ''' <remarks></remarks>
    Private Function GetHyoteiAutoFlg() As Boolean

        ' In report-card mode the result stays False when the level setup fails the same test that
        ' hides the rating button. Otherwise one term record with AutoFlg equal to 1 is enough to
        ' return True.
        Dim AutoFlg As Boolean = False  'デフォルトは自動算出しない

        Select Case _ExecMode

            Case 起動モード.通知表     '年間モード

                If GetGakDankai(G_Gaki) > 3 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 3 Then
                   Return AutoFlg
                End If

                For Each c In C_TCN.L_TC_AYUMI_HYOTEI.FindList(G_Gaki)
                    If c.AutoFlg = 1 Then
                        AutoFlg = True
                        Exit For
                    End If
                Next

            Case 起動モード.指導要録   '指導要録

                ' Guidance-record mode does not check the level setup. It only looks for an
                ' AutoFlg equal to 1 in the term's guidance rating records.
                For Each c In C_TCN.L_TC_SIDO_HYOTEI.FindList(G_Gaki)
                    If c.AutoFlg = 1 Then
                        AutoFlg = True
                        Exit For
                    End If
                Next

        End Select

        Return AutoFlg

    End Function

    ''' <summary>
    ''' 評価記述欄の上部に印字する記号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKigoInfoP() As String

        ' Builds a legend of the form 【 記号の説明： Ａ＝label, Ｂ＝label … 】 from the labels S05 onward.
        ' PadLeft on an empty string gives that many padding characters, here null characters: 0
        ' before the opening bracket and 2 before each other part.
        Dim strbldr As New System.Text.StringBuilder

        Select Case _ExecMode

            Case 起動モード.通知表     '年間モード
                strbldr.Append("")
                strbldr.Append("".PadLeft(0, ControlChars.NullChar) & "【")
                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "記号の説明：")

                ' The number of symbols follows the term's level count: 5 gives A to E, 4 gives A
                ' to D, and any other value gives A to C. Only the last symbol has no trailing
                ' comma.
                Select Case GetGakDankai(G_Gaki)

                    Case 5
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｄ＝" & _TC_PRINT_DEFAULT.S08 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｅ＝" & _TC_PRINT_DEFAULT.S09 & "")

                    Case 4
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｄ＝" & _TC_PRINT_DEFAULT.S08 & "")

                    Case Else
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                        strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & "")

                End Select

                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "】")

            ' Guidance-record mode always lists three symbols, whatever the level setup is.
            Case 起動モード.指導要録   '指導要録
                strbldr.Append("")
                strbldr.Append("".PadLeft(0, ControlChars.NullChar) & "【")
                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "記号の説明：")
                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & "")
                strbldr.Append("".PadLeft(2, ControlChars.NullChar) & "】")

        End Select

        Return strbldr.ToString

    End Function

    ''' <summary>
    ''' 評価記述欄の上部に印字する記号
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetKigoInfoE() As String

        ' Same legend as GetKigoInfoP, but padded with ordinary spaces instead of null characters.
        ' The two must be changed together.
        Dim strbldr As New System.Text.StringBuilder

        Select Case _ExecMode

            Case 起動モード.通知表     '年間モード

                strbldr.Append("")
                strbldr.Append("".PadLeft(0, " "c) & "【")
                strbldr.Append("".PadLeft(2, " "c) & "記号の説明：")

                Select Case GetGakDankai(G_Gaki)

                    Case 5
                        strbldr.Append("".PadLeft(2, " "c) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｄ＝" & _TC_PRINT_DEFAULT.S08 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｅ＝" & _TC_PRINT_DEFAULT.S09 & "")

                    Case 4
                        strbldr.Append("".PadLeft(2, " "c) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｄ＝" & _TC_PRINT_DEFAULT.S08 & "")

                    Case Else
                        strbldr.Append("".PadLeft(2, " "c) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                        strbldr.Append("".PadLeft(2, " "c) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & "")

                End Select

                strbldr.Append("".PadLeft(2, " "c) & "】")

            Case 起動モード.指導要録    '指導要録
                strbldr.Append("")
                strbldr.Append("".PadLeft(0, " "c) & "【")
                strbldr.Append("".PadLeft(2, " "c) & "記号の説明：")
                strbldr.Append("".PadLeft(2, " "c) & "Ａ＝" & _TC_PRINT_DEFAULT.S05 & ",")
                strbldr.Append("".PadLeft(2, " "c) & "Ｂ＝" & _TC_PRINT_DEFAULT.S06 & ",")
                strbldr.Append("".PadLeft(2, " "c) & "Ｃ＝" & _TC_PRINT_DEFAULT.S07 & "")
                strbldr.Append("".PadLeft(2, " "c) & "】")

        End Select

        Return strbldr.ToString

    End Function
    ''' <summary>
    ''' 評価の取得
    ''' </summary>
    ''' <param name="JidoId">児童Id</param>
    ''' <param name="Gaki">学期</param>
    ''' <param name="SubjectCd">教科コード</param>
    ''' <param name="KantenCd">観点コード</param>
    ''' <returns>評価</returns>
    ''' <remarks></remarks>
    Private Function GetTestHyoka(ByVal JidoId As String, ByVal Gaki As Integer, ByVal SubjectCd As Integer, ByVal KantenCd As Integer)
        ' Returns String.Empty when no branch below finds a value. The function has no declared
        ' return type, so callers receive an Object.
        Dim hyoka As String = String.Empty

        If Not Is単元評価観点(KantenCd) Then
            '単元評価以外

            Dim SY_KANTEN As TaldeLix.SY_KANTEN = G_SY.L_SY_KANTEN.FindData(SubjectCd, KantenCd)
            ' Viewpoints flagged Is態度 take their grade from the score-helper ledger. Note that
            ' GetHyokaValue takes the term before the student, while PickupKanten takes the
            ' student first.
            If SY_KANTEN.Is態度 Then

                Dim jd As ComClass.JD_RESULT = C_CL.L_JD_TOKUTEN_HOJO.GetHyokaValue(Gaki, JidoId, SubjectCd, KantenCd)

                hyoka = jd.Hyoka

            Else
                ' The viewpoint is looked up again, and the unit-viewpoint lookup runs only when
                ' its converted code is not null or empty. Otherwise the grade stays empty.
                If Not String.IsNullOrEmpty(gfncEmptyCnvInt(G_SY.L_SY_KANTEN.FindData(SubjectCd, KantenCd).KantenCd)) Then

                    Dim jd As ComClass.JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.PickupKanten(C_CL, JidoId, Gaki, SubjectCd, KantenCd, False)

                    hyoka = jd.Hyoka

                End If
            End If
        Else
            '単元評価

            Dim tangenList As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN_HYOKA.PickupTangen(C_TCN, Gaki, SubjectCd, KantenCd)
            ' For unit-evaluation viewpoints, the units linked to the viewpoint are collected
            ' first and then combined into one grade for the student and term.
            Dim jd As ComClass.JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.TotalSubject(C_CL, JidoId, Gaki, SubjectCd, tangenList)

            hyoka = jd.Hyoka

        End If

        Return hyoka

    End Function

    ''' <summary>
    ''' 指定された評価を印字するための文字列を返します。
    ''' </summary>
    ''' <param name="prmHyoka">評価</param>
    ''' <returns>評価（印字用）</returns>
    ''' <remarks></remarks>
    Private Function PrintHyoka(ByVal prmHyoka As String) As String
        ' Maps the letters A to E onto the stored print labels S05 to S09. Any other value,
        ' including an empty one, prints as an empty string.
        Dim retVal As String = String.Empty

        Select Case prmHyoka
            Case "A"
                retVal = _TC_PRINT_DEFAULT.S05
            Case "B"
                retVal = _TC_PRINT_DEFAULT.S06
            Case "C"
                retVal = _TC_PRINT_DEFAULT.S07
            Case "D"
                retVal = _TC_PRINT_DEFAULT.S08
            Case "E"
                retVal = _TC_PRINT_DEFAULT.S09
        End Select

        Return retVal

    End Function

    ''' <summary>ComTenKey</summary>
    Protected Overrides Function GetTenkey() As System.Windows.Forms.Form

        ' Gives the base form the shared ten-key form held in _ComTenkey.
        Return _ComTenkey

    End Function

    ''' <summary>
    ''' The stored values are saved one higher in S10 by SetTC_PRINT_DEFAULT: 左側 is saved as "1" and
    ''' 上側 as "2".
    ''' </summary>
    Public Enum 観点の位置
        左側 = 0
        上側 = 1
    End Enum
#End Region

#Region "評価/観点クリア"

    ''' <summary>
    ''' 評価クリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub HyokaClear()
        ' Undo and redo history is cleared first, so the bulk clear cannot be undone into a mix of
        ' old and new states.
        Me.AllClearUndoRedo()
        ' The body range starts just after the third title row and column and stops six before the
        ' end, which leaves out the last five rows and columns. The save routines use the same
        ' range.
        For j As Integer = Me.ROW_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.RowCount - 6
            For i As Integer = Me.COL_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.ColumnCount - 6
                ' Only unlocked cells of the grade kind are cleared. SetHyoka with False updates
                ' each cell's state after its value is blanked.
                If Me.FpSpreadGak.ActiveSheet.Cells(j, i).Locked = False Then
                    If GetHyokaHyotei(j, i) = HYOKA_KBN Then
                        Me.FpSpreadGak.ActiveSheet.Cells(j, i).Value = String.Empty
                        Me.SetHyoka(j, i, False)
                    End If
                End If
            Next
        Next
        Select Case _Disp
            Case 観点の位置.左側
                ' The footer totals are rebuilt with -1, -1, using the routine for the current
                ' viewpoint layout.
                SetFooterInfoL(-1, -1)
            Case 観点の位置.上側
                SetFooterInfoU(-1, -1)
        End Select

        Me.Focus()
        ' The form gets focus first, then the grid is scrolled to its top-left and given focus
        ' again.
        Me.FpSpreadGak.CustomSetLeftTopCell(True)
        Me.FpSpreadGak.Focus()
    End Sub

    ''' <summary>
    ''' 判定 クリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub HyoteiClear()
        ' Same as HyokaClear, but it clears unlocked cells of the rating kind through SetHyotei.
        Me.AllClearUndoRedo()
        For j As Integer = Me.ROW_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.RowCount - 6
            For i As Integer = Me.COL_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.ColumnCount - 6
                If Me.FpSpreadGak.ActiveSheet.Cells(j, i).Locked = False Then
                    If GetHyokaHyotei(j, i) = HYOTEI_KBN Then
                        Me.FpSpreadGak.ActiveSheet.Cells(j, i).Value = String.Empty
                        Me.SetHyotei(j, i, False)
                    End If
                End If
            Next
        Next
        Select Case _Disp
            Case 観点の位置.左側
                SetFooterInfoL(-1, -1)
            Case 観点の位置.上側
                SetFooterInfoU(-1, -1)
        End Select

        Me.Focus()
        Me.FpSpreadGak.CustomSetLeftTopCell(True)
        Me.FpSpreadGak.Focus()
    End Sub

#End Region

#Region "保存処理"

    ''' <summary>
    ''' 共通文字DBへの保存
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_PRINT_DEFAULT()
        ' An empty TeacherId means no settings row has been loaded, so the print labels start as
        ' the plain letters A to E before the row is saved.
        If String.IsNullOrEmpty(_TC_PRINT_DEFAULT.TeacherId) Then
            _TC_PRINT_DEFAULT.S05 = "A"
            _TC_PRINT_DEFAULT.S06 = "B"
            _TC_PRINT_DEFAULT.S07 = "C"
            _TC_PRINT_DEFAULT.S08 = "D"
            _TC_PRINT_DEFAULT.S09 = "E"
        End If

        _TC_PRINT_DEFAULT.TeacherId = G_TeacherId

        Select Case _ExecMode
            Case 起動モード.通知表
                ' Each mode's settings are stored under its own title, so report-card and
                ' guidance-record screens keep separate options.
                _TC_PRINT_DEFAULT.Title = "F_AyumiL"

            Case 起動モード.指導要録
                _TC_PRINT_DEFAULT.Title = "F_SidoL"
        End Select

        '観点を左側に表示するか否か
        Select Case _Disp
            Case 観点の位置.左側
                _TC_PRINT_DEFAULT.S10 = "1"

            Case 観点の位置.上側
                _TC_PRINT_DEFAULT.S10 = "2"
        End Select

        'カーソル移動方向
        Select Case True
            Case Me.rdbCursor1.Checked
                ' Cursor direction is saved as "1" for right and "2" for down. If neither radio
                ' button is checked, the earlier value is kept.
                _TC_PRINT_DEFAULT.S11 = "1"

            Case Me.rdbCursor2.Checked
                _TC_PRINT_DEFAULT.S11 = "2"
        End Select

        '年間評価を表示するか否か
        If Me.chkDisp.Checked = True Then
            ' The full-year display checkbox is saved as "1" or "0" in S12.
            _TC_PRINT_DEFAULT.S12 = "1"
        Else
            _TC_PRINT_DEFAULT.S12 = "0"
        End If

        '共通文字DBへの保存
        G_TC.L_TC_PRINT_DEFAULT.SetData(_TC_PRINT_DEFAULT)

    End Sub

    ''' <summary>
    ''' JD_AYUMI_HYOKA/JD_AYUMI_HYOTEI/TC_GAKUSYU_HYOTEI/TC_GAKUSYU_YOSU_SAVEの保存(年間モード)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_AYUMI_HYOKA_HYOTEI()

        ' The teacher-side records are keyed by the displayed term from GetSyoshikiGaki, while the
        ' student records use G_Gaki. The two differ when the learning page is unused and the
        ' current term is not 1.
        Dim Gaki As Integer = GetSyoshikiGaki(PRJ_TsutiSakusei.mdlDefine.EnumPage.学習)

        For j As Integer = ROW_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.RowCount - 6
            For i As Integer = COL_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.ColumnCount - 6

                Dim JidoId As String = GetJidoId(j, i)
                Dim gaki_row As Integer = GetGaki(j, i)
                Dim SubjectCd As Integer = GetSubjectCd(j, i)
                Dim KantenCd As Integer = GetKantenCd(j, i)
                Dim hyokahyotei As Integer = GetHyokaHyotei(j, i)
                Dim kakuteiFlg As Boolean = GetKakuteiFlg(j, i)


                ' Cells whose row belongs to another term are skipped, so only the current term's
                ' entries are written. Locked cells inside that term are written too.
                If gaki_row = G_Gaki Then

                    Select Case hyokahyotei
                        Case HYOKA_KBN
                            '保存(評価)
                            'JD_AYUMI_HYOKA
                            Dim JD_AYUMI_HYOKA As JD_AYUMI_HYOKA = C_CL.L_JD_AYUMI_HYOKA.FindData(JidoId, G_Gaki, SubjectCd, KantenCd)
                            JD_AYUMI_HYOKA.JidoId = JidoId
                            JD_AYUMI_HYOKA.Gaki = G_Gaki
                            JD_AYUMI_HYOKA.SubjectCd = SubjectCd
                            JD_AYUMI_HYOKA.KantenCd = KantenCd
                            ' The grade is stored as the cell's text exactly as shown. The record
                            ' is fetched by its key first, and the key fields are set again before
                            ' SetData.
                            JD_AYUMI_HYOKA.Hyoka = Me.FpSpreadGak.ActiveSheet.Cells(j, i).Text

                            If kakuteiFlg Then
                                JD_AYUMI_HYOKA.KakuteiFlg = 1
                            Else
                                JD_AYUMI_HYOKA.KakuteiFlg = 0
                            End If
                            C_CL.L_JD_AYUMI_HYOKA.SetData(JD_AYUMI_HYOKA)

                            'TC_GAKUSYU_YOSU_SAVE
                            '評価観点項目(年間は算出用のため学習の時のみ行う)
                            Dim TC_GAKUSYU_YOSU_SAVE As TC_GAKUSYU_YOSU_SAVE = C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindData(Gaki, SubjectCd, KantenCd)
                            ' The confirmed flag just saved is copied onto the viewpoint record
                            ' for the displayed term and subject.
                            TC_GAKUSYU_YOSU_SAVE.KakuteiFlg = JD_AYUMI_HYOKA.KakuteiFlg

                        Case HYOTEI_KBN
                            '保存(判定)
                            'JD_AYUMI_HYOTEI
                            Dim JD_AYUMI_HYOTEI As JD_AYUMI_HYOTEI = C_CL.L_JD_AYUMI_HYOTEI.FindData(JidoId, G_Gaki, SubjectCd)
                            JD_AYUMI_HYOTEI.JidoId = JidoId
                            JD_AYUMI_HYOTEI.Gaki = G_Gaki
                            JD_AYUMI_HYOTEI.SubjectCd = SubjectCd
                            ' The rating text is converted to an integer through gfncNullDefInt
                            ' before it is stored.
                            JD_AYUMI_HYOTEI.Hyotei = gfncNullDefInt(Me.FpSpreadGak.ActiveSheet.Cells(j, i).Text)


                            ' When automatic calculation is on, the confirmed flag is left as it
                            ' was loaded, so a calculated rating keeps its existing state.
                            If _HyoteiAutoFlg = False Then
                                '自動算出はしないので、確定フラグを設定する
                                If kakuteiFlg Then
                                    JD_AYUMI_HYOTEI.KakuteiFlg = 1
                                Else
                                    JD_AYUMI_HYOTEI.KakuteiFlg = 0
                                End If
                            End If

                            C_CL.L_JD_AYUMI_HYOTEI.SetData(JD_AYUMI_HYOTEI)

                            'TC_GAKUSYU_HYOTEI
                            '教科の３観点まとめた評価（y）
                            Dim TC_GAKUSYU_HYOTEI As TC_GAKUSYU_HYOTEI = C_TCN.L_TC_GAKUSYU_HYOTEI.FindData(Gaki, SubjectCd)
                            ' The rating's confirmed flag is copied onto the teacher-side subject
                            ' rating record for the displayed term.
                            TC_GAKUSYU_HYOTEI.KakuteiFlg = JD_AYUMI_HYOTEI.KakuteiFlg
                    End Select
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' JD_SIDO_HYOKA/JD_SIDO_HYOTEIの保存(指導要録)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_SIDO_HYOKA_HYOTEI()
        ' Uses the same body range and current-term filter as the report-card save, but writes no
        ' confirmed flag and updates no teacher-side record.
        For j As Integer = ROW_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.RowCount - 6
            For i As Integer = COL_Title3 + 1 To Me.FpSpreadGak.ActiveSheet.ColumnCount - 6

                Dim JidoId As String = GetJidoId(j, i)
                Dim gaki_row As Integer = GetGaki(j, i)
                Dim SubjectCd As Integer = GetSubjectCd(j, i)
                Dim KantenCd As Integer = GetKantenCd(j, i)
                Dim hyokahyotei As Integer = GetHyokaHyotei(j, i)

                If gaki_row = G_Gaki Then

                    Select Case hyokahyotei
                        Case HYOKA_KBN
                            '評価(JD_SIDO_HYOKA)
                            Dim JD_SIDO_HYOKA As JD_SIDO_HYOKA = C_CL.L_JD_SIDO_HYOKA.FindData(JidoId, G_Gaki, SubjectCd, GetPKanten(KantenCd))
                            JD_SIDO_HYOKA.JidoId = JidoId
                            JD_SIDO_HYOKA.Gaki = G_Gaki
                            JD_SIDO_HYOKA.SubjectCd = SubjectCd
                            JD_SIDO_HYOKA.KantenCd = GetPKanten(KantenCd)
                            JD_SIDO_HYOKA.Hyoka = Me.FpSpreadGak.ActiveSheet.Cells(j, i).Text
                            C_CL.L_JD_SIDO_HYOKA.SetData(JD_SIDO_HYOKA)

                        Case HYOTEI_KBN
                            '評定(JD_SIDO_HYOTEI)
                            Dim JD_SIDO_HYOTEI As JD_SIDO_HYOTEI = C_CL.L_JD_SIDO_HYOTEI.FindData(JidoId, G_Gaki, SubjectCd)
                            JD_SIDO_HYOTEI.JidoId = JidoId
                            JD_SIDO_HYOTEI.Gaki = G_Gaki
                            JD_SIDO_HYOTEI.SubjectCd = SubjectCd
                            ' The rating text is converted with gfncNullDefInt, as in the
                            ' report-card save.
                            JD_SIDO_HYOTEI.Hyotei = gfncNullDefInt(Me.FpSpreadGak.ActiveSheet.Cells(j, i).Text)
                            C_CL.L_JD_SIDO_HYOTEI.SetData(JD_SIDO_HYOTEI)

                    End Select
                End If

            Next
        Next

    End Sub

#End Region

End Class
