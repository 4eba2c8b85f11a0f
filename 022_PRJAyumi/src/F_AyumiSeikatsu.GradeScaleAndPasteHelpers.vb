Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComShare.GL.clsGlobal

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "評価・評定の段階"
    ''' <summary>
    ''' 学期の刻み数
    ''' </summary>
    ''' <param name="Gaki">学期</param>
    ''' <returns>学期の刻み数</returns>
    ''' <remarks></remarks>
    Private Function GetGakDankai(ByVal Gaki As Integer) As Integer

        ' When term 1 has exactly one column, the step count comes from the per-term detail
        ' setting; otherwise the requested term's column count is itself the number of steps.
        If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
            '一覧表示
            Return G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(Gaki).Dankai
        Else
            ' Column counts of 2 or less fall back to 3 steps, so 2 gives 3 while 5 gives 5.
            If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(Gaki) <= 2 Then
                '初期値は３にする
                Return 3
            End If
            Return G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(Gaki)
        End If

    End Function

    ''' <summary>
    ''' 判定自動算出を行うかチェックする
    ''' </summary>
    ''' <returns>判定自動算出する = true  しない = false</returns>
    ''' <remarks></remarks>
    Private Function GetHyoteiAutoFlg() As Boolean

        Dim AutoFlg As Boolean = False  'デフォルトは自動算出しない

        ' Automatic calculation is ruled out when the current term has more than 3 steps or the
        ' rating scale has fewer than 3.
        If GetGakDankai(G_Gaki) > 3 OrElse G_Page(G_Nen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai < 3 Then
            Return AutoFlg
        End If

        ' A single entry for the current term with AutoFlg 1 is enough to turn it on; if none is
        ' found, False is returned.
        For Each c In C_TCN.L_TC_AYUMI_HYOTEI.FindList(G_Gaki)
            If c.AutoFlg = 1 Then
                AutoFlg = True
                Exit For
            End If
        Next

        Return AutoFlg

    End Function
#End Region

#Region "貼り付け"
    ''' <summary>
    ''' 記録の後ろに貼り付ける値を１行ずつ足す（空の値は足さない）
    ''' </summary>
    Private Function PasteJidoInfo(AyumiValue As String, JidoValue1 As String, JidoValue2 As String, JidoValue3 As String) As String

        ' Values are appended in order, and a line break is added only when text already precedes,
        ' so "" with "A", "", "B" gives "A" & vbCrLf & "B".
        Dim value = AyumiValue

        For Each JidoValue As String In New String() {JidoValue1, JidoValue2, JidoValue3}
            If String.IsNullOrEmpty(JidoValue) = False Then
                If String.IsNullOrEmpty(value) = False Then
                    value = value + vbCrLf
                End If
                value = value + JidoValue
            End If
        Next

        Return value

    End Function

    ''' <summary>
    ''' 備考に月の備考を足す（改行でつなぐ）
    ''' </summary>
    Private Function PasteBko(ByVal Biko As String, ByVal BikoMonth As String) As String
        ' An empty month note returns the note unchanged.
        Return PasteJidoInfo(Biko, BikoMonth, String.Empty, String.Empty)
    End Function
#End Region

#Region "視力の入力"
    ''' <summary>
    ''' 数字と小数点（１つまで）だけか
    ''' </summary>
    Private Function IsDigit(ByVal prmValue As String) As Boolean

        If String.IsNullOrEmpty(prmValue) Then Return False
        ' Two or more dots give over two parts, so "1.2.3" is rejected.
        If prmValue.Split("."c).Length > 2 Then Return False

        For Each c As Char In prmValue
            If Not (c = "."c OrElse ("0"c <= c AndAlso c <= "9"c)) Then Return False
        Next

        ' A lone "." passes the character check, so it is rejected here, while "1." and ".5" pass.
        Return prmValue <> "."

    End Function

    ''' <summary>
    ''' "."のある値の整数部の先頭の0を削除する（"01.5" → "1.5"、"00.8" → "0.8"）
    ''' </summary>
    Private Function strDotoSerch(ByVal prmValue As String) As String

        If prmValue.IndexOf("."c) < 0 Then Return prmValue

        ' Trimming can leave nothing, as with "00.8", so one zero is restored below.
        Dim strInt As String = prmValue.Substring(0, prmValue.IndexOf("."c)).TrimStart("0"c)
        If strInt.Length = 0 Then strInt = "0"

        ' The dot and fraction are kept as they are, so ".5" becomes "0.5".
        Return strInt & prmValue.Substring(prmValue.IndexOf("."c))

    End Function
#End Region

End Class
