Imports PRJ_Ayumi.mdlGlobal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AyumiInputAll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AyumiInputAll))
        Me.pnlFnc = New ComControl.ComHimaSubPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.cmbHyoka = New ComControl.ComClassicComboBox
        Me.cmbSubjectCd = New ComControl.ComClassicComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblTitle2 = New System.Windows.Forms.Label
        Me.lblTitle1 = New System.Windows.Forms.Label
        Me.pnlBottom.SuspendLayout()
        Me.pnlFnc.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 213)
        Me.pnlBottom.Size = New System.Drawing.Size(500, 63)
        Me.pnlBottom.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(113, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(267, 16)
        '
        'pnlFnc
        '
        Me.pnlFnc.ArrangeValue = CType(10, Short)
        Me.pnlFnc.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.pnlFnc.Controls.Add(Me.Panel3)
        Me.pnlFnc.Controls.Add(Me.lblTitle2)
        Me.pnlFnc.Controls.Add(Me.lblTitle1)
        Me.pnlFnc.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.pnlFnc.Location = New System.Drawing.Point(4, 39)
        Me.pnlFnc.Name = "pnlFnc"
        Me.pnlFnc.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFnc.Size = New System.Drawing.Size(500, 168)
        Me.pnlFnc.TabIndex = 0
        Me.pnlFnc.Title = "評価の一括入力を行います。"
        Me.pnlFnc.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.水色
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmbHyoka)
        Me.Panel3.Controls.Add(Me.cmbSubjectCd)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New System.Drawing.Point(31, 81)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(437, 77)
        Me.Panel3.TabIndex = 2
        '
        'cmbHyoka
        '
        Me.cmbHyoka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbHyoka.DropDownWidth = 91
        Me.cmbHyoka.FirstBrank = False
        Me.cmbHyoka.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbHyoka.IntegralHeight = False
        Me.cmbHyoka.ItemHeight = 15
        Me.cmbHyoka.Location = New System.Drawing.Point(323, 27)
        Me.cmbHyoka.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbHyoka.MoveType = ComControl.ComClassicComboBox.遷移タイプ.CapsLock_ON
        Me.cmbHyoka.Name = "cmbHyoka"
        Me.cmbHyoka.Size = New System.Drawing.Size(91, 23)
        Me.cmbHyoka.TabIndex = 1
        Me.cmbHyoka.Value = ""
        '
        'cmbSubjectCd
        '
        Me.cmbSubjectCd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSubjectCd.DropDownWidth = 144
        Me.cmbSubjectCd.FirstBrank = False
        Me.cmbSubjectCd.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSubjectCd.IntegralHeight = False
        Me.cmbSubjectCd.ItemHeight = 15
        Me.cmbSubjectCd.Location = New System.Drawing.Point(88, 27)
        Me.cmbSubjectCd.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.cmbSubjectCd.MoveType = ComControl.ComClassicComboBox.遷移タイプ.CapsLock_ON
        Me.cmbSubjectCd.Name = "cmbSubjectCd"
        Me.cmbSubjectCd.Size = New System.Drawing.Size(144, 23)
        Me.cmbSubjectCd.TabIndex = 0
        Me.cmbSubjectCd.Value = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(77, 23)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "【教科】"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(243, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "【評価】"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle2
        '
        Me.lblTitle2.AutoSize = True
        Me.lblTitle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle2.ForeColor = System.Drawing.Color.Red
        Me.lblTitle2.Location = New System.Drawing.Point(20, 51)
        Me.lblTitle2.Name = "lblTitle2"
        Me.lblTitle2.Size = New System.Drawing.Size(427, 13)
        Me.lblTitle2.TabIndex = 2011
        Me.lblTitle2.Text = "(注意)すでに通知表の評価を編集している場合は上書きされます。"
        Me.lblTitle2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle1
        '
        Me.lblTitle1.AutoSize = True
        Me.lblTitle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle1.Location = New System.Drawing.Point(20, 36)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(413, 13)
        Me.lblTitle1.TabIndex = 2010
        Me.lblTitle1.Text = "(「ロック」にチェックが入っている観点には貼り付きません。)"
        Me.lblTitle1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'F_AyumiInputAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(508, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFnc)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AyumiInputAll"
        Me.Text = "一括入力"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.水色
        Me.TitleString = "一括入力"
        Me.Controls.SetChildIndex(Me.pnlFnc, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlFnc.ResumeLayout(False)
        Me.pnlFnc.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFnc As ComControl.ComHimaSubPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTitle2 As System.Windows.Forms.Label
    Friend WithEvents lblTitle1 As System.Windows.Forms.Label
    Friend WithEvents cmbSubjectCd As ComControl.ComClassicComboBox
    Friend WithEvents cmbHyoka As ComControl.ComClassicComboBox

End Class
