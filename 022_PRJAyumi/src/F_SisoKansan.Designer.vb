<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SisoKansan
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
        Dim FpSpreadHyo_ScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim FpSpreadHyo_ScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim InputMap2 As FarPoint.Win.Spread.InputMap
        Dim InputMap1 As FarPoint.Win.Spread.InputMap
        Dim LineBorder7 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder5 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.Black)
        Dim LineBorder6 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim LineBorder10 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.WindowFrame)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SisoKansan))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FpSpreadHyo = New ComSpread.ComSpread()
        Me.FpSpreadHyo_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnFncAll = New ComControl.ComButton()
        InputMap1 = New FarPoint.Win.Spread.InputMap()
        InputMap2 = New FarPoint.Win.Spread.InputMap()
        Me.pnlBottom.SuspendLayout()
        CType(Me.FpSpreadHyo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpreadHyo_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 461)
        Me.pnlBottom.Size = New System.Drawing.Size(557, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(146, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(299, 16)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(31, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(359, 45)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "領域別評価をしている教科があります。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "領域別のABCをA=3点，B=2点，C=1点に換算して，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その平均点で観点別の評価を算出します。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FpSpreadHyo
        '
        Me.FpSpreadHyo.AccessibleDescription = "FpSpreadHyo, Sheet1, Row 0, Column 0, 評定"
        Me.FpSpreadHyo.AllowUserToTouchZoom = False
        Me.FpSpreadHyo.AllowUserZoom = False
        Me.FpSpreadHyo.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpreadHyo.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpreadHyo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpreadHyo.CellModified = False
        Me.FpSpreadHyo.ClipboardPasteFlg = True
        Me.FpSpreadHyo.ColumnsFromExcel = 2
        Me.FpSpreadHyo.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadHyo.DownKeyAction = ComSpread.ComSpread.移動方向.次
        Me.FpSpreadHyo.EditCell = Nothing
        Me.FpSpreadHyo.EditModePermanent = True
        Me.FpSpreadHyo.EditModeReplace = True
        Me.FpSpreadHyo.EnterKeyAction = ComSpread.ComSpread.移動方向.下
        Me.FpSpreadHyo.EnterMove = True
        Me.FpSpreadHyo.ExcelPaste = False
        Me.FpSpreadHyo.FirstExecActionH = ComSpread.ComSpread.先頭セルアクション.基準行
        Me.FpSpreadHyo.FirstExecActionV = ComSpread.ComSpread.先頭セルアクション.基準行
        Me.FpSpreadHyo.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpreadHyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.FpSpreadHyo.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadHyo.HorizontalScrollBar.Name = ""
        Me.FpSpreadHyo.HorizontalScrollBar.Renderer = FpSpreadHyo_ScrollBarRenderer1
        Me.FpSpreadHyo.HorizontalScrollBar.TabIndex = 0
        Me.FpSpreadHyo.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpreadHyo.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo.LastExecActionH = ComSpread.ComSpread.最終セルアクション.基準行
        Me.FpSpreadHyo.LastExecActionV = ComSpread.ComSpread.最終セルアクション.基準行
        Me.FpSpreadHyo.Location = New System.Drawing.Point(55, 117)
        Me.FpSpreadHyo.MoveCellAction = ComSpread.ComSpread.カーソル方向.上
        Me.FpSpreadHyo.Name = "FpSpreadHyo"
        Me.FpSpreadHyo.PairSpread = Nothing
        Me.FpSpreadHyo.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Disabled
        Me.FpSpreadHyo.PasteFromExcel = True
        Me.FpSpreadHyo.PasteNextSpread = Nothing
        Me.FpSpreadHyo.RetainSelectionBlock = False
        Me.FpSpreadHyo.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpreadHyo.ScrollBarControl = True
        Me.FpSpreadHyo.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpreadHyo.SetContextMenu = True
        Me.FpSpreadHyo.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpreadHyo_Sheet1})
        Me.FpSpreadHyo.ShiftTabKeyAction = ComSpread.ComSpread.移動方向.左
        Me.FpSpreadHyo.ShowGrippersInEditingStatus = False
        Me.FpSpreadHyo.Size = New System.Drawing.Size(452, 277)
        Me.FpSpreadHyo.SubjectWordWrapEndRow = Nothing
        Me.FpSpreadHyo.SubjectWordWrapPairMoveRow = -1
        Me.FpSpreadHyo.SubjectWordWrapStaRow = Nothing
        Me.FpSpreadHyo.TabIndex = 6
        Me.FpSpreadHyo.TabKeyAction = ComSpread.ComSpread.移動方向.右
        Me.FpSpreadHyo.TangenWordWrapEndColumn = Nothing
        Me.FpSpreadHyo.TangenWordWrapStaColumn = Nothing
        Me.FpSpreadHyo.UpKeyAction = ComSpread.ComSpread.移動方向.上
        Me.FpSpreadHyo.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpreadHyo.VerticalScrollBar.Name = ""
        Me.FpSpreadHyo.VerticalScrollBar.Renderer = FpSpreadHyo_ScrollBarRenderer2
        Me.FpSpreadHyo.VerticalScrollBar.TabIndex = 5
        Me.FpSpreadHyo.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        InputMap1.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.C, System.Windows.Forms.Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCopyAsStringSkipHidden)
        Me.FpSpreadHyo.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap1)
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Return, System.Windows.Forms.Keys.None), "CustomSimpleActionNextEnter")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.None), "CustomSimpleActionNextDown")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.None), "CustomSimpleActionNextUp")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.None), "CustomSimpleActionNextTab")
        InputMap2.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.Tab, System.Windows.Forms.Keys.Shift), "CustomSimpleActionNextShiftTab")
        Me.FpSpreadHyo.SetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused, FarPoint.Win.Spread.OperationMode.Normal, InputMap2)
        Me.FpSpreadHyo.SetViewportLeftColumn(0, 0, 1)
        Me.FpSpreadHyo.SetViewportTopRow(0, 0, 1)
        Me.FpSpreadHyo.SetActiveViewport(0, -1, -1)
        '
        'FpSpreadHyo_Sheet1
        '
        Me.FpSpreadHyo_Sheet1.Reset()
        Me.FpSpreadHyo_Sheet1.SheetName = "Sheet1"
        Me.FpSpreadHyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.FpSpreadHyo_Sheet1.ColumnCount = 5
        Me.FpSpreadHyo_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadHyo_Sheet1.RowCount = 1
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Border = LineBorder7
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).Value = "教科"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Border = LineBorder4
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).Value = "領域"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Border = LineBorder5
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).Value = "観点"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Border = LineBorder6
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).Value = "A"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Border = LineBorder10
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Bold)
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(110, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(75, Byte), Integer))
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Locked = True
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).TabStop = False
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).Value = "B"
        Me.FpSpreadHyo_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.FpSpreadHyo_Sheet1.ColumnFooter.RowCount = 0
        Me.FpSpreadHyo_Sheet1.ColumnHeader.Visible = False
        Me.FpSpreadHyo_Sheet1.Columns.Get(0).Width = 70.0!
        Me.FpSpreadHyo_Sheet1.Columns.Get(1).Width = 100.0!
        Me.FpSpreadHyo_Sheet1.Columns.Get(2).Width = 160.0!
        Me.FpSpreadHyo_Sheet1.FrozenColumnCount = 1
        Me.FpSpreadHyo_Sheet1.FrozenRowCount = 1
        Me.FpSpreadHyo_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.FpSpreadHyo_Sheet1.RowHeader.Visible = False
        Me.FpSpreadHyo_Sheet1.Rows.Get(0).Height = 25.0!
        Me.FpSpreadHyo_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnFncAll
        '
        Me.btnFncAll.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnFncAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnFncAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnFncAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFncAll.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btnFncAll.ForeColor = System.Drawing.Color.Black
        Me.btnFncAll.Location = New System.Drawing.Point(52, 412)
        Me.btnFncAll.Name = "btnFncAll"
        Me.btnFncAll.Size = New System.Drawing.Size(192, 28)
        Me.btnFncAll.TabIndex = 7
        Me.btnFncAll.Text = "全教科全観点の一括設定"
        Me.btnFncAll.UseVisualStyleBackColor = False
        '
        'F_SisoKansan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(565, 528)
        Me.Controls.Add(Me.btnFncAll)
        Me.Controls.Add(Me.FpSpreadHyo)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SisoKansan"
        Me.Text = "領域別評価の換算"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.紫
        Me.TitleString = "領域別評価の換算"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.FpSpreadHyo, 0)
        Me.Controls.SetChildIndex(Me.btnFncAll, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.FpSpreadHyo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpreadHyo_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FpSpreadHyo As ComSpread.ComSpread
    Friend WithEvents FpSpreadHyo_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnFncAll As ComControl.ComButton

End Class
