<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiHyoteiX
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
        Me.pnlFnc = New ComControl.ComHimaSubPanel()
        Me.lblHyoteiA = New System.Windows.Forms.Label()
        Me.numHyoteiA = New System.Windows.Forms.NumericUpDown()
        Me.lblHyoteiB = New System.Windows.Forms.Label()
        Me.numHyoteiB = New System.Windows.Forms.NumericUpDown()
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        CType(Me.numHyoteiA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numHyoteiB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 155)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.lblHyoteiA)
        Me.pnlFnc.Controls.Add(Me.numHyoteiA)
        Me.pnlFnc.Controls.Add(Me.lblHyoteiB)
        Me.pnlFnc.Controls.Add(Me.numHyoteiB)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 110)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "基準点の一括設定"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.ベージュ
        '
        'lblHyoteiA
        '
        Me.lblHyoteiA.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblHyoteiA.Location = New System.Drawing.Point(31, 42)
        Me.lblHyoteiA.Name = "lblHyoteiA"
        Me.lblHyoteiA.Size = New System.Drawing.Size(180, 22)
        Me.lblHyoteiA.TabIndex = 0
        Me.lblHyoteiA.Text = "評定３（平均点）"
        Me.lblHyoteiA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numHyoteiA
        '
        Me.numHyoteiA.DecimalPlaces = 1
        Me.numHyoteiA.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numHyoteiA.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numHyoteiA.Location = New System.Drawing.Point(220, 42)
        Me.numHyoteiA.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numHyoteiA.Name = "numHyoteiA"
        Me.numHyoteiA.Size = New System.Drawing.Size(80, 22)
        Me.numHyoteiA.TabIndex = 1
        '
        'lblHyoteiB
        '
        Me.lblHyoteiB.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.lblHyoteiB.Location = New System.Drawing.Point(31, 70)
        Me.lblHyoteiB.Name = "lblHyoteiB"
        Me.lblHyoteiB.Size = New System.Drawing.Size(180, 22)
        Me.lblHyoteiB.TabIndex = 2
        Me.lblHyoteiB.Text = "評定２（平均点）"
        Me.lblHyoteiB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'numHyoteiB
        '
        Me.numHyoteiB.DecimalPlaces = 1
        Me.numHyoteiB.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!)
        Me.numHyoteiB.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numHyoteiB.Location = New System.Drawing.Point(220, 70)
        Me.numHyoteiB.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.numHyoteiB.Name = "numHyoteiB"
        Me.numHyoteiB.Size = New System.Drawing.Size(80, 22)
        Me.numHyoteiB.TabIndex = 3
        '
        'F_AyumiHyoteiX
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 223)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Name = "F_AyumiHyoteiX"
        Me.ShowIcon = False
        Me.Text = "基準点の一括設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.ベージュ
        Me.TitleString = "基準点の一括設定"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        CType(Me.numHyoteiA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numHyoteiB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents lblHyoteiA As System.Windows.Forms.Label
    Friend WithEvents numHyoteiA As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHyoteiB As System.Windows.Forms.Label
    Friend WithEvents numHyoteiB As System.Windows.Forms.NumericUpDown
End Class
