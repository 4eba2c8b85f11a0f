<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SelectSensei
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SelectSensei))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNext = New ComControl.ComHimaButton()
        Me.btnPrev = New ComControl.ComHimaButton()
        Me.chkZenko = New ComControl.ComHimaCheckBox()
        Me.chkGakyu = New ComControl.ComHimaCheckBox()
        Me.chkSenka = New ComControl.ComHimaCheckBox()
        Me.btnSensei1 = New ComControl.ComHimaSensei()
        Me.btnSensei2 = New ComControl.ComHimaSensei()
        Me.btnSensei3 = New ComControl.ComHimaSensei()
        Me.btnSensei4 = New ComControl.ComHimaSensei()
        Me.btnSensei5 = New ComControl.ComHimaSensei()
        Me.btnSensei6 = New ComControl.ComHimaSensei()
        Me.btnSensei7 = New ComControl.ComHimaSensei()
        Me.btnSensei8 = New ComControl.ComHimaSensei()
        Me.btnSensei9 = New ComControl.ComHimaSensei()
        Me.btnSensei10 = New ComControl.ComHimaSensei()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 402)
        Me.pnlBottom.Size = New System.Drawing.Size(681, 63)
        '
        'btnOK
        '
        Me.btnOK.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(295, 16)
        Me.btnClose.MoveType = ComControl.ComHimaButton.遷移タイプ.なし
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(94, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "絞り込み："
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.ImageName = "ページ送り送り三角_右"
        Me.btnNext.Location = New System.Drawing.Point(634, 213)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(31, 81)
        Me.btnNext.TabIndex = 1
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev.ImageName = "ページ送り送り三角_左"
        Me.btnPrev.Location = New System.Drawing.Point(25, 206)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(31, 81)
        Me.btnPrev.TabIndex = 1
        '
        'chkZenko
        '
        Me.chkZenko.AutoSize = True
        Me.chkZenko.BackColor = System.Drawing.Color.Transparent
        Me.chkZenko.BoxImageName = "全校管理"
        Me.chkZenko.Checked = True
        Me.chkZenko.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkZenko.Location = New System.Drawing.Point(183, 55)
        Me.chkZenko.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.chkZenko.Name = "chkZenko"
        Me.chkZenko.Size = New System.Drawing.Size(130, 34)
        Me.chkZenko.TabIndex = 2
        '
        'chkGakyu
        '
        Me.chkGakyu.AutoSize = True
        Me.chkGakyu.BackColor = System.Drawing.Color.Transparent
        Me.chkGakyu.BoxImageName = "学級担任"
        Me.chkGakyu.Checked = True
        Me.chkGakyu.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGakyu.Location = New System.Drawing.Point(326, 56)
        Me.chkGakyu.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.chkGakyu.Name = "chkGakyu"
        Me.chkGakyu.Size = New System.Drawing.Size(130, 34)
        Me.chkGakyu.TabIndex = 2
        '
        'chkSenka
        '
        Me.chkSenka.AutoSize = True
        Me.chkSenka.BackColor = System.Drawing.Color.Transparent
        Me.chkSenka.BoxImageName = "専科"
        Me.chkSenka.Checked = True
        Me.chkSenka.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSenka.Location = New System.Drawing.Point(472, 57)
        Me.chkSenka.Margin = New System.Windows.Forms.Padding(4, 6, 4, 6)
        Me.chkSenka.Name = "chkSenka"
        Me.chkSenka.Size = New System.Drawing.Size(130, 34)
        Me.chkSenka.TabIndex = 2
        '
        'btnSensei1
        '
        Me.btnSensei1.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei1.Caption = "あいうえおかき"
        Me.btnSensei1.CaptionPosition = -5
        Me.btnSensei1.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei1.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei1.ImageName = "先生ボタン"
        Me.btnSensei1.Location = New System.Drawing.Point(100, 116)
        Me.btnSensei1.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei1.MaximumCaptionSize = 138
        Me.btnSensei1.Name = "btnSensei1"
        Me.btnSensei1.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei1.ShowClass = True
        Me.btnSensei1.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei1.TabIndex = 4
        '
        'btnSensei2
        '
        Me.btnSensei2.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei2.CaptionPosition = -5
        Me.btnSensei2.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei2.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei2.ImageName = "先生ボタン"
        Me.btnSensei2.Location = New System.Drawing.Point(100, 171)
        Me.btnSensei2.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei2.MaximumCaptionSize = 138
        Me.btnSensei2.Name = "btnSensei2"
        Me.btnSensei2.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei2.ShowClass = True
        Me.btnSensei2.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei2.TabIndex = 4
        '
        'btnSensei3
        '
        Me.btnSensei3.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei3.CaptionPosition = -5
        Me.btnSensei3.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei3.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei3.ImageName = "先生ボタン"
        Me.btnSensei3.Location = New System.Drawing.Point(100, 226)
        Me.btnSensei3.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei3.MaximumCaptionSize = 138
        Me.btnSensei3.Name = "btnSensei3"
        Me.btnSensei3.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei3.ShowClass = True
        Me.btnSensei3.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei3.TabIndex = 4
        '
        'btnSensei4
        '
        Me.btnSensei4.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei4.CaptionPosition = -5
        Me.btnSensei4.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei4.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei4.ImageName = "先生ボタン"
        Me.btnSensei4.Location = New System.Drawing.Point(100, 281)
        Me.btnSensei4.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei4.MaximumCaptionSize = 138
        Me.btnSensei4.Name = "btnSensei4"
        Me.btnSensei4.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei4.ShowClass = True
        Me.btnSensei4.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei4.TabIndex = 4
        '
        'btnSensei5
        '
        Me.btnSensei5.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei5.CaptionPosition = -5
        Me.btnSensei5.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei5.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei5.ImageName = "先生ボタン"
        Me.btnSensei5.Location = New System.Drawing.Point(100, 336)
        Me.btnSensei5.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei5.MaximumCaptionSize = 138
        Me.btnSensei5.Name = "btnSensei5"
        Me.btnSensei5.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei5.ShowClass = True
        Me.btnSensei5.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei5.TabIndex = 4
        '
        'btnSensei6
        '
        Me.btnSensei6.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei6.CaptionPosition = -5
        Me.btnSensei6.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei6.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei6.ImageName = "先生ボタン"
        Me.btnSensei6.Location = New System.Drawing.Point(370, 116)
        Me.btnSensei6.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei6.MaximumCaptionSize = 138
        Me.btnSensei6.Name = "btnSensei6"
        Me.btnSensei6.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei6.ShowClass = True
        Me.btnSensei6.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei6.TabIndex = 4
        '
        'btnSensei7
        '
        Me.btnSensei7.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei7.CaptionPosition = -5
        Me.btnSensei7.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei7.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei7.ImageName = "先生ボタン"
        Me.btnSensei7.Location = New System.Drawing.Point(370, 171)
        Me.btnSensei7.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei7.MaximumCaptionSize = 138
        Me.btnSensei7.Name = "btnSensei7"
        Me.btnSensei7.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei7.ShowClass = True
        Me.btnSensei7.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei7.TabIndex = 4
        '
        'btnSensei8
        '
        Me.btnSensei8.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei8.CaptionPosition = -5
        Me.btnSensei8.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei8.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei8.ImageName = "先生ボタン"
        Me.btnSensei8.Location = New System.Drawing.Point(370, 226)
        Me.btnSensei8.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei8.MaximumCaptionSize = 138
        Me.btnSensei8.Name = "btnSensei8"
        Me.btnSensei8.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei8.ShowClass = True
        Me.btnSensei8.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei8.TabIndex = 4
        '
        'btnSensei9
        '
        Me.btnSensei9.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei9.CaptionPosition = -5
        Me.btnSensei9.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei9.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei9.ImageName = "先生ボタン"
        Me.btnSensei9.Location = New System.Drawing.Point(370, 281)
        Me.btnSensei9.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei9.MaximumCaptionSize = 138
        Me.btnSensei9.Name = "btnSensei9"
        Me.btnSensei9.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei9.ShowClass = True
        Me.btnSensei9.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei9.TabIndex = 4
        '
        'btnSensei10
        '
        Me.btnSensei10.BackColor = System.Drawing.Color.Transparent
        Me.btnSensei10.CaptionPosition = -5
        Me.btnSensei10.ClassFont = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSensei10.Font = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSensei10.ImageName = "先生ボタン"
        Me.btnSensei10.Location = New System.Drawing.Point(370, 336)
        Me.btnSensei10.Margin = New System.Windows.Forms.Padding(7, 8, 7, 8)
        Me.btnSensei10.MaximumCaptionSize = 138
        Me.btnSensei10.Name = "btnSensei10"
        Me.btnSensei10.SenseiFont = New System.Drawing.Font("メイリオ", 13.5!, System.Drawing.FontStyle.Bold)
        Me.btnSensei10.ShowClass = True
        Me.btnSensei10.Size = New System.Drawing.Size(221, 43)
        Me.btnSensei10.TabIndex = 4
        '
        'F_SelectSensei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(689, 469)
        Me.Controls.Add(Me.btnSensei5)
        Me.Controls.Add(Me.btnSensei10)
        Me.Controls.Add(Me.btnSensei9)
        Me.Controls.Add(Me.btnSensei8)
        Me.Controls.Add(Me.btnSensei7)
        Me.Controls.Add(Me.btnSensei6)
        Me.Controls.Add(Me.btnSensei4)
        Me.Controls.Add(Me.btnSensei3)
        Me.Controls.Add(Me.btnSensei1)
        Me.Controls.Add(Me.chkSenka)
        Me.Controls.Add(Me.btnSensei2)
        Me.Controls.Add(Me.chkGakyu)
        Me.Controls.Add(Me.chkZenko)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SelectSensei"
        Me.Text = "先生の選択"
        Me.TitleString = "先生の選択"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.なし
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.btnNext, 0)
        Me.Controls.SetChildIndex(Me.btnPrev, 0)
        Me.Controls.SetChildIndex(Me.chkZenko, 0)
        Me.Controls.SetChildIndex(Me.chkGakyu, 0)
        Me.Controls.SetChildIndex(Me.btnSensei2, 0)
        Me.Controls.SetChildIndex(Me.chkSenka, 0)
        Me.Controls.SetChildIndex(Me.btnSensei1, 0)
        Me.Controls.SetChildIndex(Me.btnSensei3, 0)
        Me.Controls.SetChildIndex(Me.btnSensei4, 0)
        Me.Controls.SetChildIndex(Me.btnSensei6, 0)
        Me.Controls.SetChildIndex(Me.btnSensei7, 0)
        Me.Controls.SetChildIndex(Me.btnSensei8, 0)
        Me.Controls.SetChildIndex(Me.btnSensei9, 0)
        Me.Controls.SetChildIndex(Me.btnSensei10, 0)
        Me.Controls.SetChildIndex(Me.btnSensei5, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNext As ComControl.ComHimaButton
    Friend WithEvents btnPrev As ComControl.ComHimaButton
    Friend WithEvents chkZenko As ComControl.ComHimaCheckBox
    Friend WithEvents chkGakyu As ComControl.ComHimaCheckBox
    Friend WithEvents chkSenka As ComControl.ComHimaCheckBox
    Friend WithEvents btnSensei1 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei2 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei3 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei4 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei5 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei6 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei7 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei8 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei9 As ComControl.ComHimaSensei
    Friend WithEvents btnSensei10 As ComControl.ComHimaSensei
End Class
