''' <summary>
''' 時数表の1行（LIST_JD_SYUUAN_PRINT）。時数は分。
''' S:期間の予定・実績 M:月 G:学期 N:年間 R:指定期間 の累計・標準・残数。
''' </summary>
Public Class JD_SYUUAN_PRINT
    Public Enum Enum行種別
        科目
        集計行
        教科合計
        総合計
    End Enum

    Public Property 行種別 As Enum行種別 = Enum行種別.科目
    Public Property SubjectSeqNo As Integer = 0             '科目連番
    Public Property ParentSeqNo As Integer = 0              '親科目連番
    Public Property SubjectNm As String = String.Empty      '科目名

    Public Property SBudget As Decimal = 0                  '予定
    Public Property SResult As Decimal = 0                  '実績

    Public Property MRuikei As Decimal = 0                  '月 累計
    ''' <summary>
    ''' Each Zansu is stored as set by whoever fills the row; nothing here derives it from Ruikei
    ''' and Hyojun.
    ''' </summary>
    Public Property MHyojun As Decimal = 0                  '月 標準
    Public Property MZansu As Decimal = 0                   '月 残数
    Public Property GRuikei As Decimal = 0                  '学期 累計
    Public Property GHyojun As Decimal = 0                  '学期 標準
    Public Property GZansu As Decimal = 0                   '学期 残数
    Public Property NRuikei As Decimal = 0                  '年間 累計
    Public Property NHyojun As Decimal = 0                  '年間 標準
    Public Property NZansu As Decimal = 0                   '年間 残数
    Public Property RRuikei As Decimal = 0                  '期間 累計
    Public Property RHyojun As Decimal = 0                  '期間 標準
    Public Property RZansu As Decimal = 0                   '期間 残数

    '達成率（累計÷標準、標準が0なら0）
    Public ReadOnly Property RTasseiValue As Decimal
        Get
            ' The R, G and N rates all share TasseiValue and TasseiText, so changing the zero rule
            ' or the rounding there changes every period at once.
            Return TasseiValue(RRuikei, RHyojun)
        End Get
    End Property
    Public ReadOnly Property GTasseiValue As Decimal
        Get
            Return TasseiValue(GRuikei, GHyojun)
        End Get
    End Property
    Public ReadOnly Property NTasseiValue As Decimal
        Get
            Return TasseiValue(NRuikei, NHyojun)
        End Get
    End Property

    '達成率の表示（"85%"、標準が0なら空）
    Public ReadOnly Property RTassei As String
        Get
            Return TasseiText(RRuikei, RHyojun)
        End Get
    End Property
    Public ReadOnly Property GTassei As String
        Get
            Return TasseiText(GRuikei, GHyojun)
        End Get
    End Property
    Public ReadOnly Property NTassei As String
        Get
            Return TasseiText(NRuikei, NHyojun)
        End Get
    End Property

    Private Shared Function TasseiValue(ByVal prmRuikei As Decimal, ByVal prmHyojun As Decimal) As Decimal
        ' A zero standard returns 0 instead of dividing, so a row with no standard reads as 0
        ' progress rather than failing.
        If prmHyojun = 0 Then Return 0
        Return prmRuikei / prmHyojun
    End Function

    Private Shared Function TasseiText(ByVal prmRuikei As Decimal, ByVal prmHyojun As Decimal) As String
        ' A zero standard gives blank text rather than "0%", while the matching Value property
        ' still reports 0.
        If prmHyojun = 0 Then Return String.Empty
        ' The percentage is floored, not rounded, and not capped: Ruikei 170 with Hyojun 200 gives
        ' 0.85 and "85%", 199 of 200 gives 99.5 and "99%", and 250 of 200 gives "125%".
        Return Math.Floor(TasseiValue(prmRuikei, prmHyojun) * 100).ToString() & "%"
    End Function
End Class
