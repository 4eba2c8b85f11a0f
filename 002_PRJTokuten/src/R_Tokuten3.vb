''' <summary>
''' テスト得点表・単元別（観点５列＋態度）
''' </summary>
''' <remarks>観点５つと補助簿（テストの態度評価）のある単元。レイアウトは R_Tokuten。</remarks>
Public Class R_Tokuten3
    Inherits R_Tokuten

    Public Sub New()
        MyBase.New(5, True)
    End Sub

End Class
