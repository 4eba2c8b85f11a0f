''' <summary>
''' 評定（評価）の基準点の一括設定（全教科・全観点に同じ基準点を入れる）
''' </summary>
''' <remarks>OK のとき、呼び出し元が HyoteiA・HyoteiB を読んで表に入れる。</remarks>
Public Class F_AyumiHyoteiX

    ''' <summary>起動モード</summary>
    Public Enum Enum起動モード
        ''' <summary>評定の基準点（評定の設定画面から）</summary>
        評定
        ''' <summary>領域の評価を観点の評価に変換する基準点（指導要録の換算画面から）</summary>
        領域評価変換
    End Enum

    ''' <summary>起動モード</summary>
    Public Property KidoMode As Enum起動モード = Enum起動モード.評定
    ''' <summary>段階の数</summary>
    Public Property Dankai As Integer = 3
    ''' <summary>上の段階（評定３・評価Ａ）になる平均点</summary>
    Public Property HyoteiA As Decimal = 0
    ''' <summary>中の段階（評定２・評価Ｂ）になる平均点</summary>
    Public Property HyoteiB As Decimal = 0

    ''' <summary>
    ''' The caller must set KidoMode, HyoteiA and HyoteiB before the form loads, because Load copies
    ''' them into the controls once.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the label wording differs between the two modes.
        If KidoMode = Enum起動モード.領域評価変換 Then
            lblHyoteiA.Text = "Ａ（平均点）"
            lblHyoteiB.Text = "Ｂ（平均点）"
        End If
        numHyoteiA.Value = HyoteiA
        numHyoteiB.Value = HyoteiB
    End Sub

    ''' <summary>
    ''' The entered values are copied back only here, so until this runs the properties keep what
    ''' the caller set.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        HyoteiA = numHyoteiA.Value
        HyoteiB = numHyoteiB.Value
        Return True
    End Function

End Class
