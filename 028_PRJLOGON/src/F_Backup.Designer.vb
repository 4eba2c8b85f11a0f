<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Backup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Backup))
        Me.chkBackup = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFolder = New ComControl.ComEdit()
        Me.btnRef = New ComControl.ComButton()
        Me.cmbSize = New ComControl.ComClassicComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkFull = New System.Windows.Forms.CheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.txtFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 451)
        Me.pnlBottom.Size = New System.Drawing.Size(543, 63)
        Me.pnlBottom.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(138, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(291, 16)
        '
        'chkBackup
        '
        Me.chkBackup.AutoSize = True
        Me.chkBackup.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBackup.ForeColor = System.Drawing.Color.Blue
        Me.chkBackup.Location = New System.Drawing.Point(27, 50)
        Me.chkBackup.Name = "chkBackup"
        Me.chkBackup.Size = New System.Drawing.Size(449, 27)
        Me.chkBackup.TabIndex = 0
        Me.chkBackup.Text = "クラスデータファイルを自動でバックアップする（先生単位）"
        Me.chkBackup.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(49, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 23)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "バックアップの数"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 223)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 23)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "バックアップ先のフォルダ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(49, 288)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(460, 154)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(447, 123)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "予期しないデータベースの破損からデータを守るためにデータファイルの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バックアップを自動的に行います。" & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            """データファイルを自動バックアップする""にチェックをすると、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ログアウト" & _
            "するたびに指定したフォルダへデータファイルを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "バックアップします（先生ごと／データべース全体）。"
        '
        'txtFolder
        '
        Me.txtFolder.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFolder.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtFolder.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFolder.GridLine = New GrapeCity.Win.Input.Interop.Line(CType(GrapeCity.Win.Input.Interop.LineStyle.None, GrapeCity.Win.Input.Interop.LineStyle), System.Drawing.Color.Empty)
        Me.txtFolder.Location = New System.Drawing.Point(30, 247)
        Me.txtFolder.Name = "txtFolder"
        Me.txtFolder.NoChangeBackColor = False
        Me.txtFolder.ScrollBarControl = True
        Me.txtFolder.ShowContextMenu = False
        Me.txtFolder.Size = New System.Drawing.Size(409, 27)
        Me.txtFolder.TabIndex = 3
        Me.txtFolder.TagSave = False
        Me.txtFolder.Text = "ComEdit1"
        Me.txtFolder.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtFolder.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        Me.txtFolder.WordWrap = False
        Me.txtFolder.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.None
        '
        'btnRef
        '
        Me.btnRef.BackColor = System.Drawing.SystemColors.Control
        Me.btnRef.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnRef.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRef.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef.ForeColor = System.Drawing.Color.Black
        Me.btnRef.Location = New System.Drawing.Point(445, 247)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(72, 27)
        Me.btnRef.TabIndex = 4
        Me.btnRef.Text = "参照"
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'cmbSize
        '
        Me.cmbSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSize.FirstBrank = False
        Me.cmbSize.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSize.FormattingEnabled = True
        Me.cmbSize.IntegralHeight = False
        Me.cmbSize.Items.AddRange(New Object() {"  3個", "  5個", "10個", "20個", "30個", "40個", "50個", "60個", "70個", "80個", "90個"})
        Me.cmbSize.Location = New System.Drawing.Point(196, 80)
        Me.cmbSize.Name = "cmbSize"
        Me.cmbSize.Size = New System.Drawing.Size(92, 31)
        Me.cmbSize.TabIndex = 1
        Me.cmbSize.Value = ""
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(58, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(439, 47)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "※バックアップの数が多くなると必要容量が増え，速度低下等の原因になりますのでご注意くだ" & _
            "さい。"
        '
        'chkFull
        '
        Me.chkFull.AutoSize = True
        Me.chkFull.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFull.ForeColor = System.Drawing.Color.Blue
        Me.chkFull.Location = New System.Drawing.Point(27, 182)
        Me.chkFull.Name = "chkFull"
        Me.chkFull.Size = New System.Drawing.Size(509, 27)
        Me.chkFull.TabIndex = 2
        Me.chkFull.Text = "データベースファイルを自動でバックアップする（フルバックアップ）"
        Me.chkFull.UseVisualStyleBackColor = True
        '
        'F_Backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 518)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbSize)
        Me.Controls.Add(Me.btnRef)
        Me.Controls.Add(Me.txtFolder)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkFull)
        Me.Controls.Add(Me.chkBackup)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_ひまわり先生の設定"
        Me.Name = "F_Backup"
        Me.Text = "バックアップの設定"
        Me.TitleString = "バックアップの設定"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.chkBackup, 0)
        Me.Controls.SetChildIndex(Me.chkFull, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.txtFolder, 0)
        Me.Controls.SetChildIndex(Me.btnRef, 0)
        Me.Controls.SetChildIndex(Me.cmbSize, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.txtFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkBackup As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFolder As ComControl.ComEdit
    Friend WithEvents btnRef As ComControl.ComButton
    Friend WithEvents cmbSize As ComControl.ComClassicComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkFull As System.Windows.Forms.CheckBox
End Class
