''' <summary>
''' 貼り付けの設定（どの児童に貼り付けるか、何を貼り付けるか）
''' </summary>
Public Class F_PasteOption

    ''' <summary>貼り付ける児童</summary>
    Public Enum 児童
        児童_単一選択 = 0
        全児童 = 1

        '呼び出し側が使う別名（別名は同じ値）
        すべて = 全児童
        クラス = 全児童
        表示中の児童のみ = 全児童
        当初からの児童 = 全児童
    End Enum

    ''' <summary>起動モード（画面の見出しが変わる）</summary>
    Public Enum 起動モード
        ''' <summary>
        ''' GAKI is 0, the ExecMode default, and it shares its title with 表示中の児童へ学期の内容を一括貼付.
        ''' </summary>
        GAKI
        月毎記録
        表示中の文章を前回値と置き換える
        表示中の児童の未入力へ操作児童の内容を挿入
        表示中の児童へ学期の内容を一括貼付
    End Enum

    ''' <summary>貼り付ける所見</summary>
    Public Enum 所見
        指定なし
        総合所見
        道徳
        前回値
        前学期総合所見
    End Enum

    ''' <summary>
    ''' OK を押すまでは 児童_単一選択 のまま
    ''' </summary>
    Private _Jido As 児童 = 児童.児童_単一選択

    ''' <summary>起動モード</summary>
    Public Property ExecMode As 起動モード = 起動モード.GAKI

    ''' <summary>貼り付ける所見（表示中の文章を前回値と置き換えるときに選ぶ）</summary>
    Public Property Syoken As 所見 = 所見.指定なし

    ''' <summary>貼り付ける児童</summary>
    Public ReadOnly Property Jido() As 児童
        Get
            Jido = _Jido
        End Get
    End Property

    ''' --------------------------------------------------
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' --------------------------------------------------
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ProcInit reads ExecMode and Syoken, so the caller must set both before the form loads.
        ProcInit()
    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' OKボタンClick時処理
    ''' </summary>
    ''' --------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean
        ' The result is ProcExecute's, which is always True.
        Return ProcExecute()
    End Function

    Private Sub ProcInit()
        ' Each named 起動モード member has a case here, so any of them sets a title.
        Select Case ExecMode
            Case 起動モード.GAKI, 起動モード.表示中の児童へ学期の内容を一括貼付
                pnlFnc.Title = "学期の内容を学年に貼り付け"
            Case 起動モード.月毎記録
                pnlFnc.Title = "月ごとの記録を備考に貼り付け"
            Case 起動モード.表示中の文章を前回値と置き換える
                pnlFnc.Title = "所見の貼り付け"
            Case 起動モード.表示中の児童の未入力へ操作児童の内容を挿入
                pnlFnc.Title = "未入力の児童に貼り付け"
        End Select
        ' The window title follows the panel title chosen above.
        Me.TitleString = pnlFnc.Title

        '所見を選ぶのは前回値と置き換えるときだけ
        pnlSyoken.Visible = (ExecMode = 起動モード.表示中の文章を前回値と置き換える)
        ' 指定なし and 総合所見 both preset rdbSyoken1.
        Select Case Syoken
            Case 所見.道徳
                rdbSyoken2.Checked = True
            Case 所見.前回値
                rdbSyoken3.Checked = True
            Case 所見.前学期総合所見
                rdbSyoken4.Checked = True
            Case Else
                rdbSyoken1.Checked = True
        End Select
        ' The child choice always starts on rdbJido1, whatever Jido held before.
        rdbJido1.Checked = True
    End Sub

    Private Function ProcExecute() As Boolean
        ' Select Case True takes the first checked button; if neither button is checked, _Jido
        ' keeps its last value.
        Select Case True
            Case rdbJido1.Checked
                _Jido = 児童.児童_単一選択
            Case rdbJido2.Checked
                _Jido = 児童.全児童
        End Select

        ' Syoken is rewritten only in the 前回値 mode, where the panel shows. Because rdbSyoken1 maps
        ' to 総合所見, a Syoken of 指定なし comes back as 総合所見 after OK; in every other mode Syoken stays
        ' as the caller set it.
        If pnlSyoken.Visible Then
            Select Case True
                Case rdbSyoken1.Checked
                    Syoken = 所見.総合所見
                Case rdbSyoken2.Checked
                    Syoken = 所見.道徳
                Case rdbSyoken3.Checked
                    Syoken = 所見.前回値
                Case rdbSyoken4.Checked
                    Syoken = 所見.前学期総合所見
            End Select
        End If
        Return True
    End Function

End Class
