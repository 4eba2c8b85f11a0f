<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SENSEI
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTeacherNm = New ComControl.ComEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rdbTeacherKbn0 = New System.Windows.Forms.RadioButton()
        Me.rdbTeacherKbn1 = New System.Windows.Forms.RadioButton()
        Me.rdbTeacherKbn2 = New System.Windows.Forms.RadioButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 300)
        Me.pnlBottom.Size = New System.Drawing.Size(397, 63)
        Me.pnlBottom.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(66, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(219, 16)
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label1.Location = New System.Drawing.Point(25, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(355, 40)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "新しい先生を登録します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "先生の名前と区分を入力してください。"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label2.Location = New System.Drawing.Point(25, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(146, 22)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "先生の名前"
        '
        'txtTeacherNm
        '
        Me.txtTeacherNm.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.txtTeacherNm.Location = New System.Drawing.Point(25, 130)
        Me.txtTeacherNm.MaxLength = 20
        Me.txtTeacherNm.Name = "txtTeacherNm"
        Me.txtTeacherNm.Size = New System.Drawing.Size(280, 22)
        Me.txtTeacherNm.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.Label3.Location = New System.Drawing.Point(25, 170)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(146, 22)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "先生の区分"
        '
        'rdbTeacherKbn0
        '
        Me.rdbTeacherKbn0.Checked = True
        Me.rdbTeacherKbn0.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.rdbTeacherKbn0.Location = New System.Drawing.Point(35, 195)
        Me.rdbTeacherKbn0.Name = "rdbTeacherKbn0"
        Me.rdbTeacherKbn0.Size = New System.Drawing.Size(300, 24)
        Me.rdbTeacherKbn0.TabIndex = 1
        Me.rdbTeacherKbn0.TabStop = True
        Me.rdbTeacherKbn0.Text = "学級担任"
        '
        'rdbTeacherKbn1
        '
        Me.rdbTeacherKbn1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.rdbTeacherKbn1.Location = New System.Drawing.Point(35, 225)
        Me.rdbTeacherKbn1.Name = "rdbTeacherKbn1"
        Me.rdbTeacherKbn1.Size = New System.Drawing.Size(300, 24)
        Me.rdbTeacherKbn1.TabIndex = 2
        Me.rdbTeacherKbn1.Text = "専科"
        '
        'rdbTeacherKbn2
        '
        Me.rdbTeacherKbn2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.0!)
        Me.rdbTeacherKbn2.Location = New System.Drawing.Point(35, 255)
        Me.rdbTeacherKbn2.Name = "rdbTeacherKbn2"
        Me.rdbTeacherKbn2.Size = New System.Drawing.Size(300, 24)
        Me.rdbTeacherKbn2.TabIndex = 3
        Me.rdbTeacherKbn2.Text = "全校管理（管理職）"
        '
        'F_SENSEI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 367)
        Me.Controls.Add(Me.rdbTeacherKbn2)
        Me.Controls.Add(Me.rdbTeacherKbn1)
        Me.Controls.Add(Me.rdbTeacherKbn0)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTeacherNm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.IconImage = "I_アイコン_新しい先生登録"
        Me.Name = "F_SENSEI"
        Me.Text = "先生の登録"
        Me.TitleString = "先生の登録"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.txtTeacherNm, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.rdbTeacherKbn0, 0)
        Me.Controls.SetChildIndex(Me.rdbTeacherKbn1, 0)
        Me.Controls.SetChildIndex(Me.rdbTeacherKbn2, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTeacherNm As ComControl.ComEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rdbTeacherKbn0 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTeacherKbn1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbTeacherKbn2 As System.Windows.Forms.RadioButton
End Class
