<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_JidoMatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_JidoMatch))
        Dim ScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.pnlMatch = New ComControl.ComHimaSubPanel()
        Me.lblClassR = New System.Windows.Forms.Label()
        Me.lblClassL = New System.Windows.Forms.Label()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.lblNameR = New System.Windows.Forms.Label()
        Me.lblNameL = New System.Windows.Forms.Label()
        Me.FpSpread1 = New FarPoint.Win.Spread.FpSpread()
        Me.FpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblNo = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlMatch.SuspendLayout()
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 650)
        Me.pnlBottom.Size = New System.Drawing.Size(622, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(178, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(331, 16)
        '
        'pnlMatch
        '
        Me.pnlMatch.BackColor = System.Drawing.Color.WhiteSmoke
        Me.pnlMatch.Controls.Add(Me.lblClassR)
        Me.pnlMatch.Controls.Add(Me.lblClassL)
        Me.pnlMatch.Controls.Add(Me.btnDown)
        Me.pnlMatch.Controls.Add(Me.btnUp)
        Me.pnlMatch.Controls.Add(Me.lblNameR)
        Me.pnlMatch.Controls.Add(Me.lblNameL)
        Me.pnlMatch.Controls.Add(Me.FpSpread1)
        Me.pnlMatch.Controls.Add(Me.lblNo)
        Me.pnlMatch.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlMatch.Location = New System.Drawing.Point(4, 38)
        Me.pnlMatch.Name = "pnlMatch"
        Me.pnlMatch.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMatch.Size = New System.Drawing.Size(622, 607)
        Me.pnlMatch.TabIndex = 1
        Me.pnlMatch.Title = "学級担任クラスと専科クラスの児童名を合わせ、[ＯＫ]を押してください。"
        '
        'lblClassR
        '
        Me.lblClassR.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblClassR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClassR.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClassR.Location = New System.Drawing.Point(302, 40)
        Me.lblClassR.Margin = New System.Windows.Forms.Padding(3)
        Me.lblClassR.Name = "lblClassR"
        Me.lblClassR.Size = New System.Drawing.Size(250, 23)
        Me.lblClassR.TabIndex = 406
        Me.lblClassR.Text = "算数-佐藤　花子先生"
        Me.lblClassR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClassL
        '
        Me.lblClassL.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblClassL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblClassL.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblClassL.Location = New System.Drawing.Point(65, 40)
        Me.lblClassL.Margin = New System.Windows.Forms.Padding(3)
        Me.lblClassL.Name = "lblClassL"
        Me.lblClassL.Size = New System.Drawing.Size(238, 23)
        Me.lblClassL.TabIndex = 405
        Me.lblClassL.Text = "5年1組-山田　太郎先生"
        Me.lblClassL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDown.Location = New System.Drawing.Point(562, 340)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(34, 48)
        Me.btnDown.TabIndex = 399
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnUp.Location = New System.Drawing.Point(562, 255)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(34, 48)
        Me.btnUp.TabIndex = 398
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'lblNameR
        '
        Me.lblNameR.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblNameR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNameR.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNameR.Location = New System.Drawing.Point(302, 62)
        Me.lblNameR.Name = "lblNameR"
        Me.lblNameR.Size = New System.Drawing.Size(250, 28)
        Me.lblNameR.TabIndex = 403
        Me.lblNameR.Text = "　名　前"
        Me.lblNameR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNameL
        '
        Me.lblNameL.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblNameL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNameL.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNameL.Location = New System.Drawing.Point(65, 62)
        Me.lblNameL.Name = "lblNameL"
        Me.lblNameL.Size = New System.Drawing.Size(238, 28)
        Me.lblNameL.TabIndex = 402
        Me.lblNameL.Text = "　名　前"
        Me.lblNameL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FpSpread1
        '
        Me.FpSpread1.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.FpSpread1.AllowUserToTouchZoom = False
        Me.FpSpread1.AllowUserZoom = False
        Me.FpSpread1.AutoClipboard = False
        Me.FpSpread1.BackColor = System.Drawing.Color.LightYellow
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer)), 1)
        Me.FpSpread1.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.FpSpread1.Location = New System.Drawing.Point(34, 89)
        Me.FpSpread1.Name = "FpSpread1"
        Me.FpSpread1.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Vertical
        Me.FpSpread1.RetainSelectionBlock = False
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.FpSpread1.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.FpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.FpSpread1_Sheet1})
        Me.FpSpread1.ShowGrippersInEditingStatus = False
        Me.FpSpread1.Size = New System.Drawing.Size(518, 501)
        Me.FpSpread1.TabIndex = 401
        Me.FpSpread1.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.FpSpread1.VerticalScrollBar.Name = ""
        Me.FpSpread1.VerticalScrollBar.Renderer = ScrollBarRenderer1
        Me.FpSpread1.VerticalScrollBar.TabIndex = 3
        '
        'FpSpread1_Sheet1
        '
        Me.FpSpread1_Sheet1.Reset()
        Me.FpSpread1_Sheet1.SheetName = "Sheet1"
        Me.FpSpread1_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        Me.FpSpread1_Sheet1.ColumnCount = 5
        Me.FpSpread1_Sheet1.RowCount = 45
        Me.FpSpread1_Sheet1.ColumnHeader.Visible = False
        Me.FpSpread1_Sheet1.Models = CType(resources.GetObject("FpSpread1_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.FpSpread1_Sheet1.RowHeader.Visible = False
        Me.FpSpread1_Sheet1.SelectionBackColor = System.Drawing.Color.LightBlue
        Me.FpSpread1_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.Single
        Me.FpSpread1_Sheet1.SelectionStyle = FarPoint.Win.Spread.SelectionStyles.SelectionColors
        '
        'lblNo
        '
        Me.lblNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.lblNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo.Location = New System.Drawing.Point(34, 40)
        Me.lblNo.Name = "lblNo"
        Me.lblNo.Size = New System.Drawing.Size(32, 50)
        Me.lblNo.TabIndex = 400
        Me.lblNo.Text = "出席" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.lblNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'F_JidoMatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 717)
        Me.Controls.Add(Me.pnlMatch)
        Me.Name = "F_JidoMatch"
        Me.Text = "児童名の確認"
        Me.TitleString = "児童名の確認"
        Me.Controls.SetChildIndex(Me.pnlMatch, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlMatch.ResumeLayout(False)
        CType(Me.FpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMatch As ComControl.ComHimaSubPanel
    Friend WithEvents lblClassR As System.Windows.Forms.Label
    Friend WithEvents lblClassL As System.Windows.Forms.Label
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents lblNameR As System.Windows.Forms.Label
    Friend WithEvents lblNameL As System.Windows.Forms.Label
    Friend WithEvents FpSpread1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents lblNo As System.Windows.Forms.Label

End Class
