<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ComBunreiAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComBunreiAdd))
        Me.pnlAttr = New System.Windows.Forms.Panel()
        Me.cmbPoint = New ComDialog.BunreiPointConboBox()
        Me.cmbNen = New ComDialog.BunreiNenComboBox()
        Me.cmbKomoku = New ComDialog.BunreiKomokuComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlTest = New System.Windows.Forms.Panel()
        Me.txtBunrei = New ComControl.ComEdit()
        Me.pnlBottom.SuspendLayout()
        Me.pnlAttr.SuspendLayout()
        Me.pnlTest.SuspendLayout()
        CType(Me.txtBunrei, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 306)
        Me.pnlBottom.Size = New System.Drawing.Size(466, 63)
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(100, 16)
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(253, 16)
        '
        'pnlAttr
        '
        Me.pnlAttr.Controls.Add(Me.cmbPoint)
        Me.pnlAttr.Controls.Add(Me.cmbNen)
        Me.pnlAttr.Controls.Add(Me.cmbKomoku)
        Me.pnlAttr.Controls.Add(Me.Label1)
        Me.pnlAttr.Controls.Add(Me.Label2)
        Me.pnlAttr.Controls.Add(Me.Label3)
        Me.pnlAttr.Location = New System.Drawing.Point(4, 39)
        Me.pnlAttr.Name = "pnlAttr"
        Me.pnlAttr.Size = New System.Drawing.Size(466, 110)
        Me.pnlAttr.TabIndex = 1
        '
        'cmbPoint
        '
        Me.cmbPoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPoint.FirstBrank = False
        Me.cmbPoint.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPoint.FormattingEnabled = True
        Me.cmbPoint.IntegralHeight = False
        Me.cmbPoint.Location = New System.Drawing.Point(132, 73)
        Me.cmbPoint.Name = "cmbPoint"
        Me.cmbPoint.Size = New System.Drawing.Size(276, 23)
        Me.cmbPoint.TabIndex = 1406
        Me.cmbPoint.Value = ""
        Me.cmbPoint.更新モード = True
        '
        'cmbNen
        '
        Me.cmbNen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNen.FirstBrank = False
        Me.cmbNen.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbNen.FormattingEnabled = True
        Me.cmbNen.IntegralHeight = False
        Me.cmbNen.Location = New System.Drawing.Point(132, 42)
        Me.cmbNen.Name = "cmbNen"
        Me.cmbNen.Size = New System.Drawing.Size(275, 23)
        Me.cmbNen.TabIndex = 1405
        Me.cmbNen.Value = ""
        Me.cmbNen.文例ポイントコンボ = Me.cmbPoint
        '
        'cmbKomoku
        '
        Me.cmbKomoku.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKomoku.FirstBrank = False
        Me.cmbKomoku.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbKomoku.FormattingEnabled = True
        Me.cmbKomoku.IntegralHeight = False
        Me.cmbKomoku.Location = New System.Drawing.Point(133, 11)
        Me.cmbKomoku.Name = "cmbKomoku"
        Me.cmbKomoku.Size = New System.Drawing.Size(275, 23)
        Me.cmbKomoku.TabIndex = 1404
        Me.cmbKomoku.Value = ""
        Me.cmbKomoku.文例年コンボ = Me.cmbNen
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(25, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 20)
        Me.Label1.TabIndex = 1401
        Me.Label1.Text = "ポイント："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 20)
        Me.Label2.TabIndex = 1402
        Me.Label2.Text = "学年："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(25, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(106, 20)
        Me.Label3.TabIndex = 1403
        Me.Label3.Text = "通知表項目："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlTest
        '
        Me.pnlTest.Controls.Add(Me.txtBunrei)
        Me.pnlTest.Location = New System.Drawing.Point(4, 150)
        Me.pnlTest.Name = "pnlTest"
        Me.pnlTest.Size = New System.Drawing.Size(466, 147)
        Me.pnlTest.TabIndex = 2
        '
        'txtBunrei
        '
        Me.txtBunrei.ActiveBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBunrei.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBunrei.Ellipsis = GrapeCity.Win.Input.Interop.EllipsisMode.None
        Me.txtBunrei.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBunrei.GridLine = New GrapeCity.Win.Input.Interop.Line(GrapeCity.Win.Input.Interop.LineStyle.None, System.Drawing.Color.Empty)
        Me.txtBunrei.HighlightText = True
        Me.txtBunrei.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtBunrei.LengthAsByte = True
        Me.txtBunrei.Location = New System.Drawing.Point(28, 7)
        Me.txtBunrei.MaxLength = 4000
        Me.txtBunrei.Multiline = True
        Me.txtBunrei.Name = "txtBunrei"
        Me.txtBunrei.NoChangeBackColor = False
        Me.txtBunrei.ScrollBarControl = True
        Me.txtBunrei.ShowContextMenu = False
        Me.txtBunrei.Size = New System.Drawing.Size(415, 137)
        Me.txtBunrei.TabIndex = 1
        Me.txtBunrei.TagSave = False
        Me.txtBunrei.TextMargins = New GrapeCity.Win.Input.Interop.Margins(0, 0, 0, 0)
        Me.txtBunrei.TextVAlign = GrapeCity.Win.Input.Interop.AlignVertical.Top
        Me.txtBunrei.WrapMode = GrapeCity.Win.Input.Interop.WrapMode.NoWrap
        '
        'ComBunreiAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 374)
        Me.Controls.Add(Me.pnlTest)
        Me.Controls.Add(Me.pnlAttr)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ComBunreiAdd"
        Me.Text = "文例追加"
        Me.TitleBackColor = ComControl.ComHimaSubForm.タイトルカラー.ブルー
        Me.TitleString = "文例追加"
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.pnlAttr, 0)
        Me.Controls.SetChildIndex(Me.pnlTest, 0)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlAttr.ResumeLayout(False)
        Me.pnlTest.ResumeLayout(False)
        CType(Me.txtBunrei, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlAttr As System.Windows.Forms.Panel
    Friend WithEvents cmbPoint As ComDialog.BunreiPointConboBox
    Friend WithEvents cmbNen As ComDialog.BunreiNenComboBox
    Friend WithEvents cmbKomoku As ComDialog.BunreiKomokuComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlTest As System.Windows.Forms.Panel
    Friend WithEvents txtBunrei As ComControl.ComEdit

End Class
