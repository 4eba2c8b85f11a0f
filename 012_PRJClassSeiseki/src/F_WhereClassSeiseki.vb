' Shows a subject-selection dialog with five subject checkboxes and lets callers ask, by subject
' code, whether a subject was chosen. The caller sets 外国語 and PrintMode before the form loads,
' because Form_Load reads them once to show or hide the fifth checkbox and to switch the icon and
' title to Excel output. OnOkButton requires at least one visible subject to be ticked.
Imports ComControl
Imports ComShare
Public Class F_WhereClassSeiseki
    Inherits ComHimaSubFormA

#Region "宣言"
    Public Property PrintMode As Boolean = True
    Public Property 外国語 As Boolean = False
#End Region

#Region "プロパティ"
    'コードと教科が一致しているときtrue
    Default Public ReadOnly Property PrintSubject(ByVal intSubjectCd As Integer) As Boolean
        Get
            Dim rtn As Boolean = False
            ' The integer code is turned into a string and matched against ToID of each subject
            ' constant, so a code matching none of the five returns False.
            Select Case intSubjectCd.ToString()
                Case CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語)
                    rtn = chkSubject1.Checked
                Case CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.社会)
                    rtn = chkSubject2.Checked
                Case CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.算数)
                    rtn = chkSubject3.Checked
                Case CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.理科)
                    rtn = chkSubject4.Checked
                Case CS.InputCharTypeExtend.ToID(CS.clsCst.教科コード.外国語)
                    rtn = chkSubject5.Checked
            End Select
            Return rtn
        End Get
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' 画面ロード時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' KeyPreview lets the form see KeyDown before the focused control, which Form_KeyDown
        ' relies on for Enter.
        Me.KeyPreview = True
        If 外国語 Then
            chkSubject5.Visible = True
        Else
            chkSubject5.Visible = False
        End If
        If PrintMode = False Then
            Me.IconImage = "アイコン_Excel出力"
            Me.TitleString = "出力の設定"
        End If
    End Sub

    ''' <summary>
    ''' キータイプアクション
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' Enter is turned into a Tab so focus moves to the next control, and marking it
            ' handled stops further processing of the Enter.
            Call SendKeys.Send("{tab}")
            e.Handled = True
        End If

    End Sub
#End Region

#Region "OKイベント"

    Protected Overrides Function OnOkButton() As Boolean
        ' Only visible boxes count, so when 外国語 is False a ticked hidden fifth box cannot satisfy
        ' the rule.
        If chkSubject5.Visible Then
            If Not chkSubject1.Checked AndAlso
                Not chkSubject2.Checked AndAlso
                Not chkSubject3.Checked AndAlso
                Not chkSubject4.Checked AndAlso
                Not chkSubject5.Checked Then

                ' After the message, focus returns to the first subject and False reports that
                ' validation failed.
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力０, "教科")
                chkSubject1.Focus()
                Return False
            End If
        Else
            If Not chkSubject1.Checked AndAlso
                Not chkSubject2.Checked AndAlso
                Not chkSubject3.Checked AndAlso
                Not chkSubject4.Checked Then

                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力０, "教科")
                chkSubject1.Focus()
                Return False
            End If
        End If

        Return True
    End Function
#End Region

End Class
