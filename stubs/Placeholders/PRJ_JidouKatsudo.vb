' Placeholder: stands for PRJ_JidouKatsudo (児童の活動・出欠の一覧入力), a part of the larger program that is not in
' this code. Only the members the report-card screen (022 F_AyumiSeikatsu) uses are here; each form says which
' part it stands for. The preview settings handed in are handed back unchanged, ClassReload stays False and the
' paste dialog pastes nothing (its result is Cancel).
Namespace PRJ_JidouKatsudo

    ''' <summary>一覧入力の画面が共通に持つもの（起動モード、先生・クラスのデータ、プレビューの設定）</summary>
    Public MustInherit Class F_KatsudoPlaceholder
        Inherits Global.Placeholders.F_Placeholder

        Public Property C_TCN As ComTeacher.TCN
        Public Property C_CL As ComClass.CL
        Public Property Preview As Boolean
        Public Property PreviewMove As Boolean
        Public Property PreviewX As Integer
        Public Property PreviewY As Integer

        Protected Sub New(ByVal prmTitle As String)
            MyBase.New(prmTitle, "PRJ_JidouKatsudo")
        End Sub

    End Class

    Public Class F_AYUMI_SOUGOU
        Inherits F_KatsudoPlaceholder

        Public Enum 起動モード
            特記すべき
        End Enum

        Public Property ExecMode As 起動モード

        Public Sub New()
            MyBase.New("特別活動の記録（一覧入力）")
        End Sub

    End Class

    Public Class F_SYUKETSU_S
        Inherits F_KatsudoPlaceholder

        Public Enum 起動モード
            通知表
        End Enum

        Public Property ExecMode As 起動モード

        Public Sub New()
            MyBase.New("出欠の記録（日単位の一覧入力）")
        End Sub

    End Class

    Public Class F_SYUKETSU_M
        Inherits F_KatsudoPlaceholder

        Public Enum 起動モード
            通知表
        End Enum

        Public Property ExecMode As 起動モード

        Public Sub New()
            MyBase.New("出欠の記録（月単位の一覧入力）")
        End Sub

    End Class

    Public Class F_SYUKETSU_D
        Inherits F_KatsudoPlaceholder

        Public Enum 起動モード
            通知表
        End Enum

        Public Property ExecMode As 起動モード

        Public Sub New()
            MyBase.New("出欠の記録（出欠別日数の一覧入力）")
        End Sub

    End Class

    Public Class F_SYUKETSU_BO
        Inherits F_KatsudoPlaceholder

        Public Enum 起動モード
            通知表
        End Enum

        Public Property ExecMode As 起動モード
        ''' <summary>画面がクラスの出欠を読み直した</summary>
        Public Property ClassReload As Boolean = False

        Public Sub New()
            MyBase.New("出欠の記録（欠席日数の一覧入力）")
        End Sub

    End Class

    Public Class F_SYUKETSU_BIKO
        Inherits F_KatsudoPlaceholder

        Public Enum 起動モード
            通知表
        End Enum

        Public Property ExecMode As 起動モード

        Public Sub New()
            MyBase.New("出欠の備考（一覧入力）")
        End Sub

    End Class

    Public Class F_KATSUDO_PASTE
        Inherits Global.Placeholders.F_Placeholder

        ''' <summary>貼り付ける活動（学級活動・児童会活動・クラブ活動・学校行事）</summary>
        Public Property Gkatsu As Boolean = False
        Public Property Jkatsu As Boolean = False
        Public Property Ckatsu As Boolean = False
        Public Property Gyoji As Boolean = False

        Public Sub New()
            MyBase.New("前学期の活動の貼り付け", "PRJ_JidouKatsudo")
        End Sub

    End Class

    Public Class F_AyumiCmbList
        Inherits Global.Placeholders.F_Placeholder

        Public Sub New()
            MyBase.New("活動の選択肢の編集", "PRJ_JidouKatsudo")
        End Sub

    End Class

End Namespace
