<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SetteiHozon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SetteiHozon))
        Me.rdbWrite = New ComControl.ComRadioButton()
        Me.rdbRead = New ComControl.ComRadioButton()
        Me.pnlRead = New System.Windows.Forms.Panel()
        Me.cmbSenka = New ComControl.ComClassicComboBox()
        Me.chkGaki3 = New ComControl.ComCheckBox()
        Me.chkGaki2 = New ComControl.ComCheckBox()
        Me.chkHyokakijun = New ComControl.ComCheckBox()
        Me.chkSoten = New ComControl.ComCheckBox()
        Me.chkOmomi = New ComControl.ComCheckBox()
        Me.chkHyokakomoku = New ComControl.ComCheckBox()
        Me.chkGaki1 = New ComControl.ComCheckBox()
        Me.lblHyoka = New System.Windows.Forms.Label()
        Me.lblSenka = New System.Windows.Forms.Label()
        Me.lblGaki = New System.Windows.Forms.Label()
        Me.lblAlert = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        Me.pnlRead.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 308)
        Me.pnlBottom.Size = New System.Drawing.Size(450, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(92, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(245, 16)
        '
        'rdbWrite
        '
        Me.rdbWrite.AutoSize = True
        Me.rdbWrite.Checked = True
        Me.rdbWrite.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbWrite.Location = New System.Drawing.Point(24, 49)
        Me.rdbWrite.Name = "rdbWrite"
        Me.rdbWrite.Size = New System.Drawing.Size(201, 19)
        Me.rdbWrite.TabIndex = 0
        Me.rdbWrite.TabStop = True
        Me.rdbWrite.Text = "補助簿の設定の書き出し"
        Me.rdbWrite.UseVisualStyleBackColor = False
        '
        'rdbRead
        '
        Me.rdbRead.AutoSize = True
        Me.rdbRead.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbRead.Location = New System.Drawing.Point(24, 85)
        Me.rdbRead.Name = "rdbRead"
        Me.rdbRead.Size = New System.Drawing.Size(201, 19)
        Me.rdbRead.TabIndex = 1
        Me.rdbRead.Text = "補助簿の設定の読み込み"
        Me.rdbRead.UseVisualStyleBackColor = False
        '
        'pnlRead
        '
        Me.pnlRead.Controls.Add(Me.lblAlert)
        Me.pnlRead.Controls.Add(Me.cmbSenka)
        Me.pnlRead.Controls.Add(Me.chkGaki3)
        Me.pnlRead.Controls.Add(Me.chkGaki2)
        Me.pnlRead.Controls.Add(Me.chkHyokakijun)
        Me.pnlRead.Controls.Add(Me.chkSoten)
        Me.pnlRead.Controls.Add(Me.chkOmomi)
        Me.pnlRead.Controls.Add(Me.chkHyokakomoku)
        Me.pnlRead.Controls.Add(Me.chkGaki1)
        Me.pnlRead.Controls.Add(Me.lblHyoka)
        Me.pnlRead.Controls.Add(Me.lblSenka)
        Me.pnlRead.Controls.Add(Me.lblGaki)
        Me.pnlRead.Location = New System.Drawing.Point(44, 107)
        Me.pnlRead.Name = "pnlRead"
        Me.pnlRead.Size = New System.Drawing.Size(370, 200)
        Me.pnlRead.TabIndex = 10
        '
        'cmbSenka
        '
        Me.cmbSenka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSenka.DropDownWidth = 120
        Me.cmbSenka.FirstBrank = False
        Me.cmbSenka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSenka.IntegralHeight = False
        Me.cmbSenka.ItemHeight = 15
        Me.cmbSenka.Location = New System.Drawing.Point(85, 48)
        Me.cmbSenka.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbSenka.Name = "cmbSenka"
        Me.cmbSenka.Size = New System.Drawing.Size(139, 23)
        Me.cmbSenka.TabIndex = 3
        Me.cmbSenka.Value = ""
        '
        'chkGaki3
        '
        Me.chkGaki3.AutoSize = True
        Me.chkGaki3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki3.Location = New System.Drawing.Point(253, 12)
        Me.chkGaki3.Name = "chkGaki3"
        Me.chkGaki3.Size = New System.Drawing.Size(66, 19)
        Me.chkGaki3.TabIndex = 2
        Me.chkGaki3.Text = "3学期"
        Me.chkGaki3.UseVisualStyleBackColor = False
        '
        'chkGaki2
        '
        Me.chkGaki2.AutoSize = True
        Me.chkGaki2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki2.Location = New System.Drawing.Point(169, 12)
        Me.chkGaki2.Name = "chkGaki2"
        Me.chkGaki2.Size = New System.Drawing.Size(66, 19)
        Me.chkGaki2.TabIndex = 1
        Me.chkGaki2.Text = "2学期"
        Me.chkGaki2.UseVisualStyleBackColor = False
        '
        'chkHyokakijun
        '
        Me.chkHyokakijun.AutoSize = True
        Me.chkHyokakijun.Checked = True
        Me.chkHyokakijun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHyokakijun.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHyokakijun.Location = New System.Drawing.Point(202, 89)
        Me.chkHyokakijun.Name = "chkHyokakijun"
        Me.chkHyokakijun.Size = New System.Drawing.Size(90, 19)
        Me.chkHyokakijun.TabIndex = 5
        Me.chkHyokakijun.Text = "評価基準"
        Me.chkHyokakijun.UseVisualStyleBackColor = False
        '
        'chkSoten
        '
        Me.chkSoten.AutoSize = True
        Me.chkSoten.Checked = True
        Me.chkSoten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSoten.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSoten.Location = New System.Drawing.Point(85, 118)
        Me.chkSoten.Name = "chkSoten"
        Me.chkSoten.Size = New System.Drawing.Size(106, 19)
        Me.chkSoten.TabIndex = 6
        Me.chkSoten.Text = "素点の設定"
        Me.chkSoten.UseVisualStyleBackColor = False
        '
        'chkOmomi
        '
        Me.chkOmomi.AutoSize = True
        Me.chkOmomi.Checked = True
        Me.chkOmomi.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOmomi.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOmomi.Location = New System.Drawing.Point(85, 147)
        Me.chkOmomi.Name = "chkOmomi"
        Me.chkOmomi.Size = New System.Drawing.Size(234, 19)
        Me.chkOmomi.TabIndex = 7
        Me.chkOmomi.Text = "テストと補助簿の重みの設定"
        Me.chkOmomi.UseVisualStyleBackColor = False
        '
        'chkHyokakomoku
        '
        Me.chkHyokakomoku.AutoSize = True
        Me.chkHyokakomoku.Checked = True
        Me.chkHyokakomoku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHyokakomoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHyokakomoku.Location = New System.Drawing.Point(85, 89)
        Me.chkHyokakomoku.Name = "chkHyokakomoku"
        Me.chkHyokakomoku.Size = New System.Drawing.Size(90, 19)
        Me.chkHyokakomoku.TabIndex = 4
        Me.chkHyokakomoku.Text = "評価項目"
        Me.chkHyokakomoku.UseVisualStyleBackColor = False
        '
        'chkGaki1
        '
        Me.chkGaki1.AutoSize = True
        Me.chkGaki1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkGaki1.Location = New System.Drawing.Point(85, 12)
        Me.chkGaki1.Name = "chkGaki1"
        Me.chkGaki1.Size = New System.Drawing.Size(66, 19)
        Me.chkGaki1.TabIndex = 0
        Me.chkGaki1.Text = "1学期"
        Me.chkGaki1.UseVisualStyleBackColor = False
        '
        'lblHyoka
        '
        Me.lblHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHyoka.Location = New System.Drawing.Point(12, 86)
        Me.lblHyoka.Name = "lblHyoka"
        Me.lblHyoka.Size = New System.Drawing.Size(66, 25)
        Me.lblHyoka.TabIndex = 11
        Me.lblHyoka.Text = "評価："
        Me.lblHyoka.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSenka
        '
        Me.lblSenka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSenka.Location = New System.Drawing.Point(12, 48)
        Me.lblSenka.Name = "lblSenka"
        Me.lblSenka.Size = New System.Drawing.Size(66, 25)
        Me.lblSenka.TabIndex = 12
        Me.lblSenka.Text = "教科："
        Me.lblSenka.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblGaki
        '
        Me.lblGaki.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGaki.Location = New System.Drawing.Point(12, 9)
        Me.lblGaki.Name = "lblGaki"
        Me.lblGaki.Size = New System.Drawing.Size(66, 25)
        Me.lblGaki.TabIndex = 10
        Me.lblGaki.Text = "学期："
        Me.lblGaki.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAlert
        '
        Me.lblAlert.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAlert.Location = New System.Drawing.Point(0, 175)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(367, 25)
        Me.lblAlert.TabIndex = 13
        Me.lblAlert.Text = "※テスト設定完了後に補助簿設定の読込をおこなってください。"
        Me.lblAlert.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_SetteiHozon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 375)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlRead)
        Me.Controls.Add(Me.rdbRead)
        Me.Controls.Add(Me.rdbWrite)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SetteiHozon"
        Me.Text = "設定の書出・読込"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.アメジスト
        Me.TitleString = "設定の書出・読込"
        Me.Controls.SetChildIndex(Me.rdbWrite, 0)
        Me.Controls.SetChildIndex(Me.rdbRead, 0)
        Me.Controls.SetChildIndex(Me.pnlRead, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlRead.ResumeLayout(False)
        Me.pnlRead.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rdbWrite As ComControl.ComRadioButton
    Friend WithEvents rdbRead As ComControl.ComRadioButton
    Friend WithEvents pnlRead As System.Windows.Forms.Panel
    Friend WithEvents cmbSenka As ComControl.ComClassicComboBox
    Friend WithEvents chkGaki3 As ComControl.ComCheckBox
    Friend WithEvents chkGaki2 As ComControl.ComCheckBox
    Friend WithEvents chkHyokakijun As ComControl.ComCheckBox
    Friend WithEvents chkOmomi As ComControl.ComCheckBox
    Friend WithEvents chkHyokakomoku As ComControl.ComCheckBox
    Friend WithEvents chkGaki1 As ComControl.ComCheckBox
    Friend WithEvents lblHyoka As System.Windows.Forms.Label
    Friend WithEvents lblSenka As System.Windows.Forms.Label
    Friend WithEvents lblGaki As System.Windows.Forms.Label
    Friend WithEvents chkSoten As ComControl.ComCheckBox
    Friend WithEvents lblAlert As System.Windows.Forms.Label
End Class
