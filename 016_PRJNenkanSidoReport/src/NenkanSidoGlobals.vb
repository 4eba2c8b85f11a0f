''' <summary>
''' Layout settings of the annual-plan reports: the UI
''' font, a light grey for headings, and widths and heights in inches that put the month or subject
''' columns side by side on an A3 landscape page (see NenkanSidoConst for the page). The three cell
''' widths P_DotokuWidth, P_TangenWidth and P_JisuuWidth are worked out again by CalculateColWidth
''' for each report.
''' </summary>
Public Module NenkanSidoGlobals

    '時数の表記（月別単元配当表1 / 2 が設定する）
    Public P_時数表記 As ComClass.JISUU_STRING.Enum算出単位 = ComClass.JISUU_STRING.Enum算出単位.分数

    '色
    Public P_月など背景色 As Color = Color.LightGray
    Public P_道徳背景 As Color = Color.White
    Public P_時数背景 As Color = Color.White
    ''' <summary>0: the category colours as a gradient (three get white as a fourth); -1: no colour.</summary>
    Public P_色付けパターン As Integer = 0

    'Excel のフォント
    Public E_月横フォント名 As String = "MS UI Gothic"
    Public E_月縦フォント名 As String = "MS UI Gothic"
    Public E_パネルフォント名 As String = "MS UI Gothic"
    Public E_道徳時系列フォント名 As String = "MS UI Gothic"
    Public E_月横タイトルフォントサイズ As Single = 14
    Public E_月横データフォントサイズ As Single = 9
    Public E_月縦データフォントサイズ As Single = 9
    Public E_パネルデータフォントサイズ As Single = 9
    Public E_道徳時系列単元フォントサイズ As Single = 8

    '帳票のフォント
    Public P_月別単元配当表フォント As New Font("MS UI Gothic", 8)
    Public P_月別単元配当表時数フォント As New Font("MS UI Gothic", 8)
    Public P_パネル形式フォント As New Font("MS UI Gothic", 8)
    Public P_色凡例フォント As New Font("MS UI Gothic", 8)
    Public P_道徳内容項目フォント As New Font("MS UI Gothic", 7)
    Public P_道徳内容項目別フォント As New Font("MS UI Gothic", 8)
    Public P_道徳内容項目別単元フォント As New Font("MS UI Gothic", 7)
    Public P_道徳時系列フォント As New Font("MS UI Gothic", 8)

    '単元の行と月別単元配当表の一か月（一科目）の三つの欄（道徳・単元・時数）
    Public P_LineHeight As Single = 0.2
    Public P_DotokuWidth As Single = 0.2
    Public P_TangenWidth As Single = 0.7
    Public P_JisuuWidth As Single = 0.3
    Public P_道徳幅割合 As Single = 0.15
    Public P_道徳幅最小 As Single = 0.15
    Public P_道徳幅最大 As Single = 0.25
    Public P_時数幅割合 As Single = 0.25
    Public P_時数幅最大 As Single = 0.35

    '月横（月が横に並ぶ）
    Public P_月横科目幅 As Single = 0.5
    Public P_月横月高さ As Single = 0.25
    ''' <summary>0: no cap on a month's width.</summary>
    Public P_月横最大月幅 As Single = 0

    '月縦（科目が横に並ぶ）
    Public P_月縦月幅 As Single = 0.4
    Public P_月縦科目高さ As Single = 0.25
    ''' <summary>0: no cap on a subject's width.</summary>
    Public P_月縦最大科目幅 As Single = 0

    'パネル形式
    Public P_パネル科目幅mm As Integer = 20
    Public P_パネル科目幅 As Single = P_パネル科目幅mm / 25.4F
    Public P_パネル月高さ As Single = 0.25
    Public P_パネル科目高さ As Single = 0.5

    '色凡例
    Public P_色凡例高さ As Single = 0.25

    '道徳時系列
    Public P_道徳時系列科目幅 As Single = 0.6
    Public P_道徳時系列準拠幅 As Single = 0.4
    Public P_道徳時系列月幅 As Single = 1.2
    Public P_道徳時系列月高さ As Single = 0.25

    '道徳内容項目別
    Public P_道徳内容項目別項目幅 As Single = 2.5
    Public P_道徳内容項目別科目幅 As Single = 1.0
    Public P_道徳内容項目別科目高さ As Single = 0.25
    Public P_道徳内容項目別準拠高さ As Single = 0.15

End Module

''' <summary>
''' Fixed page values of the annual-plan reports: an A3 landscape page (420 mm wide) with 10 mm side
''' margins, in inches where the report engine uses inches. Months with no teaching days are left
''' out of the tables.
''' </summary>
Public Module NenkanSidoConst

    Public Const C_授業日数ゼロ月 As Boolean = False

    '余白（mm）と印刷できる幅（インチ）
    Public Const P_左余白 As Single = 10
    Public Const P_右余白 As Single = 10
    Public Const P_印刷可能幅 As Single = (420 - P_左余白 - P_右余白) / 25.4F

    Public Const P_月別単元配当表合計幅 As Single = 0.45
    Public Const P_２重線間隔 As Single = 0.03

    'LETコマの時系列（一日の幅と月の高さ、画素）
    Public Const C_１日の幅 As Integer = 4
    Public Const C_月高さ As Integer = 20

End Module
