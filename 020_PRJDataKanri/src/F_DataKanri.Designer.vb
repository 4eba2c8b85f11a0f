<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DataKanri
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
        Me.btnWrite = New ComControl.ComButton()
        Me.pnlMain = New ComControl.ComHimaSubPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRead = New ComControl.ComButton()
        Me.pnlRestore = New ComControl.ComHimaSubPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnRestore = New ComControl.ComButton()
        Me.pnlSenka = New ComControl.ComHimaSubPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnSenka = New ComControl.ComButton()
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
        Me.pnlMain.SuspendLayout()
        Me.pnlRestore.SuspendLayout()
        Me.pnlSenka.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.ImageName = "メニューに戻る"
        Me.btnClose.Location = New System.Drawing.Point(989, 12)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(854, 12)
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.pnlSenka)
        Me.pnlFill.Controls.Add(Me.pnlRestore)
        Me.pnlFill.Controls.Add(Me.pnlMain)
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
        'cmbNen
        '
        Me.cmbNen.Location = New System.Drawing.Point(32, 7)
        '
        'cmbNendo
        '
        Me.cmbNendo.Location = New System.Drawing.Point(32, 7)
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
        'cmbKumi
        '
        Me.cmbKumi.Location = New System.Drawing.Point(32, 7)
        '
        'btnWrite
        '
        Me.btnWrite.BackColor = System.Drawing.SystemColors.Control
        Me.btnWrite.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnWrite.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnWrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnWrite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnWrite.Location = New System.Drawing.Point(32, 31)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.Size = New System.Drawing.Size(345, 52)
        Me.btnWrite.TabIndex = 0
        Me.btnWrite.Text = "成績・週案データの書き出し"
        Me.btnWrite.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMain.Controls.Add(Me.Label2)
        Me.pnlMain.Controls.Add(Me.Label1)
        Me.pnlMain.Controls.Add(Me.btnRead)
        Me.pnlMain.Controls.Add(Me.btnWrite)
        Me.pnlMain.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlMain.Location = New System.Drawing.Point(123, 45)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlMain.Size = New System.Drawing.Size(841, 192)
        Me.pnlMain.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(417, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(343, 55)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "USBメモリー等に書き出されたクラスデータを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "読み込みます。　（開く）"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(417, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(343, 55)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "クラスデータ（成績・児童情報・週案）を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "USBメモリー等に書き出します。　（保存）"
        '
        'btnRead
        '
        Me.btnRead.BackColor = System.Drawing.SystemColors.Control
        Me.btnRead.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnRead.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnRead.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRead.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnRead.Location = New System.Drawing.Point(32, 107)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(345, 52)
        Me.btnRead.TabIndex = 1
        Me.btnRead.Text = "成績・週案データの読み込み"
        Me.btnRead.UseVisualStyleBackColor = False
        '
        'pnlRestore
        '
        Me.pnlRestore.BackColor = System.Drawing.Color.White
        Me.pnlRestore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRestore.Controls.Add(Me.Label3)
        Me.pnlRestore.Controls.Add(Me.btnRestore)
        Me.pnlRestore.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlRestore.Location = New System.Drawing.Point(124, 408)
        Me.pnlRestore.Name = "pnlRestore"
        Me.pnlRestore.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlRestore.Size = New System.Drawing.Size(840, 108)
        Me.pnlRestore.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(417, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(376, 55)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "過去の日時のクラスデータに戻します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（自動バックアップ設定をしている場合のみ可能）"
        '
        'btnRestore
        '
        Me.btnRestore.BackColor = System.Drawing.Color.Pink
        Me.btnRestore.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(172, Byte), Integer), CType(CType(183, Byte), Integer))
        Me.btnRestore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(212, Byte), Integer), CType(CType(223, Byte), Integer))
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRestore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnRestore.Location = New System.Drawing.Point(32, 26)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(345, 52)
        Me.btnRestore.TabIndex = 0
        Me.btnRestore.Text = "バックアップからの復元"
        Me.btnRestore.UseVisualStyleBackColor = False
        '
        'pnlSenka
        '
        Me.pnlSenka.BackColor = System.Drawing.Color.White
        Me.pnlSenka.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSenka.Controls.Add(Me.Label4)
        Me.pnlSenka.Controls.Add(Me.btnSenka)
        Me.pnlSenka.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlSenka.Location = New System.Drawing.Point(124, 267)
        Me.pnlSenka.Name = "pnlSenka"
        Me.pnlSenka.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlSenka.Size = New System.Drawing.Size(840, 108)
        Me.pnlSenka.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(417, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(411, 81)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "学級担任の先生へ成績データを公開します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "学級担任の先生は「成績・週案" & _
    "データの読み込み」" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "で読み込むことが出来ます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnSenka
        '
        Me.btnSenka.BackColor = System.Drawing.Color.PowderBlue
        Me.btnSenka.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(210, Byte), Integer))
        Me.btnSenka.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(244, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.btnSenka.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSenka.ForeColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.btnSenka.Location = New System.Drawing.Point(32, 26)
        Me.btnSenka.Name = "btnSenka"
        Me.btnSenka.Size = New System.Drawing.Size(345, 52)
        Me.btnSenka.TabIndex = 0
        Me.btnSenka.Text = "学級担任への成績受け渡し"
        Me.btnSenka.UseVisualStyleBackColor = False
        '
        'F_DataKanri
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1140, 690)
        Me.EXCELボタン = False
        Me.IconImage = ComControl.ComHimaForm.タイトルアイコン.アプリアイコン
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1156, 728)
        Me.MenuNo = ComShare.CS.clsCst.メニューNO.データ管理
        Me.Name = "F_DataKanri"
        Me.Title = "データ管理"
        Me.UseMaximumButton = False
        Me.全校学年コンボ使用 = False
        Me.全校年度コンボ使用 = False
        Me.全校組コンボ使用 = False
        Me.全面使用 = True
        Me.印刷ボタン = ComControl.ComHimaFormB.印刷種類.使用しない
        Me.学期コンボ種類 = ComControl.ComHimaFormB.学期種類.なし
        Me.学級コンボ使用 = False
        Me.学級情報使用 = False
        Me.戻るボタン = ComControl.ComHimaFormB.クローズ種類.メニューに戻る
        Me.教科コンボ使用 = False
        Me.教科フレーム = ComControl.ComHimaFormB.教科フレーム種類.使用しない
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
        Me.pnlMain.ResumeLayout(False)
        Me.pnlRestore.ResumeLayout(False)
        Me.pnlSenka.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlSenka As ComControl.ComHimaSubPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSenka As ComControl.ComButton
    Friend WithEvents pnlRestore As ComControl.ComHimaSubPanel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRestore As ComControl.ComButton
    Friend WithEvents pnlMain As ComControl.ComHimaSubPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRead As ComControl.ComButton
    Friend WithEvents btnWrite As ComControl.ComButton

End Class
