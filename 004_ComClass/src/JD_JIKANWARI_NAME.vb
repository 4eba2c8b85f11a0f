' Holds one timetable-name record (teacher, year, grade, class, pupil, sequence number, name and a
' date range) and builds the text shown for it in a drop-down list. Name, RangeF and RangeT set
' ModFlg to 1 only when a different value is assigned, so ModFlg marks a record whose name or
' range changed since the caller last reset it. ToString reads RangeF and RangeT as yyyyMMdd
' strings and chooses a prefix from SyuuanType and Header.
Imports Microsoft.VisualBasic
Imports System
Imports ComDB

Public Class JD_JIKANWARI_NAME

    '<PROPERTY項目> ''***************************************************************************************
    ''' <summary>
    ''' 先生ＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property TeacherId() As String = String.Empty

    ''' <summary>
    ''' 年度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Nendo() As Integer = -1

    ''' <summary>
    ''' 学年
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Nen() As Integer = -1

    ''' <summary>
    ''' クラスＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property ClassId() As String = String.Empty

    ''' <summary>
    ''' 児童ＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property JidoId() As String = String.Empty

    ''' <summary>
    ''' 連番
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property RenNo() As Integer = -1

    ''' <summary>
    ''' 名称
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Private _Name As String = String.Empty
    Public Property Name() As String
        Get
            Return (Me._Name)
        End Get
        Set(ByVal value As String)

            ' VB string <> treats Nothing as equal to an empty string, so assigning Nothing over
            ' "" (or the same text again) leaves ModFlg unchanged; only a real change marks the
            ' record.
            If (Me._Name <> value) Then
                Me._Name = value
                Me.ModFlg = 1  '更新フラグを変更状態に
            End If
        End Set
    End Property

    ''' <summary>
    ''' 期間from
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Private _RangeF As String = String.Empty
    Public Property RangeF() As String
        Get
            Return (Me._RangeF)
        End Get
        Set(ByVal value As String)

            ' Same rule as Name: RangeF holds a yyyyMMdd date string that ToString parses, and
            ' only a changed value sets ModFlg.
            If (Me._RangeF <> value) Then
                Me._RangeF = value
                Me.ModFlg = 1  '更新フラグを変更状態に
            End If
        End Set
    End Property

    ''' <summary>
    ''' 期間to
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Private _RangeT As String = String.Empty
    Public Property RangeT() As String
        Get
            Return (Me._RangeT)
        End Get
        Set(ByVal value As String)

            ' RangeT is also parsed by ToString as yyyyMMdd, so it needs a valid date whenever
            ' RangeF is non-empty.
            If (Me._RangeT <> value) Then
                Me._RangeT = value
                Me.ModFlg = 1  '更新フラグを変更状態に
            End If
        End Set

    End Property

    ''' <summary>
    ''' 変更フラグ
    ''' </summary>
    Public Property ModFlg() As Integer = 0

    ''' <summary>
    ''' 使用フラグ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property UseFlg() As Integer = 0

    ''' <summary>
    ''' 週案種別
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property SyuuanType() As LIST_JD_JIKANWARI_NAME.Enum週案種別

    ''' <summary>
    ''' 児童名
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property JidoNm() As String = String.Empty

    ''' <summary>
    ''' クラス名設定
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Header() As Boolean = False

    ''' <summary>
    ''' DropDownList用出力文字列
    ''' </summary>
    ''' <returns>DropDownList用出力文字列</returns>
    Public Overrides Function ToString() As String
        With Me
            ' An empty or Nothing RangeF returns the fixed label before any date parsing, so a
            ' freshly added item with no range never reaches StringToDate.
            If String.IsNullOrEmpty(RangeF) Then Return "初期値" '※追加ボタンで最初に追加される項目
            Dim FromDt As DateTime = ComShare.clsUtil.StringToDate(RangeF, "yyyyMMdd")         '時間割名称の開始年月日
            Dim ToDt As DateTime = ComShare.clsUtil.StringToDate(RangeT, "yyyyMMdd")           '時間割名称の終了年月日
            Dim strListItem As String = String.Empty

            ' With Header set, every type except 先生単位 shows just the name and range. For example,
            ' Name "A", RangeF "20240401" and RangeT "20240430" give "A（04/01～04/30）" when the
            ' date separator is "/".
            If ((.Header) AndAlso _
                (.SyuuanType <> LIST_JD_JIKANWARI_NAME.Enum週案種別.先生単位)) Then

                strListItem = .Name + "（" + FromDt.ToString("MM/dd") + "～" + ToDt.ToString("MM/dd") + "）"
            Else
                ' With Header False, the same record of type 全校 gives "【全校】A（04/01～04/30）", and
                ' 児童単位 puts JidoNm inside the brackets instead.
                If .SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.全校 Then
                    strListItem = "【全校】" + .Name + "（" + FromDt.ToString("MM/dd") + "～" + ToDt.ToString("MM/dd") + "）"
                ElseIf .SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.クラス単位 Then
                    strListItem = "【クラス全体】" + .Name + "（" + FromDt.ToString("MM/dd") + "～" + ToDt.ToString("MM/dd") + "）"
                ElseIf .SyuuanType = LIST_JD_JIKANWARI_NAME.Enum週案種別.児童単位 Then
                    strListItem = "【" + .JidoNm + "】" + .Name + "（" + FromDt.ToString("MM/dd") + "～" + ToDt.ToString("MM/dd") + "）"
                Else
                    ' Any other type, including 先生単位 even when Header is set, gets four full-width
                    ' spaces in place of a bracketed tag.
                    strListItem = "　　　　" + .Name + "（" + FromDt.ToString("MM/dd") + "～" + ToDt.ToString("MM/dd") + "）"
                End If
            End If

            Return strListItem
        End With
    End Function

End Class
