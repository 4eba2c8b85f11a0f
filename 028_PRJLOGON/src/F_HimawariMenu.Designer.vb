<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_HimawariMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_HimawariMenu))
        Me.btnTangenUpdate = New ComControl.ComHimaButton()
        Me.btnVersionUp = New ComControl.ComHimaButton()
        Me.btnBakcup = New ComControl.ComHimaButton()
        Me.btnLan = New ComControl.ComHimaButton()
        Me.btnSDF = New ComControl.ComHimaButton()
        Me.btnDataBase = New ComControl.ComHimaButton()
        Me.btnWriteLog = New ComControl.ComHimaButton()
        Me.btnChangeStartAuth = New ComControl.ComHimaButton()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Location = New System.Drawing.Point(4, 362)
        Me.pnlBottom.Size = New System.Drawing.Size(642, 63)
        Me.pnlBottom.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.ImageName = "ポップアップ閉じる"
        Me.btnClose.Location = New System.Drawing.Point(276, 16)
        Me.btnClose.Size = New System.Drawing.Size(91, 33)
        '
        'btnTangenUpdate
        '
        Me.btnTangenUpdate.BackColor = System.Drawing.Color.Transparent
        Me.btnTangenUpdate.ImageName = "B_単元データの更新"
        Me.btnTangenUpdate.Location = New System.Drawing.Point(350, 150)
        Me.btnTangenUpdate.Name = "btnTangenUpdate"
        Me.btnTangenUpdate.Size = New System.Drawing.Size(254, 41)
        Me.btnTangenUpdate.TabIndex = 3
        '
        'btnVersionUp
        '
        Me.btnVersionUp.BackColor = System.Drawing.Color.Transparent
        Me.btnVersionUp.ImageName = "B_バージョンアップ"
        Me.btnVersionUp.Location = New System.Drawing.Point(40, 150)
        Me.btnVersionUp.Name = "btnVersionUp"
        Me.btnVersionUp.Size = New System.Drawing.Size(254, 41)
        Me.btnVersionUp.TabIndex = 2
        '
        'btnBakcup
        '
        Me.btnBakcup.BackColor = System.Drawing.Color.Transparent
        Me.btnBakcup.ImageName = "B_バックアップ設定"
        Me.btnBakcup.Location = New System.Drawing.Point(40, 80)
        Me.btnBakcup.Name = "btnBakcup"
        Me.btnBakcup.Size = New System.Drawing.Size(254, 41)
        Me.btnBakcup.TabIndex = 0
        '
        'btnLan
        '
        Me.btnLan.BackColor = System.Drawing.Color.Transparent
        Me.btnLan.ImageName = "B_LAN設定"
        Me.btnLan.Location = New System.Drawing.Point(350, 80)
        Me.btnLan.Name = "btnLan"
        Me.btnLan.Size = New System.Drawing.Size(254, 41)
        Me.btnLan.TabIndex = 1
        '
        'btnSDF
        '
        Me.btnSDF.BackColor = System.Drawing.Color.Transparent
        Me.btnSDF.ImageName = "B_SDF最適化"
        Me.btnSDF.Location = New System.Drawing.Point(40, 220)
        Me.btnSDF.Name = "btnSDF"
        Me.btnSDF.Size = New System.Drawing.Size(254, 41)
        Me.btnSDF.TabIndex = 4
        '
        'btnDataBase
        '
        Me.btnDataBase.BackColor = System.Drawing.Color.Transparent
        Me.btnDataBase.ImageName = "B_データベース管理"
        Me.btnDataBase.Location = New System.Drawing.Point(40, 290)
        Me.btnDataBase.Name = "btnDataBase"
        Me.btnDataBase.Size = New System.Drawing.Size(254, 41)
        Me.btnDataBase.TabIndex = 6
        '
        'btnWriteLog
        '
        Me.btnWriteLog.BackColor = System.Drawing.Color.Transparent
        Me.btnWriteLog.ImageName = "B_ログ書き出し"
        Me.btnWriteLog.Location = New System.Drawing.Point(350, 220)
        Me.btnWriteLog.Name = "btnWriteLog"
        Me.btnWriteLog.Size = New System.Drawing.Size(254, 41)
        Me.btnWriteLog.TabIndex = 5
        '
        'btnChangeStartAuth
        '
        Me.btnChangeStartAuth.BackColor = System.Drawing.Color.Transparent
        Me.btnChangeStartAuth.ImageName = "B_起動パスワード設定"
        Me.btnChangeStartAuth.Location = New System.Drawing.Point(350, 290)
        Me.btnChangeStartAuth.Margin = New System.Windows.Forms.Padding(6)
        Me.btnChangeStartAuth.Name = "btnChangeStartAuth"
        Me.btnChangeStartAuth.Size = New System.Drawing.Size(254, 41)
        Me.btnChangeStartAuth.TabIndex = 8
        '
        'F_HimawariMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(650, 429)
        Me.Controls.Add(Me.btnChangeStartAuth)
        Me.Controls.Add(Me.btnWriteLog)
        Me.Controls.Add(Me.btnLan)
        Me.Controls.Add(Me.btnDataBase)
        Me.Controls.Add(Me.btnSDF)
        Me.Controls.Add(Me.btnVersionUp)
        Me.Controls.Add(Me.btnBakcup)
        Me.Controls.Add(Me.btnTangenUpdate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IconImage = "I_アイコン_ひまわり先生の設定"
        Me.Name = "F_HimawariMenu"
        Me.Text = "ひまわり先生の設定"
        Me.TitleString = "ひまわり先生の設定"
        Me.ボタン = ComControl.ComHimaSubFormA.ボタン種類.戻る
        Me.Controls.SetChildIndex(Me.btnTangenUpdate, 0)
        Me.Controls.SetChildIndex(Me.btnBakcup, 0)
        Me.Controls.SetChildIndex(Me.btnVersionUp, 0)
        Me.Controls.SetChildIndex(Me.btnSDF, 0)
        Me.Controls.SetChildIndex(Me.btnDataBase, 0)
        Me.Controls.SetChildIndex(Me.btnLan, 0)
        Me.Controls.SetChildIndex(Me.btnWriteLog, 0)
        Me.Controls.SetChildIndex(Me.pnlBottom, 0)
        Me.Controls.SetChildIndex(Me.btnChangeStartAuth, 0)
        Me.pnlBottom.ResumeLayout(false)
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btnTangenUpdate As ComControl.ComHimaButton
    Friend WithEvents btnVersionUp As ComControl.ComHimaButton
    Friend WithEvents btnBakcup As ComControl.ComHimaButton
    Friend WithEvents btnLan As ComControl.ComHimaButton
    Friend WithEvents btnSDF As ComControl.ComHimaButton
    Friend WithEvents btnDataBase As ComControl.ComHimaButton
    Friend WithEvents btnWriteLog As ComControl.ComHimaButton
    Friend WithEvents btnChangeStartAuth As ComControl.ComHimaButton
End Class
