<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_TenkeyGak
    Inherits ComControl.ComHimaSubForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_TenkeyGak))
        Me.btnHyokaA = New ComControl.ComButton()
        Me.btnHyokaB = New ComControl.ComButton()
        Me.btnHyokaC = New ComControl.ComButton()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnHyoTeiClear = New ComControl.ComButton()
        Me.btnHyokaClear = New ComControl.ComButton()
        Me.btnDankai = New ComControl.ComButton()
        Me.btnHyotei1 = New ComControl.ComButton()
        Me.btnHyotei2 = New ComControl.ComButton()
        Me.btnHyotei3 = New ComControl.ComButton()
        Me.btnHyotei4 = New ComControl.ComButton()
        Me.btnHyotei5 = New ComControl.ComButton()
        Me.btnHyokaE = New ComControl.ComButton()
        Me.btnHyokaD = New ComControl.ComButton()
        Me.btnClose = New ComControl.ComHimaButton()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlMain.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnHyokaA
        '
        Me.btnHyokaA.BackColor = System.Drawing.Color.White
        Me.btnHyokaA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaA.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaA.ForeColor = System.Drawing.Color.Red
        Me.btnHyokaA.Location = New System.Drawing.Point(12, 12)
        Me.btnHyokaA.Name = "btnHyokaA"
        Me.btnHyokaA.Size = New System.Drawing.Size(60, 50)
        Me.btnHyokaA.TabIndex = 0
        Me.btnHyokaA.Text = "A"
        Me.btnHyokaA.UseVisualStyleBackColor = False
        '
        'btnHyokaB
        '
        Me.btnHyokaB.BackColor = System.Drawing.Color.White
        Me.btnHyokaB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaB.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaB.ForeColor = System.Drawing.Color.Green
        Me.btnHyokaB.Location = New System.Drawing.Point(74, 12)
        Me.btnHyokaB.Name = "btnHyokaB"
        Me.btnHyokaB.Size = New System.Drawing.Size(60, 50)
        Me.btnHyokaB.TabIndex = 1
        Me.btnHyokaB.Text = "B"
        Me.btnHyokaB.UseVisualStyleBackColor = False
        '
        'btnHyokaC
        '
        Me.btnHyokaC.BackColor = System.Drawing.Color.White
        Me.btnHyokaC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaC.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaC.ForeColor = System.Drawing.Color.Black
        Me.btnHyokaC.Location = New System.Drawing.Point(136, 12)
        Me.btnHyokaC.Name = "btnHyokaC"
        Me.btnHyokaC.Size = New System.Drawing.Size(60, 50)
        Me.btnHyokaC.TabIndex = 2
        Me.btnHyokaC.Text = "C"
        Me.btnHyokaC.UseVisualStyleBackColor = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.btnHyoTeiClear)
        Me.pnlMain.Controls.Add(Me.btnHyokaClear)
        Me.pnlMain.Controls.Add(Me.btnDankai)
        Me.pnlMain.Controls.Add(Me.btnHyotei1)
        Me.pnlMain.Controls.Add(Me.btnHyotei2)
        Me.pnlMain.Controls.Add(Me.btnHyotei3)
        Me.pnlMain.Controls.Add(Me.btnHyotei4)
        Me.pnlMain.Controls.Add(Me.btnHyotei5)
        Me.pnlMain.Controls.Add(Me.btnHyokaE)
        Me.pnlMain.Controls.Add(Me.btnHyokaD)
        Me.pnlMain.Controls.Add(Me.btnHyokaC)
        Me.pnlMain.Controls.Add(Me.btnHyokaB)
        Me.pnlMain.Controls.Add(Me.btnHyokaA)
        Me.pnlMain.Location = New System.Drawing.Point(4, 39)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(333, 224)
        Me.pnlMain.TabIndex = 0
        '
        'btnHyoTeiClear
        '
        Me.btnHyoTeiClear.BackColor = System.Drawing.Color.White
        Me.btnHyoTeiClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyoTeiClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyoTeiClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyoTeiClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyoTeiClear.ForeColor = System.Drawing.Color.Black
        Me.btnHyoTeiClear.Location = New System.Drawing.Point(12, 190)
        Me.btnHyoTeiClear.Name = "btnHyoTeiClear"
        Me.btnHyoTeiClear.Size = New System.Drawing.Size(200, 28)
        Me.btnHyoTeiClear.TabIndex = 12
        Me.btnHyoTeiClear.Text = "全児童の評定のクリア"
        Me.btnHyoTeiClear.UseVisualStyleBackColor = False
        '
        'btnHyokaClear
        '
        Me.btnHyokaClear.BackColor = System.Drawing.Color.White
        Me.btnHyokaClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaClear.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaClear.ForeColor = System.Drawing.Color.Black
        Me.btnHyokaClear.Location = New System.Drawing.Point(12, 154)
        Me.btnHyokaClear.Name = "btnHyokaClear"
        Me.btnHyokaClear.Size = New System.Drawing.Size(200, 28)
        Me.btnHyokaClear.TabIndex = 11
        Me.btnHyokaClear.Text = "全児童の評価のクリア"
        Me.btnHyokaClear.UseVisualStyleBackColor = False
        '
        'btnDankai
        '
        Me.btnDankai.BackColor = System.Drawing.Color.White
        Me.btnDankai.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnDankai.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnDankai.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDankai.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!)
        Me.btnDankai.ForeColor = System.Drawing.Color.Black
        Me.btnDankai.Location = New System.Drawing.Point(12, 124)
        Me.btnDankai.Name = "btnDankai"
        Me.btnDankai.Size = New System.Drawing.Size(90, 24)
        Me.btnDankai.TabIndex = 10
        Me.btnDankai.TabStop = False
        Me.btnDankai.Text = "４・５段階"
        Me.btnDankai.UseVisualStyleBackColor = False
        '
        'btnHyotei1
        '
        Me.btnHyotei1.BackColor = System.Drawing.Color.White
        Me.btnHyotei1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyotei1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyotei1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyotei1.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyotei1.ForeColor = System.Drawing.Color.Black
        Me.btnHyotei1.Location = New System.Drawing.Point(260, 68)
        Me.btnHyotei1.Name = "btnHyotei1"
        Me.btnHyotei1.Size = New System.Drawing.Size(60, 50)
        Me.btnHyotei1.TabIndex = 9
        Me.btnHyotei1.Text = "1"
        Me.btnHyotei1.UseVisualStyleBackColor = False
        '
        'btnHyotei2
        '
        Me.btnHyotei2.BackColor = System.Drawing.Color.White
        Me.btnHyotei2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyotei2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyotei2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyotei2.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyotei2.ForeColor = System.Drawing.Color.Black
        Me.btnHyotei2.Location = New System.Drawing.Point(198, 68)
        Me.btnHyotei2.Name = "btnHyotei2"
        Me.btnHyotei2.Size = New System.Drawing.Size(60, 50)
        Me.btnHyotei2.TabIndex = 8
        Me.btnHyotei2.Text = "2"
        Me.btnHyotei2.UseVisualStyleBackColor = False
        '
        'btnHyotei3
        '
        Me.btnHyotei3.BackColor = System.Drawing.Color.White
        Me.btnHyotei3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyotei3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyotei3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyotei3.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyotei3.ForeColor = System.Drawing.Color.Black
        Me.btnHyotei3.Location = New System.Drawing.Point(136, 68)
        Me.btnHyotei3.Name = "btnHyotei3"
        Me.btnHyotei3.Size = New System.Drawing.Size(60, 50)
        Me.btnHyotei3.TabIndex = 7
        Me.btnHyotei3.Text = "3"
        Me.btnHyotei3.UseVisualStyleBackColor = False
        '
        'btnHyotei4
        '
        Me.btnHyotei4.BackColor = System.Drawing.Color.White
        Me.btnHyotei4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyotei4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyotei4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyotei4.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyotei4.ForeColor = System.Drawing.Color.Black
        Me.btnHyotei4.Location = New System.Drawing.Point(74, 68)
        Me.btnHyotei4.Name = "btnHyotei4"
        Me.btnHyotei4.Size = New System.Drawing.Size(60, 50)
        Me.btnHyotei4.TabIndex = 6
        Me.btnHyotei4.Text = "4"
        Me.btnHyotei4.UseVisualStyleBackColor = False
        '
        'btnHyotei5
        '
        Me.btnHyotei5.BackColor = System.Drawing.Color.White
        Me.btnHyotei5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyotei5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyotei5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyotei5.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyotei5.ForeColor = System.Drawing.Color.Black
        Me.btnHyotei5.Location = New System.Drawing.Point(12, 68)
        Me.btnHyotei5.Name = "btnHyotei5"
        Me.btnHyotei5.Size = New System.Drawing.Size(60, 50)
        Me.btnHyotei5.TabIndex = 5
        Me.btnHyotei5.Text = "5"
        Me.btnHyotei5.UseVisualStyleBackColor = False
        '
        'btnHyokaE
        '
        Me.btnHyokaE.BackColor = System.Drawing.Color.White
        Me.btnHyokaE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaE.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaE.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnHyokaE.Location = New System.Drawing.Point(260, 12)
        Me.btnHyokaE.Name = "btnHyokaE"
        Me.btnHyokaE.Size = New System.Drawing.Size(60, 50)
        Me.btnHyokaE.TabIndex = 4
        Me.btnHyokaE.Text = "E"
        Me.btnHyokaE.UseVisualStyleBackColor = False
        '
        'btnHyokaD
        '
        Me.btnHyokaD.BackColor = System.Drawing.Color.White
        Me.btnHyokaD.FlatAppearance.MouseDownBackColor = System.Drawing.Color.DarkGray
        Me.btnHyokaD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightGray
        Me.btnHyokaD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHyokaD.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnHyokaD.ForeColor = System.Drawing.Color.Tan
        Me.btnHyokaD.Location = New System.Drawing.Point(198, 12)
        Me.btnHyokaD.Name = "btnHyokaD"
        Me.btnHyokaD.Size = New System.Drawing.Size(60, 50)
        Me.btnHyokaD.TabIndex = 3
        Me.btnHyokaD.Text = "D"
        Me.btnHyokaD.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.ImageName = "閉じる"
        Me.btnClose.Location = New System.Drawing.Point(121, 16)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        Me.btnClose.TabIndex = 106
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.BackColor = System.Drawing.Color.White
        Me.pnlBottom.Controls.Add(Me.btnClose)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 269)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(333, 62)
        Me.pnlBottom.TabIndex = 1
        '
        'F_TenkeyGak
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(341, 335)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "タイトルアイコン_マウス用テンキー"
        Me.Name = "F_TenkeyGak"
        Me.Tag = ""
        Me.Text = "マウス用テンキー"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.マゼンダ
        Me.TitleString = "マウス用テンキー"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnHyokaA As ComControl.ComButton
    Friend WithEvents btnHyokaB As ComControl.ComButton
    Friend WithEvents btnHyokaC As ComControl.ComButton
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents btnClose As ComControl.ComHimaButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents btnHyokaE As ComControl.ComButton
    Friend WithEvents btnHyokaD As ComControl.ComButton
    Friend WithEvents btnHyotei1 As ComControl.ComButton
    Friend WithEvents btnHyotei2 As ComControl.ComButton
    Friend WithEvents btnHyotei3 As ComControl.ComButton
    Friend WithEvents btnHyotei4 As ComControl.ComButton
    Friend WithEvents btnHyotei5 As ComControl.ComButton
    Friend WithEvents btnDankai As ComControl.ComButton
    Friend WithEvents btnHyoTeiClear As ComControl.ComButton
    Friend WithEvents btnHyokaClear As ComControl.ComButton
End Class
