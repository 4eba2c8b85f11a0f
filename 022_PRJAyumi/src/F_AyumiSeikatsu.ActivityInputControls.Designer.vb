Partial Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

    Friend WithEvents txtGyojiM1 As ComControl.ComEdit
    Friend WithEvents txtCkatsuM1 As ComControl.ComEdit
    Friend WithEvents txtJkatsuM1 As ComControl.ComEdit
    Friend WithEvents txtGkatsuM1 As ComControl.ComEdit
    Friend WithEvents cmbGyoji3 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbCkatsu3 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbJkatsu3 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbGkatsu3 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbGyoji2 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbCkatsu2 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbJkatsu2 As ComControl.ComClassicComboBox2
    Friend WithEvents cmbGkatsu2 As ComControl.ComClassicComboBox2
    Friend WithEvents txtGyojiM3 As ComControl.ComEdit
    Friend WithEvents txtCkatsuM3 As ComControl.ComEdit
    Friend WithEvents txtJkatsuM3 As ComControl.ComEdit
    Friend WithEvents txtGkatsuM3 As ComControl.ComEdit
    Friend WithEvents txtGyojiM2 As ComControl.ComEdit
    Friend WithEvents txtCkatsuM2 As ComControl.ComEdit
End Class
