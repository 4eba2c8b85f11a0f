''' <summary>
''' 全校管理の利用手順。選んだメニュー分類の手順を1ページに1つずつ、メインメニューのラベルに表示する。
''' </summary>
Public Class ZenkoTejunList

#Region "プロパティ"
    ''' <summary>手順の背景</summary>
    Public Property P_TejunPicture As ComControl.ComHimaPicture = Nothing
    ''' <summary>タイトル</summary>
    Public Property P_TitleLabel As Label = Nothing
    ''' <summary>説明</summary>
    Public Property P_HeaderLabel As Label = Nothing
    ''' <summary>手順番号（手順１…）</summary>
    Public Property P_TejunLabel As Label = Nothing
    ''' <summary>手順の内容</summary>
    Public Property P_ContentsLabel As Label = Nothing
    ''' <summary>ページ（1/3）</summary>
    Public Property P_PageLabel As Label = Nothing
#End Region

    ''' <summary>
    ''' Holds one step per page. _Page is the zero-based index into it.
    ''' </summary>
    Private _Contents As New List(Of String)
    Private _Page As Integer = 0

    ''' <summary>
    ''' 手順を設定して、最初のページを表示する
    ''' </summary>
    Public Sub SetContents(ByVal prmTitle As String, ByVal prmHeader As String, ByVal ParamArray prmContents As String())
        P_TitleLabel.Text = prmTitle
        P_HeaderLabel.Text = prmHeader
        ' The array is copied into a new list. The page resets to 0 so that a longer earlier list
        ' cannot leave the index out of range.
        _Contents = New List(Of String)(prmContents)
        _Page = 0
        ShowContents()
    End Sub

    ''' <summary>前の手順</summary>
    Public Sub PreviousContents()
        ' The bounds check keeps _Page in range. On the first page nothing moves, but the labels
        ' are still redrawn.
        If CheckPrevButton() Then _Page -= 1
        ShowContents()
    End Sub

    ''' <summary>次の手順</summary>
    Public Sub NextContents()
        If CheckNextButton() Then _Page += 1
        ShowContents()
    End Sub

    ''' <summary>前の手順があるか</summary>
    Public Function CheckPrevButton() As Boolean
        Return _Page > 0
    End Function

    ''' <summary>次の手順があるか</summary>
    Public Function CheckNextButton() As Boolean
        ' With no steps, Count - 1 is -1, so this returns False.
        Return _Page < _Contents.Count - 1
    End Function

    Private Sub ShowContents()
        ' The step number is shown in full-width digits, so _Page 0 shows 手順１.
        P_TejunLabel.Text = "手順" & StrConv((_Page + 1).ToString, VbStrConv.Wide)
        P_ContentsLabel.Text = If(_Contents.Count > 0, _Contents(_Page), String.Empty)
        ' An empty list blanks the content, and Math.Max keeps this label at 1/1. For example,
        ' three steps on _Page 1 give 2/3.
        P_PageLabel.Text = (_Page + 1).ToString & "/" & Math.Max(_Contents.Count, 1).ToString
    End Sub

End Class
