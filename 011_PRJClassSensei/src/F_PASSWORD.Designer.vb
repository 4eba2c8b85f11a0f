<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PASSWORD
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PASSWORD))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComCheckBox_ShowPassword = New ComControl.ComCheckBox()
        Me.cmbSecretCd = New ComControl.ComClassicComboBox()
        Me.txtAnswer = New ComControl.ComEdit()
        Me.txtPassword2 = New ComControl.ComEdit()
        Me.txtPassword1 = New ComControl.ComEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.pnlBottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.txtAnswer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(5, 444)
        Me.pnlBottom.Size = New System.Drawing.Size(406, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(69, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(230, 16)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(13, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(319, 30)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "パスワードの設定をします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "半角英数字4～10文字を入力してください。"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ComCheckBox_ShowPassword)
        Me.Panel1.Controls.Add(Me.cmbSecretCd)
        Me.Panel1.Controls.Add(Me.txtAnswer)
        Me.Panel1.Controls.Add(Me.txtPassword2)
        Me.Panel1.Controls.Add(Me.txtPassword1)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.lbl6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(374, 347)
        Me.Panel1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(50, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(171, 22)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "パスワードを表示する"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComCheckBox_ShowPassword
        '
        Me.ComCheckBox_ShowPassword.AutoSize = True
        Me.ComCheckBox_ShowPassword.Location = New System.Drawing.Point(30, 88)
        Me.ComCheckBox_ShowPassword.Name = "ComCheckBox_ShowPassword"
        Me.ComCheckBox_ShowPassword.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox_ShowPassword.TabIndex = 19
        Me.ComCheckBox_ShowPassword.TabStop = False
        Me.ComCheckBox_ShowPassword.UseVisualStyleBackColor = True
        '
        'cmbSecretCd
        '
        Me.cmbSecretCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecretCd.FirstBrank = False
        Me.cmbSecretCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.cmbSecretCd.IntegralHeight = False
        Me.cmbSecretCd.Location = New System.Drawing.Point(9, 198)
        Me.cmbSecretCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.Tabオーダー
        Me.cmbSecretCd.Name = "cmbSecretCd"
        Me.cmbSecretCd.Size = New System.Drawing.Size(279, 23)
        Me.cmbSecretCd.TabIndex = 2
        Me.cmbSecretCd.Value = ""
        '
        'txtAnswer
        '
        Me.txtAnswer.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAnswer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAnswer.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtAnswer.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtAnswer.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtAnswer.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAnswer.Location = New System.Drawing.Point(9, 262)
        Me.txtAnswer.MaxLength = 10
        Me.txtAnswer.MoveType = ComControl.ComEdit.遷移タイプ.Tabオーダー
        Me.txtAnswer.Name = "txtAnswer"
        Me.txtAnswer.NoChangeBackColor = False
        Me.txtAnswer.ScrollBarControl = True
        Me.txtAnswer.ShowContextMenu = False
        Me.txtAnswer.Size = New System.Drawing.Size(196, 24)
        Me.txtAnswer.TabIndex = 3
        Me.txtAnswer.TagSave = False
        Me.txtAnswer.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtAnswer.WordWrap = False
        Me.txtAnswer.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtPassword2
        '
        Me.txtPassword2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPassword2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtPassword2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtPassword2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtPassword2.Location = New System.Drawing.Point(9, 48)
        Me.txtPassword2.MaxLength = 10
        Me.txtPassword2.MoveType = ComControl.ComEdit.遷移タイプ.Tabオーダー
        Me.txtPassword2.Name = "txtPassword2"
        Me.txtPassword2.NoChangeBackColor = False
        Me.txtPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword2.ScrollBarControl = True
        Me.txtPassword2.ShowContextMenu = False
        Me.txtPassword2.Size = New System.Drawing.Size(103, 24)
        Me.txtPassword2.TabIndex = 1
        Me.txtPassword2.TagSave = False
        Me.txtPassword2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtPassword2.WordWrap = False
        Me.txtPassword2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'txtPassword1
        '
        Me.txtPassword1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPassword1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPassword1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtPassword1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtPassword1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtPassword1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtPassword1.Location = New System.Drawing.Point(9, 9)
        Me.txtPassword1.MaxLength = 10
        Me.txtPassword1.MoveType = ComControl.ComEdit.遷移タイプ.Tabオーダー
        Me.txtPassword1.Name = "txtPassword1"
        Me.txtPassword1.NoChangeBackColor = False
        Me.txtPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword1.ScrollBarControl = True
        Me.txtPassword1.ShowContextMenu = False
        Me.txtPassword1.Size = New System.Drawing.Size(103, 24)
        Me.txtPassword1.TabIndex = 0
        Me.txtPassword1.TagSave = False
        Me.txtPassword1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtPassword1.WordWrap = False
        Me.txtPassword1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label11.Location = New System.Drawing.Point(212, 265)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(135, 15)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "全角１０文字以内"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(9, 241)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(151, 15)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "秘密の質問の答え："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl6
        '
        Me.lbl6.AutoSize = True
        Me.lbl6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.lbl6.ForeColor = System.Drawing.Color.Black
        Me.lbl6.Location = New System.Drawing.Point(9, 177)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(103, 15)
        Me.lbl6.TabIndex = 15
        Me.lbl6.Text = "秘密の質問："
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label9.Location = New System.Drawing.Point(9, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(303, 45)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "★パスワードを忘れた場合に備えて、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "  質問を1つ選び、自分だけがわかる答え" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  を入力してください。"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label7.Location = New System.Drawing.Point(119, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(199, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "もう一度入力してください"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.White
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label6.Location = New System.Drawing.Point(119, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(159, 15)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "半角英数字4～10文字"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Red
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Location = New System.Drawing.Point(16, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 349)
        Me.Panel2.TabIndex = 0
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Controls.Add(Me.Panel2)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(5, 31)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(406, 408)
        Me.ComHimaSubPanel1.TabIndex = 0
        '
        'F_PASSWORD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(416, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_PASSWORD"
        Me.Tag = ""
        Me.Text = "パスワードの設定"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.青
        Me.TitleString = "パスワードの設定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.txtAnswer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtAnswer As ComControl.ComEdit
    Friend WithEvents txtPassword2 As ComControl.ComEdit
    Friend WithEvents txtPassword1 As ComControl.ComEdit
    Friend WithEvents cmbSecretCd As ComControl.ComClassicComboBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComCheckBox_ShowPassword As ComControl.ComCheckBox
End Class
