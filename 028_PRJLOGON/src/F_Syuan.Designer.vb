<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Syuan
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
        Me.ComHimaPicture1 = New ComControl.ComHimaPicture()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnPrev = New ComControl.ComHimaButton()
        Me.btnNext = New ComControl.ComHimaButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblComment = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.pnlBottom.SuspendLayout()
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 413)
        Me.pnlBottom.Size = New System.Drawing.Size(579, 63)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(233, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'ComHimaPicture1
        '
        Me.ComHimaPicture1.BackColor = System.Drawing.Color.Transparent
        Me.ComHimaPicture1.ImageName = "P_タイトルまる_ブルー"
        Me.ComHimaPicture1.Location = New System.Drawing.Point(28, 59)
        Me.ComHimaPicture1.Name = "ComHimaPicture1"
        Me.ComHimaPicture1.Size = New System.Drawing.Size(15, 15)
        Me.ComHimaPicture1.TabIndex = 1
        Me.ComHimaPicture1.TabStop = False
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("メイリオ", 16.5!, System.Drawing.FontStyle.Bold)
        Me.lblDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblDate.Location = New System.Drawing.Point(48, 51)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(93, 33)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "Label1"
        '
        'btnPrev
        '
        Me.btnPrev.BackColor = System.Drawing.Color.Transparent
        Me.btnPrev.ImageName = "B_左右送り左_ブルー"
        Me.btnPrev.Location = New System.Drawing.Point(54, 217)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(29, 53)
        Me.btnPrev.TabIndex = 3
        '
        'btnNext
        '
        Me.btnNext.BackColor = System.Drawing.Color.Transparent
        Me.btnNext.ImageName = "B_左右送り右_ブルー"
        Me.btnNext.Location = New System.Drawing.Point(500, 217)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(29, 53)
        Me.btnNext.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblComment)
        Me.Panel1.Controls.Add(Me.lblTitle)
        Me.Panel1.Controls.Add(Me.lblTime)
        Me.Panel1.Location = New System.Drawing.Point(123, 96)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 306)
        Me.Panel1.TabIndex = 5
        '
        'lblComment
        '
        Me.lblComment.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblComment.Location = New System.Drawing.Point(10, 80)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(321, 204)
        Me.lblComment.TabIndex = 1
        Me.lblComment.Text = "１２３４５６７８９０１２３４５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８"& _ 
    "９０１２３４５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１"& _ 
    "２３４５" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "１２３４５６７８９０１２３４５"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("メイリオ", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblTitle.Location = New System.Drawing.Point(0, 40)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(340, 36)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Label2"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTime
        '
        Me.lblTime.Font = New System.Drawing.Font("メイリオ", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.lblTime.Location = New System.Drawing.Point(0, 10)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(340, 30)
        Me.lblTime.TabIndex = 0
        Me.lblTime.Text = "Label2"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'F_Syuan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(586, 479)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComHimaPicture1)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.lblDate)
        Me.IconImage = "I_アイコン_週案"
        Me.Name = "F_Syuan"
        Me.Text = "週案の簡易確認"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.プラム
        Me.TitleString = "週案の簡易確認"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.閉じるのみ
        Me.Controls.SetChildIndex(Me.lblDate, 0)
        Me.Controls.SetChildIndex(Me.btnNext, 0)
        Me.Controls.SetChildIndex(Me.btnPrev, 0)
        Me.Controls.SetChildIndex(Me.ComHimaPicture1, 0)
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.ComHimaPicture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComHimaPicture1 As ComControl.ComHimaPicture
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents btnPrev As ComControl.ComHimaButton
    Friend WithEvents btnNext As ComControl.ComHimaButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
End Class
