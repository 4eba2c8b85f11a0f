' Base form that paints its own title bar into an off-screen bitmap and composes image controls
' onto it. CreateBackgroundImage builds _BaseImage from an optional resource image, a title
' background chosen by the title kind, a logo strip or icon with title text, and any pictures
' marked as fixed. OverrapPicture copies that into _DrawImage and draws the remaining pictures on
' top, and OnPaint draws whichever bitmap exists, offset by the scroll position. Setting
' ImageName, Title, SubTitle, IconImage, MenuNo or タイトル rebuilds the base, and size changes
' rebuild both bitmaps. The form stays transparent until OnShown, swallows the system close
' command, and logs and reports unhandled exceptions while it is open.
Imports System.IO
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.Exp

Public Class ComHimaForm
    Inherits System.Windows.Forms.Form

    '**UNDOREDO機能
    Protected WithEvents _UndoRedoManager As ComUndoRedo.UndoRedoManager = Nothing

    ''' <summary>
    ''' Holds the title art, the optional resource image and the fixed pictures, sized to at least
    ''' the client area; rebuilt by CreateBackgroundImage and dropped on resize.
    ''' </summary>
    Private _BaseImage As Bitmap = Nothing
    ''' <summary>
    ''' Copy of _BaseImage with the non-fixed pictures drawn on top; OnPaint prefers it over
    ''' _BaseImage when both exist.
    ''' </summary>
    Private _DrawImage As Bitmap = Nothing
    ''' <summary>
    ''' Visible ComHimaPicture children found by FindPictures, hidden, and ordered back to front;
    ''' Nothing until the first OverrapPicture.
    ''' </summary>
    Private _Pictures As List(Of Control) = Nothing

    ''' <summary>
    ''' _BaseImageを再生成する必要がないようにするためのフラグ
    ''' </summary>
    Protected _LoadFlag As Boolean = True

    Private _ImageName As String = ""
    Private _Title As String = ""
    Private _SubTitle As String = ""
    ''' <summary>
    ''' Selects the icon drawn on 機能画面 titles; なし draws none and leaves the title at the left
    ''' margin.
    ''' </summary>
    Private _TitleIcon As タイトルアイコン = タイトルアイコン.なし
    ''' <summary>
    ''' Set through MenuNo, which also fills _Title, _SubTitle and _TitleIcon for the menus it
    ''' knows.
    ''' </summary>
    Protected _MenuNo As clsCst.メニューNO = Nothing
    Private _UseMaximumButton As Boolean = True
    ''' <summary>
    ''' Cursor saved by the first Hide so a later Show through this class can put it back; Nothing
    ''' when no restore is pending.
    ''' </summary>
    Private _CursorBeforeHide As Cursor = Nothing

    ''' <summary>
    ''' Chooses both the title background and the layout: ログイン and 専科 draw the logo strip, 機能画面
    ''' draws icon plus title text.
    ''' </summary>
    Protected _TitleKind As タイトル種類 = タイトル種類.ログイン

    Public Sub New()

        ' Each form instance subscribes on its own and unsubscribes in OnClosing, so every open
        ' form of this type receives these process-wide exception events.
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        AddHandler System.Threading.Thread.GetDomain().UnhandledException, AddressOf Application_UnhandledException

        ' Runs before CreateBackgroundImage so the first base bitmap is built at the client size
        ' set by the designer code.
        Me.InitializeComponent()


        '画像を更新しなくても良いようになるまで表示を隠す
        Me.Opacity = 0

        'オーナー描画
        Me.DoubleBuffered = True

        'アプリケーションのタイトルを適用する
        Me.CreateBackgroundImage()

    End Sub


    ''' <summary>
    ''' 背景にする画像ファイル名＋ロゴサイズを取得または設定します。
    ''' </summary>
    ''' <remarks>
    ''' 画像ファイルは、プロジェクトのリソースファイル=My_Project\Resources.resxに
    ''' 登録したファイルです。
    ''' この画像のサイズに合わせて、タイトルバーが拡大・縮小します。
    ''' 初期値は、""で、色で塗りつぶされます。
    ''' </remarks>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ImageName() As String
        Get
            Return _ImageName
        End Get
        Set(ByVal value As String)
            _ImageName = value
            '背景画像再作成
            '背景画像変更時
            Me.CreateBackgroundImage()
            ' Resizing the client to the picture raises OnSizeChanged, which, when the size really
            ' changes and the name is non-empty, disposes both bitmaps and rebuilds them through
            ' OverrapPicture.
            Me.ClientSize = _BaseImage.Size


            ' Without a maximize box the current outer size becomes the upper limit, so the form
            ' cannot be dragged larger than the image.
            If Me.MaximizeBox = False Then
                Me.MaximumSize = Me.Size
            End If

        End Set
    End Property


    ''' <summary>
    ''' タイトルを取得または設定します。
    ''' </summary>
    ''' <remarks>
    ''' デフォルトは、空文字""で、何も書きません。
    ''' </remarks>
    <System.ComponentModel.DefaultValue("")> _
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            ' Only the field and the bitmap change; the text is drawn by CreateBackgroundImage and
            ' only for the 機能画面 title kind.
            _Title = value

            '背景画像再作成
            '背景画像変更時
            Me.CreateBackgroundImage()

        End Set
    End Property

    ''' <summary>
    ''' サブタイトルを取得または設定します。
    ''' </summary>
    ''' <remarks>
    ''' デフォルトは、空文字""で、何も書きません。
    ''' </remarks>
    <System.ComponentModel.DefaultValue("")> _
    Public Property SubTitle() As String
        Get
            Return _SubTitle
        End Get
        Set(ByVal value As String)
            ' Drawn right after the title and only when the title is non-empty, so a subtitle on
            ' its own never appears.
            _SubTitle = value
            '背景画像再作成
            '背景画像変更時
            Me.CreateBackgroundImage()
        End Set
    End Property

