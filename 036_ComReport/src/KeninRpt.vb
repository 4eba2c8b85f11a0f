Imports GrapeCity.ActiveReports.SectionReportModel

''' <summary>
''' 一覧表の帳票の検印欄（ページヘッダーの右上に５つまで）
''' </summary>
Public Module KeninRpt

    ''' <summary>
    ''' 検印欄のラベル lblKenin1～5 をヘッダーに置く
    ''' </summary>
    Public Sub AddKenin(ByVal prmHeader As Section)
        ' Labels run right to left from 7.3 inches, each 0.7 wide with no gap. Label 1 spans
        ' 6.6–7.3 and label 5 spans 3.8–4.5.
        For i As Integer = 1 To 5
            prmHeader.Controls.Add(New Label With {.Name = "lblKenin" & i.ToString, .Left = 7.3! - CSng(i) * 0.7!, .Top = 0.6!, .Width = 0.7!, .Height = 0.65!, .Alignment = GrapeCity.ActiveReports.Document.Section.TextAlignment.Center})
        Next
    End Sub

    ''' <summary>
    ''' 検印欄の数だけ枠と見出しを出す
    ''' </summary>
    Public Sub SetKenin(ByVal prmHeader As Section, ByVal prmKeninSu As Integer, ByVal ParamArray prmTitles As String())
        For i As Integer = 1 To 5
            ' AddKenin must already have run on this same section, or the lookup by name finds no
            ' label.
            Dim lbl As Label = CType(prmHeader.Controls("lblKenin" & i.ToString), Label)
            ' A count of 0 hides all five labels, and any count above 5 shows all of them.
            lbl.Visible = (i <= prmKeninSu)
            ' The title is set even on hidden labels, so prmTitles needs at least five entries
            ' whatever the count.
            lbl.Text = prmTitles(i - 1)
            lbl.Border.LeftStyle = BorderLineStyle.Solid
            lbl.Border.RightStyle = BorderLineStyle.Solid
            lbl.Border.TopStyle = BorderLineStyle.Solid
            lbl.Border.BottomStyle = BorderLineStyle.Solid
        Next
    End Sub

End Module
