<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComBunrei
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
        Me.pnlBunrei = New System.Windows.Forms.Panel()
        Me.btnUp = New ComControl.ComButton()
        Me.btnDown = New ComControl.ComButton()
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtSearch = New ComControl.ComEdit()
        Me.btnInsert = New ComControl.ComButton()
        Me.btnSearch = New ComControl.ComButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblKomoku = New System.Windows.Forms.Label()
        Me.btnExcel = New ComControl.ComHimaButton()
        Me.pnlBottom.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.btnExcel)
        Me.pnlBottom.Location = New System.Drawing.Point(4, 512)
        Me.pnlBottom.Size = New System.Drawing.Size(542, 57)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnOK, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnClose, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnExcel, 0)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(178, 16)
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(297, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'pnlBunrei
        '
        Me.pnlBunrei.AutoScroll = True
        Me.pnlBunrei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBunrei.Location = New System.Drawing.Point(15, 105)
        Me.pnlBunrei.Name = "pnlBunrei"
        Me.pnlBunrei.Size = New System.Drawing.Size(488, 399)
        Me.pnlBunrei.TabIndex = 1389
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnUp.CausesValidation = False
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.Location = New System.Drawing.Point(509, 191)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(28, 81)
        Me.btnUp.TabIndex = 1
        Me.btnUp.Text = "▲"
        Me.btnUp.UseVisualStyleBackColor = False
        '
        'btnDown
        '
        Me.btnDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnDown.CausesValidation = False
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDown.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnDown.ForeColor = System.Drawing.Color.Black
        Me.btnDown.Location = New System.Drawing.Point(509, 290)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(28, 81)
        Me.btnDown.TabIndex = 2
        Me.btnDown.Text = "▼"
        Me.btnDown.UseVisualStyleBackColor = False
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.DoubleMode = False
        Me.XlsCreator1.TemporaryPath = ""
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Azure
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtSearch)
        Me.Panel2.Controls.Add(Me.btnInsert)
        Me.Panel2.Controls.Add(Me.btnSearch)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.lblKomoku)
        Me.Panel2.Location = New System.Drawing.Point(15, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(488, 52)
        Me.Panel2.TabIndex = 1390
        '
        'txtSearch
        '
        Me.txtSearch.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSearch.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSearch.HighlightText = True
        Me.txtSearch.LengthAsByte = True
        Me.txtSearch.Location = New System.Drawing.Point(134, 26)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.NoChangeBackColor = False
        Me.txtSearch.ScrollBarControl = True
        Me.txtSearch.Size = New System.Drawing.Size(155, 20)
        Me.txtSearch.TabIndex = 0
        Me.txtSearch.TagSave = False
        '
        'btnInsert
        '
        Me.btnInsert.BackColor = System.Drawing.SystemColors.Control
        Me.btnInsert.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInsert.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInsert.ForeColor = System.Drawing.Color.Black
        Me.btnInsert.Location = New System.Drawing.Point(392, 11)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(88, 35)
        Me.btnInsert.TabIndex = 2
        Me.btnInsert.Text = "新規登録"
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'btnSearch
        '
        Me.btnSearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSearch.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.Black
        Me.btnSearch.Location = New System.Drawing.Point(298, 11)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(87, 35)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "検索"
        Me.btnSearch.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 20)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "含まれる文字:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblKomoku
        '
        Me.lblKomoku.BackColor = System.Drawing.Color.Transparent
        Me.lblKomoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKomoku.Location = New System.Drawing.Point(7, -1)
        Me.lblKomoku.Name = "lblKomoku"
        Me.lblKomoku.Size = New System.Drawing.Size(358, 21)
        Me.lblKomoku.TabIndex = 71
        Me.lblKomoku.Text = "国語　観点別【全角６８文字以下】"
        Me.lblKomoku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnExcel.ImageName = "Excel出力"
        Me.btnExcel.Location = New System.Drawing.Point(128, 16)
        Me.btnExcel.Margin = New System.Windows.Forms.Padding(4747, 18402, 4747, 18402)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(123, 33)
        Me.btnExcel.TabIndex = 0
        '
        'ComBunrei
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(550, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlBunrei)
        Me.Controls.Add(Me.btnUp)
        Me.Controls.Add(Me.btnDown)
        Me.Name = "ComBunrei"
        Me.ShowIcon = False
        Me.Text = "診断文　文例集"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.藁色
        Me.TitleString = "診断文　文例集"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.保存ボタン
        Me.Controls.SetChildIndex(Me.btnDown, 0)
        Me.Controls.SetChildIndex(Me.btnUp, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlBunrei, 0)
        Me.Controls.SetChildIndex(Me.Panel2, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBunrei As System.Windows.Forms.Panel
    Friend WithEvents btnUp As ComControl.ComButton
    Friend WithEvents btnDown As ComControl.ComButton
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As ComControl.ComEdit
    Friend WithEvents btnInsert As ComControl.ComButton
    Friend WithEvents btnSearch As ComControl.ComButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblKomoku As System.Windows.Forms.Label
    Friend WithEvents btnExcel As ComControl.ComHimaButton
End Class
