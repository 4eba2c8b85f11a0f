''' <summary>
''' Holds the layout details of one column: its kind from EnmColType, its position and width through
''' ColIndex and ColSpan, whether it carries a title and how wide that title spans, the SubjectCd,
''' KantenCd and RenNo codes it belongs to, its display names, and the StartCol and LastCol flags.
''' SetKodoName fills KomokuNm from Kodo for the values 1 to 10 only; any other Kodo leaves KomokuNm
''' as it was.
''' </summary>
Public Class SyokenExcelColInfo

    Public Enum EnmColType
        評価
        評定
        合計A
        合計B
        合計C
        合計D
        合計E
        合計X
        生活
        生活合計A
        生活合計B
        生活合計C
        学級活動
        児童会活動
        クラブ活動
        学校行事
        合計特活
        行動
        合計行動
    End Enum
    Public Property ColType As EnmColType
    Public Property ColIndex As Integer = 0
    Public Property ColSpan As Integer = 0
    Public Property Title As Boolean = False
    Public Property TitleSpan As Integer = 0
    Public Property SubjectCd As Integer = 0
    Public Property KantenCd As Integer = 0
    Public Property RenNo As Integer = 0
    Public Property KantenNm As String = String.Empty
    Public Property KomokuNm As String = String.Empty
    Public Property Kodo As Integer = 0
    Public Sub SetKodoName()
        Select Case Me.Kodo
            Case 1
                Me.KomokuNm = "基本的な生活習慣"
            Case 2
                Me.KomokuNm = "健康・体力の向上"
            Case 3
                Me.KomokuNm = "自主・自律"
            Case 4
                Me.KomokuNm = "責任感"
            Case 5
                Me.KomokuNm = "創意工夫"
            Case 6
                Me.KomokuNm = "思いやり・協力"
            Case 7
                Me.KomokuNm = "生命尊重・自然愛護"
            Case 8
                Me.KomokuNm = "勤労・奉仕"
            Case 9
                Me.KomokuNm = "公正・公平"
            Case 10
                Me.KomokuNm = "公共心・公徳心"
        End Select
    End Sub
    Public Property StartCol As Boolean = False
    Public Property LastCol As Boolean = False
End Class
