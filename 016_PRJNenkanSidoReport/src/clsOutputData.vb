' Holds one report unit through layout and output: its name, split-source data, classification and
' moral-education numbers, per-month hours, and the fonts, text boxes and coordinates assigned
' during report layout. The methods turn that state into output. They join the moral numbers into
' a comma list, format hours through JISUU_STRING with the global notation setting, paint
' classification colors as a gradient picture, and write one Excel row. WK_DOTOKU keeps
' moral-education item data, with fonts, heights and text boxes in dictionaries keyed by integer.
Imports System.Linq

Imports ComClass
Imports ComControl
Imports ComDB
Imports TaldeLix
Imports ComTeacher
Imports GrapeCity.ActiveReports.SectionReportModel
Public Class REP_TANGEN
    Public Property KMK As REP_KAMOKU                               '' 科目
    Public Property KYO As TC_KYOUKASHO_TANGEN                      '' 教科書単元
    Public Property TangenNm As String = String.Empty               '' 単元名
    Public Property BunkatuFlag As Boolean                          '' 分割元フラグ
    ''' <summary>
    ''' A unit can point to another REP_TANGEN of the same type, which is how a split unit refers
    ''' back to its source.
    ''' </summary>
    Public Property BunkatuMoto As REP_TANGEN                       '' 分割元単元
    Public Property Jisuu As Decimal                                '' 分割元時数
    Public Property Jisaku As Integer                               '' 時数カラム
    Public Property Bunrii As New List(Of Integer)                  '' 分類
    Public Property Dotoku As New List(Of Integer)                  '' 道徳
    ''' <summary>
    ''' Keyed by month number. SetMonthJisuu is the only method here that adds keys, and
    ''' MonthJisuuString reads a key directly.
    ''' </summary>
    Public Property MonthJisuu As New Dictionary(Of Integer, Decimal)     '' 月ごと時数

    Public Property PrintTate As Boolean = False                    '' 縦書き
    Public Property PrintNeeds As Single = 0                        '' 必要行数
    Public Property PrintTangenFont As Font                         '' 単元出力フォント
    Public Property PrintDotokuFont As Font                         '' 道徳出力フォント
    Public Property PrintJisuuFont As Font                          '' 時数出力フォント
    Public Property PrintJisuu As Decimal = 0                       '' 出力時数
    Public Property PrintHeight As Single                           '' 出力必要高さ
    Public Property Tx1 As TextBox                                  '' 単元
    Public Property Tx2 As TextBox                                  '' 時数
    Public Property TxT As List(Of TextBox)                         '' デバッグ用単元
    Public Property TxD As List(Of TextBox)                         '' デバッグ用道徳
    Public Property TxJ As List(Of TextBox)                         '' デバッグ用時数
    Public Property TangenHeightOver As Boolean = False             '' 単元重複したときの高さオーバー
    Public Property X As Integer = 0                                '' 配置x座標（単元開始）
    Public Property W As Integer = 0                                '' 幅
    Public Property EX As Integer = 0                               '' 配置x座標（道徳・時数エリア開始）
    Public Property EW As Integer = 0                               '' 幅
    Public Property BEF As REP_TANGEN                               '' 縦並び対象の前
    Public Property AFT As REP_TANGEN                               '' 縦並び対象の後

    ''' <summary>
    ''' Both indexes start at -1 and stay there until layout assigns the vertical unit-row range.
    ''' </summary>
    Public Property StartIndex As Integer = -1                      '' REP_TANGENが複数の単元行（縦）にわたった時の開始インデックス
    Public Property EndIndex As Integer = -1                        '' REP_TANGENが複数の単元行（縦）にわたった時の終了インデックス
    Public Property Selected As Boolean = False                     '' デバッグ用
    Public Property Current As Boolean = False                      '' デバッグ用

    Public Property OutputPos1 As Integer = 0                       '' Excel出力用設定
    Public Property OutputPos2 As Integer = 0                       '' Excel出力用設定
    Public Property OutputWidth As Integer                          '' Excel出力用設定

    Public Overrides Function ToString() As String
        Return TangenNm
    End Function

    ''' <summary>
    ''' Puts a comma before every item except the first, so [3, 7] gives "3,7". An empty Dotoku list
    ''' gives an empty string.
    ''' </summary>
    Public Function DotokuString() As String
        Dim strRet As String = String.Empty
        For i As Integer = 0 To Dotoku.Count - 1
            If Not String.IsNullOrEmpty(strRet) Then strRet += ","
            strRet += Dotoku(i).ToString()
        Next
        Return strRet
    End Function

#Region "デバッグ用"
    ''' <summary>
    ''' Creates the month entry at 0 when it is missing and then adds to it, so repeated calls
    ''' accumulate. Calling with (4, 1.5) and then (4, 0.5) leaves month 4 at 2.0.
    ''' </summary>
    Public Sub SetMonthJisuu(intMonth As Integer, decJisuu As Decimal)
        If Not MonthJisuu.ContainsKey(intMonth) Then
            MonthJisuu.Add(intMonth, 0)
        End If
        Dim decTmp As Decimal = MonthJisuu(intMonth)
        decTmp += decJisuu
        MonthJisuu(intMonth) = decTmp
    End Sub

    Public Function MonthJisuuString(intMonth As Integer) As String
        ' The month must already have been added through SetMonthJisuu, or the dictionary lookup
        ' throws KeyNotFoundException.
        Dim jisuu As New JISUU_STRING(MonthJisuu(intMonth), P_時数表記)
        Return jisuu.OneLine
    End Function

    ''' <summary>
    ''' Paints the background of an existing Picture. A color pattern of -1 turns coloring off.
    ''' </summary>
    Public Sub SetColor(p As Picture)
        ' 背景に色付
        If P_色付けパターン = -1 Then Exit Sub

        Dim cols As New List(Of Color)
        Dim syb As SY_BUNRUI_KOMOKU
        ' Walks classification ids 1 to 10 in ascending order. Colors therefore follow id order,
        ' not the order of Bunrii, and duplicates or ids outside 1 to 10 add nothing.
        For i As Integer = 1 To 10
            If Bunrii.Contains(i) Then
                syb = G_SY.L_SY_BUNRUI_KOMOKU.Pickup(i)
                cols.Add(Color.FromArgb(syb.A, syb.R, syb.G, syb.B))
            End If
        Next
        If cols.Count = 0 Then Exit Sub
        ' With exactly three colors under pattern 0, white is added as a fourth color.
        If cols.Count = 3 AndAlso P_色付けパターン = 0 Then cols.Add(Color.White)
        p.PictureAlignment = PictureAlignment.Center
        ' グラデーション
        p.SizeMode = SizeModes.Zoom
        ' Renders 200 pixels per unit of control size, rounded up. A width of 0.501 becomes 100.2
        ' and then 101 pixels. Zoom keeps the image's aspect ratio inside the control.
        p.Image = PrintColorImage(CInt(Math.Ceiling(p.Width * 200)), CInt(Math.Ceiling(p.Height * 200)), True, cols)
        p.Visible = True
    End Sub

    ''' <summary>
    ''' Builds a new Picture at the text box's left, top and width, using the given height sngH
    ''' instead of the box's height. It then adds that Picture to the control collection.
    ''' </summary>
    Public Sub SetColor(l As ControlCollection, t As TextBox, sngH As Single)
        ' 背景に色付
        If P_色付けパターン = -1 Then Exit Sub

        Dim cols As New List(Of Color)
        Dim p As Picture
        Dim syb As SY_BUNRUI_KOMOKU
        For i As Integer = 1 To 10
            If Bunrii.Contains(i) Then
                syb = G_SY.L_SY_BUNRUI_KOMOKU.Pickup(i)
                cols.Add(Color.FromArgb(syb.A, syb.R, syb.G, syb.B))
            End If
        Next
        If cols.Count = 0 Then Exit Sub
        If cols.Count = 3 AndAlso P_色付けパターン = 0 Then cols.Add(Color.White)
        p = New Picture
        p.Left = t.Left
        p.Top = t.Top
        p.Width = t.Width
        p.Height = sngH
        p.PictureAlignment = PictureAlignment.Center
        ' グラデーション
        p.SizeMode = SizeModes.Stretch
        ' CInt rounds to the nearest integer instead of rounding up as the other overload does.
        ' Stretch then fills the whole area regardless of aspect ratio.
        p.Image = PrintColorImage(CInt(p.Width * 200), CInt(p.Height * 200), True, cols)
        l.Add(p)
    End Sub

    ''' <summary>
    ''' Writes three adjacent cells from intCol: moral numbers, unit name, hours. With intCol = 3
    ''' and blnDotoku true, these go to 3, 4 and 5. With blnDotoku false, cells 3–4 are merged, the
    ''' name goes to 3 and the hours to 5.
    ''' </summary>
    Public Sub OutputExcel(xls As ExcelUtility, blnDotoku As Boolean, intRow As Integer, intCol As Integer)
        Dim intDot As Integer = intCol
        Dim intTan As Integer = intCol + 1
        Dim intJis As Integer = intCol + 2
        Dim intTan2 As Integer = intTan
        If Not blnDotoku Then intTan2 = intDot
        With xls
            If blnDotoku Then
                Dim strDotoku As String = DotokuString()
                ' The moral cell is left untouched when the unit has no moral numbers.
                If Not String.IsNullOrEmpty(strDotoku) Then
                    .SetValue(intRow, intDot, intRow, intDot, True, False, strDotoku)
                    .HorizontalAlignment(intRow, intDot) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
                    .VerticalAlignment(intRow, intDot) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
                End If
            Else
                .CellMerge(intRow, intDot, intRow, intTan)
            End If
            .SetValue(intRow, intTan2, intRow, intTan2, True, False, TangenNm)
            .HorizontalAlignment(intRow, intTan2) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Left
            .VerticalAlignment(intRow, intTan2) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
            ' Uses PrintJisuu, the hours chosen for output, not Jisuu.
            Dim strJisuu As String = (New JISUU_STRING(PrintJisuu, P_時数表記)).OneLine
            .SetValue(intRow, intJis, intRow, intJis, False, False, strJisuu)
            .HorizontalAlignment(intRow, intJis) = AdvanceSoftware.ExcelCreator.HorizontalAlignment.Center
            .VerticalAlignment(intRow, intJis) = AdvanceSoftware.ExcelCreator.VerticalAlignment.Center
        End With
    End Sub
#End Region

End Class

Public Class WK_DOTOKU
    Public Property ID As Integer
    Public Property NERAI As String
    Public Property NAME As String
    Public Property PrintH As Single = 0
    Public Property PrintY As Single = 0
    ''' <summary>
    ''' These dictionaries start as Nothing and must be assigned before use.
    ''' </summary>
    Public Property PrintFont As Dictionary(Of Integer, Font)
    Public Property PrintHeight As Dictionary(Of Integer, Single)
    Public Property PrintTbx As Dictionary(Of Integer, TextBox)

    Public Sub OutputExcel(xls As ExcelUtility, lstKamoku As LIST_REP_KAMOKU, sngWidth As Single, intRow As Integer)

    End Sub
End Class
