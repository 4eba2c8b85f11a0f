''' <summary>
''' 文の語尾の変換
''' </summary>
''' <remarks>文（「。」まで）ごとに、語尾を設定の書き方（である調・です・ます調）の語尾にする。</remarks>
Public Class EndWordChanged

    Private _Text As String = String.Empty

    ''' <param name="prmText">変換する文章</param>
    Public Sub New(ByVal prmText As String)
        ' Nothing is kept as an empty string, which getEndWordChanged returns untouched.
        _Text = If(prmText, String.Empty)
    End Sub

    ''' <summary>
    ''' 語尾を変換した文章
    ''' </summary>
    Public Function getEndWordChanged(ByVal prmDto As SidoWordChangedDto) As String
        ' No setting means no direction to convert in, so the text comes back unchanged.
        If prmDto Is Nothing OrElse _Text = String.Empty Then Return _Text

        Dim sb As New System.Text.StringBuilder
        Dim pos As Integer = 0
        ' Only the full-width 。 ends a sentence. Each piece goes to ChangeEnd without its 。, and
        ' the 。 is then put back, so "書いた。読んだ" gives the pieces 書いた and 読んだ. A trailing 。 ends the
        ' loop without an empty last piece.
        Do While pos < _Text.Length
            Dim idx As Integer = _Text.IndexOf("。"c, pos)
            Dim sentence As String = If(idx < 0, _Text.Substring(pos), _Text.Substring(pos, idx - pos))
            sb.Append(ChangeEnd(sentence, prmDto))
            If idx < 0 Then Exit Do
            sb.Append("。")
            pos = idx + 1
        Loop
        Return sb.ToString
    End Function

    ''' <summary>である調・です・ます調で組になる語尾（規則で変えない語）</summary>
    Private Shared ReadOnly Pairs As String()() = {New String() {"であった", "でした"}, New String() {"である", "です"}, _
                                                   New String() {"できる", "できます"}, New String() {"ている", "ています"}, New String() {"でいる", "でいます"}}

    ''' <summary>五段動詞の連用形の終わり → 過去の語尾（書き→書いた、頑張り→頑張った、読み→読んだ）</summary>
    Private Shared ReadOnly Onbin As New Dictionary(Of Char, String) From {
        {"き"c, "いた"}, {"ぎ"c, "いだ"}, {"ち"c, "った"}, {"り"c, "った"}, {"い"c, "った"}, {"み"c, "んだ"}, {"び"c, "んだ"}, {"に"c, "んだ"}}

    ''' <summary>連用形が五段の形に見えても「た」をそのまま付ける語（ている・できる・てくる・てみる）</summary>
    Private Shared ReadOnly Ichidan As String() = {"てい", "でい", "でき", "てき", "てみ"}

    ''' <summary>
    ''' 文の語尾を変換する。過去（〜た ⇄ 〜ました）と進行（〜ていた ⇄ 〜ていました）は動詞の語尾の規則で、
    ''' ほかは Pairs の組で。規則で一つに決まらない語尾（である調の〜った・〜んだ など）はそのまま
    ''' </summary>
    Private Shared Function ChangeEnd(ByVal s As String, ByVal prmDto As SidoWordChangedDto) As String
        ' Pairs are read from column 0 into column 1 when Desumasu is True, and the reverse
        ' otherwise; the first match wins, so "子である" becomes "子です".
        Dim src As Integer = If(prmDto.Desumasu, 0, 1)
        For Each pair As String() In Pairs
            If s.EndsWith(pair(src)) Then Return s.Substring(0, s.Length - pair(src).Length) & pair(1 - src)
        Next

        If prmDto.Desumasu Then
            If s.EndsWith("ました") OrElse s.EndsWith("でした") OrElse Not s.EndsWith("た") OrElse s.Length < 2 Then Return s
            Dim stem As String = s.Substring(0, s.Length - 1)
            Dim c As Char = stem(stem.Length - 1)
            ' "書いていた" has て before い and becomes "書いていました"; "書いた" has its い turned into き and
            ' becomes "書きました".
            If c = "い"c Then
                ' 〜ていた・〜にいた（いる）は いました、ほかは五段の〜いた（書いた → 書きました）
                If stem.Length > 1 AndAlso "てでがもはに".Contains(stem(stem.Length - 2)) Then Return stem & "ました"
                Return stem.Substring(0, stem.Length - 1) & "きました"
            End If
            ' 〜した、上一段・下一段（い段・え段の仮名か漢字の後の た）は ました
            If "きしちにひみりぎじぢびぴえけせてねへめれげぜでべぺ".Contains(c) OrElse (c >= ChrW(&H4E00) AndAlso c <= ChrW(&H9FFF)) Then Return stem & "ました"
            Return s
        End If

        ' At least four characters are needed, so base is never empty: "読みました" gives the base
        ' "読み".
        If Not s.EndsWith("ました") OrElse s.Length < 4 Then Return s
        Dim base As String = s.Substring(0, s.Length - 3)
        ' Without this, き would take Onbin's いた and give "行いた".
        If base.EndsWith("行き") Then Return base.Substring(0, base.Length - 1) & "った"
        Dim last As Char = base(base.Length - 1)
        ' "書き" becomes "書いた" and "読み" becomes "読んだ"; "してい" ends in an Ichidan entry and falls
        ' through, so "していました" becomes "していた".
        If Onbin.ContainsKey(last) AndAlso Not Ichidan.Any(Function(x) base.EndsWith(x)) Then Return base.Substring(0, base.Length - 1) & Onbin(last)
        Return base & "た"
    End Function

End Class
