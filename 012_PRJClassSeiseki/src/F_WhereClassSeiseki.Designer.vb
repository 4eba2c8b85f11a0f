<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_WhereClassSeiseki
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_WhereClassSeiseki))
        Me.chkSubject1 = New ComControl.ComCheckBox()
        Me.chkSubject2 = New ComControl.ComCheckBox()
        Me.chkSubject3 = New ComControl.ComCheckBox()
        Me.chkSubject4 = New ComControl.ComCheckBox()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.chkSubject5 = New ComControl.ComCheckBox()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 120)
        Me.pnlBottom.Size = New System.Drawing.Size(392, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(56, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(209, 16)
        '
        'chkSubject1
        '
        Me.chkSubject1.AutoSize = True
        Me.chkSubject1.Checked = True
        Me.chkSubject1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubject1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject1.Location = New System.Drawing.Point(45, 36)
        Me.chkSubject1.Name = "chkSubject1"
        Me.chkSubject1.Size = New System.Drawing.Size(58, 19)
        Me.chkSubject1.TabIndex = 1
        Me.chkSubject1.Text = "国語"
        Me.chkSubject1.UseVisualStyleBackColor = True
        '
        'chkSubject2
        '
        Me.chkSubject2.AutoSize = True
        Me.chkSubject2.Checked = True
        Me.chkSubject2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubject2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject2.Location = New System.Drawing.Point(113, 36)
        Me.chkSubject2.Name = "chkSubject2"
        Me.chkSubject2.Size = New System.Drawing.Size(58, 19)
        Me.chkSubject2.TabIndex = 2
        Me.chkSubject2.Text = "社会"
        Me.chkSubject2.UseVisualStyleBackColor = True
        '
        'chkSubject3
        '
        Me.chkSubject3.AutoSize = True
        Me.chkSubject3.Checked = True
        Me.chkSubject3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubject3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject3.Location = New System.Drawing.Point(181, 36)
        Me.chkSubject3.Name = "chkSubject3"
        Me.chkSubject3.Size = New System.Drawing.Size(58, 19)
        Me.chkSubject3.TabIndex = 3
        Me.chkSubject3.Text = "算数"
        Me.chkSubject3.UseVisualStyleBackColor = True
        '
        'chkSubject4
        '
        Me.chkSubject4.AutoSize = True
        Me.chkSubject4.Checked = True
        Me.chkSubject4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubject4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject4.Location = New System.Drawing.Point(249, 36)
        Me.chkSubject4.Name = "chkSubject4"
        Me.chkSubject4.Size = New System.Drawing.Size(58, 19)
        Me.chkSubject4.TabIndex = 4
        Me.chkSubject4.Text = "理科"
        Me.chkSubject4.UseVisualStyleBackColor = True
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.ArrangeType = ComControl.ComHimaSubPanel.整列.各項目名
        Me.ComHimaSubPanel1.ArrangeValue = 10
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.chkSubject5)
        Me.ComHimaSubPanel1.Controls.Add(Me.chkSubject4)
        Me.ComHimaSubPanel1.Controls.Add(Me.chkSubject3)
        Me.ComHimaSubPanel1.Controls.Add(Me.chkSubject2)
        Me.ComHimaSubPanel1.Controls.Add(Me.chkSubject1)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(392, 77)
        Me.ComHimaSubPanel1.TabIndex = 76
        Me.ComHimaSubPanel1.Title = "教科の選択"
        '
        'chkSubject5
        '
        Me.chkSubject5.AutoSize = True
        Me.chkSubject5.Checked = True
        Me.chkSubject5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSubject5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSubject5.Location = New System.Drawing.Point(313, 36)
        Me.chkSubject5.Name = "chkSubject5"
        Me.chkSubject5.Size = New System.Drawing.Size(74, 19)
        Me.chkSubject5.TabIndex = 4
        Me.chkSubject5.Text = "外国語"
        Me.chkSubject5.UseVisualStyleBackColor = True
        '
        'F_WhereClassSeiseki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(401, 187)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "アイコン_印刷"
        Me.MaximizeBox = False
        Me.Name = "F_WhereClassSeiseki"
        Me.Text = "印刷の設定"
        Me.TitleString = "印刷の設定"
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ComHimaSubPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkSubject1 As ComControl.ComCheckBox
    Friend WithEvents chkSubject2 As ComControl.ComCheckBox
    Friend WithEvents chkSubject3 As ComControl.ComCheckBox
    Friend WithEvents chkSubject4 As ComControl.ComCheckBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
    Friend WithEvents chkSubject5 As ComControl.ComCheckBox
End Class
