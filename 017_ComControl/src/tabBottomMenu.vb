' Builds a tab-style bottom menu whose entries depend on a teacher-category value, then shows the
' control once the shared XML config is loaded. TabShow first calls SetMenuItem, which makes a
' fixed sequence of inherited MenuItemsAdd calls chosen by _TeacherKbn. It then shows the control
' only if ComShare.GL.ComControl.ComControl_conf is not Nothing. In design mode, both the Load
' handler and the exDesignView setter load the config from exDesignXmlPath into that shared global
' and point the shared image path at exDesignImagePath before calling TabShow, so the designer can
' draw the menu. Set exTeacherKbn before calling TabShow.
Imports ComShare.CS

Public Class tabBottomMenu
    Inherits comTabPlusMenu


#Region "コンストラクタ"
    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "変数"

#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Chooses which item set SetMenuItem builds. The value is read only inside SetMenuItem, so a
    ''' change has no effect until TabShow runs again.
    ''' </summary>
    <System.ComponentModel.Description("先生区分")> _
    Public Property exTeacherKbn() As Integer
        Get
            Return _TeacherKbn
        End Get
        Set(value As Integer)
            _TeacherKbn = value
        End Set
    End Property
    ''' <summary>
    ''' The default is the 生徒 category ID, so a control whose exTeacherKbn is never set builds the
    ''' 34-entry 生徒 list.
    ''' </summary>
    Private _TeacherKbn As Integer = CInt(ComShare.CS.clsCst.先生区分.生徒.ToID())

    ''' <summary>
    ''' The getter always returns False, so the designer keeps showing False. Setting True therefore
    ''' reloads the config and redraws every time, not just on the first change. Outside design
    ''' mode, and for False, the setter does nothing.
    ''' </summary>
    <System.ComponentModel.Description("デザイン表示リフレッシュ" & vbCrLf & _
                                       "デザイン中の画像表示 False→True再表示")> _
    Public Property exDesignView() As Boolean
        Get
            Return False
        End Get
        Set(value As Boolean)
            If Me.DesignMode Then
                If value = True Then
                    ' Replaces the shared global document, so every other reader of
                    ' ComControl_conf in the designer process now sees this file. XmlDocument.Load
                    ' throws if the file is missing or is not well-formed XML.
                    ComShare.GL.ComControl.ComControl_conf = New System.Xml.XmlDocument()
                    ComShare.GL.ComControl.ComControl_conf.Load(_DesignXmlPath)

                    ' Sets the shared image folder used while rendering in the designer. Like the
                    ' config, this is process-wide, not per control.
                    ComShare.GL.Path.P_ImagePass = _DesignImagePath

                    TabShow()
                End If
            End If
        End Set
    End Property
    Private _DesignView As Boolean = False

    <System.ComponentModel.Description("デザイン表示" & vbCrLf & _
                                      "XMLコンフィグ パス")> _
    Public Property exDesignXmlPath() As String
        Get
            Return _DesignXmlPath
        End Get
        Set(value As String)
            _DesignXmlPath = value
        End Set
    End Property
    ''' <summary>
    ''' This relative path is resolved against the process's current directory, not against the
    ''' project folder. It only resolves if that directory is four levels below the folder that
    ''' holds EXE.
    ''' </summary>
    Private _DesignXmlPath As String = "..\..\..\..\EXE\ComControlConfig.xml"

    <System.ComponentModel.Description("デザイン表示" & vbCrLf & _
                                    "imageフォルダ パス")> _
    Public Property exDesignImagePath() As String
        Get
            Return _DesignImagePath
        End Get
        Set(value As String)
            _DesignImagePath = value
        End Set
    End Property
    ''' <summary>
    ''' Also relative to the current directory, four levels up, like the XML path.
    ''' </summary>
    Private _DesignImagePath As String = "..\..\..\..\IMAGE"

#End Region

#Region "表示切替"
    ''' <summary>
    ''' Adds the menu items for the current category and then makes the control visible. Each call
    ''' runs SetMenuItem again, so whether repeated calls duplicate entries depends on MenuItemsAdd.
    ''' </summary>
    Public Sub TabShow()

        'メニュー項目設定
        SetMenuItem()

        'コンフィグローカルデータの確認
        If ComShare.GL.ComControl.ComControl_conf Is Nothing Then
        Else

            Me.Show()
        End If

    End Sub
    ''' <summary>
    ''' Hides the control without touching the menu items, so a later TabShow adds the items again
    ''' before showing.
    ''' </summary>
    Public Sub TabHide()
        Me.Hide()
    End Sub

#End Region

#Region "イベント"

    ''' <summary>
    ''' Me_Load　ロードイベント
    ''' </summary>
    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' At run time Load does nothing. The host must load ComControl_conf and call TabShow
        ' itself, or the control never fills its menu.
        If Me.DesignMode Then
            ' These steps match the exDesignView setter, so the designer shows the menu as soon as
            ' the control is placed or reopened.
            ComShare.GL.ComControl.ComControl_conf = New System.Xml.XmlDocument()
            ComShare.GL.ComControl.ComControl_conf.Load(_DesignXmlPath)

            ComShare.GL.Path.P_ImagePass = _DesignImagePath

            TabShow()
        End If

    End Sub

