Imports PRJ_TsutiSakusei.PRJ_TsutiSakusei.Tsutisho.Com.Shared
Imports JBCtrl = PRJ_JidouBody.PRJ_JidouBody.Jidou.Control.Com.Shared
Imports JBClass = PRJ_JidouBody.PRJ_JidouBody.Jidou.Class.Com.Shared
Imports PRJ_JidouBody.PRJ_JidouBody.Jidou.Class.Com.Shared

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC
    ''' <summary>
    ''' The container is declared by interface type and never assigned in this declaration, so it is
    ''' Nothing until other code of this partial class sets it, and any disposal or use of it must
    ''' allow for Nothing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every control field is Friend WithEvents: any code in the same assembly can reach it, and
    ''' when a new instance is assigned to the field, VB moves each Handles-clause handler from the
    ''' old control to the new one, so replacing a control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents pnlAllInputSyu As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputSyu As ComControl.ComHimaButton
    ''' <summary>
    ''' The pnlAllInput and btnAllInput fields pair up by suffix (Syu, Sin, Gks, YobL, YobS, Kou,
    ''' Tks); btnAllInputSkn and btnAllInputFur are the only all-input buttons with no pnlAllInput
    ''' field of the same suffix, and btnAllInputFur sits beside pnlFurigana instead.
    ''' </summary>
    Friend WithEvents btnAllInputSkn As ComControl.ComHimaButton
    Friend WithEvents btnPasteNote As ComControl.ComHimaButton
    Friend WithEvents btnPasteJidoSkn As ComControl.ComHimaButton
    Friend WithEvents btnBunrei As ComControl.ComHimaButton
    ''' <summary>
    ''' Each pnlImagePreview or pnlFontControl panel is declared just before the ComCheckBox with
    ''' the same suffix (Skn here, then Gks, Yob and Kou), so the suffix is what ties a panel to its
    ''' checkbox.
    ''' </summary>
    Friend WithEvents pnlImagePreviewSkn As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreviewSkn As ComControl.ComCheckBox
    Friend WithEvents pnlFontControlSkn As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControlSkn As ComControl.ComCheckBox
    ''' <summary>
    ''' Each Bunrei group has three buttons, a base button followed by Sel and All variants; the
    ''' second group, btnBunreiGai, btnBunreiGaiSel and btnBunreiGaiAll, follows the same pattern.
    ''' </summary>
    Friend WithEvents btnBunreiSel As ComControl.ComHimaButton
    Friend WithEvents btnBunreiAll As ComControl.ComHimaButton
    Friend WithEvents pnlAllInputSin As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputSin As ComControl.ComHimaButton
    Friend WithEvents pnlAllInputGks As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputGks As ComControl.ComHimaButton
    Friend WithEvents pnlImagePreviewGks As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreviewGks As ComControl.ComCheckBox
    Friend WithEvents pnlFontControlGks As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControlGks As ComControl.ComCheckBox
    ''' <summary>
    ''' Yob is the only suffix split into two all-input pairs, YobL and YobS, so code written for
    ''' one Yob all-input button does not cover the other.
    ''' </summary>
    Friend WithEvents pnlAllInputYobL As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputYobL As ComControl.ComHimaButton
    Friend WithEvents pnlAllInputYobS As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputYobS As ComControl.ComHimaButton
    Friend WithEvents pnlImagePreviewYob As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreviewYob As ComControl.ComCheckBox
    Friend WithEvents pnlFontControlYob As ComControl.ComHimaSubPanel
    Friend WithEvents chkFontControlYob As ComControl.ComCheckBox
    ''' <summary>
    ''' Each ComSpread is declared together with a SheetView field carrying the same name plus
    ''' _Sheet1. Code working on a grid's sheet must use the matching pair, for example
    ''' FpSpreadGak with FpSpreadGak_Sheet1.
    ''' </summary>
    Friend WithEvents FpSpreadGak As ComSpread.ComSpread
    ''' <summary>
    ''' The sheet field is itself WithEvents, so sheet-level events can be handled separately from
    ''' events raised by the ComSpread that owns it.
    ''' </summary>
    Friend WithEvents FpSpreadGak_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents FpSpreadHyo As ComSpread.ComSpread
    Friend WithEvents FpSpreadHyo_Sheet1 As FarPoint.Win.Spread.SheetView
    ''' <summary>
    ''' Field declaration order carries no meaning for layout or tab order, which is why
    ''' lblSetsumei05 can come before lblSetsumei04.
    ''' </summary>
    Friend WithEvents lblSetsumei05 As System.Windows.Forms.Label
    Friend WithEvents lblSetsumei04 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ear and eye inputs form two groups of three ComEdit fields that share the same B, L and
    ''' R endings.
    ''' </summary>
    Friend WithEvents txtEarB As ComControl.ComEdit
    Friend WithEvents txtEarL As ComControl.ComEdit
    Friend WithEvents txtEarR As ComControl.ComEdit
    Friend WithEvents txtEyeB As ComControl.ComEdit
    Friend WithEvents txtEyeL As ComControl.ComEdit
    Friend WithEvents txtEyeR As ComControl.ComEdit
    ''' <summary>
    ''' These are generic designer names whose numbers do not follow declaration order (Label64
    ''' comes before Label60), so a control must be found by its name, not by its place in this
    ''' list.
    ''' </summary>
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    ''' <summary>
    ''' Tks and Kou both have counter and title labels, but of the two only Kou has a grid field
    ''' (FpSpreadKou).
    ''' </summary>
    Friend WithEvents lblCounterTks As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents lblTitleTks As System.Windows.Forms.Label
    Friend WithEvents FpSpreadKou As ComSpread.ComSpread
    Friend WithEvents FpSpreadKou_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents txtKoryuSyoken As ComControl.ComEdit
    Friend WithEvents lblCounterKou As System.Windows.Forms.Label
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents lblTitleKou As System.Windows.Forms.Label
    Friend WithEvents pnlImagePreviewKou As ComControl.ComHimaSubPanel
    Friend WithEvents chkImagePreviewKou As ComControl.ComCheckBox
    ''' <summary>
    ''' chkFontControlKou and chkFontControlTks are the only font checkboxes declared without a
    ''' matching pnlFontControl field.
    ''' </summary>
    Friend WithEvents chkFontControlKou As ComControl.ComCheckBox
    Friend WithEvents chkFontControlTks As ComControl.ComCheckBox
    Friend WithEvents pnlAllInputKou As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputKou As ComControl.ComHimaButton
    Friend WithEvents pnlAllInputTks As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputTks As ComControl.ComHimaButton
    Friend WithEvents ComHimaSubPanel3 As ComControl.ComHimaSubPanel
    Friend WithEvents lblTab1 As System.Windows.Forms.Label
    Friend WithEvents lblTab2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each Dankai panel is declared just before its two labels, the B label first and then the A
    ''' label, with matching Gak2 or Sei2 endings.
    ''' </summary>
    Friend WithEvents pnlDankaiGak2 As ComControl.ComHimaSubPanel
    Friend WithEvents lblDankaiGak2B As System.Windows.Forms.Label
    Friend WithEvents lblDankaiGak2A As System.Windows.Forms.Label
    Friend WithEvents pnlDankaiSei2 As ComControl.ComHimaSubPanel
    Friend WithEvents lblDankaiSei2B As System.Windows.Forms.Label
    Friend WithEvents lblDankaiSei2A As System.Windows.Forms.Label
    Friend WithEvents btnTangenHyoka As ComControl.ComHimaButton
    Friend WithEvents btnSyuseki As ComControl.ComHimaButton
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    ''' <summary>
    ''' The LHojo labels are declared with 0_2 first and then 4_1 down to 1_1, and nothing else in
    ''' the declarations links them by number.
    ''' </summary>
    Friend WithEvents lblLHojo0_2 As System.Windows.Forms.Label
    Friend WithEvents lblLHojo4_1 As System.Windows.Forms.Label
    Friend WithEvents lblLHojo3_1 As System.Windows.Forms.Label
    Friend WithEvents lblLHojo2_1 As System.Windows.Forms.Label
    Friend WithEvents lblLHojo1_1 As System.Windows.Forms.Label
    Friend WithEvents btnBunreiGai As ComControl.ComHimaButton
    Friend WithEvents btnBunreiGaiSel As ComControl.ComHimaButton
    Friend WithEvents btnBunreiGaiAll As ComControl.ComHimaButton
    ''' <summary>
    ''' txtHogosya and txtFurigana are plain ComEdit fields; pnlFurigana and btnAllInputFur are
    ''' declared further down.
    ''' </summary>
    Friend WithEvents txtHogosya As ComControl.ComEdit
    Friend WithEvents txtFurigana As ComControl.ComEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlFurigana As ComControl.ComHimaSubPanel
    Friend WithEvents btnAllInputFur As ComControl.ComHimaButton
    Friend WithEvents btnMonthPasteGaki As ComControl.ComHimaButton
    ''' <summary>
    ''' There is one Excel read/write button for each of the eleven tab suffixes: Gak, Sei, Tok,
    ''' Syu, Sou, Gai, Skn, Kou, Yob, Oth and Dtk. The Gks, Sin, Tks, Sbk and Fur controls have
    ''' no such button of their own.
    ''' </summary>
    Friend WithEvents btnExcelRWGai As ComControl.ComHimaButton
    ''' <summary>
    ''' Because the read/write buttons share one type and are all WithEvents, one handler can list
    ''' several of them in a single Handles clause.
    ''' </summary>
    Friend WithEvents btnExcelRWGak As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWSyu As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWKou As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWYob As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWDtk As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWSou As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWTok As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWSei As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWSkn As ComControl.ComHimaButton
    Friend WithEvents btnExcelRWOth As ComControl.ComHimaButton
    ''' <summary>
    ''' lblYobiKomoku is the only label declared as ComHimaLabel instead of
    ''' System.Windows.Forms.Label, so code that treats every label as the Forms type must handle it
    ''' separately.
    ''' </summary>
    Friend WithEvents lblYobiKomoku As ComControl.ComHimaLabel
    ''' <summary>
    ''' btnKomuSyu carries the Syu suffix but has no panel or other field paired with it.
    ''' </summary>
    Friend WithEvents btnKomuSyu As ComControl.ComHimaButton

    ''' <summary>
    ''' The leading underscore keeps this field separate from the inherited ActiveControl
    ''' property. VB ignores case but not the underscore, so the two names never refer to the
    ''' same member.
    ''' </summary>
    Private _ActiveControl As System.Windows.Forms.Control
End Class
