<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Lan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Lan))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPath = New ComControl.ComEdit()
        Me.chkLan = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pnlDB = New ComControl.ComHimaSubPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRef = New ComControl.ComButton()
        Me.pnlBottom.SuspendLayout()
        CType(Me.txtPath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.pnlDB.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 369)
        Me.pnlBottom.Size = New System.Drawing.Size(610, 63)
        Me.pnlBottom.TabIndex = 2
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(172, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(325, 16)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(539, 80)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "①ひまわり先生フォルダの中の""DATA""フォルダをコピー" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "②コピーした""DATA""フォルダを，共有サーバーの任意の場所に貼り付け" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "③上記「LANでデータを共有する」にチェックを入れる" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "④参照ボタンで②で設置した""DATA""フォルダを選択" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "⑤ひまわり先生の再起動"
        '
        'txtPath
        '
        Me.txtPath.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtPath.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPath.HighlightText = True
        Me.txtPath.Location = New System.Drawing.Point(25, 61)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.NoChangeBackColor = False
        Me.txtPath.ScrollBarControl = True
        Me.txtPath.Size = New System.Drawing.Size(462, 27)
        Me.txtPath.TabIndex = 1
        Me.txtPath.TagSave = False
        Me.txtPath.TextHAlign = GrapeCity.Win.Input.Interop.AlignHorizontal.Left
        Me.txtPath.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Middle
        '
        'chkLan
        '
        Me.chkLan.AutoSize = True
        Me.chkLan.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLan.ForeColor = System.Drawing.Color.Blue
        Me.chkLan.Location = New System.Drawing.Point(20, 36)
        Me.chkLan.Name = "chkLan"
        Me.chkLan.Size = New System.Drawing.Size(248, 19)
        Me.chkLan.TabIndex = 0
        Me.chkLan.Text = "LANでデータを共有する（LAN設定）"
        Me.chkLan.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(25, 107)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(561, 117)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LAN設定手順"
        '
        'pnlDB
        '
        Me.pnlDB.ArrangeValue = 1
        Me.pnlDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlDB.Controls.Add(Me.GroupBox2)
        Me.pnlDB.Controls.Add(Me.btnRef)
        Me.pnlDB.Controls.Add(Me.txtPath)
        Me.pnlDB.Controls.Add(Me.GroupBox1)
        Me.pnlDB.Controls.Add(Me.chkLan)
        Me.pnlDB.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlDB.Location = New System.Drawing.Point(4, 38)
        Me.pnlDB.Name = "pnlDB"
        Me.pnlDB.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlDB.Size = New System.Drawing.Size(610, 326)
        Me.pnlDB.TabIndex = 0
        Me.pnlDB.Title = "データの共有"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(25, 238)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(561, 75)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "※注意※"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(491, 38)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "共有フォルダのアクセス権をフルコントロールにしてください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "その後，各パソコンでLAN設定をおこなって" & _
    "ください。"
        '
        'btnRef
        '
        Me.btnRef.BackColor = System.Drawing.SystemColors.Control
        Me.btnRef.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRef.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRef.ForeColor = System.Drawing.Color.Black
        Me.btnRef.Location = New System.Drawing.Point(491, 61)
        Me.btnRef.Name = "btnRef"
        Me.btnRef.Size = New System.Drawing.Size(72, 27)
        Me.btnRef.TabIndex = 10
        Me.btnRef.Text = "参照"
        Me.btnRef.UseVisualStyleBackColor = True
        '
        'F_Lan
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 436)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlDB)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_ひまわり先生の設定"
        Me.MaximizeBox = False
        Me.Name = "F_Lan"
        Me.Text = "ＬＡＮ設定"
        Me.TitleString = "ＬＡＮ設定"
        Me.Controls.SetChildIndex(Me.pnlDB, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        CType(Me.txtPath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.pnlDB.ResumeLayout(False)
        Me.pnlDB.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPath As ComControl.ComEdit
    Friend WithEvents chkLan As System.Windows.Forms.CheckBox
    Private WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents pnlDB As ComControl.ComHimaSubPanel
    Friend WithEvents btnRef As ComControl.ComButton
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