#End Region

#Region "ファンクション"
    ''' <summary>
    ''' Builds the menu by calling MenuItemsAdd once per entry, with arguments in the order category
    ''' ID, display name (ToNm), item ID (ToID). Entries are grouped by category in the order 基本,
    ''' 日報, 授業, 講師, 文書管理, 事務所, and the call order is the order MenuItemsAdd receives them.
    ''' </summary>
    Private Sub SetMenuItem()
        ' _TeacherKbn is compared against each category ID converted with CInt. A value that
        ' matches no Case adds nothing, and the menu stays empty.
        Select Case _TeacherKbn
            ' Entry counts per group are 6 基本, 6 日報, 7 授業, 7 講師, 4 文書管理 and 4 事務所, which gives 34
            ' in total.
            Case CInt(ComShare.CS.clsCst.先生区分.生徒.ToID())
                '基本
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.ID変更.ToNm(), ComShare.CS.clsCst.メニューNO.ID変更.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.ホーム.ToNm(), ComShare.CS.clsCst.メニューNO.ホーム.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.閉じる.ToNm(), ComShare.CS.clsCst.メニューNO.閉じる.ToID())
                ' ユーザー設定, メッセージ and 行事予定 appear only in the 生徒 set. The 講師 set stops its 基本 group
                ' after 閉じる.
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.ユーザー設定.ToNm(), ComShare.CS.clsCst.メニューNO.ユーザー設定.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.メッセージ.ToNm(), ComShare.CS.clsCst.メニューNO.メッセージ.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.行事予定.ToNm(), ComShare.CS.clsCst.メニューNO.行事予定.ToID())
                '日報
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.日報入力.ToNm(), ComShare.CS.clsCst.メニューNO.日報入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.日報確認.ToNm(), ComShare.CS.clsCst.メニューNO.日報確認.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.稽古場日報.ToNm(), ComShare.CS.clsCst.メニューNO.稽古場日報.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.授業記録.ToNm(), ComShare.CS.clsCst.メニューNO.授業記録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.授業確認.ToNm(), ComShare.CS.clsCst.メニューNO.授業確認.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.出欠確認.ToNm(), ComShare.CS.clsCst.メニューNO.出欠確認.ToID())
                '授業
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.授業予定管理.ToNm(), ComShare.CS.clsCst.メニューNO.授業予定管理.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.面談前予定入力.ToNm(), ComShare.CS.clsCst.メニューNO.面談前予定入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.個別面談予定入力.ToNm(), ComShare.CS.clsCst.メニューNO.個別面談予定入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.講習予約入力.ToNm(), ComShare.CS.clsCst.メニューNO.講習予約入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.授業仮代講管理.ToNm(), ComShare.CS.clsCst.メニューNO.授業仮代講管理.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.改善項目一覧.ToNm(), ComShare.CS.clsCst.メニューNO.改善項目一覧.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.授業コマ数集計.ToNm(), ComShare.CS.clsCst.メニューNO.授業コマ数集計.ToID())
                '講師
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.講師情報登録.ToNm(), ComShare.CS.clsCst.メニューNO.講師情報登録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.講師能力登録.ToNm(), ComShare.CS.clsCst.メニューNO.講師能力登録.ToID())
                ' The 生徒 set has the full 講師 group. The 講師 set keeps only 授業勤務時間 from it.
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.組織リフレッシュ.ToNm(), ComShare.CS.clsCst.メニューNO.組織リフレッシュ.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.校舎組織登録.ToNm(), ComShare.CS.clsCst.メニューNO.校舎組織登録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.授業勤務時間.ToNm(), ComShare.CS.clsCst.メニューNO.授業勤務時間.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.稽古場管理者登録.ToNm(), ComShare.CS.clsCst.メニューNO.稽古場管理者登録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.講師情報一覧.ToNm(), ComShare.CS.clsCst.メニューNO.講師情報一覧.ToID())
                '文書管理
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.回覧管理.ToNm(), ComShare.CS.clsCst.メニューNO.回覧管理.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.文書管理情報.ToNm(), ComShare.CS.clsCst.メニューNO.文書管理情報.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.文書作成.ToNm(), ComShare.CS.clsCst.メニューNO.文書作成.ToID())
                ' 文書情報一覧 is added only for 生徒.
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.文書情報一覧.ToNm(), ComShare.CS.clsCst.メニューNO.文書情報一覧.ToID())
                '事務所
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.アンケート登録.ToNm(), ComShare.CS.clsCst.メニューNO.アンケート登録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.事務所ノート.ToNm(), ComShare.CS.clsCst.メニューNO.事務所ノート.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.要望記録簿.ToNm(), ComShare.CS.clsCst.メニューNO.要望記録簿.ToID())
                ' 稽古場管理者間連絡ノート is added only for 生徒. The 講師 set has two 社会保険料 entries in this
                ' position instead.
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.稽古場管理者間連絡ノート.ToNm(), ComShare.CS.clsCst.メニューNO.稽古場管理者間連絡ノート.ToID())

            ' For the 講師 value the groups have 3, 8, 7, 1, 3 and 5 entries, which gives 27 in
            ' total.
            Case CInt(ComShare.CS.clsCst.先生区分.講師.ToID())
                '基本
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.ID変更.ToNm(), ComShare.CS.clsCst.メニューNO.ID変更.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.ホーム.ToNm(), ComShare.CS.clsCst.メニューNO.ホーム.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.基本.ToID(), ComShare.CS.clsCst.メニューNO.閉じる.ToNm(), ComShare.CS.clsCst.メニューNO.閉じる.ToID())
                '日報
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.日報入力.ToNm(), ComShare.CS.clsCst.メニューNO.日報入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.日報確認.ToNm(), ComShare.CS.clsCst.メニューNO.日報確認.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.稽古場日報.ToNm(), ComShare.CS.clsCst.メニューNO.稽古場日報.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.授業記録.ToNm(), ComShare.CS.clsCst.メニューNO.授業記録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.授業確認.ToNm(), ComShare.CS.clsCst.メニューNO.授業確認.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.出欠確認.ToNm(), ComShare.CS.clsCst.メニューNO.出欠確認.ToID())
                ' 集計確認 and 集計出力 are added to 日報 only in the 講師 set.
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.集計確認.ToNm(), ComShare.CS.clsCst.メニューNO.集計確認.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.日報.ToID(), ComShare.CS.clsCst.メニューNO.集計出力.ToNm(), ComShare.CS.clsCst.メニューNO.集計出力.ToID())
                '授業
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.授業予定管理.ToNm(), ComShare.CS.clsCst.メニューNO.授業予定管理.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.面談前予定入力.ToNm(), ComShare.CS.clsCst.メニューNO.面談前予定入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.個別面談予定入力.ToNm(), ComShare.CS.clsCst.メニューNO.個別面談予定入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.講習予約入力.ToNm(), ComShare.CS.clsCst.メニューNO.講習予約入力.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.授業仮代講管理.ToNm(), ComShare.CS.clsCst.メニューNO.授業仮代講管理.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.改善項目一覧.ToNm(), ComShare.CS.clsCst.メニューNO.改善項目一覧.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.授業.ToID(), ComShare.CS.clsCst.メニューNO.授業コマ数集計.ToNm(), ComShare.CS.clsCst.メニューNO.授業コマ数集計.ToID())
                '講師
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.講師.ToID(), ComShare.CS.clsCst.メニューNO.授業勤務時間.ToNm(), ComShare.CS.clsCst.メニューNO.授業勤務時間.ToID())
                '文書管理
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.回覧管理.ToNm(), ComShare.CS.clsCst.メニューNO.回覧管理.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.文書管理情報.ToNm(), ComShare.CS.clsCst.メニューNO.文書管理情報.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.文書管理.ToID(), ComShare.CS.clsCst.メニューNO.文書作成.ToNm(), ComShare.CS.clsCst.メニューNO.文書作成.ToID())
                '事務所
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.アンケート登録.ToNm(), ComShare.CS.clsCst.メニューNO.アンケート登録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.事務所ノート.ToNm(), ComShare.CS.clsCst.メニューNO.事務所ノート.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.要望記録簿.ToNm(), ComShare.CS.clsCst.メニューNO.要望記録簿.ToID())
                ' These two 社会保険料 entries are added only for 講師.
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.講師社会保険料登録.ToNm(), ComShare.CS.clsCst.メニューNO.講師社会保険料登録.ToID())
                MenuItemsAdd(ComShare.CS.clsCst.メニュー分類.事務所.ToID(), ComShare.CS.clsCst.メニューNO.社会保険料一覧.ToNm(), ComShare.CS.clsCst.メニューNO.社会保険料一覧.ToID())

            ' The 事務員 category matches this Case but adds no entries. With this value TabShow
            ' shows an empty menu when the config is loaded.
            Case CInt(ComShare.CS.clsCst.先生区分.事務員.ToID())

        End Select

    End Sub

#End Region

End Class
