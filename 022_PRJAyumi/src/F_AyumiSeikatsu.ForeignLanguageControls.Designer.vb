Partial Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    Friend WithEvents lblTitleGai As System.Windows.Forms.Label
    Friend WithEvents txtLHyouka3 As ComControl.ComEdit
    Friend WithEvents txtLHyouka2 As ComControl.ComEdit
    Friend WithEvents txtLHyouka1 As ComControl.ComEdit
    Friend WithEvents txtLkanten3 As ComControl.ComEdit
    Friend WithEvents txtLkanten2 As ComControl.ComEdit
    Friend WithEvents txtLkanten1 As ComControl.ComEdit
    Friend WithEvents txtLanguage3 As ComControl.ComEdit
    Friend WithEvents txtLanguage2 As ComControl.ComEdit
    Friend WithEvents txtLanguage1 As ComControl.ComEdit
    Friend WithEvents lblSetsumeiGai As System.Windows.Forms.Label
    Friend WithEvents lblGaiCorner As System.Windows.Forms.Label
    Friend WithEvents lblLHyouka As System.Windows.Forms.Label
    Friend WithEvents lblLKanten As System.Windows.Forms.Label
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents lblGaki1Gai As System.Windows.Forms.Label
    Friend WithEvents lblGaki3Gai As System.Windows.Forms.Label
    Friend WithEvents lblGaki2Gai As System.Windows.Forms.Label
    Friend WithEvents lblCounterGai As System.Windows.Forms.Label
    Friend WithEvents btnAllInputGai As ComControl.ComHimaButton
    Friend WithEvents btnPasteJidoGai As ComControl.ComHimaButton
    Friend WithEvents pnlImagePreviewGai As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreviewGai As ComControl.ComCheckBox
    Friend WithEvents pnlFontControlGai As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControlGai As ComControl.ComCheckBox
    Friend WithEvents ComHimaSubPanel2 As ComControl.ComHimaSubPanel
    Friend WithEvents rdbGaiInput2 As ComControl.ComRadioButton
    Friend WithEvents rdbGaiInput1 As ComControl.ComRadioButton
    Friend WithEvents txtLSyoken3 As ComControl.ComEdit
    Friend WithEvents txtLSyoken2 As ComControl.ComEdit
    Friend WithEvents txtLSyoken1 As ComControl.ComEdit
    Friend WithEvents lblLSyoken As System.Windows.Forms.Label
    Friend WithEvents txtSyoken3 As ComControl.ComEdit
    Friend WithEvents txtSyoken2 As ComControl.ComEdit
    Friend WithEvents txtSyoken1 As ComControl.ComEdit
    Friend WithEvents lblCounterSkn As System.Windows.Forms.Label
    Friend WithEvents lblSetsumeiSkn As System.Windows.Forms.Label
    Friend WithEvents lblGaki1Skn As System.Windows.Forms.Label
    Friend WithEvents lblGaki3Skn As System.Windows.Forms.Label
End Class
