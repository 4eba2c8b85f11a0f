' Loads a table of era entries from an XML file and turns a Western year, optionally with a
' month-day, into an era name, abbreviation and era-year number; it also declares state shared
' across the program. clsGengo's constructor reads the numbered sections Gengo1, Gengo2, ...
' through SELECT_XML into an ordered list. GetGengoData walks that list to find the entry in force
' for the given date. It returns a GengoData holding the name, the abbreviation, and the year both
' as text (元 for the first year) and as two digits. The GL namespace holds modules of public
' mutable fields and folder paths, plus a shared XmlDocument slot, which any code can read and
' assign.
Imports System.Xml

Imports ComShare.Xml.clsXml

Public Class clsGengo
    ''' <summary>
    ''' Row of the era table as read from one GengoN section; StartDate holds month and day as mmdd
    ''' text and is compared as a number, and Mode decides which entry wins when only a year is
    ''' given and it equals StartYear.
    ''' </summary>
    Private Class GengoDataXml
        ''' <summary>元号</summary>
        Public Property GengoName As String = String.Empty
        ''' <summary>略記</summary>
        Public Property Initial As String = String.Empty
        ''' <summary>開始年</summary>
        Public Property StartYear As Integer = 0
        ''' <summary>開始日付 mmdd</summary>
        Public Property StartDate As String = String.Empty
        ''' <summary>仕組みスイッチ</summary>
        Public Property Mode As Integer = 0

    End Class


    ''' <summary>
    ''' Era entries in section-number order; GetGengoData relies on this order also running by
    ''' ascending StartYear.
    ''' </summary>
    Private _lstGengo As List(Of GengoDataXml) = Nothing

    ''' <summary>
    ''' Reads Gengo1, Gengo2, ... in turn with one SELECT_XML call per key, and stops at the first
    ''' section whose GengoName is blank or whitespace, so the numbering must be contiguous and a
    ''' gap hides every later entry.
    ''' </summary>
    Public Sub New(xmlPath As String)
        ' 読込元：元号.xml
        _lstGengo = New List(Of GengoDataXml)()

        ' 元号存在ループ
        Dim i As Integer = 1
        While (True)

            '=============================================================================
            ' 各年度ループ
            Dim gengoData As New GengoDataXml()
            gengoData.GengoName = SELECT_XML(xmlPath, "Gengo" & i.ToString(), "GengoName")
            ' Exit Sub is the only way out of the While (True) loop, so the entries already added
            ' stay in _lstGengo.
            If String.IsNullOrWhiteSpace(gengoData.GengoName) Then
                Exit Sub
            End If
            gengoData.Initial = SELECT_XML(xmlPath, "Gengo" & i.ToString(), "Initial")
            ' Integer.Parse throws on a StartYear that is empty or not a number, which aborts the
            ' constructor.
            gengoData.StartYear = Integer.Parse(SELECT_XML(xmlPath, "Gengo" & i.ToString(), "StartYear"))
            gengoData.StartDate = SELECT_XML(xmlPath, "Gengo" & i.ToString(), "StartDate")
            ' Only the exact text "1" gives Mode 1; any other value, including an empty result,
            ' gives 0.
            If SELECT_XML(xmlPath, "Gengo" & i.ToString(), "Mode") = "1" Then
                gengoData.Mode = 1
            Else
                gengoData.Mode = 0
            End If

            Call _lstGengo.Add(gengoData)

            i = i + 1
            '-----------------------------------------------------------------------
        End While
    End Sub

    ''' <summary>
    ''' Picks the last entry whose start is not after the given date and counts the year from it.
    ''' For example, take entries starting 1989 (0108) and 2019 (0501): year 2019 with monthDay
    ''' "0430" keeps the 1989 entry, so num = 2019 - 1989 + 1 = 31, and monthDay "0501" switches to
    ''' the 2019 entry, so num = 1. At least one entry must be loaded, because st is read after the
    ''' loop.
    ''' </summary>
    Public Function GetGengoData(ByVal year As Integer, Optional ByVal monthDay As String = "") As GengoData
        Dim st As GengoDataXml = Nothing
        For Each item In _lstGengo
            ' The first entry is taken unconditionally, so a year before every StartYear still
            ' counts from it, giving num of zero or less.
            If st Is Nothing Then
                st = item
            ElseIf year < item.StartYear Then
                ' Entries from here on start after the given year, so the current st stands.
                Exit For
            ElseIf year > item.StartYear Then
                ' A later year moves to this entry and the loop goes on in case a further entry
                ' also qualifies.
                st = item
            Else ' 同一年
                ' Same year as the entry's start: without a monthDay, Mode 1 gives the year to
                ' this entry and Mode 0 keeps the previous one.
                If String.IsNullOrEmpty(monthDay) Then
                    If item.Mode = 1 Then
                        st = item
                    End If
                Else ' monthDay 指定ある
                    ' Both sides are parsed as integers, so "0501" becomes 501; monthDay must be
                    ' numeric text in mmdd form or Parse throws.
                    If Integer.Parse(monthDay) >= Integer.Parse(item.StartDate) Then
                        st = item
                    End If
                End If
                ' Later entries start in later years, so the search ends at the first entry whose
                ' start year matches.
                Exit For
            End If
        Next
        Dim gengoData As New GengoData
        ' The entry's start year counts as year 1 of that era.
        Dim num As Integer = year - st.StartYear + 1
        gengoData.GengoName = st.GengoName
        gengoData.Initial = st.Initial
        ' Year 1 is written as 元 in Wareki1, while Wareki2 still gives "01".
        If num = 1 Then
            gengoData.Wareki1 = "元"
        Else
            gengoData.Wareki1 = num.ToString()
        End If
        ' D2 pads to at least two digits: 5 gives "05", and 31 stays "31".
        gengoData.Wareki2 = String.Format("{0:D2}", num)
        Return gengoData
    End Function
