Partial Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    Friend WithEvents txtJkatsuM2 As ComControl.ComEdit
    Friend WithEvents txtGkatsuM2 As ComControl.ComEdit
    Friend WithEvents txtTSyoken3 As ComControl.ComEdit
    Friend WithEvents txtTSyoken2 As ComControl.ComEdit
    Friend WithEvents txtTSyoken1 As ComControl.ComEdit
    Friend WithEvents btnAllInputTok As ComControl.ComHimaButton
    Friend WithEvents btnKatsuEdit As ComControl.ComHimaButton
    Friend WithEvents FpSpreadSyuM As ComSpread.ComSpread
    Friend WithEvents FpSpreadSyuM_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtBiko1 As ComControl.ComEdit
    Friend WithEvents lblGaki3Sbk As System.Windows.Forms.Label
    Friend WithEvents lblGaki2Sbk As System.Windows.Forms.Label
    Friend WithEvents lblGaki1Sbk As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblTitleSyu As System.Windows.Forms.Label
    Friend WithEvents FpSpreadSyuG As ComSpread.ComSpread
    Friend WithEvents FpSpreadSyuG_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtBiko3 As ComControl.ComEdit
    Friend WithEvents txtBiko2 As ComControl.ComEdit
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents lblTitleSbk As System.Windows.Forms.Label
    Friend WithEvents txtSHyouka3 As ComControl.ComEdit
    Friend WithEvents txtSHyouka2 As ComControl.ComEdit
    Friend WithEvents txtSHyouka1 As ComControl.ComEdit
    Friend WithEvents txtSKanten3 As ComControl.ComEdit
    Friend WithEvents txtSKanten2 As ComControl.ComEdit
    Friend WithEvents txtSKanten1 As ComControl.ComEdit
    Friend WithEvents txtSougou3 As ComControl.ComEdit
    Friend WithEvents txtSougou2 As ComControl.ComEdit
    Friend WithEvents txtSougou1 As ComControl.ComEdit
    Friend WithEvents lblSetsumeiSou As System.Windows.Forms.Label
    Friend WithEvents lblCounterSou As System.Windows.Forms.Label
    Friend WithEvents lblSouCorner As System.Windows.Forms.Label
    Friend WithEvents lblSHyouka As System.Windows.Forms.Label
    Friend WithEvents lblSKanten As System.Windows.Forms.Label
    Friend WithEvents lblSougou As System.Windows.Forms.Label
    Friend WithEvents lblGaki1Sou As System.Windows.Forms.Label
    Friend WithEvents lblGaki3Sou As System.Windows.Forms.Label
    Friend WithEvents lblGaki2Sou As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents lblTitleSou As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
End Class
