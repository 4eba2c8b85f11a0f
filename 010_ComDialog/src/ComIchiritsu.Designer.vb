<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComIchiritsu
    Inherits ComControl.ComHimaSubFormA

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim VerticalScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim HorizontalScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim ComplexBorder1 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder2 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComplexBorder3 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComplexBorder4 As FarPoint.Win.ComplexBorder = New FarPoint.Win.ComplexBorder(New FarPoint.Win.ComplexBorderSide(System.Drawing.Color.Black))
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim SpreadKeyMap5 As FarPoint.Win.Spread.InputMap
        Dim SpreadKeyMap1 As FarPoint.Win.Spread.InputMap
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.rdbSelectSubject2 = New ComControl.ComRadioButton()
        Me.rdbSelectSubject1 = New ComControl.ComRadioButton()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.ComHimaSubPanel2 = New ComControl.ComHimaSubPanel()
        SpreadKeyMap5 = New FarPoint.Win.Spread.InputMap()
        SpreadKeyMap5.Parent = New FarPoint.Win.Spread.InputMap()
        SpreadKeyMap1 = New FarPoint.Win.Spread.InputMap()
        Me.pnlBottom.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.ComHimaSubPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 228)
        Me.pnlBottom.Size = New System.Drawing.Size(328, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(31, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(184, 16)
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, Ａ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(%以上)"
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.CellModified = False
        Me.FpSpread1.ClipboardPasteFlg = True
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpread1.EditCell = Nothing
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterMove = True
        Me.FpSpread1.ExcelPaste = False
        Me.FpSpread1.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.A列先頭
        Me.FpSpread1.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.A列先頭
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpread1.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.HorizontalScrollBar.Name = ""
        Me.FpSpread1.HorizontalScrollBar.Renderer = HorizontalScrollBarRenderer1
        Me.FpSpread1.HorizontalScrollBar.TabIndex = 0
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.LastExecActionH = ComSpread.ComSpread.最終セルアクション.A列最終
        Me.FpSpread1.LastExecActionV = ComSpread.ComSpread.最終セルアクション.A列最終
        Me.FpSpread1.Location = New System.Drawing.Point(20, 36)
        Me.FpSpread1.MoveCellAction = ComSpread.ComSpread.カーソル方向.Down
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PairSpread = Nothing
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpread1.PasteFromExcel = False
        Me.FpSpread1.PasteNextSpread = Nothing
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpread1.ScrollBarControl = True
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.SetContextMenu = True
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(142, 62)
        Me.FpSpread1.SubjectWordWrapEndRow = Nothing
        Me.FpSpread1.SubjectWordWrapPairMoveRow = -1
        Me.FpSpread1.SubjectWordWrapStaRow = Nothing
        Me.FpSpread1.TabIndex = 1
        Me.FpSpread1.TangenWordWrapEndColumn = Nothing
        Me.FpSpread1.TangenWordWrapStaColumn = Nothing
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = VerticalScrollBarRenderer1
        Me.FpSpread1.VerticalScrollBar.TabIndex = 1
        Me.FpSpread1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        SpreadKeyMap5.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Back, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke("="c), FarPoint.Win.Spread.SpreadActions.StartEditingFormula)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.V, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.X, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopy)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardCut)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Insert, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.ClipboardPasteAll)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F4, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.ShowSubEditor)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Space, System.Windows.Forms.Keys.Shift), FarPoint.Win.Spread.SpreadActions.SelectRow)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Z, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Undo)
        SpreadKeyMap5.Parent.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Y, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.Redo)
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, SpreadKeyMap5)
        SpreadKeyMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomAction")
        Me.FpSpread1.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, SpreadKeyMap1)
        Me.FpSpread1.SetViewportTopRow(0, 0, 2)
        Me.FpSpread1.SetActiveViewport(0, -1, 0)
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpread1_Sheet1.ColumnCount = 2
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.RowCount = 2
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Border = ComplexBorder1
        TextCellType1.Multiline = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).CellType = TextCellType1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "Ａ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(%以上)"
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Border = ComplexBorder2
        TextCellType2.Multiline = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).CellType = TextCellType2
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "Ｂ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(%以上)"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Border = ComplexBorder3
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 100.0R
        NumberCellType1.MinimumValue = 0.0R
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).CellType = NumberCellType1
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Border = ComplexBorder4
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 100.0R
        NumberCellType2.MinimumValue = 0.0R
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).CellType = NumberCellType2
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).TabStop = True
        Me.FpSpread1_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpread1_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 70.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 70.0!
        Me.FpSpread1_Sheet1.FrozenRowCount = 2
        Me.FpSpread1_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.Rows.Get(0).Height = 40.0!
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'rdbSelectSubject2
        '
        Me.rdbSelectSubject2.AutoSize = True
        Me.rdbSelectSubject2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbSelectSubject2.Location = New System.Drawing.Point(183, 36)
        Me.rdbSelectSubject2.Name = "rdbSelectSubject2"
        Me.rdbSelectSubject2.Size = New System.Drawing.Size(73, 19)
        Me.rdbSelectSubject2.TabIndex = 1
        Me.rdbSelectSubject2.Text = "全教科"
        Me.rdbSelectSubject2.UseVisualStyleBackColor = True
        '
        'rdbSelectSubject1
        '
        Me.rdbSelectSubject1.AutoSize = True
        Me.rdbSelectSubject1.Checked = True
        Me.rdbSelectSubject1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.rdbSelectSubject1.Location = New System.Drawing.Point(20, 36)
        Me.rdbSelectSubject1.Name = "rdbSelectSubject1"
        Me.rdbSelectSubject1.Size = New System.Drawing.Size(153, 19)
        Me.rdbSelectSubject1.TabIndex = 0
        Me.rdbSelectSubject1.TabStop = True
        Me.rdbSelectSubject1.Text = "現在表示中の教科"
        Me.rdbSelectSubject1.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeValue = CType(1, Short)
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.FpSpread1)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 109)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(328, 113)
        Me.ComHimaSubPanel1.TabIndex = 6
        Me.ComHimaSubPanel1.Title = "評価基準"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.黄
        '
        'ComHimaSubPanel2
        '
        Me.ComHimaSubPanel2.ArrangeType = ComControl.ComHimaSubPanel.整列.横
        Me.ComHimaSubPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbSelectSubject2)
        Me.ComHimaSubPanel2.Controls.Add(Me.rdbSelectSubject1)
        Me.ComHimaSubPanel2.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel2.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel2.Name = "ComHimaSubPanel2"
        Me.ComHimaSubPanel2.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel2.Size = New System.Drawing.Size(328, 65)
        Me.ComHimaSubPanel2.TabIndex = 7
        Me.ComHimaSubPanel2.Title = "範囲の選択"
        Me.ComHimaSubPanel2.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.黄
        '
        'ComIchiritsu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(336, 296)
        Me.Controls.Add(Me.ComHimaSubPanel2)
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Name = "ComIchiritsu"
        Me.Tag = ""
        Me.Text = "全学期・全観点一括設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.黄
        Me.TitleString = "全学期・全観点一括設定"
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel2, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel2.ResumeLayout(False)
        Me.ComHimaSubPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents rdbSelectSubject2 As ComControl.ComRadioButton
    Friend WithEvents rdbSelectSubject1 As ComControl.ComRadioButton
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel

End Class
