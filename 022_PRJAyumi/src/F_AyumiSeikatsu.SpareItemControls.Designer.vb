Partial Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    Friend WithEvents lblGaki2Skn As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblTitleSkn As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblTitleYobS As System.Windows.Forms.Label
    Friend WithEvents txtYobi1 As ComControl.ComEdit
    Friend WithEvents chkYobi1 As ComControl.ComCheckBox
    Friend WithEvents txtYobi10 As ComControl.ComEdit
    Friend WithEvents chkYobi10 As ComControl.ComCheckBox
    Friend WithEvents txtYobi9 As ComControl.ComEdit
    Friend WithEvents chkYobi9 As ComControl.ComCheckBox
    Friend WithEvents txtYobi8 As ComControl.ComEdit
    Friend WithEvents chkYobi8 As ComControl.ComCheckBox
    Friend WithEvents txtYobi7 As ComControl.ComEdit
    Friend WithEvents chkYobi7 As ComControl.ComCheckBox
    Friend WithEvents txtYobi6 As ComControl.ComEdit
    Friend WithEvents chkYobi6 As ComControl.ComCheckBox
    Friend WithEvents txtYobi5 As ComControl.ComEdit
    Friend WithEvents chkYobi5 As ComControl.ComCheckBox
    Friend WithEvents txtYobi4 As ComControl.ComEdit
    Friend WithEvents chkYobi4 As ComControl.ComCheckBox
    Friend WithEvents txtYobi3 As ComControl.ComEdit
    Friend WithEvents chkYobi3 As ComControl.ComCheckBox
    Friend WithEvents txtYobi2 As ComControl.ComEdit
    Friend WithEvents chkYobi2 As ComControl.ComCheckBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblTitleYobL As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents rdbYobi11 As ComControl.ComRadioButton
    Friend WithEvents txtYobi20 As ComControl.ComEdit
    Friend WithEvents lblCounterYob20 As System.Windows.Forms.Label
    Friend WithEvents rdbYobi20 As ComControl.ComRadioButton
    Friend WithEvents txtYobi19 As ComControl.ComEdit
    Friend WithEvents lblCounterYob19 As System.Windows.Forms.Label
    Friend WithEvents rdbYobi19 As ComControl.ComRadioButton
    Friend WithEvents txtYobi18 As ComControl.ComEdit
    Friend WithEvents lblCounterYob18 As System.Windows.Forms.Label
    Friend WithEvents rdbYobi18 As ComControl.ComRadioButton
    Friend WithEvents txtYobi17 As ComControl.ComEdit
    Friend WithEvents lblCounterYob17 As System.Windows.Forms.Label
    Friend WithEvents rdbYobi17 As ComControl.ComRadioButton
End Class
