<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComBunreiReadWrite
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
        Me.XlsCreator1 = New ComControl.ComExcel(Me.components)
        Me.cmbKomoku = New ComDialog.BunreiKomokuComboBox()
        Me.ComHimaSubPanel1 = New ComControl.ComHimaSubPanel()
        Me.pnlBottom.SuspendLayout()
        Me.ComHimaSubPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 167)
        Me.pnlBottom.Size = New System.Drawing.Size(366, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(50, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(203, 16)
        '
        'XlsCreator1
        '
        Me.XlsCreator1.AppParams = Nothing
        Me.XlsCreator1.ChangeNameAddressMode = False
        Me.XlsCreator1.ChangeRefSheetAddressMode = False
        Me.XlsCreator1.TemporaryPath = Nothing
        '
        'cmbKomoku
        '
        Me.cmbKomoku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKomoku.FirstBrank = False
        Me.cmbKomoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKomoku.FormattingEnabled = True
        Me.cmbKomoku.IntegralHeight = False
        Me.cmbKomoku.Location = New System.Drawing.Point(20, 45)
        Me.cmbKomoku.Name = "cmbKomoku"
        Me.cmbKomoku.Size = New System.Drawing.Size(318, 23)
        Me.cmbKomoku.TabIndex = 4
        Me.cmbKomoku.Value = ""
        '
        'ComHimaSubPanel1
        '
        Me.ComHimaSubPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.ComHimaSubPanel1.Controls.Add(Me.cmbKomoku)
        Me.ComHimaSubPanel1.Font = New System.Drawing.Font("メイリオ", 11.0!, System.Drawing.FontStyle.Bold)
        Me.ComHimaSubPanel1.Location = New System.Drawing.Point(4, 38)
        Me.ComHimaSubPanel1.Name = "ComHimaSubPanel1"
        Me.ComHimaSubPanel1.Padding = New System.Windows.Forms.Padding(10)
        Me.ComHimaSubPanel1.Size = New System.Drawing.Size(358, 102)
        Me.ComHimaSubPanel1.TabIndex = 6
        Me.ComHimaSubPanel1.Title = "読み込む項目"
        Me.ComHimaSubPanel1.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.青
        '
        'ComBunreiReadWrite
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(374, 234)
        Me.ControlBox = False
        Me.Controls.Add(Me.ComHimaSubPanel1)
        Me.Name = "ComBunreiReadWrite"
        Me.ShowIcon = False
        Me.Text = "文例集の読込"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.青
        Me.TitleString = "文例集の読込"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.ComHimaSubPanel1, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.ComHimaSubPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XlsCreator1 As ComControl.ComExcel
    Friend WithEvents cmbKomoku As ComDialog.BunreiKomokuComboBox
    Friend WithEvents ComHimaSubPanel1 As ComControl.ComHimaSubPanel
End Class
