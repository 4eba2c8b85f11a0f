''' <summary>
''' テスト得点表・単元別（観点４列＋態度）
''' </summary>
''' <remarks>補助簿（テストの態度評価）のある単元。レイアウトは R_Tokuten。</remarks>
Public Class R_Tokuten2
    Inherits R_Tokuten

    Public Sub New()
        MyBase.New(4, True)
    End Sub

End Class
