' Lays out the form's single spread sheet in one of two shapes and resets the controls that feed
' it. SpreadInitialize1 builds the per-term layout: one block per entry of L_Subject, with a
' header row, four content rows and a spacer row between blocks. SpreadInitialize2 builds the
' annual layout: two frozen header rows, then three rows per subject, with term columns filled
' from the term master for the current term system. Both start with Reset, so either can replace
' the other's layout, and both read chkDisp3 and cmbAvgType to decide whether an average column
' and an average-marker legend appear. The remaining methods load the viewpoint master into
' L_FX_KANTEN, switch panels by the selected term, and blank the text and chart images held in
' L_Controls before new data is written.
Partial Public Class F_CHARTSINDAN
    Inherits ComControl.ComHimaFormC

#Region "メンバー"

    '観点ごとのグラフ

    '学期グラフドロップ時の行列取得用
    '所有してる学期の科目だけのリスト

#End Region

#Region "学期Spread初期化"
    ''' <summary>
    ''' 学期Spread初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadInitialize1()

        ' Reset clears whatever layout was there before, including the other method's spans,
        ' frozen rows and cell types, so every setting below starts from an empty sheet.
        FpSpread1.Reset()
        '生徒変更・科目移動時にセルにフォーカスイン・アウトがあるのを回避
        FpSpread1.TabStop = False
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(1)
        ' Fixed widths total 110+45+45+45+140+300 = 685, and the sheet gets no horizontal scroll
        ' bar in this layout.
        FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never

        'Spread行固定、列固定数指定
        With FpSpread1_Sheet1

            ' Nothing is frozen, because each subject block carries its own header row instead of
            ' one shared header at the top.
            .FrozenRowCount = 0
            .FrozenColumnCount = 0

            ' Five rows per subject plus one spacer between adjacent subjects and none after the
            ' last; for 3 subjects this is 3*5 + 2 = 17 rows, which matches the loop advancing ROW
            ' by 6 and skipping the final spacer.
            .RowCount = L_Subject.Count * 5 + (L_Subject.Count - 1)
            .ColumnCount = 6

            '幅を指定
            .Columns(0).Width = 110.0F
            .Columns(1).Width = 45.0F
            .Columns(2).Width = 45.0F
            .Columns(3).Width = 45.0F
            .Columns(4).Width = 140.0F
            .Columns(5).Width = 300.0F

            ' When the average column is not shown, column 0 grows by 45 while the 45-wide column
            ' 3 is hidden, so the visible width stays at 685.
            If chkDisp3.Checked Then
                .Columns(0).Width = 110.0F
            Else
                .Columns(0).Width = 155.0F
                .Columns(3).Visible = False
            End If

            'テーブルに書き込み
            Dim ROW As Integer = 0

            '全教科文まわす
            For i As Integer = 0 To L_Subject.Count - 1

                '教科名
                FpSpread1.CustomCellSetText(ROW, 0, ROW, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Disable, True, False)

                '評価
                FpSpread1.CustomCellSetText(ROW, 2, ROW, 3, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Disable, True, False)

                '学習の様子（観点別）
                FpSpread1.CustomCellSetText(ROW, 5, ROW, 5, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Disable, True, False)

                '数値縦結合
                FpSpread1.CustomCellSetText(ROW + 1, 0, ROW + 4, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)

                '塗りつぶし枠
                FpSpread1.CustomCellSetText(ROW + 1, 1, ROW + 4, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Disable, True, False)

                '塗りつぶし枠数値書式
                FpSpread1.CustomCellSetText(ROW + 1, 2, ROW + 4, 3, FarPoint.Win.Spread.CellHorizontalAlignment.Right, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11, FontStyle.Regular, ImeMode.Disable, True, False)

                'グラフ表示
                For ShowItem As Integer = 1 To 4
                    ' Rows ROW+1, ROW+2 and ROW+4 of column 4 get graph cells; row ROW+3 is left
                    ' for the image cell set just after the loop.
                    If ShowItem = 3 Then Continue For

                    '折れ線グラフ設定
                    Dim GakiExcelCell As New ComSpread.GraphCellType
                    ' A new cell type object is created for each cell, so each graph cell carries
                    ' its own settings.
                    GakiExcelCell.ShowClassAverage = True

                    FpSpread1_Sheet1.Cells(ROW + ShowItem, 4).CellType = GakiExcelCell
                Next

                'イメージ設定
                Dim Image As New FarPoint.Win.Spread.CellType.ImageCellType
                FpSpread1_Sheet1.Cells(ROW + 3, 4).CellType = Image

                '観点名称結合
                FpSpread1.CustomCellSetText(ROW + 1, 5, ROW + 4, 5, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 8.25, FontStyle.Regular, ImeMode.Disable, True, False)

                '到達率グラフヘッダー
                Dim CellRichText As New FarPoint.Win.Spread.CellType.RichTextCellType
                ' Multiline lets the two-line header built below show both lines when chkDisp3 is
                ' checked.
                CellRichText.Multiline = True
                '-------------------------
                '文字サイズ
                '-------------------------
                FpSpread1_Sheet1.Cells(ROW, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 10, FontStyle.Regular)
                FpSpread1_Sheet1.Cells(ROW, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                FpSpread1_Sheet1.Cells(ROW, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                FpSpread1_Sheet1.Cells(ROW, 4).CellType = CellRichText
                FpSpread1_Sheet1.Cells(ROW, 4).Locked = True
                FpSpread1_Sheet1.Cells(ROW, 4).TabStop = False

                '到達率見出し
                '-------------------------
                '文字サイズ
                '-------------------------
                Dim GraphHead As String = String.Empty
                ' The RichTextBox is used only to produce formatted RTF for the header cell and is
                ' disposed as soon as its Rtf string has been read.
                Using RTB As New System.Windows.Forms.RichTextBox
                    If chkDisp3.Checked = True Then

                        ' The offsets used below depend on this exact text: the six title
                        ' characters sit at 0 to 5, the line break counts as one character at 6 as
                        ' the RichTextBox stores it, the marker ▼ is at 7, a space at 8 and = at
                        ' 9.
                        RTB.Text = "到達率グラフ" & vbCrLf & "▼ =" & cmbAvgType.Text & "平均到達率"

                        RTB.SelectionStart = 0
                        RTB.SelectionLength = 6
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("ＭＳ ゴシック", 10)

                        ' Only the ▼ marker is colored orange.
                        RTB.SelectionStart = 7
                        RTB.SelectionLength = 1
                        RTB.SelectionColor = Color.Orange
                        RTB.SelectionFont = New Font("ＭＳ ゴシック", 9)

                        ' The = sign is set to black at size 9; the average type name and the
                        ' words after it are given no formatting here.
                        RTB.SelectionStart = 9
                        RTB.SelectionLength = 1
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("ＭＳ ゴシック", 9)
                    Else

                        RTB.Text = "到達率グラフ"

                        RTB.SelectionStart = 0
                        RTB.SelectionLength = 6
                        RTB.SelectionColor = Color.Black
                        RTB.SelectionFont = New Font("ＭＳ ゴシック", 10)
                    End If
                    ' The RTF string is written into the rich text cell of column 4 further down,
                    ' so its colors and sizes show in the sheet.
                    GraphHead = RTB.Rtf
                End Using

                '対象の教科リスト格納位置を求める
                '教科Control List保持位置と一致していなければならない（本来）
                Dim DaisyoSubject As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(L_Subject(i))
                '教科名
                FpSpread1_Sheet1.Cells(ROW, 0).Value = DaisyoSubject.SubjectNm
                '観点ヘッダー-------------------------------------
                '評価
                FpSpread1_Sheet1.Cells(ROW, 1).Value = "評価"
                '到達率
                FpSpread1_Sheet1.Cells(ROW, 2).Value = "到達率"
                '平均
                If chkDisp3.Checked = True Then
                    ' The average header shows the selected average type on one line and 平均 on the
                    ' next; when the column is hidden it is left blank.
                    FpSpread1_Sheet1.Cells(ROW, 3).Value = cmbAvgType.Text & vbCrLf & "平均"
                Else
                    FpSpread1_Sheet1.Cells(ROW, 3).Value = String.Empty
                End If
                '到達率グラフ。
                FpSpread1_Sheet1.Cells(ROW, 4).Value = GraphHead
                '観点別学習表示
                FpSpread1_Sheet1.Cells(ROW, 5).Value = "学習の様子（観点別）"
                '------------------------------------------------------------------------------------------
                'ヘッダー
                FpSpread1_Sheet1.Rows(ROW + 0).Height = 38.0F

                '背景色設定------------------------------------------------------------------
                FpSpread1_Sheet1.Rows(ROW + 0).BackColor = Color.FromArgb(245, 240, 220)

                '評価行変更
                FpSpread1_Sheet1.Rows(ROW + 1).Height = 46.0F
                ' Row ROW+3 is lower than the other content rows because it holds the image cell
                ' instead of a graph.
                FpSpread1_Sheet1.Rows(ROW + 2).Height = 46.0F
                FpSpread1_Sheet1.Rows(ROW + 3).Height = 34.0F
                FpSpread1_Sheet1.Rows(ROW + 4).Height = 46.0F

                ' In the last content row, column 0 spans columns 0 to 3.
                FpSpread1_Sheet1.Cells(ROW + 4, 0).ColumnSpan = 4
                '罫線
                FpSpread1.CustomCellSetLineOnly(ROW, 0, ROW + 4, 5, Color.Black, 1, True, True, True, True)

                '最後の行の下に空白行はいらない
                '空白行設定
                If i <> L_Subject.Count - 1 Then
                    ' Row ROW+5 is the spacer before the next block; for the last subject the row
                    ' count leaves no such row, so the If keeps the index inside the sheet.
                    FpSpread1_Sheet1.Rows(ROW + 5).Height = 15.0F
                End If

                ' With 3 subjects the header rows fall at 0, 6 and 12.
                ROW += 5 + 1

            Next i

        End With

    End Sub
#End Region

#Region "年間統合Spread初期化"
    ''' <summary>
    ''' 年間統合Spread初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadInitialize2()


        FpSpread1.Reset()
        '生徒変更・科目移動時にセルにフォーカスイン・アウトがあるのを回避
        FpSpread1.TabStop = False
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(1)
        ' Widths here total 28+88+4*25+4*119+468 = 1160, so a scroll bar can appear; the six
        ' frozen columns (216 wide) stay in view while the graph and evaluation columns scroll.
        FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded

        With FpSpread1_Sheet1

            '年学統合用固定行数クリア
            .FrozenRowCount = 2
            '行数設定
            .RowCount = L_Subject.Count * 3 + 2
            .ColumnCount = 11
            .FrozenColumnCount = 6

            '幅指定
            .Columns(0).Width = 28.0F
            .Columns(1).Width = 88.0F
            .Columns(2).Width = 25.0F
            .Columns(3).Width = 25.0F
            .Columns(4).Width = 25.0F
            .Columns(5).Width = 25.0F
            .Columns(6).Width = 119.0F
            .Columns(7).Width = 119.0F
            .Columns(8).Width = 119.0F
            .Columns(9).Width = 119.0F
            .Columns(10).Width = 468.0F

            'ヘッダー書き込み
            FpSpread1.CustomCellSetText(0, 0, 1, 10, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)

            .Cells(0, 0).Value = "教科"
            .Cells(0, 0).RowSpan = 2
            .Cells(0, 1).Value = "観点"
            .Cells(0, 1).RowSpan = 2
            .Cells(0, 2).Value = "学期"
            .Cells(0, 2).ColumnSpan = 3

            ' Term short names go into row 1, starting at column 2 and moving one column per term
            ' in the order the term list returns them; the 学期 heading above spans columns 2 to 4
            ' and column 5 holds the annual heading.
            Dim iCol As Integer = 2
            For Each Gaki As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                FpSpread1_Sheet1.Cells(1, iCol).Value = Gaki.NmGakiOmit1
                iCol += 1
            Next
            .Cells(0, 5).Value = "年間"
            .Cells(0, 5).RowSpan = 2
            '----------------------------
            '到達率グラフヘッダー
            '----------------------------
            Dim CellRichText As New FarPoint.Win.Spread.CellType.RichTextCellType
            CellRichText.Multiline = True
            '-------------------------
            '文字サイズ
            '-------------------------
            FpSpread1_Sheet1.Cells(0, 6).Font = New System.Drawing.Font("ＭＳ ゴシック", 9, FontStyle.Regular)
            FpSpread1_Sheet1.Cells(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            FpSpread1_Sheet1.Cells(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

            FpSpread1_Sheet1.Cells(0, 6).CellType = CellRichText
            FpSpread1_Sheet1.Cells(0, 6).Locked = True
            FpSpread1_Sheet1.Cells(0, 6).TabStop = False
            '----------------------------
            '到達率
            '観点別学習表示
            Dim GraphHead As String = String.Empty
            Using RTB As New System.Windows.Forms.RichTextBox
                If chkDisp3.Checked = True Then
                    '-------------------------
                    '文字サイズ
                    '-------------------------
                    RTB.Text = "到達率グラフ" & "　　　　" & "▼ =" & cmbAvgType.Text & "平均到達率"

                    RTB.SelectionStart = 0
                    RTB.SelectionLength = 6
                    RTB.SelectionColor = Color.Black
                    RTB.SelectionFont = New Font("ＭＳ ゴシック", 9)

                    ' Title at 0 to 5, spaces at 6 to 9, the ▼ marker at 10 in orange, a space at
                    ' 11 and the = sign at 12.
                    RTB.SelectionStart = 10
                    RTB.SelectionLength = 1
                    RTB.SelectionColor = Color.Orange
                    RTB.SelectionFont = New Font("ＭＳ ゴシック", 9)

                    RTB.SelectionStart = 12
                    RTB.SelectionLength = 1
                    RTB.SelectionColor = Color.Black
                    RTB.SelectionFont = New Font("ＭＳ ゴシック", 9)
                Else

                    RTB.Text = "到達率グラフ"

                    RTB.SelectionStart = 0
                    RTB.SelectionLength = 6
                    RTB.SelectionColor = Color.Black
                    RTB.SelectionFont = New Font("ＭＳ ゴシック", 9)
                End If

                GraphHead = RTB.Rtf
            End Using
            '到達率
            FpSpread1_Sheet1.Cells(0, 6).Value = GraphHead
            ' The graph header spans columns 6 to 9, above one column per term name and the annual
            ' column written into row 1.
            FpSpread1_Sheet1.Cells(0, 6).ColumnSpan = 4

            iCol = 6
            ' Full term names fill row 1 from column 6, and column 9 is then set to 年間.
            For Each Gaki As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                FpSpread1_Sheet1.Cells(1, iCol).Value = Gaki.NmGaki
                iCol += 1
            Next
            FpSpread1_Sheet1.Cells(1, 9).Value = "年間"

            '到達率グラフ。
            FpSpread1_Sheet1.Cells(0, 10).Value = "観点別総合評価（年間）"
            FpSpread1_Sheet1.Cells(0, 10).RowSpan = 2


            'ヘッダー部分設定
            FpSpread1_Sheet1.Rows(0).Height = 27.0F
            FpSpread1_Sheet1.Rows(1).Height = 27.0F

            FpSpread1_Sheet1.Rows(0).BackColor = Color.FromArgb(245, 240, 220)
            FpSpread1_Sheet1.Rows(1).BackColor = Color.FromArgb(245, 240, 220)

            ' Subject blocks start below the two frozen header rows.
            Dim ROW As Integer = 2
            For iSubject As Integer = 0 To L_Subject.Count - 1

                '結合
                FpSpread1.CustomCellSetText(ROW, 0, ROW, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                ' The subject name cell spans all three rows of its block.
                FpSpread1_Sheet1.Cells(ROW, 0).RowSpan = 3
                'テーブルに書き込み
                FpSpread1.CustomCellSetText(ROW, 1, ROW + 2, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpread1.CustomCellSetText(ROW, 2, ROW + 2, 5, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                ' The first two rows of each block get graph cells in columns 6 to 9 with a
                ' smaller mark size; the third row gets image cells in the same columns.
                For LineRow As Integer = 0 To 2 - 1
                    For Col As Integer = 0 To 4 - 1
                        Dim RowCell As New ComSpread.GraphCellType
                        '各要素サイズを小さく
                        RowCell.ClassMarkSize = 2
                        '学年平均表示
                        RowCell.ShowClassAverage = True
                        FpSpread1_Sheet1.Cells(ROW + LineRow, Col + 6).CellType = RowCell
                    Next
                Next
                For Col As Integer = 0 To 4 - 1
                    'イメージ設定
                    Dim Image As New FarPoint.Win.Spread.CellType.ImageCellType
                    FpSpread1_Sheet1.Cells(ROW + 2, Col + 6).CellType = Image
                Next
                '観点別総合評価
                FpSpread1.CustomCellSetText(ROW, 10, ROW, 10, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Top, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 9, FontStyle.Regular, ImeMode.Disable, True, False)
                ' The overall evaluation cell in column 10 spans the three rows of the subject
                ' block.
                FpSpread1_Sheet1.Cells(ROW, 10).RowSpan = 3

                '科目名
                '教科マスターに該当IDがあればそれに置き換え
                Dim DaisyoSubject As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(L_Subject(iSubject))
                FpSpread1_Sheet1.Cells(ROW, 0).Value = DaisyoSubject.SubjectNm

                '科目　背景塗りつぶし
                FpSpread1_Sheet1.Cells(ROW, 0).BackColor = Color.FromArgb(245, 240, 220)


                '縦幅
                FpSpread1_Sheet1.Rows(ROW + 0).Height = 27.0F
                FpSpread1_Sheet1.Rows(ROW + 1).Height = 27.0F
                FpSpread1_Sheet1.Rows(ROW + 2).Height = 27.0F

                ' Each subject takes exactly three rows, matching the row count set earlier.
                ROW += 3

            Next

            '罫線
            FpSpread1.CustomCellSetLineOnly(0, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)


        End With

    End Sub

#End Region

#Region "観点マスター取得"
    Private Sub GetKantenMaster()

        ' The connection is closed in the Finally block, so it is released even if loading the
        ' list throws; the exception still reaches the caller.
        Dim DB As New ComLib.DB.clsDB

        Try

            '観点マスターから全てを持ってくる。
            DB.Connect(ComShare.GL.Path.P_FixPass, False)
            ' The whole viewpoint master for the year in G_Nen is loaded into L_FX_KANTEN,
            ' replacing any earlier list.
            L_FX_KANTEN = New ComTangen.LIST_FX_KANTEN(DB, ComShare.GL.clsGlobal.G_Nen)

        Finally
            DB.DisConnect(True)
        End Try

    End Sub
#End Region

    Private Sub SetControlVisible()

        ' Layout is suspended so several visibility changes are applied in one layout pass at
        ' ResumeLayout.
        Me.SuspendLayout()

        '年間表示の時
        If cmbGaki.SelectedValue = 9 Then
            chkDisp1.Visible = False
            lblInfo1.Visible = True

        Else
            '学期の時
            chkDisp1.Visible = True
            ' The term summary panel is shown only while chkDisp1 is unchecked.
            pnlGakkiSougo.Visible = Not chkDisp1.Checked
            lblInfo1.Visible = False

            If chkDisp1.Checked = True AndAlso pnlGakki.AutoScroll = False Then
            End If

        End If

        Me.ResumeLayout(True)

    End Sub

#Region "学期グラフ用コントロール内テキストを全クリア"
    ''' <summary>
    ''' 全コントロール内テキストを全クリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearGakiControlText()

        ' Every subject entry in L_Controls is reset: each viewpoint's name, evaluation and
        ' learning text, then the subject's summary text and chart image.
        For Each SingleSubject As SubjectControls In L_Controls

            For Each SingleKanten As KantenControls In SingleSubject.KantenControls

                SingleKanten.KantenName.Text = ""
                SingleKanten.Hyoka.Text = ""
                SingleKanten.Gakusyu.Text = ""

            Next

            SingleSubject.Sohyo.Text = ""

            '空けとかないと前のデータで上書きされる
            SingleSubject.GakiChart.Image = Nothing

        Next

    End Sub
#End Region

#Region "年間統合用コントロール内テキスト"
    Private Sub ClearNenkanControlText()

        For Each SingleSubject As SubjectControls In L_Controls

            ' The annual clear walks the NenkanControls of each subject instead of the per-term
            ' KantenControls.
            For Each SingleKanten As NenkanControls In SingleSubject.NenkanControls

                SingleKanten.KantenName.Text = ""

                ' Evaluation boxes are cleared by their array length, so this works for any number
                ' of terms.
                For CountH As Integer = 0 To SingleKanten.Hyoka.Length - 1
                    SingleKanten.Hyoka(CountH).Text = ""
                Next

            Next

            For CountChart As Integer = 0 To SingleSubject.NenkanChart.Length - 1
                '空けとかないと前のデータで上書きされる
                SingleSubject.NenkanChart(CountChart).Image = Nothing
            Next
            ' The subject's annual evaluation text is cleared after its charts, so no text from
            ' the previous student remains.
            SingleSubject.NenkanHyoka.Text = ""

        Next

    End Sub
#End Region

End Class
