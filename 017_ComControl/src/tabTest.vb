' Builds a tab-plus-menu control whose menu entries depend on a teacher category, and lets it be
' previewed in the designer. TabShow is the entry point. It calls SetMenuItem to register entries
' through the inherited MenuItemsAdd, then shows the control only if the shared XML config in
' GL.ComControl.ComControl_conf is loaded. In design mode, setting exDesignView to True loads that
' config from exDesignXmlPath, sets the shared image path from exDesignImagePath, and then calls
' TabShow. Both paths and exTeacherKbn must therefore be set before that toggle.
Option Explicit On

Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst

Public Class tabTest
    Inherits comTabPlusMenu

    ''' <summary>先生区分</summary>
    Private _TeacherKbn As 先生区分 = CInt(先生区分.一般)
    ''' <summary>
    ''' The setter only stores the value, so a change made after TabShow has run takes effect on the
    ''' next TabShow call.
    ''' </summary>
    <ComponentModel.Description("先生区分")> _
    Public Property exTeacherKbn() As 先生区分
        Get
            Return Me._TeacherKbn
        End Get
        Set(ByVal value As 先生区分)
            Me._TeacherKbn = value
        End Set
    End Property

    ''' <summary>
    ''' デザイン モードの場合、ＸＭＬコンフィグ デフォルト パス設定
    ''' </summary>
    Private _DesignView As Boolean = False
    ''' <summary>
    ''' The getter always returns False, so the property grid never keeps True. Every switch from
    ''' False to True reruns the setter, and that is what refreshes the preview.
    ''' </summary>
    <ComponentModel.Description("デザイン表示リフレッシュ" & vbNewLine & _
                                "デザイン中の画像表示 False→True再表示")>
    Public Property exDesignView() As Boolean
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' Outside design mode the value is ignored, so at run time this property never touches
            ' the shared config or image path.
            If Me.DesignMode = True Then
                If value = True Then
                    ' A new XmlDocument replaces the shared config before Load. If Load throws,
                    ' the shared reference is left holding an empty document rather than Nothing,
                    ' so a later TabShow will pass its Nothing check.
                    GL.ComControl.ComControl_conf = New System.Xml.XmlDocument
                    GL.ComControl.ComControl_conf.Load(Me._DesignXmlPath)
                    GL.Path.P_ImagePass = Me._DesignImagePath
                    ' This runs last so that the menu build and the visibility check see the
                    ' design-time config and image path.
                    Call Me.TabShow()
                End If
            End If
        End Set
    End Property

    ''' <summary>デザインXMLパス設定</summary>
    Private _DesignXmlPath As String = "..\..\..\..\EXE\ComControlConfig.xml"
    <ComponentModel.Description("デザイン表示" & vbNewLine & _
                                "XMLコンフィグ パス")>
    Public Property exDesignXmlPath() As String
        Get
            Return Me._DesignXmlPath
        End Get
        Set(ByVal value As String)
            Me._DesignXmlPath = value
        End Set
    End Property
    ''' <summary>デザインimageパス設定</summary>
    Private _DesignImagePath As String = "..\..\..\..\IMAGE"
    <ComponentModel.Description("デザイン表示" & vbNewLine & _
                                "imageフォルダ パス")>
    Public Property exDesignImagePath() As String
        Get
            Return Me._DesignImagePath
        End Get
        Set(ByVal value As String)
            Me._DesignImagePath = value
        End Set
    End Property

    ''' <summary>
    ''' The menu is built before the config check. When no config is loaded, the items are still
    ''' added but Show is skipped.
    ''' </summary>
    Public Sub TabShow()
        Call Me.SetMenuItem()

        If GL.ComControl.ComControl_conf Is Nothing Then Exit Sub

        Me.Show()
    End Sub

    ''' <summary>
    ''' This only hides the control; items added by earlier TabShow calls stay registered.
    ''' </summary>
    Public Sub TabHide()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' メニュー種類呼び出し
    ''' </summary>
    Private Sub SetMenuItem()

        ' Each call passes a メニュー分類 category ID, then the display name and the ID of one メニューNO
        ' entry, both taken from that same entry via ToNm and ToID. Within a case, entries are
        ' added in call order. Cases compare against CInt of the enum, and a value that matches no
        ' case adds nothing.
        Select Case Me._TeacherKbn

            Case CInt(先生区分.一般)
                With Me
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.教室選択.ToNm, メニューNO.教室選択.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.教室詳細設定.ToNm, メニューNO.教室詳細設定.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.場校設定.ToNm, メニューNO.場校設定.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.レクチャー設定.ToNm, メニューNO.レクチャー設定.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.講師時間割設定.ToNm, メニューNO.講師時間割設定.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.講座設定.ToNm, メニューNO.講座設定.ToID)

                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.F5L5情報入力.ToNm, メニューNO.F5L5情報入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.一般情報入力.ToNm, メニューNO.一般情報入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.面談情報入力.ToNm, メニューNO.面談情報入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.カウンセリング入力.ToNm, メニューNO.カウンセリング入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.学校説明_事前アンケート入力.ToNm, メニューNO.学校説明_事前アンケート入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.経過報告_講師評価入力.ToNm, メニューNO.経過報告_講師評価入力.ToID)

                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.F5L5_レクチャーExcel互換帳票.ToNm, メニューNO.F5L5_レクチャーExcel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.一般データExcel互換帳票.ToNm, メニューNO.一般データExcel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.面談情報_記録表Excel互換帳票.ToNm, メニューNO.面談情報_記録表Excel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.カウンセリング記録Excel互換帳票.ToNm, メニューNO.カウンセリング記録Excel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.経過報告_学校説明_アンケートＯＣＲ読込.ToNm, メニューNO.経過報告_学校説明_アンケートＯＣＲ読込.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.レクチャーアンケートＯＣＲ読込.ToNm, メニューNO.レクチャーアンケートＯＣＲ読込.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.入退室記録Excel互換帳票.ToNm, メニューNO.入退室記録Excel互換帳票.ToID)

                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.教室一覧表.ToNm, メニューNO.教室一覧表.ToID)
                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.教室詳細設定データ一覧.ToNm, メニューNO.教室詳細設定データ一覧.ToID)
                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.場校一覧表.ToNm, メニューNO.場校一覧表.ToID)
                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.レクチャー一覧表.ToNm, メニューNO.レクチャー一覧表.ToID)
                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.講師時間割表.ToNm, メニューNO.講師時間割表.ToID)
                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.一般生徒在籍一覧表.ToNm, メニューNO.一般生徒在籍一覧表.ToID)
                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.カウンセリング記録一覧.ToNm, メニューNO.カウンセリング記録一覧.ToID)

                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.ログインユーザー管理.ToNm, メニューNO.ログインユーザー管理.ToID)
                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.更新情報他比較照会.ToNm, メニューNO.更新情報他比較照会.ToID)
                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.管理情報ファイル取込.ToNm, メニューNO.管理情報ファイル取込.ToID)
                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.CSVデータ設定.ToNm, メニューNO.CSVデータ設定.ToID)

                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.パスワード変更.ToNm, メニューNO.パスワード変更.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.ヘルプ.ToNm, メニューNO.ヘルプ.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.バージョン情報.ToNm, メニューNO.バージョン情報.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.データバックアップ.ToNm, メニューNO.データバックアップ.ToID)
                End With
            ' Compared with 一般, this set keeps only three 初期設定 entries and one 照会 entry. It adds
            ' レクチャーアンケート入力 and 入退室情報入力 under 入力, and 入室登録 and 退室登録 under その他. It drops CSVデータ設定
            ' and データバックアップ.
            Case CInt(先生区分.入退室)
                With Me
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.教室選択.ToNm, メニューNO.教室選択.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.教室詳細設定.ToNm, メニューNO.教室詳細設定.ToID)
                    .MenuItemsAdd(メニュー分類.初期設定.ToID, メニューNO.場校設定.ToNm, メニューNO.場校設定.ToID)

                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.F5L5情報入力.ToNm, メニューNO.F5L5情報入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.一般情報入力.ToNm, メニューNO.一般情報入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.面談情報入力.ToNm, メニューNO.面談情報入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.カウンセリング入力.ToNm, メニューNO.カウンセリング入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.学校説明_事前アンケート入力.ToNm, メニューNO.学校説明_事前アンケート入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.経過報告_講師評価入力.ToNm, メニューNO.経過報告_講師評価入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.レクチャーアンケート入力.ToNm, メニューNO.レクチャーアンケート入力.ToID)
                    .MenuItemsAdd(メニュー分類.入力.ToID, メニューNO.入退室情報入力.ToNm, メニューNO.入退室情報入力.ToID)

                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.F5L5_レクチャーExcel互換帳票.ToNm, メニューNO.F5L5_レクチャーExcel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.一般データExcel互換帳票.ToNm, メニューNO.一般データExcel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.面談情報_記録表Excel互換帳票.ToNm, メニューNO.面談情報_記録表Excel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.カウンセリング記録Excel互換帳票.ToNm, メニューNO.カウンセリング記録Excel互換帳票.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.経過報告_学校説明_アンケートＯＣＲ読込.ToNm, メニューNO.経過報告_学校説明_アンケートＯＣＲ読込.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.レクチャーアンケートＯＣＲ読込.ToNm, メニューNO.レクチャーアンケートＯＣＲ読込.ToID)
                    .MenuItemsAdd(メニュー分類.Excel.ToID, メニューNO.入退室記録Excel互換帳票.ToNm, メニューNO.入退室記録Excel互換帳票.ToID)

                    .MenuItemsAdd(メニュー分類.照会.ToID, メニューNO.講師時間割表.ToNm, メニューNO.講師時間割表.ToID)

                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.ログインユーザー管理.ToNm, メニューNO.ログインユーザー管理.ToID)
                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.更新情報他比較照会.ToNm, メニューNO.更新情報他比較照会.ToID)
                    .MenuItemsAdd(メニュー分類.管理者.ToID, メニューNO.管理情報ファイル取込.ToNm, メニューNO.管理情報ファイル取込.ToID)

                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.パスワード変更.ToNm, メニューNO.パスワード変更.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.ヘルプ.ToNm, メニューNO.ヘルプ.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.バージョン情報.ToNm, メニューNO.バージョン情報.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.入室登録.ToNm, メニューNO.入室登録.ToID)
                    .MenuItemsAdd(メニュー分類.その他.ToID, メニューNO.退室登録.ToNm, メニューNO.退室登録.ToID)
                End With

            ' 講師 adds no menu items here.
            Case CInt(先生区分.講師)
        End Select

    End Sub


    ''' <summary>
    ''' This just calls TabShow, so the same config and ordering requirements apply.
    ''' </summary>
    Public Sub test()
        Me.TabShow()
    End Sub

End Class
