<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DotokuAyumi
    Inherits ComControl.ComHimaFormC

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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lstJido = New ComControl.ComListJido()
        Me.FpSpread1 = New ComSpread.ComSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSetsumei = New System.Windows.Forms.Label()
        Me.pnlFill.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.lblSetsumei)
        Me.pnlFill.Controls.Add(Me.FpSpread1)
        Me.pnlFill.Controls.Add(Me.lstJido)
        '
        'lstJido
        '
        Me.lstJido.Location = New System.Drawing.Point(7, 6)
        Me.lstJido.Margin = New System.Windows.Forms.Padding(10)
        Me.lstJido.Name = "lstJido"
        Me.lstJido.SelectedIndex = -1
        Me.lstJido.SelectedValue = ""
        Me.lstJido.Size = New System.Drawing.Size(160, 550)
        Me.lstJido.TabIndex = 0
        '
        'lblSetsumei
        '
        Me.lblSetsumei.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSetsumei.Location = New System.Drawing.Point(180, 6)
        Me.lblSetsumei.Name = "lblSetsumei"
        Me.lblSetsumei.Size = New System.Drawing.Size(680, 23)
        Me.lblSetsumei.TabIndex = 2
        Me.lblSetsumei.Text = "児童を選択して、道徳の授業ごとの成長の記録を入力してください。（授業日は 5/20 のように）"
        Me.lblSetsumei.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FpSpread1
        '
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.EditModePermanent = True
        Me.FpSpread1.EditModeReplace = True
        Me.FpSpread1.EnterKeyAction = ComSpread.ComSpread.移動方向.右へ移動
        Me.FpSpread1.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!)
        Me.FpSpread1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.FpSpread1.Location = New System.Drawing.Point(180, 34)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.Size = New System.Drawing.Size(680, 522)
        Me.FpSpread1.TabIndex = 1
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ColumnCount = 3
        Me.FpSpread1_Sheet1.RowCount = 1
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Value = "教材"
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Value = "授業日"
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Value = "成長の記録"
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).Locked = True
        Me.FpSpread1_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        Me.FpSpread1_Sheet1.Columns.Get(0).Width = 200.0!
        Me.FpSpread1_Sheet1.Columns.Get(1).Width = 60.0!
        Me.FpSpread1_Sheet1.Columns.Get(2).Width = 390.0!
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        '
        'F_DotokuAyumi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.フォーム
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.クラス編集_道徳
        Me.Name = "F_DotokuAyumi"
        Me.Title = "成長の記録【道徳】"
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.なし
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.パネル
        Me.pnlFill.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lstJido As ComControl.ComListJido
    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblSetsumei As System.Windows.Forms.Label
End Class
