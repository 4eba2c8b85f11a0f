<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ChangeStartAuth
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ChangeStartAuth))
        Me.txtPass2 = New ComControl.ComEdit()
        Me.txtPass1 = New ComControl.ComEdit()
        Me.chkPass = New ComControl.ComCheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblPass1 = New System.Windows.Forms.Label()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComCheckBox_ShowPassword = New ComControl.ComCheckBox()
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtPass2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPass1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 189)
        Me.pnlBottom.Size = New System.Drawing.Size(397, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(66, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(219, 16)
        '
        'txtPass2
        '
        Me.txtPass2.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPass2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPass2.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtPass2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPass2.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtPass2.Location = New System.Drawing.Point(21, 75)
        Me.txtPass2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtPass2.Name = "txtPass2"
        Me.txtPass2.NoChangeBackColor = False
        Me.txtPass2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass2.ScrollBarControl = True
        Me.txtPass2.ShowContextMenu = False
        Me.txtPass2.Size = New System.Drawing.Size(103, 22)
        Me.txtPass2.TabIndex = 1
        Me.txtPass2.TagSave = False
        Me.txtPass2.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtPass2.WordWrap = False
        Me.txtPass2.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'txtPass1
        '
        Me.txtPass1.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPass1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPass1.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtPass1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPass1.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtPass1.Location = New System.Drawing.Point(21, 42)
        Me.txtPass1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.txtPass1.Name = "txtPass1"
        Me.txtPass1.NoChangeBackColor = False
        Me.txtPass1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass1.ScrollBarControl = True
        Me.txtPass1.ShowContextMenu = False
        Me.txtPass1.Size = New System.Drawing.Size(103, 22)
        Me.txtPass1.TabIndex = 0
        Me.txtPass1.TagSave = False
        Me.txtPass1.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtPass1.WordWrap = False
        Me.txtPass1.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'chkPass
        '
        Me.chkPass.AutoSize = True
        Me.chkPass.Location = New System.Drawing.Point(23, 127)
        Me.chkPass.Name = "chkPass"
        Me.chkPass.Size = New System.Drawing.Size(15, 14)
        Me.chkPass.TabIndex = 3
        Me.chkPass.TabStop = False
        Me.chkPass.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(48, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(243, 22)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "パスワードは設定しません"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(133, 75)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(243, 22)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "もう一度入力してください"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPass1
        '
        Me.lblPass1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPass1.Location = New System.Drawing.Point(133, 42)
        Me.lblPass1.Name = "lblPass1"
        Me.lblPass1.Size = New System.Drawing.Size(243, 22)
        Me.lblPass1.TabIndex = 10
        Me.lblPass1.Text = "半角英数4～10文字"
        Me.lblPass1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.Label1)
        Me.ComHimaSubPanel1.Controls.Add(Me.ComCheckBox_ShowPassword)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label9)
        Me.ComHimaSubPanel1.Controls.Add(Me.lblPass1)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtPass2)
        Me.ComHimaSubPanel1.Controls.Add(Me.Label8)
        Me.ComHimaSubPanel1.Controls.Add(Me.txtPass1)
        Me.ComHimaSubPanel1.Controls.Add(Me.chkPass)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(13, 40)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(378, 148)
        Me.ComHimaSubPanel1.TabIndex = 0
        Me.ComHimaSubPanel1.Title = "新しいパスワード"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(73, 101)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 22)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "パスワードを表示する"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComCheckBox_ShowPassword
        '
        Me.ComCheckBox_ShowPassword.AutoSize = True
        Me.ComCheckBox_ShowPassword.Location = New System.Drawing.Point(48, 105)
        Me.ComCheckBox_ShowPassword.Name = "ComCheckBox_ShowPassword"
        Me.ComCheckBox_ShowPassword.Size = New System.Drawing.Size(15, 14)
        Me.ComCheckBox_ShowPassword.TabIndex = 16
        Me.ComCheckBox_ShowPassword.TabStop = False
        Me.ComCheckBox_ShowPassword.UseVisualStyleBackColor = True
        '
        'F_ChangeStartAuth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 256)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_先生情報の設定"
        Me.Name = "F_ChangeStartAuth"
        Me.Text = "パスワードの変更"
        Me.TitleString = "パスワードの変更"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.txtPass2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPass1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblPass1 As System.Windows.Forms.Label
    Friend WithEvents txtPass1 As ComControl.ComEdit
    Friend WithEvents txtPass2 As ComControl.ComEdit
    Friend WithEvents chkPass As ComControl.ComCheckBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComCheckBox_ShowPassword As ComControl.ComCheckBox
End Class
