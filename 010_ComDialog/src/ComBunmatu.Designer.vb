<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComBunmatu
    Inherits ComControl.ComHimaFormB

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
        Me.components = New System.ComponentModel.Container()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtBunmatsu1 = New ComControl.ComEdit()
        Me.txtBunmatsu2 = New ComControl.ComEdit()
        Me.txtBunmatsu3 = New ComControl.ComEdit()
        Me.pnlFill.SuspendLayout()
        Me.pnlBase.SuspendLayout()
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunmatsu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunmatsu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunmatsu3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(989, 12)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(854, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.txtBunmatsu3)
        Me.pnlFill.Controls.Add(Me.txtBunmatsu2)
        Me.pnlFill.Controls.Add(Me.txtBunmatsu1)
        Me.pnlFill.Controls.Add(Me.Label5)
        Me.pnlFill.Controls.Add(Me.Label4)
        Me.pnlFill.Controls.Add(Me.Label3)
        Me.pnlFill.Controls.Add(Me.Label27)
        Me.pnlFill.Controls.Add(Me.Label25)
        Me.pnlFill.Size = New System.Drawing.Size(1090, 558)
        '
        'cmbSubject
        '
        Me.cmbSubject.Location = New System.Drawing.Point(32, 7)
        '
        'pnlBase
        '
        Me.pnlBase.MinimumSize = New System.Drawing.Size(1118, 620)
        Me.pnlBase.Size = New System.Drawing.Size(1118, 620)
        '
        'picSubject7
        '
        Me.picSubject7.Size = New System.Drawing.Size(1052, 47)
        '
        'picSubject8
        '
        Me.picSubject8.Location = New System.Drawing.Point(1083, 571)
        '
        'btnExcel
        '
        Me.btnExcel.Location = New System.Drawing.Point(960, 7)
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(1000, 7)
        '
        'picSubject9
        '
        Me.picSubject9.Size = New System.Drawing.Size(1052, 526)
        '
        'picSubject2
        '
        Me.picSubject2.Size = New System.Drawing.Size(1052, 47)
        '
        'picSubject3
        '
        Me.picSubject3.Location = New System.Drawing.Point(1083, 0)
        '
        'picSubject5
        '
        Me.picSubject5.Location = New System.Drawing.Point(1083, 46)
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(23, 154)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 42)
        Me.Label5.TabIndex = 72
        Me.Label5.Text = "Ｃ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Green
        Me.Label4.Location = New System.Drawing.Point(23, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(145, 42)
        Me.Label4.TabIndex = 71
        Me.Label4.Text = "Ｂ"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(23, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(145, 42)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "Ａ"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label27.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(167, 41)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(900, 32)
        Me.Label27.TabIndex = 69
        Me.Label27.Text = "学習の様子(自作テスト)　　※全角37文字まで"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(23, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(145, 32)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "単元の評価"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBunmatsu1
        '
        Me.txtBunmatsu1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBunmatsu1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBunmatsu1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBunmatsu1.Location = New System.Drawing.Point(167, 72)
        Me.txtBunmatsu1.Name = "txtBunmatsu1"
        Me.txtBunmatsu1.NoChangeBackColor = False
        Me.txtBunmatsu1.ScrollBarControl = True
        Me.txtBunmatsu1.Size = New System.Drawing.Size(900, 42)
        Me.txtBunmatsu1.TabIndex = 0
        Me.txtBunmatsu1.TagSave = False
        Me.txtBunmatsu1.Text = "ComEdit1"
        '
        'txtBunmatsu2
        '
        Me.txtBunmatsu2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBunmatsu2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBunmatsu2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBunmatsu2.Location = New System.Drawing.Point(167, 113)
        Me.txtBunmatsu2.Name = "txtBunmatsu2"
        Me.txtBunmatsu2.NoChangeBackColor = False
        Me.txtBunmatsu2.ScrollBarControl = True
        Me.txtBunmatsu2.Size = New System.Drawing.Size(900, 42)
        Me.txtBunmatsu2.TabIndex = 1
        Me.txtBunmatsu2.TagSave = False
        Me.txtBunmatsu2.Text = "ComEdit1"
        '
        'txtBunmatsu3
        '
        Me.txtBunmatsu3.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBunmatsu3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBunmatsu3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBunmatsu3.Location = New System.Drawing.Point(167, 154)
        Me.txtBunmatsu3.Name = "txtBunmatsu3"
        Me.txtBunmatsu3.NoChangeBackColor = False
        Me.txtBunmatsu3.ScrollBarControl = True
        Me.txtBunmatsu3.Size = New System.Drawing.Size(900, 42)
        Me.txtBunmatsu3.TabIndex = 2
        Me.txtBunmatsu3.TagSave = False
        Me.txtBunmatsu3.Text = "ComEdit1"
        '
        'ComBunmatu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.画面Default
        Me.IsSubDialog = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.Name = "ComBunmatu"
        Me.Title = "診断文の編集・自作テスト"
        Me.UseMaximumButton = False
        Me.体育表示 = False
        Me.全面使用 = True
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.帳票なし
        Me.図工表示 = False
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.なし
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.家庭表示 = False
        Me.生活表示 = False
        Me.音楽表示 = False
        Me.pnlFill.ResumeLayout(False)
        Me.pnlBase.ResumeLayout(False)
        CType(Me.picSubject6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSubject5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunmatsu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunmatsu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunmatsu3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents txtBunmatsu3 As ComControl.ComEdit
    Friend WithEvents txtBunmatsu2 As ComControl.ComEdit
    Friend WithEvents txtBunmatsu1 As ComControl.ComEdit
End Class
