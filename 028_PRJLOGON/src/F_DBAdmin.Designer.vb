<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_DBAdmin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_DBAdmin))
        Me.pnlAdmin = New ComControl.ComHimaSubPanel()
        Me.btnRef1 = New ComControl.ComButton()
        Me.txtPath = New ComControl.ComEdit()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNowPath = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSetumei = New System.Windows.Forms.Label()
        Me.lblcyu = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlDbType = New ComControl.ComHimaSubPanel()
        Me.rdbSL = New ComControl.ComRadioButton()
        Me.rdbCE = New ComControl.ComRadioButton()
        Me.pnlLocalCopy = New ComControl.ComHimaSubPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkLocalCopy = New System.Windows.Forms.CheckBox()
        Me.pnlBottom.SuspendLayout
        Me.pnlAdmin.SuspendLayout
        CType(Me.txtPath,System.ComponentModel.ISupportInitialize).BeginInit
        Me.pnlDbType.SuspendLayout
        Me.pnlLocalCopy.SuspendLayout
        Me.SuspendLayout
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left
        Me.pnlBottom.Location = New System.Drawing.Point(4, 660)
        Me.pnlBottom.Size = New System.Drawing.Size(714, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(224, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(377, 16)
        '
        'pnlAdmin
        '
        Me.pnlAdmin.BackColor = System.Drawing.Color.FromArgb(CType(CType(245,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.pnlAdmin.Controls.Add(Me.btnRef1)
        Me.pnlAdmin.Controls.Add(Me.txtPath)
        Me.pnlAdmin.Controls.Add(Me.Label3)
        Me.pnlAdmin.Controls.Add(Me.lblNowPath)
        Me.pnlAdmin.Controls.Add(Me.Label1)
        Me.pnlAdmin.Controls.Add(Me.lblSetumei)
        Me.pnlAdmin.Controls.Add(Me.lblcyu)
        Me.pnlAdmin.Controls.Add(Me.Label2)
        Me.pnlAdmin.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.pnlAdmin.Location = New System.Drawing.Point(4, 38)
        Me.pnlAdmin.Name = "pnlAdmin"
        Me.pnlAdmin.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlAdmin.Size = New System.Drawing.Size(714, 319)
        Me.pnlAdmin.TabIndex = 37
        Me.pnlAdmin.Title = "データファイルの移動"
        '
        'btnRef1
        '
        Me.btnRef1.BackColor = System.Drawing.SystemColors.Control
        Me.btnRef1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnRef1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnRef1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRef1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef1.ForeColor = System.Drawing.Color.Black
        Me.btnRef1.Location = New System.Drawing.Point(613, 277)
        Me.btnRef1.Name = "btnRef1"
        Me.btnRef1.Size = New System.Drawing.Size(72, 27)
        Me.btnRef1.TabIndex = 44
        Me.btnRef1.Text = "参照"
        Me.btnRef1.UseVisualStyleBackColor = true
        '
        'txtPath
        '
        Me.txtPath.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(128,Byte),Integer))
        Me.txtPath.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPath.Location = New System.Drawing.Point(65, 277)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.NoChangeBackColor = false
        Me.txtPath.ScrollBarControl = true
        Me.txtPath.Size = New System.Drawing.Size(542, 27)
        Me.txtPath.TabIndex = 37
        Me.txtPath.TagSave = false
        Me.txtPath.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(42, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(249, 23)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "＜新しい保存先（移動先）＞"
        '
        'lblNowPath
        '
        Me.lblNowPath.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNowPath.Location = New System.Drawing.Point(54, 195)
        Me.lblNowPath.Name = "lblNowPath"
        Me.lblNowPath.Size = New System.Drawing.Size(652, 48)
        Me.lblNowPath.TabIndex = 40
        Me.lblNowPath.Text = "＜現在の保存先＞"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(42, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 23)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "＜現在の保存先＞"
        '
        'lblSetumei
        '
        Me.lblSetumei.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSetumei.Location = New System.Drawing.Point(26, 38)
        Me.lblSetumei.Name = "lblSetumei"
        Me.lblSetumei.Size = New System.Drawing.Size(426, 23)
        Me.lblSetumei.TabIndex = 38
        Me.lblSetumei.Text = "ひまわり先生{0}のデータファイルの移動を行います。"
        '
        'lblcyu
        '
        Me.lblcyu.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblcyu.ForeColor = System.Drawing.Color.Red
        Me.lblcyu.Location = New System.Drawing.Point(42, 116)
        Me.lblcyu.Name = "lblcyu"
        Me.lblcyu.Size = New System.Drawing.Size(396, 55)
        Me.lblcyu.TabIndex = 43
        Me.lblcyu.Text = "※DATAフォルダの上書きによるデータの消去には、"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"　十分注意してください。"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(42, 65)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(396, 55)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "※データベースの共有を行う場合は、ＬＡＮ設定より"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"　行ってください。"
        '
        'pnlDbType
        '
        Me.pnlDbType.BackColor = System.Drawing.Color.FromArgb(CType(CType(245,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.pnlDbType.Controls.Add(Me.rdbSL)
        Me.pnlDbType.Controls.Add(Me.rdbCE)
        Me.pnlDbType.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.pnlDbType.Location = New System.Drawing.Point(4, 365)
        Me.pnlDbType.Name = "pnlDbType"
        Me.pnlDbType.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlDbType.Size = New System.Drawing.Size(714, 100)
        Me.pnlDbType.TabIndex = 38
        Me.pnlDbType.Title = "データベースの種類"
        '
        'rdbSL
        '
        Me.rdbSL.AutoSize = true
        Me.rdbSL.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbSL.Location = New System.Drawing.Point(35, 63)
        Me.rdbSL.Name = "rdbSL"
        Me.rdbSL.Size = New System.Drawing.Size(76, 27)
        Me.rdbSL.TabIndex = 0
        Me.rdbSL.TabStop = true
        Me.rdbSL.Text = "SQLite"
        Me.rdbSL.UseVisualStyleBackColor = true
        '
        'rdbCE
        '
        Me.rdbCE.AutoSize = true
        Me.rdbCE.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rdbCE.Location = New System.Drawing.Point(35, 35)
        Me.rdbCE.Name = "rdbCE"
        Me.rdbCE.Size = New System.Drawing.Size(180, 27)
        Me.rdbCE.TabIndex = 0
        Me.rdbCE.TabStop = true
        Me.rdbCE.Text = "SQL Server Compact"
        Me.rdbCE.UseVisualStyleBackColor = true
        '
        'pnlLocalCopy
        '
        Me.pnlLocalCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(245,Byte),Integer), CType(CType(240,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.pnlLocalCopy.Controls.Add(Me.Label4)
        Me.pnlLocalCopy.Controls.Add(Me.chkLocalCopy)
        Me.pnlLocalCopy.Font = New System.Drawing.Font("メイリオ", 11!, System.Drawing.FontStyle.Bold)
        Me.pnlLocalCopy.Location = New System.Drawing.Point(4, 474)
        Me.pnlLocalCopy.Name = "pnlLocalCopy"
        Me.pnlLocalCopy.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlLocalCopy.Size = New System.Drawing.Size(714, 173)
        Me.pnlLocalCopy.TabIndex = 39
        Me.pnlLocalCopy.Title = "LAN設定のモード切替"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer), CType(CType(64,Byte),Integer))
        Me.Label4.Location = New System.Drawing.Point(41, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(658, 80)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "LAN設定時，一時的にデータベースをパソコンにコピーした状態で，ひまわり先生を使用するモ"& _ 
    "ードです。"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"※LAN設定をしていて，ひまわり先生の動作速度が遅い場合にお試しください。"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"※ひまわり先生をご使用の環境によ"& _ 
    "っては，速度に変化が見られない場合もございます。"
        '
        'chkLocalCopy
        '
        Me.chkLocalCopy.AutoSize = true
        Me.chkLocalCopy.Font = New System.Drawing.Font("メイリオ", 11.25!)
        Me.chkLocalCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLocalCopy.Location = New System.Drawing.Point(34, 37)
        Me.chkLocalCopy.Name = "chkLocalCopy"
        Me.chkLocalCopy.Size = New System.Drawing.Size(254, 27)
        Me.chkLocalCopy.TabIndex = 0
        Me.chkLocalCopy.Text = "ローカルコピーモードに変更する"
        Me.chkLocalCopy.UseVisualStyleBackColor = true
        '
        'F_DBAdmin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 727)
        Me.Controls.Add(Me.pnlLocalCopy)
        Me.Controls.Add(Me.pnlDbType)
        Me.Controls.Add(Me.pnlAdmin)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.IconImage = "I_アイコン_ひまわり先生の設定"
        Me.Name = "F_DBAdmin"
        Me.Text = "データベース管理（上級者向け）"
        Me.TitleString = "データベース管理（上級者向け）"
        Me.Controls.SetChildIndex(Me.pnlAdmin, 0)
        Me.Controls.SetChildIndex(Me.pnlDbType, 0)
        Me.Controls.SetChildIndex(Me.pnlLocalCopy, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(false)
        Me.pnlAdmin.ResumeLayout(false)
        CType(Me.txtPath,System.ComponentModel.ISupportInitialize).EndInit
        Me.pnlDbType.ResumeLayout(false)
        Me.pnlDbType.PerformLayout
        Me.pnlLocalCopy.ResumeLayout(false)
        Me.pnlLocalCopy.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents pnlAdmin As ComControl.ComHimaSubPanel
    Friend WithEvents btnRef1 As ComControl.ComButton
    Friend WithEvents txtPath As ComControl.ComEdit
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblNowPath As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSetumei As System.Windows.Forms.Label
    Friend WithEvents lblcyu As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlDbType As ComControl.ComHimaSubPanel
    Friend WithEvents rdbSL As ComControl.ComRadioButton
    Friend WithEvents rdbCE As ComControl.ComRadioButton
    Friend WithEvents pnlLocalCopy As ComControl.ComHimaSubPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkLocalCopy As System.Windows.Forms.CheckBox
End Class
