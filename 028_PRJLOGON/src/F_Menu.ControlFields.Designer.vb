Partial Class F_Menu
    Inherits ComControl.ComHimaForm

    Friend WithEvents btnToiawase As ComControl.ComHimaButton
    Friend WithEvents btnClose As ComControl.ComHimaButton
    Friend WithEvents picBoard As ComControl.ComHimaPicture

    Friend WithEvents btnMenu1 As ComControl.ComHimaButton
    Friend WithEvents btnMenu2 As ComControl.ComHimaButton
    Friend WithEvents btnMenu3 As ComControl.ComHimaButton
    Friend WithEvents btnMenu4 As ComControl.ComHimaButton
    Friend WithEvents btnMenu5 As ComControl.ComHimaButton
    Friend WithEvents btnMenu6 As ComControl.ComHimaButton
    Friend WithEvents picHimawari As ComControl.ComHimaPicture
    Friend WithEvents picTooltip As ComControl.ComHimaPicture

    Friend WithEvents btnSubMenu1 As ComControl.ComHimaButton
    Friend WithEvents btnSubMenu2 As ComControl.ComHimaButton
    Friend WithEvents btnSubMenu3 As ComControl.ComHimaButton
    Friend WithEvents btnSubMenu4 As ComControl.ComHimaButton
    Friend WithEvents btnSubMenu5 As ComControl.ComHimaButton
    Friend WithEvents btnSubMenu6 As ComControl.ComHimaButton


    Friend WithEvents btnKomoku5 As ComControl.ComHimaButton
    Friend WithEvents btnOnOff As ComControl.ComHimaButton
    Friend WithEvents btnKomoku9 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku8 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku4 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku7 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku3 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku6 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku2 As ComControl.ComHimaButton
    Friend WithEvents btnKomoku1 As ComControl.ComHimaButton

    Friend WithEvents btnSensei As ComControl.ComHimaButton
    Friend WithEvents cmbNen As ComControl.ComHimaGakunen
    Friend WithEvents chkSenka As ComControl.ComHimaCheckBox

    Friend WithEvents picZenko As ComControl.ComHimaPicture
    Friend WithEvents pnlZenkoSeiseki As ComControl.ComHimaPanel
    Friend WithEvents pnlZenkoYotei As ComControl.ComHimaPanel
    Friend WithEvents pnlYotei As ComControl.ComHimaPanel
    Friend WithEvents btnSyuan As ComControl.ComHimaButton
    Friend WithEvents btnYotei As ComControl.ComHimaButton
    Friend WithEvents pnlHaikei1 As ComControl.ComHimaPanel
    Friend WithEvents pnlHaikei2 As ComControl.ComHimaPanel

    Friend WithEvents btnSyuanSakusei As ComControl.ComHimaButton
    Friend WithEvents btnNow2 As ComControl.ComHimaButton
    Friend WithEvents btnPrev2 As ComControl.ComHimaButton
    Friend WithEvents btnNext2 As ComControl.ComHimaButton
    Friend WithEvents btnYoteiSakusei As ComControl.ComHimaButton
    Friend WithEvents btnNow1 As ComControl.ComHimaButton
    Friend WithEvents btnPrev1 As ComControl.ComHimaButton
    Friend WithEvents btnNext1 As ComControl.ComHimaButton
End Class
