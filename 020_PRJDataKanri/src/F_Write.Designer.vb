<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Write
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
        Me.components = New System.ComponentModel.Container()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlGakutan = New ComControl.ComHimaSubPanel()
        Me.chkOption3 = New ComControl.ComCheckBox()
        Me.chkOption2 = New ComControl.ComCheckBox()
        Me.chkOption1 = New ComControl.ComCheckBox()
        Me.pnlSenka = New ComControl.ComHimaSubPanel()
        Me.cmbClass = New ComControl.ComClassicComboBox()
        Me.chkSenka3 = New ComControl.ComCheckBox()
        Me.chkSenka2 = New ComControl.ComCheckBox()
        Me.chkSenka1 = New ComControl.ComCheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New ComControl.ComEdit()
        Me.rdbSenkaData = New ComControl.ComRadioButton()
        Me.rdbAllData = New ComControl.ComRadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.pnlGakutan.SuspendLayout()
        Me.pnlSenka.SuspendLayout()
        CType(Me.txtPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 286)
        Me.pnlBottom.Size = New System.Drawing.Size(643, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(177, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(330, 16)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(92, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(484, 61)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "書き出したクラスデータは、成績・週案データの読み込み" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "から読み込んでください。"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(45, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 37)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "（注）"
        '
        'pnlGakutan
        '
        Me.pnlGakutan.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlGakutan.Controls.Add(Me.chkOption3)
        Me.pnlGakutan.Controls.Add(Me.chkOption2)
        Me.pnlGakutan.Controls.Add(Me.chkOption1)
        Me.pnlGakutan.Controls.Add(Me.Label2)
        Me.pnlGakutan.Controls.Add(Me.Label3)
        Me.pnlGakutan.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlGakutan.Location = New System.Drawing.Point(4, 38)
        Me.pnlGakutan.Name = "pnlGakutan"
        Me.pnlGakutan.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlGakutan.Size = New System.Drawing.Size(643, 242)
        Me.pnlGakutan.TabIndex = 15
        Me.pnlGakutan.Title = "クラスデータ（成績・児童情報・週案）の書き出し（保存）"
        '
        'chkOption3
        '
        Me.chkOption3.AutoSize = True
        Me.chkOption3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOption3.Location = New System.Drawing.Point(34, 118)
        Me.chkOption3.Name = "chkOption3"
        Me.chkOption3.Size = New System.Drawing.Size(209, 27)
        Me.chkOption3.TabIndex = 20
        Me.chkOption3.Text = "週案データのみ書き出す。"
        Me.chkOption3.UseVisualStyleBackColor = True
        '
        'chkOption2
        '
        Me.chkOption2.AutoSize = True
        Me.chkOption2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOption2.Location = New System.Drawing.Point(34, 80)
        Me.chkOption2.Name = "chkOption2"
        Me.chkOption2.Size = New System.Drawing.Size(329, 27)
        Me.chkOption2.TabIndex = 20
        Me.chkOption2.Text = "書き出したあと、クラスデータを残さない。"
        Me.chkOption2.UseVisualStyleBackColor = True
        '
        'chkOption1
        '
        Me.chkOption1.AutoSize = True
        Me.chkOption1.Checked = True
        Me.chkOption1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOption1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkOption1.Location = New System.Drawing.Point(34, 42)
        Me.chkOption1.Name = "chkOption1"
        Me.chkOption1.Size = New System.Drawing.Size(314, 27)
        Me.chkOption1.TabIndex = 20
        Me.chkOption1.Text = "書き出したファイル名に日時を含めない。"
        Me.chkOption1.UseVisualStyleBackColor = True
        '
        'pnlSenka
        '
        Me.pnlSenka.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlSenka.Controls.Add(Me.cmbClass)
        Me.pnlSenka.Controls.Add(Me.chkSenka3)
        Me.pnlSenka.Controls.Add(Me.chkSenka2)
        Me.pnlSenka.Controls.Add(Me.chkSenka1)
        Me.pnlSenka.Controls.Add(Me.Label4)
        Me.pnlSenka.Controls.Add(Me.Label1)
        Me.pnlSenka.Controls.Add(Me.txtPassword)
        Me.pnlSenka.Controls.Add(Me.rdbSenkaData)
        Me.pnlSenka.Controls.Add(Me.rdbAllData)
        Me.pnlSenka.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSenka.Location = New System.Drawing.Point(4, 38)
        Me.pnlSenka.Name = "pnlSenka"
        Me.pnlSenka.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSenka.Size = New System.Drawing.Size(643, 242)
        Me.pnlSenka.TabIndex = 1
        Me.pnlSenka.Title = "専科データの書き出し（保存）"
        '
        'cmbClass
        '
        Me.cmbClass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbClass.FirstBrank = False
        Me.cmbClass.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbClass.FormattingEnabled = True
        Me.cmbClass.IntegralHeight = False
        Me.cmbClass.Location = New System.Drawing.Point(197, 73)
        Me.cmbClass.Name = "cmbClass"
        Me.cmbClass.Size = New System.Drawing.Size(208, 31)
        Me.cmbClass.TabIndex = 2
        Me.cmbClass.Value = ""
        '
        'chkSenka3
        '
        Me.chkSenka3.AutoSize = True
        Me.chkSenka3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSenka3.Location = New System.Drawing.Point(34, 210)
        Me.chkSenka3.Name = "chkSenka3"
        Me.chkSenka3.Size = New System.Drawing.Size(209, 27)
        Me.chkSenka3.TabIndex = 6
        Me.chkSenka3.Text = "週案データのみ書き出す。"
        Me.chkSenka3.UseVisualStyleBackColor = True
        '
        'chkSenka2
        '
        Me.chkSenka2.AutoSize = True
        Me.chkSenka2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSenka2.Location = New System.Drawing.Point(34, 178)
        Me.chkSenka2.Name = "chkSenka2"
        Me.chkSenka2.Size = New System.Drawing.Size(329, 27)
        Me.chkSenka2.TabIndex = 5
        Me.chkSenka2.Text = "書き出したあと、クラスデータを残さない。"
        Me.chkSenka2.UseVisualStyleBackColor = True
        '
        'chkSenka1
        '
        Me.chkSenka1.AutoSize = True
        Me.chkSenka1.Checked = True
        Me.chkSenka1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSenka1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSenka1.Location = New System.Drawing.Point(34, 146)
        Me.chkSenka1.Name = "chkSenka1"
        Me.chkSenka1.Size = New System.Drawing.Size(314, 27)
        Me.chkSenka1.TabIndex = 4
        Me.chkSenka1.Text = "書き出したファイル名に日時を含めない。"
        Me.chkSenka1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(81, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(362, 22)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "（注）学級担任の先生に成績データを渡す際に選択。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(411, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 23)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "パスワード："
        '
        'txtPassword
        '
        Me.txtPassword.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPassword.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPassword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword.Location = New System.Drawing.Point(511, 74)
        Me.txtPassword.MaxLength = 10
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.NoChangeBackColor = False
        Me.txtPassword.ScrollBarControl = True
        Me.txtPassword.Size = New System.Drawing.Size(104, 30)
        Me.txtPassword.TabIndex = 3
        Me.txtPassword.TagSave = False
        Me.txtPassword.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Center
        '
        'rdbSenkaData
        '
        Me.rdbSenkaData.AutoSize = True
        Me.rdbSenkaData.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSenkaData.Location = New System.Drawing.Point(34, 75)
        Me.rdbSenkaData.Name = "rdbSenkaData"
        Me.rdbSenkaData.Size = New System.Drawing.Size(163, 27)
        Me.rdbSenkaData.TabIndex = 1
        Me.rdbSenkaData.Text = "クラスの専科データ"
        Me.rdbSenkaData.UseVisualStyleBackColor = True
        '
        'rdbAllData
        '
        Me.rdbAllData.AutoSize = True
        Me.rdbAllData.Checked = True
        Me.rdbAllData.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbAllData.Location = New System.Drawing.Point(34, 42)
        Me.rdbAllData.Name = "rdbAllData"
        Me.rdbAllData.Size = New System.Drawing.Size(443, 27)
        Me.rdbAllData.TabIndex = 0
        Me.rdbAllData.TabStop = True
        Me.rdbAllData.Text = "先生が受け持つクラスの全データ（ 成績・児童情報・週案 ）"
        Me.rdbAllData.UseVisualStyleBackColor = True
        '
        'F_Write
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(651, 353)
        Me.Controls.Add(Me.pnlGakutan)
        Me.Controls.Add(Me.pnlSenka)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Name = "F_Write"
        Me.Text = "成績・週案データの書き出し"
        Me.TitleString = "成績・週案データの書き出し"
        Me.Controls.SetChildIndex(Me.pnlSenka, 0)
        Me.Controls.SetChildIndex(Me.pnlGakutan, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlGakutan.ResumeLayout(False)
        Me.pnlGakutan.PerformLayout()
        Me.pnlSenka.ResumeLayout(False)
        Me.pnlSenka.PerformLayout()
        CType(Me.txtPassword, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlGakutan As ComControl.ComHimaSubPanel
    Friend WithEvents chkOption3 As ComControl.ComCheckBox
    Friend WithEvents chkOption2 As ComControl.ComCheckBox
    Friend WithEvents chkOption1 As ComControl.ComCheckBox
    Friend WithEvents pnlSenka As ComControl.ComHimaSubPanel
    Friend WithEvents rdbSenkaData As ComControl.ComRadioButton
    Friend WithEvents rdbAllData As ComControl.ComRadioButton
    Friend WithEvents chkSenka3 As ComControl.ComCheckBox
    Friend WithEvents chkSenka2 As ComControl.ComCheckBox
    Friend WithEvents chkSenka1 As ComControl.ComCheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As ComControl.ComEdit
    Friend WithEvents cmbClass As ComControl.ComClassicComboBox
End Class