End Class

''' <summary>
''' Result of GetGengoData; each call returns a new instance.
''' </summary>
Public Class GengoData
    ''' <summary>元号</summary>
    Public Property GengoName As String = String.Empty
    ''' <summary>略記</summary>
    Public Property Initial As String = String.Empty
    ''' <summary>和暦</summary>
    Public Property Wareki1 As String = String.Empty
    ''' <summary>和暦2桁</summary>
    Public Property Wareki2 As String = String.Empty
End Class

Namespace GL
    ''' <summary>
    ''' Program-wide fields shared by all callers without locking; most integers start at -1 and
    ''' most strings empty until something assigns them.
    ''' </summary>
    Public Module clsGlobal
        Public G_SystemError As Boolean

        ' 年度
        Public G_Nendo As Integer = -1
        ' 利用バージョン
        Public G_Version As String = String.Empty
        ' 講師ＩＤ
        Public G_TeacherId As String = String.Empty

        ' 運営管理　学校、学年、クラス
        Public G_Gengo As clsGengo = Nothing
        Public G_Wareki As String = String.Empty
        Public G_Nen As Integer = -1
        Public G_ClassId As String = String.Empty

        ' 科目教諭チェックのための追加
        Public G_TeacherKbn As Integer = -1
        Public G_ClassKbn As Integer = -1
        Public G_Gaki As Integer = -1
        Public G_SubjectCd As Integer = -1
        Public G_SubjectSeqNo As Integer = -1
        Public G_Chapter As Integer = -1

        'ロム
        Public G_ROM As String = String.Empty

        'バックアップファイルサイズ
        Public G_BackupSize As Integer = -1
        Public G_BackupFlag As Integer = -1
        Public G_FullBackupFlag As Integer = -1

        '宿題変数
        Public G_Announce As Integer = -1
        Public G_FirstAnnounce As Integer = 0
        Public G_AnnounceTangen As Integer = -1 '単元チェックのため

        'バージョンUp
        Public G_VerUpTangen As Integer = -1
        Public G_NewVersionCheckedDate As String = String.Empty

        'URL
        Public G_HomePageUrl As String = String.Empty
        Public G_ToiawaseUrl As String = String.Empty
        Public G_UpdateUrl As String = String.Empty
        Public G_VersionNoUrl As String = String.Empty
        Public G_TangenUrl As String = String.Empty
        Public G_VersionUpUrl As String = String.Empty
        Public G_PlanUrl As String = String.Empty
        Public G_MovieUrl As String = String.Empty

        Public G_Elvebex As Integer = 0
        Public G_Belvovik As Integer = 0

        '改正用指導要録フラグ
        Public G_文科省公式 As String = String.Empty
        Public G_機能制限 As String = String.Empty

        '新旧切替用
        Public G_AnnounceNenkanSido As String = String.Empty

        'FAQ用のID
        Public G_JidoId As String = String.Empty
        Public B_JidoId As String = String.Empty
        Public G_MaximumFileSize As Long = -1

        Public G_LanError As Boolean = False

        'メッセージ

        Public G_Waiting As Form = Nothing

        Public G_ExcelVersion As Decimal = -1
        Public G_ExcelId As String = String.Empty

        Public G_LocalCopyMode As Boolean = False
        Public G_ShowMessage As Boolean = True

        'パスワード
        Public G_KidoPassword As String = String.Empty
        Public G_HimaPoke As String = String.Empty  '非表示、禁止除去（合わせ技）パスワード

        '認証フラグ
        Public G_Authentication() As Boolean = {False, False}
        ''' <summary>
        ''' Holds two codes, one for each of the two flags in G_Authentication.
        ''' </summary>
        Public G_AuthenticationCode() As String = {String.Empty, String.Empty}
        Public G_AuthenticationFlag As Boolean = False

        '今後もしない
        Public G_NotShowNewFeature As Boolean = False

        'ローカル変数
        Public G_LocalFlag As Boolean = False '学齢選択のローカル局　初期は本局
        Public G_LocalGakisei As Integer = 0 '学齢選択のローカル局　初期は本局
        Public G_LocalName As String = String.Empty
        ''' <summary>
        ''' Declared without an initializer, so it is Nothing until assigned and readers must check
        ''' for that.
        ''' </summary>
        Public G_LocalJunkyo As List(Of String())

        '見せる限定
        Public G_限定解除 As Boolean = False

        '系統マスター 20160705 取扱部分関連
        Public G_SyuuanNow As String = String.Empty
        Public G_ちょこざい As Boolean = False

        Public G_DEBUG_3F1 As String = String.Empty
        Public G_DEBUG_3T1 As String = String.Empty
        Public G_DEBUG_3F2 As String = String.Empty
        Public G_DEBUG_3T2 As String = String.Empty
        Public G_DEBUG_3F3 As String = String.Empty
        Public G_DEBUG_3T3 As String = String.Empty

        Public G_DEBUG_2F1 As String = String.Empty
        Public G_DEBUG_2T1 As String = String.Empty
        Public G_DEBUG_2F2 As String = String.Empty
        Public G_DEBUG_2T2 As String = String.Empty
        Public G_DEBUG_2F3 As String = String.Empty
        Public G_DEBUG_2T3 As String = String.Empty
        Public G_DEBUG_2F4 As String = String.Empty
        Public G_DEBUG_2T4 As String = String.Empty

        Public G_EXCELAUTO As Boolean = False
        Public G_DEBUGMODE1 As String = String.Empty

    End Module

    ''' <summary>
    ''' Folder and file path settings kept as shared strings, each empty until set, plus the
    ''' P_LanDBFlg switch.
    ''' </summary>
    Public Module Path
        Public P_DBPass As String = String.Empty

        ' LAN上のパス
        Public P_LanDBFlg As Boolean = False
        Public P_LanDBPass As String = String.Empty

        ' 固定ファイル
        Public P_FixPass As String = String.Empty
        ''' <summary>テンプレートフォルダパス</summary>
        Public P_TemplatePass As String = String.Empty
        ' EXCEL用の一時ファイルフォルダ
        Public P_ManagementPass As String = String.Empty

        ' 一時ファイル
        Public P_ExportPass As String = String.Empty
        Public P_TaihiPass As String = String.Empty
        Public P_TuchiPass As String = String.Empty
        Public P_XmlPass As String = String.Empty

        ' プロジェクト内のパス
        Public P_ExcelPass As String = String.Empty
        Public P_ImagePass As String = String.Empty
        Public P_LogPass As String = String.Empty
        Public P_IconPass As String = String.Empty

        Public P_PdfPass As String = String.Empty
        ''' <summary>パワーアッププリントの DVD-ROM の代わりのフォルダ（インストール元）</summary>
        Public P_RomPass As String = String.Empty

        ' ローカル作成用
        Public P_BackupPass As String = String.Empty

        Public P_KikanHenkanPass As String = String.Empty

        Public P_ZenkoTejun1 As String = String.Empty
        Public P_ZenkoTejun2 As String = String.Empty
        Public P_ZenkoTejun3 As String = String.Empty
        Public P_ZenkoTejun4 As String = String.Empty
        Public P_ZenkoTejun5 As String = String.Empty
        Public P_ZenkoTejun6 As String = String.Empty
        Public P_RenkeiTejun As String = String.Empty

        Public P_FAQ As String = String.Empty
        Public P_TemporaryPath As String = String.Empty

        Public P_CURRENTDB As String = String.Empty
        Public P_ORIGINALDB As String = String.Empty
        Public P_LOCALDB As String = String.Empty

        Public P_NenkanSido As String = String.Empty

    End Module

    ''' <summary>
    ''' ComControl_conf is a Shared XmlDocument that starts as Nothing, so a single loaded document
    ''' is visible to all code through the class name.
    ''' </summary>
    Public Class ComControl
        Public Shared ComControl_conf As XmlDocument = Nothing
    End Class
End Namespace
