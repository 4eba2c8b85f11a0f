<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_CsvCheck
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_CsvCheck))
        Me.pnlCsv = New ComControl.ComHimaSubPanel()
        Me.sprList = New FarPoint.Win.Spread.FpSpread()
        Me.sprList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlBottom.SuspendLayout()
        Me.pnlCsv.SuspendLayout()
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 448)
        Me.pnlBottom.Size = New System.Drawing.Size(1014, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(374, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(527, 16)
        '
        'pnlCsv
        '
        Me.pnlCsv.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlCsv.Controls.Add(Me.sprList)
        Me.pnlCsv.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlCsv.Location = New System.Drawing.Point(4, 38)
        Me.pnlCsv.Name = "pnlCsv"
        Me.pnlCsv.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlCsv.Size = New System.Drawing.Size(1014, 404)
        Me.pnlCsv.TabIndex = 1
        Me.pnlCsv.Title = "データ確認"
        Me.pnlCsv.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.水色
        '
        'sprList
        '
        Me.sprList.AccessibleDescription = "sprList, Sheet1, Row 0, Column 0, 2,014"
        Me.sprList.AllowUserToTouchZoom = False
        Me.sprList.AllowUserZoom = False
        Me.sprList.BackColor = System.Drawing.Color.Azure
        Me.sprList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprList.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprList.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.sprList.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.HorizontalScrollBar.Name = ""
        Me.sprList.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprList.HorizontalScrollBar.TabIndex = 24
        Me.sprList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprList.Location = New System.Drawing.Point(13, 35)
        Me.sprList.Name = "sprList"
        Me.sprList.PanningMode = FarPoint.Win.Spread.SpreadPanningMode.Off
        Me.sprList.RetainSelectionBlock = False
        Me.sprList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprList.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
        Me.sprList.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both
        Me.sprList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprList_Sheet1})
        Me.sprList.ShowGrippersInEditingStatus = False
        Me.sprList.Size = New System.Drawing.Size(988, 359)
        Me.sprList.TabIndex = 2
        Me.sprList.TabStripRatio = 0.333333333333333R
        Me.sprList.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprList.VerticalScrollBar.Name = ""
        Me.sprList.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.sprList.VerticalScrollBar.TabIndex = 25
        Me.sprList.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprList.SetViewportLeftColumn(0, 0, 5)
        Me.sprList.SetViewportTopRow(0, 0, 12)
        Me.sprList.SetActiveViewport(0, 0, -1)
        '
        'sprList_Sheet1
        '
        Me.sprList_Sheet1.Reset()
        Me.sprList_Sheet1.SheetName = "Sheet1"
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprList_Sheet1.ColumnCount = 34
        Me.sprList_Sheet1.RowCount = 30
        Me.sprList_Sheet1.FrozenColumnCount = 5
        Me.sprList_Sheet1.Models = CType(resources.GetObject("sprList_Sheet1.Models"), FarPoint.Win.Spread.SheetView.DocumentModels)
        Me.sprList_Sheet1.RowHeader.Visible = False
        Me.sprList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'F_CsvCheck
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1022, 515)
        Me.Controls.Add(Me.pnlCsv)
        Me.Name = "F_CsvCheck"
        Me.Text = "データ取込確認"
        Me.TitleString = "データ取込確認"
        Me.Controls.SetChildIndex(Me.pnlCsv, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlCsv.ResumeLayout(False)
        CType(Me.sprList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlCsv As ComControl.ComHimaSubPanel
    Friend WithEvents sprList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