#Region "分野を表す"
    ''' <summary>
    ''' アイコンを表す
    ''' </summary>
    Public Enum タイトルアイコン
        ''' <summary>成績入力</summary>
        得点入力
        ''' <summary>成績集計</summary>
        得点集計
        ''' <summary>成績分析</summary>
        成績分析
        ''' <summary>児童情報</summary>
        児童情報
        ''' <summary>通知表　指導要録</summary>
        通知表
        ''' <summary>基本設定</summary>
        基本設定
        ''' <summary>週案</summary>
        週案
        ''' <summary>行事予定</summary>
        行事予定
        ''' <summary>座席表</summary>
        座席表
        ''' <summary>名前シール</summary>
        名前シール
        ''' <summary>データ管理</summary>
        データ管理
        ''' <summary>個別成績</summary>
        個別成績
        ''' <summary>クラス別成績</summary>
        クラス別成績
        ''' <summary>学年別成績</summary>
        学年別成績
        ''' <summary>全校管理データ作成</summary>
        全校管理データ作成
        ''' <summary>みまもりノート</summary>
        みまもりノート
        ''' <summary>パワーアッププリント</summary>
        パワーアッププリント
        ''' <summary>マウス用テンキー</summary>
        マウス用テンキー
        ''' <summary>校務支援連携</summary>
        校務支援連携

        ''' <summary>なし</summary>
        なし

        ''' <summary>賞状名前シール</summary>
        賞状名前シール
        ''' <summary>学級編成サポート</summary>
        学級編成サポート

        ' Kinds of their own that the screens name.
        Basic
        Edit
        Form
        PassThrough
        SYOKEN_ENG
        W_新規採用
        あゆみ
        アプリアイコン
        オレンジ鉛筆
        ティーチャー
        ファイル３
        フォーム
        ユーザー登録
        レーダーチャート
        伸
        児童理解
        基本アイコン
        定期テスト
        実体配分
        帳票
        星
        時間割設定
        未設定
        標準
        画面Default
        設定
        読込
        青ペン
        ' Names the screens use for the same kinds.
        普通 = 標準
    End Enum
#End Region


    ''' <summary>
    ''' アイコン画像を取得または設定します。
    ''' </summary>
    ''' <remarks>
    ''' デフォルトは、なし で、何も書きません。
    ''' </remarks>
    <System.ComponentModel.DefaultValue(GetType(タイトルアイコン), "なし")> _
    Public Property IconImage() As タイトルアイコン
        Get
            Return _TitleIcon
        End Get
        Set(ByVal value As タイトルアイコン)
            ' Only kinds that have a case in the icon Select of CreateBackgroundImage map to a
            ' resource name; the extra kinds at the end of the enum draw no icon.
            _TitleIcon = value
            '背景画像再作成
            '背景画像変更時
            Me.CreateBackgroundImage()
        End Set
    End Property

    ''' <summary>
    ''' メニュー番号を取得または設定します。
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(clsCst.メニューNO), "未定義")> _
    Public Property MenuNo() As clsCst.メニューNO
        Get
            Return _MenuNo
        End Get
        Set(ByVal value As clsCst.メニューNO)
            ' The Select writes the backing fields directly rather than the properties, so the
            ' background is rebuilt once at the end instead of once per field; menu numbers
            ' without a case keep the previous title, subtitle and icon.
            _MenuNo = value

            '単元別入力
            Select Case _MenuNo
                ' Several menus share the same _Title and _TitleIcon and differ only in _SubTitle,
                ' so the subtitle alone tells those screens apart.
                Case clsCst.メニューNO.W単元別入力
                    _Title = "単元テスト"
                    _SubTitle = "【単元別入力】"
                    _TitleIcon = タイトルアイコン.得点入力

                    '集計表入力
                Case clsCst.メニューNO.W集計表入力
                    _Title = "単元テスト"
                    _SubTitle = "【集計表入力】"
                    _TitleIcon = タイトルアイコン.得点入力

                    '補助簿入力
                Case clsCst.メニューNO.H補助簿入力
                    _Title = "補助簿入力"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点入力

                    '前学年の復習
                Case clsCst.メニューNO.Z前学年の復習
                    _Title = "前学年の復習"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点入力

                    '学力調査トレーニング
                Case clsCst.メニューNO.K学力調査トレーニング
                    _Title = "学力調査トレーニング"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点入力

                    '学力テスト
                Case clsCst.メニューNO.T学力検査
                    _Title = "学力テスト(ＣＲＴなど)"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点入力

                    '国語・算数プリント得点入力
                Case clsCst.メニューNO.K国語算数プリント得点入力
                    _Title = "国語・算数プリント得点入力"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点入力

                    '観点別集計
                Case clsCst.メニューNO.K観点別集計
                    _Title = "テスト得点集計表"
                    _SubTitle = "【観点別】"
                    _TitleIcon = タイトルアイコン.得点集計

                    '単元別集計
                Case clsCst.メニューNO.T単元別集計
                    _Title = "テスト得点集計表"
                    _SubTitle = "【単元別】"
                    _TitleIcon = タイトルアイコン.得点集計

                    '成績分布表
                Case clsCst.メニューNO.S成績分布
                    _Title = "成績分布表"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点集計

                    'プレテスト集計表
                Case clsCst.メニューNO.P_Pテスト集計表
                    _Title = "プレテスト(Pテスト)得点集計表"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点集計

                    'クラス別得点集計表
                Case clsCst.メニューNO.Kクラス別得点集計表
                    _Title = "クラス別得点集計表"
                    _SubTitle = "【単元別】"
                    _TitleIcon = タイトルアイコン.得点集計

                    '学年成績一覧表
                Case clsCst.メニューNO.G学年成績一覧表
                    _Title = "学年成績一覧表"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.得点集計

                    '成績診断シート
                Case clsCst.メニューNO.S観点別診断
                    _Title = "成績診断シート"
                    _SubTitle = "【観点別】"
                    _TitleIcon = タイトルアイコン.成績分析

                Case clsCst.メニューNO.S単元別診断
                    _Title = "成績診断シート"
                    _SubTitle = "【単元別】"
                    _TitleIcon = タイトルアイコン.成績分析

                Case clsCst.メニューNO.S総合診断
                    _Title = "成績診断シート"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.成績分析

                    '学習到達度シート
                Case clsCst.メニューNO.G学習到達度シート
                    _Title = "学習到達度シート"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.成績分析


                    '年間成績推移シート
                Case clsCst.メニューNO.N年間成績推移シート
                    _Title = "年間成績推移シート"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.成績分析

                    '成績相関シート
                Case clsCst.メニューNO.S成績相関
                    _Title = "成績相関シート(プレテスト用)"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.成績分析

                    '学習の記録
                Case clsCst.メニューNO.G学習の記録
                    _Title = "学習の記録"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.成績分析

                    '総合的な学習の時間の記録
                Case clsCst.メニューNO.S総合的な学習の時間の記録
                    _Title = "総合的な学習の時間の記録"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.児童情報

                    '外国語活動の記録
                Case clsCst.メニューNO.G外国語活動の記録
                    _Title = "外国語活動の記録"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.児童情報

                    '所見用記録ノート
                Case clsCst.メニューNO.S所見用記録ノート
                    _Title = "所見用記録ノート"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.児童情報

                    '電話連絡網
                Case clsCst.メニューNO.D電話連絡網
                    _Title = "電話連絡網"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.児童情報
                    '個人別成績順位表
                Case clsCst.メニューNO.K個人別成績順位表
                    _Title = "個人別成績順位表"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.個別成績

                    '成績一覧表
                Case clsCst.メニューNO.S成績一覧表個人別
                    _Title = "成績一覧表"
                    _SubTitle = "【個人別】"
                    _TitleIcon = タイトルアイコン.個別成績

                    '成績推移シート
                Case clsCst.メニューNO.S成績推移シート個人別
                    _Title = "成績推移シート "
                    _SubTitle = "【個人別】"
                    _TitleIcon = タイトルアイコン.個別成績

                    '成績一覧表
                Case clsCst.メニューNO.S成績一覧表クラス別
                    _Title = "成績一覧表"
                    _SubTitle = "【クラス別】"
                    _TitleIcon = タイトルアイコン.クラス別成績


                    'クラス成績分析シート
                Case clsCst.メニューNO.C分析シート
                    _Title = "クラス成績分析シート"
                    _SubTitle = ""
                    _TitleIcon = タイトルアイコン.クラス別成績

                    '成績一覧表(学年別)
                Case clsCst.メニューNO.S成績一覧表学年別
                    _Title = "成績一覧表"
                    _SubTitle = "【学年別】"
                    _TitleIcon = タイトルアイコン.学年別成績

                    '成績推移シート(学年別)
                Case clsCst.メニューNO.S成績推移シート学年別
                    _Title = "成績推移シート"
                    _SubTitle = "【学年別】"
                    _TitleIcon = タイトルアイコン.学年別成績

                    '成績推移シート(入学年度別)
                Case clsCst.メニューNO.S成績推移シート入学年度別
                    _Title = "成績推移シート"
                    _SubTitle = "【入学年度別】"
                    _TitleIcon = タイトルアイコン.学年別成績

            End Select
            '背景画像再作成
            '背景画像変更時
            Me.CreateBackgroundImage()

        End Set
    End Property


    ''' <summary>
    ''' 最大化を使用するかどうかを取得または設定します。
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> _
    Public Property UseMaximumButton() As Boolean
        Get
            Return _UseMaximumButton
        End Get
        Set(ByVal value As Boolean)
            _UseMaximumButton = value
            Me.MaximizeBox = value

            ' A MaximumSize of (0, 0) means no upper limit in WinForms, which undoes the lock set
            ' in the Else branch or by ImageName.
            If Me.MaximizeBox = True Then
                Me.MaximumSize = New System.Drawing.Size(0, 0)
            Else
                ' Before the first background build there is no image to size against, so the lock
                ' is skipped until ImageName sets it.
                If _BaseImage Is Nothing = False Then
                    Me.ClientSize = _BaseImage.Size
                    Me.MaximumSize = Me.Size
                End If
            End If
        End Set
    End Property

#Region "タイトル種類を表す"
    ''' <summary>
    ''' タイトル種類を表す
    ''' </summary>
    Public Enum タイトル種類
        ログイン = 0        'ログインタイトル
        専科                'メインメニュータイトル
        機能画面            '機能の画面用タイトル
    End Enum
