Partial Class ComTenkey
    Inherits ComControl.ComHimaSubForm

    Friend WithEvents pnlTenkey As System.Windows.Forms.Panel
    Friend WithEvents btnManten As ComControl.ComButton
    Friend WithEvents btnDecimal As ComControl.ComButton
    Friend WithEvents btnNumPad0 As ComControl.ComButton
    Friend WithEvents btnEnter As ComControl.ComButton
    Friend WithEvents btnEqual As ComControl.ComButton
    Friend WithEvents btnNumPad3 As ComControl.ComButton
    Friend WithEvents btnNumPad2 As ComControl.ComButton
    Friend WithEvents btnNumPad1 As ComControl.ComButton
    Friend WithEvents btnDivide As ComControl.ComButton
    Friend WithEvents btnMultiply As ComControl.ComButton
    Friend WithEvents btnClear As ComControl.ComButton
    Friend WithEvents btnBack As ComControl.ComButton
    Friend WithEvents btnSubtract As ComControl.ComButton
    Friend WithEvents btnNumPad6 As ComControl.ComButton
    Friend WithEvents btnNumPad5 As ComControl.ComButton
    Friend WithEvents btnNumPad4 As ComControl.ComButton
    Friend WithEvents btnAdd As ComControl.ComButton
    '数字入力
    Friend WithEvents btnNumPad9 As ComControl.ComButton
    Friend WithEvents btnNumPad8 As ComControl.ComButton
    Friend WithEvents btnNumPad7 As ComControl.ComButton
    Friend WithEvents lblDisplay As System.Windows.Forms.Label
    Friend WithEvents btnTenkey As ComControl.ComButton
    Friend WithEvents btnHyokaA As ComControl.ComButton
    Friend WithEvents btnHyokaB As ComControl.ComButton
    Friend WithEvents btnHyokaC As ComControl.ComButton
    Friend WithEvents btnC As ComControl.ComButton
    Friend WithEvents btnB As ComControl.ComButton
    Friend WithEvents btnA As ComControl.ComButton
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    '得点入力キー
    Friend WithEvents btn0 As ComControl.ComButton
    Friend WithEvents btn5 As ComControl.ComButton
    Friend WithEvents btn15 As ComControl.ComButton
    Friend WithEvents btn25 As ComControl.ComButton
    Friend WithEvents btn35 As ComControl.ComButton
    Friend WithEvents btn45 As ComControl.ComButton
    Friend WithEvents btnBlank As ComControl.ComButton
    Friend WithEvents btn10 As ComControl.ComButton
    Friend WithEvents btn20 As ComControl.ComButton
    Friend WithEvents btn30 As ComControl.ComButton
    Friend WithEvents btn40 As ComControl.ComButton
    Friend WithEvents btn50 As ComControl.ComButton
    Friend WithEvents btnKetsu As ComControl.ComButton
    Friend WithEvents btn55 As ComControl.ComButton
    Friend WithEvents btn65 As ComControl.ComButton
    Friend WithEvents btn75 As ComControl.ComButton
    Friend WithEvents btn85 As ComControl.ComButton
    Friend WithEvents btn95 As ComControl.ComButton
    Friend WithEvents btnAllMax As ComControl.ComButton
    Friend WithEvents btn60 As ComControl.ComButton
    Friend WithEvents btn70 As ComControl.ComButton
    Friend WithEvents btn80 As ComControl.ComButton
    Friend WithEvents btn90 As ComControl.ComButton
    Friend WithEvents btnMax As ComControl.ComButton
    Friend WithEvents lblTokuten4 As System.Windows.Forms.Label
    Friend WithEvents lblKantenNm4 As ComControl.ComHimaLabel
    Friend WithEvents lblTokuten3 As System.Windows.Forms.Label
    Friend WithEvents lblTokuten2 As System.Windows.Forms.Label
    Friend WithEvents lblTokuten1 As System.Windows.Forms.Label
    Friend WithEvents lblKantenNm3 As ComControl.ComHimaLabel
    Friend WithEvents lblKantenNm2 As ComControl.ComHimaLabel
End Class