#End Region

    ''' <summary>
    ''' タイトル種類を取得または設定します。
    ''' </summary>
    ''' <remarks>
    ''' デフォルトは、ログイン です。
    ''' </remarks>
    <System.ComponentModel.DefaultValue(GetType(タイトル種類), "ログイン")> _
    Public Property タイトル() As タイトル種類
        Get
            Return _TitleKind
        End Get
        Set(ByVal value As タイトル種類)
            ' Equal values are ignored, so OnTitleChanged fires only on a real change and
            ' assigning the initial ログイン value does nothing.
            If _TitleKind <> value Then
                _TitleKind = value
                Me.CreateBackgroundImage()
                ' Runs after the rebuild so an override already sees the new title kind drawn.
                OnTitleChanged()
            End If
        End Set
    End Property

#Region " プロパティ "
    ''' <summary>
    ''' UNDOREDO機能を使用するかどうか
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property UNDOREDO使用() As Boolean
        Get
            Return _UseUndoRedo
        End Get
        Set(ByVal value As Boolean)
            _UseUndoRedo = value
        End Set
    End Property
    ''' <summary>
    ''' Only stored and returned here; nothing in this class reads it.
    ''' </summary>
    Protected _UseUndoRedo As Boolean = False

    ''' <summary>
    ''' UNDOREDO機能での対象となるコントロールでコンボボックス
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(ComboBox), "Nothing")> _
    Public Property UNDOREDO対象コンボ() As ComboBox
        Get
            Return _UndoRedoCombo
        End Get
        Set(ByVal value As ComboBox)
            _UndoRedoCombo = value
        End Set
    End Property
    Protected _UndoRedoCombo As ComboBox = Nothing

    Protected _UndoRedoCombo2 As ComboBox = Nothing
    ''' <summary>
    ''' UNDOREDO機能での対象となるコントロールでコンボボックス2
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(ComboBox), "Nothing")> _
    Public Property UNDOREDO対象コンボ2() As ComboBox
        Get
            Return _UndoRedoCombo2
        End Get
        Set(ByVal value As ComboBox)
            _UndoRedoCombo2 = value
        End Set
    End Property


    ''' <summary>
    '''UNDOREDO機能での児童リスト操作の対象となるコントロールで、
    '''児童選択を行うリスト表示を行っている自動フレームコントロール
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(ComListJido), "Nothing")> _
    Public Property UNDOREDO児童リスト() As ComListJido
        Get
            Return _UndoRedoJido
        End Get
        Set(ByVal value As ComListJido)
            _UndoRedoJido = value
        End Set
    End Property
    ''' <summary>
    ''' Declared WithEvents so a derived form can handle the list's events with Handles clauses.
    ''' </summary>
    Protected WithEvents _UndoRedoJido As ComListJido = Nothing

    ''' <summary>
    '''  UNDOREDO対象となるタブコントロールがあれば設定します。
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(TabControl), "Nothing")> _
    Public Property UNDOREDO対象タブ() As TabControl
        Get
            Return _UndoRedoTab
        End Get
        Set(ByVal value As TabControl)
            _UndoRedoTab = value
        End Set
    End Property
    Protected _UndoRedoTab As TabControl = Nothing


#End Region

    ''' <summary>
    ''' UndoRedoManagerオブジェクトを取得します。
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property UndoRedoManager() As ComUndoRedo.UndoRedoManager
        Get
            Return _UndoRedoManager
        End Get
    End Property

    ''' <summary>
    ''' タイトルバーの背景を作成します。
    ''' </summary>
    Protected Sub CreateBackgroundImage()
        'ベース画像を作成する
        ''ベース画像があったら、破棄する
        If _BaseImage Is Nothing = False Then
            ' Disposed before replacement because every property setter calls this method, and
            ' each call would otherwise leave an old GDI bitmap alive.
            _BaseImage.Dispose()
        End If

        ' Without an image name the bitmap is exactly the client size and only the title art is
        ' drawn onto it.
        If String.IsNullOrEmpty(_ImageName) = True Then
            'ベースにする画像ファイル名が無かったら、色で塗りつぶされる。
            _BaseImage = New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height)
        Else

            'ベースにする画像ファイルオープン
            Dim bmpTmp As Bitmap = CType(My.Resources.ResourceManager.GetObject(_ImageName, My.Resources.Culture), Bitmap)
            ' The base is at least as large as the client area in each dimension: an 800x600
            ' resource on a 1000x500 client gives a 1000x600 bitmap, and the resource is stretched
            ' to fill it.
            Dim selectImageWidth As Integer = Math.Max(bmpTmp.Size.Width, Me.ClientSize.Width)
            Dim selectImageHeight As Integer = Math.Max(bmpTmp.Size.Height, Me.ClientSize.Height)
            _BaseImage = New Bitmap(selectImageWidth, selectImageHeight)

            Dim g As Graphics = Graphics.FromImage(_BaseImage)
            Try
                'コピー
                g.DrawImage(bmpTmp, 0, 0, selectImageWidth, selectImageHeight)
            Finally
                If g Is Nothing = False Then
                    g.Dispose()
                End If
                ' bmpTmp is only needed for the copy, so it is released in the same Finally as the
                ' Graphics, even when drawing throws.
                bmpTmp.Dispose()
            End Try
        End If

        ' icoTop is the running x position for the next element, starting at 6; icoTopMargin lifts
        ' every vertically centred element by 4 pixels.
        Dim icoTop As Integer = 6
        Dim icoTopMargin As Integer = -4
        ''タイトルバーを作成する
        Dim g2 As Graphics = Graphics.FromImage(_BaseImage)
        Try

            Dim imgBack As Bitmap = Nothing

            'タイトル背景
            Select Case _TitleKind
                Case タイトル種類.ログイン          'ログインタイトル
                    imgBack = My.Resources.ログインタイトル背景
                Case タイトル種類.専科              'メインメニュータイトル
                    imgBack = My.Resources.メインメニュータイトル背景
                Case Else
                    imgBack = My.Resources.ヘッダー
            End Select
            g2.DrawImage(imgBack, 0, 0)

            '機能画面のタイトルでない場合
            If _TitleKind <> タイトル種類.機能画面 Then
                Dim imgHimawari As Bitmap = My.Resources.ログインタイトルひまわり
                ' Centring with the 4-pixel lift: a 60-pixel background and a 41-pixel image give
                ' CInt(19 / 2) = CInt(9.5), which rounds to even as 10, then 10 - 4 = 6.
                Dim iStartY As Integer = CInt((imgBack.Size.Height - imgHimawari.Size.Height) / 2) + icoTopMargin
                g2.DrawImage(imgHimawari, icoTop, iStartY)
                ' Each element advances the x position by its width plus a gap: 10 after the first
                ' image, 6 after the logo.
                icoTop += imgHimawari.Size.Width + 10
                imgHimawari.Dispose()

                Dim imgLogo As Bitmap = My.Resources.ログインタイトルロゴ
                iStartY = CInt((imgBack.Size.Height - imgLogo.Size.Height) / 2) + icoTopMargin
                g2.DrawImage(imgLogo, icoTop, iStartY)
                icoTop += imgLogo.Size.Width + 6
                imgLogo.Dispose()

                Dim imgNendo As Bitmap = My.Resources.ログインタイトル年度
                iStartY = CInt((imgBack.Size.Height - imgNendo.Size.Height) / 2) + icoTopMargin
                g2.DrawImage(imgNendo, icoTop, iStartY)

                ' The year text is centred inside the year image's rectangle, so it sits on top of
                ' that image; the rectangle is taken before the image is disposed.
                Dim rect As New Rectangle(icoTop, iStartY, imgNendo.Size.Width, imgNendo.Size.Height)
                imgNendo.Dispose()
                Dim sf As New StringFormat
                sf.Alignment = StringAlignment.Center
                sf.LineAlignment = StringAlignment.Center
                Using f As New Font("メイリオ", 7, FontStyle.Bold)
                    g2.DrawString(clsGlobal.G_Nendo.ToString, f, Brushes.White, rect, sf)
                End Using
            Else
                'タイトルアイコン描画
                If _TitleIcon <> タイトルアイコン.なし Then
                    Dim fileMenu As String = String.Empty
                    Select Case _TitleIcon
                        Case タイトルアイコン.得点入力
                            fileMenu = "タイトルアイコン_得点入力"
                        Case タイトルアイコン.得点集計
                            fileMenu = "タイトルアイコン_得点集計"
                        Case タイトルアイコン.成績分析
                            fileMenu = "タイトルアイコン_成績分析"
                        Case タイトルアイコン.児童情報
                            fileMenu = "タイトルアイコン_児童情報"
                        Case タイトルアイコン.通知表
                            fileMenu = "タイトルアイコン_通知表_指導要録"
                        Case タイトルアイコン.基本設定
                            fileMenu = "タイトルアイコン_基本設定"
                        Case タイトルアイコン.週案
                            fileMenu = "タイトルアイコン_週案"
                        Case タイトルアイコン.行事予定
                            fileMenu = "タイトルアイコン_行事予定"
                        Case タイトルアイコン.座席表
                            fileMenu = "タイトルアイコン_座席表"
                        Case タイトルアイコン.名前シール
                            fileMenu = "タイトルアイコン_名前シール"
                        Case タイトルアイコン.データ管理
                            fileMenu = "タイトルアイコン_データ管理"
                        Case タイトルアイコン.個別成績
                            fileMenu = "タイトルアイコン_個別成績"
                        Case タイトルアイコン.クラス別成績
                            fileMenu = "タイトルアイコン_クラス別成績"
                        Case タイトルアイコン.学年別成績
                            fileMenu = "タイトルアイコン_学年別成績"
                        Case タイトルアイコン.全校管理データ作成
                            fileMenu = "タイトルアイコン_全校管理データ作成"
                        Case タイトルアイコン.みまもりノート
                            fileMenu = "タイトルアイコン_みまもりノート"
                        Case タイトルアイコン.パワーアッププリント
                            fileMenu = "タイトルアイコン_パワーアッププリント"
                        Case タイトルアイコン.マウス用テンキー
                            fileMenu = "タイトルアイコン_マウス用テンキー"
                        Case タイトルアイコン.校務支援連携
                            fileMenu = "タイトルアイコン_校務支援連携"

                        Case タイトルアイコン.賞状名前シール
                            fileMenu = "I_賞状カード_タイトルバー"
                        Case タイトルアイコン.学級編成サポート
                            fileMenu = "I_学級編成サポート_タイトルバー"
                    End Select
                    ' A name with no matching resource yields no bitmap, and the title then starts
                    ' at the default x of 6.
                    Dim imgIcon As Bitmap = CType(My.Resources.ResourceManager.GetObject(fileMenu, My.Resources.Culture), Bitmap)
                    If imgIcon Is Nothing = False Then

                        'アイコンタイトル描画
                        icoTop = 20
                        Dim iIstartY As Integer = CInt((imgBack.Size.Height - imgIcon.Size.Height) / 2) + icoTopMargin
                        g2.DrawImage(imgIcon, icoTop, iIstartY)
                        icoTop += imgIcon.Size.Width + 10
                        imgIcon.Dispose()
                    End If
                End If

                If String.IsNullOrEmpty(_Title) = False Then
                    Dim f As New Font("メイリオ", 18, FontStyle.Bold)


                    ' Centring uses the font's line height, rounded up, rather than the measured
                    ' string height, so the vertical position does not depend on the characters in
                    ' the title.
                    Dim fontHeight As Integer = CInt(Math.Ceiling(f.GetHeight()))
                    Dim sizeTitle As SizeF = g2.MeasureString(_Title, f)
                    Dim iStartY As Integer = CInt((imgBack.Size.Height - fontHeight) / 2) + icoTopMargin
                    g2.DrawString(_Title, f, Brushes.White, icoTop, iStartY)
                    ' MeasureString's width includes GDI+ padding, and that padding is the only
                    ' gap between title and subtitle.
                    icoTop += CInt(Math.Ceiling(sizeTitle.Width))

                    If String.IsNullOrEmpty(_SubTitle) = False Then
                        Dim f3 As New System.Drawing.Font("メイリオ", 15, FontStyle.Bold)
                        Dim fontHeight3 As Integer = CInt(Math.Ceiling(f3.GetHeight()))
                        iStartY = CInt((imgBack.Size.Height - fontHeight3) / 2) + icoTopMargin
                        g2.DrawString(_SubTitle, f3, Brushes.White, icoTop, iStartY)
                        f3.Dispose()
                    End If
                    f.Dispose()
                End If
            End If
            ' My.Resources returns a new bitmap on each access, so disposing the background here
            ' does not affect later builds.
            imgBack.Dispose()

        Finally
            If g2 Is Nothing = False Then
                g2.Dispose()
            End If
        End Try

        'ベース画像にイメージを重ねる
        If _Pictures Is Nothing = False Then
            Dim g4 As Graphics = Graphics.FromImage(_BaseImage)
            Try
                For Each ctl As Control In _Pictures
                    Dim Picture As ComHimaPicture = CType(ctl, ComHimaPicture)
                    If Picture.DrawImage Is Nothing = False AndAlso Picture.イメージ固定 = True Then
                        g4.DrawImage(Picture.DrawImage, Picture.Location.X - Me.AutoScrollPosition.X, Picture.Location.Y - Me.AutoScrollPosition.Y, Picture.Size.Width, Picture.Size.Height)
                    End If
                Next
            Finally
                If g4 Is Nothing = False Then
                    g4.Dispose()
                End If
            End Try
        End If

        ' Forces OnPaint to show the rebuilt image.
        Me.Invalidate()
    End Sub

    'タイトルバーにアプリケーション名を描画
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' With no image name only the standard background is painted; the composed bitmaps are
        ' drawn only when ImageName is set.
        If String.IsNullOrEmpty(_ImageName) = True Then
            MyBase.OnPaint(e)
            Return
        End If

        If _BaseImage Is Nothing AndAlso _DrawImage Is Nothing Then
            MyBase.OnPaint(e)
            Return
        End If
        ' _DrawImage already contains the base, so it takes priority; drawing at
        ' AutoScrollPosition, which is zero or negative, moves the picture together with the
        ' scrolled content.
        If _DrawImage Is Nothing = False Then
            e.Graphics.DrawImage(_DrawImage, Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y)
        Else
            e.Graphics.DrawImage(_BaseImage, Me.AutoScrollPosition.X, Me.AutoScrollPosition.Y)
        End If
    End Sub

    ''' <summary>
    ''' サイズ変更時イベント
    ''' </summary>
    ''' <remarks>
    ''' デザインモード及び、_LoadFlagがTrueでなければ、
    ''' イメージを再生成後、_BaseImageとDrawImageを再生成する。
    ''' </remarks>
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)

        ' In design mode or while _LoadFlag is set, a form without an image name only rebuilds the
        ' base at the new client size and returns without composing pictures.
        If Me.DesignMode = True OrElse _LoadFlag = True Then
            If String.IsNullOrEmpty(_ImageName) = True Then
                Me.CreateBackgroundImage()
                Return
            End If
        End If

        ' Otherwise both bitmaps are dropped so that OverrapPicture recreates the base at the new
        ' size before composing.
        If _BaseImage Is Nothing = False Then
            _BaseImage.Dispose()
            _BaseImage = Nothing
        End If
        If _DrawImage Is Nothing = False Then
            _DrawImage.Dispose()
            _DrawImage = Nothing
        End If

        'イメージを再度オーバーラップさせる
        OverrapPicture()

    End Sub

    ''' <summary>
    ''' The content image is painted at the scroll offset, so every scroll needs a full repaint.
    ''' </summary>
    Protected Overrides Sub OnScroll(ByVal se As System.Windows.Forms.ScrollEventArgs)
        MyBase.OnScroll(se)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        If Me.DesignMode = True Then Return

        If Me.DesignMode = False Then
            ' Pictures are collected and composed only here, once all child controls exist.
            Me.OverrapPicture()

        End If

        'データベースの年度をタイトルに表示する
        If clsGlobal.G_Nendo < 2016 Then
            ' Years before 2016 leave the caption without a year; later ones append it, so 2020
            ' gives the base caption followed by 2020.
            Me.Text = "ひまわり先生"
        Else
            Me.Text = "ひまわり先生" &
                      clsGlobal.G_Nendo.ToString
        End If

        'LANモードかどうか
        If ComShare.GL.Path.P_LanDBFlg Then
            Me.Text = Me.Text & "　ＬＡＮモード"
        End If

        ' Called after the caption is set so an override can replace or extend it.
        Call OnTitleChanged()

        ' Each oversized dimension is clamped to the primary working area: 1400x900 on a 1366x728
        ' area becomes 1366x728, while 800x900 becomes 800x728.
        If Me.Size.Width > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width _
            OrElse Me.Size.Height > System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Size = New System.Drawing.Size(Math.Min(Me.Size.Width, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width), _
                                             Math.Min(Me.Size.Height, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height))
        End If

        MyBase.OnShown(e)
        ' The form first becomes visible here, after the first composition, because the
        ' constructor started it at opacity 0.
        Me.Opacity = 1
    End Sub

    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnClosing(e)

        ' A cancelled close keeps the handlers attached because the form stays open.
        If e.Cancel = False Then
            RemoveHandler Application.ThreadException, AddressOf Application_ThreadException
            RemoveHandler System.Threading.Thread.GetDomain.UnhandledException, AddressOf Application_UnhandledException
        End If

    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)

        ' Collect, run pending finalizers, then collect again so that objects released by those
        ' finalizers are reclaimed too.
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' 表示
    ''' </summary>
    Public Overloads Sub Show()
        ' Overloads hides Form.Show by signature only; a call through a Form-typed reference runs
        ' the base method and skips the opacity and cursor restore.
        MyBase.Show()
        Me.Opacity = 1
        Me.RestoreCursor()
    End Sub

    ''' <summary>
    ''' 表示
    ''' </summary>
    ''' <param name="owner">オーナーフォーム</param>
    Public Overloads Sub Show(ByVal owner As Form)
        MyBase.Show(owner)
        Me.Opacity = 1
        Me.RestoreCursor()
    End Sub

    ''' <summary>
    ''' 非表示
    ''' </summary>
    Public Overloads Sub Hide()
        ' Hiding returns to the constructor's opacity 0 and shows the wait cursor until the next
        ' Show through this class.
        Me.Opacity = 0
        ' Only the first Hide records the cursor, so a second Hide does not save the wait cursor
        ' as the one to restore.
        If _CursorBeforeHide Is Nothing Then _CursorBeforeHide = Me.Cursor
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        MyBase.Hide()
    End Sub

    Private Sub RestoreCursor()
        ' Clearing the field after restoring lets the next Hide record a fresh cursor.
        If _CursorBeforeHide Is Nothing = False Then
            Me.Cursor = _CursorBeforeHide
            _CursorBeforeHide = Nothing
        End If
    End Sub


    'CreateParamsオーバーライドし、ClassStyleに$0200を加える
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim Cp As CreateParams = MyBase.CreateParams
            ' The class style takes effect when the window handle is created, so the close command
            ' is disabled from the first display on.
            Cp.ClassStyle = Cp.ClassStyle Or &H200 'CS_NOCLOSEを加える
            Return Cp
        End Get
    End Property

    ''' <summary>
    ''' WndProcのオーバーライド
    ''' 右上のXボタンからの閉じるメッセージ(WM_SYSCOMMAND)から
    ''' 閉じるメッセージ(SC_CLOSE)が来た時は、何も返さない。
    ''' また、Alt+F4によるメッセージも消さない。
    ''' </summary>
    ''' <param name="m">ウィンドウメッセージ</param>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'WM_SYSCOMMAND(閉じるメッセージがきた場合)
        If (m.Msg = &H112) AndAlso (m.WParam.ToInt32 = &HF060) Then
            'EndTaskで終了できるようにする
        Else
            ' Every other message, including all other system commands, goes to the base
            ' procedure; Close called from code does not pass through the blocked branch.
            MyBase.WndProc(m)
        End If
    End Sub

#Region "オーバーライド用メソッド"
    ''' <summary>
    ''' オーバーライド用メソッド
    ''' </summary>
    ''' <remarks>
    ''' タイトルがアプリケーションごとに違うので、オーバーライドできるようにしています。
    ''' </remarks>
    Protected Overridable Sub OnTitleChanged()

    End Sub
#End Region


    ''' <summary>
    ''' Only direct children are searched and only visible ones are taken; each is hidden so that
    ''' its image appears only through the composed bitmaps.
    ''' </summary>
    Private Sub FindPictures()
        'Picutureコントロールを探す
        _Pictures = New List(Of Control)
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is ComHimaPicture Then
                If ctrl.Visible = True Then
                    'リストに追加し、非表示にする
                    _Pictures.Add(ctrl)
                    ctrl.Visible = False
                End If
            End If
        Next

        ' Exchange sort on z-order that puts larger child indexes (further back) first: indexes 0,
        ' 2, 1 end as 2, 1, 0, so drawing in list order paints the front-most picture last.
        For i As Integer = 0 To _Pictures.Count - 2
            For j As Integer = i + 1 To _Pictures.Count - 1
                Dim pic1 As Control = _Pictures(i)
                Dim pic2 As Control = _Pictures(j)

                If Me.Controls.GetChildIndex(pic1) < Me.Controls.GetChildIndex(pic2) Then
                    _Pictures(i) = pic2
                    _Pictures(j) = pic1
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 重ね合わせる
    ''' </summary>
    Public Sub OverrapPicture()
        'Pictureコントロールを探す
        If _Pictures Is Nothing OrElse _Pictures.Count = 0 Then
            ' A missing or empty list triggers a fresh search, and the base is then discarded so
            ' it is rebuilt with the fixed pictures included.
            Me.FindPictures()
            '画像を更新しなくても良いようになるまで表示を隠す
            If _BaseImage Is Nothing = False Then
                _BaseImage.Dispose()
                _BaseImage = Nothing
            End If
        End If

        If _BaseImage Is Nothing Then
            CreateBackgroundImage()
        End If

        If _DrawImage Is Nothing = False Then
            _DrawImage.Dispose()
        End If
        ' _DrawImage starts as a full copy of the base, so non-fixed pictures can be redrawn
        ' without rebuilding the title art.
        _DrawImage = New Bitmap(_BaseImage)
        Dim g2 As Graphics = Graphics.FromImage(_DrawImage)
        Try
            For Each ctl As Control In _Pictures
                Dim Picture As ComHimaPicture = CType(ctl, ComHimaPicture)
                ' Non-fixed pictures keep their natural size, unlike fixed ones; a picture at (10,
                ' 50) with AutoScrollPosition (0, -100) is drawn at (10, 150) in the image.
                If Picture.DrawImage Is Nothing = False AndAlso Picture.イメージ固定 = False Then
                    g2.DrawImage(Picture.DrawImage, Picture.Location.X - Me.AutoScrollPosition.X, Picture.Location.Y - Me.AutoScrollPosition.Y)
                End If
            Next
        Finally
            If g2 Is Nothing = False Then
                g2.Dispose()
            End If
        End Try

        ' Child panels of type ComHimaPanel compose their own pictures after the form has composed
        ' its own.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is ComHimaPanel Then
                Dim p As ComHimaPanel = CType(ctrl, ComHimaPanel)
                p.OverrapPicture()
            End If
        Next

        Me.Invalidate()

    End Sub


    ''' <summary>
    ''' スレッドでキャッチされなかった例外の処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">例外情報</param>
    Private Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)

        ' Network-error exceptions are not logged; all others are appended to the log file when
        ' its path is set and its directory exists.
        If TypeOf e.Exception Is clsNetworkErrorExp = False Then

            'ログに書き込み
            If String.IsNullOrEmpty(ComShare.GL.Path.P_LogPass) = False _
                AndAlso Directory.Exists(System.IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)) Then

                ' Entries from this handler are tagged TYPE B and those from the domain handler
                ' TYPE A, so the log shows which path caught the error.
                Dim strmsg As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf & _
                    "TYPE B" & vbCrLf & _
                    "【エラー内容】" & vbCrLf & _
                    e.Exception.Message & vbCrLf & vbCrLf & _
                    "【スタックトレース】" & vbCrLf & _
                    e.Exception.StackTrace
                ' FreeFile returns an unused file number; Append mode adds to the end of the file
                ' and creates it when absent, and -1 keeps the default record length.
                Dim fileNo As Integer = FreeFile()
                Microsoft.VisualBasic.FileSystem.FileOpen(fileNo, ComShare.GL.Path.P_LogPass, Microsoft.VisualBasic.OpenMode.Append, _
                                     Microsoft.VisualBasic.OpenAccess.Write, _
                                     Microsoft.VisualBasic.OpenShare.[Default], -1)
                ' PrintLine writes the message followed by a line break, and FileClose frees the
                ' number for later FreeFile calls.
                PrintLine(fileNo, strmsg)
                FileClose(fileNo)

            End If

        End If

        'エラーメッセージ
        If TypeOf e.Exception Is clsNetworkErrorExp Then
            ' Network errors show their own message and close only this form.
            MessageBox.Show(e.Exception.Message, "ひまわり先生" & clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        Else
            MessageBox.Show("システムエラーが発生しました。" & vbCrLf & _
                    "詳細はログを参照してください。" & vbCrLf & _
                    "この画面での登録・変更は反映されません。", "ひまわり先生" & clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        'DB接続おちたのでアプリケーション終了する
        If e.Exception.Message = "外部コンポーネントが例外をスローしました。" Then
            MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & _
                            "再度ひまわり先生" & clsGlobal.G_Nendo.ToString & "を起動してください。", "ひまわり先生" & clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Ends the whole process with exit code 0 at once, after the user has seen both
            ' messages.
            Environment.Exit(0)
            Exit Sub
        End If


    End Sub

    ''' <summary>
    ''' キャッチされなった例外の処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">例外情報</param>
    Private Sub Application_UnhandledException(ByVal sender As Object, ByVal e As System.UnhandledExceptionEventArgs)

        Dim exError As Exception = CType(e.ExceptionObject, Exception)
        ' Without an exception object the handler returns before logging or showing anything.
        If exError Is Nothing Then Return

        'ログに書き込み
        If String.IsNullOrEmpty(ComShare.GL.Path.P_LogPass) = False _
            AndAlso Directory.Exists(System.IO.Path.GetDirectoryName(ComShare.GL.Path.P_LogPass)) Then

            Dim strmsg As String = Now.ToString("yyyy/MM/dd HH:mm:ss") & vbCrLf & _
                "TYPE A" & vbCrLf & _
                "【エラー内容】" & vbCrLf & _
                exError.Message & vbCrLf & vbCrLf & _
                "【スタックトレース】" & vbCrLf & _
                exError.StackTrace

            Dim fileNo As Integer = FreeFile()

            ' Same append-mode write as the thread handler, tagged TYPE A.
            Microsoft.VisualBasic.FileSystem.FileOpen(fileNo, ComShare.GL.Path.P_LogPass, Microsoft.VisualBasic.OpenMode.Append, _
                                 Microsoft.VisualBasic.OpenAccess.Write, _
                                 Microsoft.VisualBasic.OpenShare.[Default], -1)
            PrintLine(fileNo, strmsg)
            FileClose(fileNo)

        End If

        'エラーメッセージ
        MessageBox.Show("システムエラーが発生しました。" & vbCrLf & _
                "詳細はログを参照してください。" & vbCrLf & _
                "この画面での登録・変更は反映されません。", "ひまわり先生" & clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)


        'DB接続おちたのでアプリケーション終了する
        If exError.Message = "外部コンポーネントが例外をスローしました。" Then
            ' Same exact message check as the thread handler; a match ends the process after this
            ' second message.
            MessageBox.Show("ネットワークの通信が切断されていた可能性があります。" & vbCrLf & _
             "再度ひまわり先生" & clsGlobal.G_Nendo.ToString & "を起動してください。", "ひまわり先生" & clsGlobal.G_Nendo.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Environment.Exit(0)
            Exit Sub
        End If


    End Sub

    Protected Overrides Sub OnFormClosed(ByVal e As System.Windows.Forms.FormClosedEventArgs)
        MyBase.OnFormClosed(e)

        ' Both bitmaps are released when the form closes, and the following collections reclaim
        ' them along with other objects the form held.
        If _BaseImage Is Nothing = False Then
            _BaseImage.Dispose()
            _BaseImage = Nothing
        End If
        If _DrawImage Is Nothing = False Then
            _DrawImage.Dispose()
            _DrawImage = Nothing
        End If

        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

End Class
