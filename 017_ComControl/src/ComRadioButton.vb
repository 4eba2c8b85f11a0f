' Radio button that can restyle itself while checked. When ChaneForeColorOnChecked is set,
' checking applies CheckedForeColor, plus a bold font if CheckedBold is set. Unchecking restores
' the fore color saved at the first check and a regular font. The parent form shows a wait cursor
' while the change runs. MoveType and NextControl steer Enter and Tab the same way as in
' ComNumber.
Imports System.ComponentModel

Public Class ComRadioButton
    Inherits System.Windows.Forms.RadioButton
#Region "エンベロープの変数定義"
    '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
    '//////////////////////////////////////////////////////


    Private _CheckedForeColor As System.Drawing.Color = Color.Black

    <System.ComponentModel.DefaultValue(GetType(Color), "Black")>
    Public Property CheckedForeColor() As Color
        Get
            Return _CheckedForeColor
        End Get
        Set(ByVal Value As Color)
            _CheckedForeColor = Value
        End Set
    End Property


    Private _CheckedBold As Boolean = False

    <System.ComponentModel.DefaultValue(False)>
    Public Property CheckedBold() As Boolean
        Get
            Return _CheckedBold
        End Get
        Set(ByVal Value As Boolean)
            _CheckedBold = Value
        End Set
    End Property


    ''' <summary>
    ''' Master switch: CheckedForeColor and CheckedBold take effect only while this is True.
    ''' </summary>
    Private _ChaneForeColorOnChecked As Boolean = False
    <System.ComponentModel.DefaultValue(False)>
    Public Property ChaneForeColorOnChecked() As Boolean
        Get
            Return _ChaneForeColorOnChecked
        End Get
        Set(ByVal Value As Boolean)
            _ChaneForeColorOnChecked = Value
        End Set
    End Property

    Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
    End Enum
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    <DefaultValue(GetType(遷移タイプ), "なし")>
    Public Property MoveType As 遷移タイプ
        Get
            Return _MoveType
        End Get
        Set(value As 遷移タイプ)
            _MoveType = value
        End Set
    End Property

    ''' <summary>
    ''' Used only when MoveType is 指定コントロール; when it is Nothing, Enter and Tab are consumed without
    ''' moving focus.
    ''' </summary>
    Private _NextControl As Control = Nothing
    <DefaultValue(GetType(Control), "Nothing")>
    Public Property NextControl As Control
        Get
            Return _NextControl
        End Get
        Set(value As Control)
            _NextControl = value
        End Set
    End Property
#End Region

    '======================================================
    '======================================================
    '////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////
    '////////////////////////////////////////////////////////
    '\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\\
    Private _OriginalForeColor As System.Drawing.Color = Color.Empty
    ' The last font this control created for itself; only this one is disposed on replacement.
    Private _MadeFont As Font = Nothing
    '////////////////////////////////////////////////////////
    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
        Try
            If MyBase.FindForm IsNot Nothing Then
                ' The wait cursor is set on the form and reset in Finally, so it returns to the
                ' default even when a CheckedChanged handler throws.
                MyBase.FindForm.Cursor = Cursors.WaitCursor
            End If

            If _ChaneForeColorOnChecked = True Then
                If MyBase.Checked = True Then
                    ' Color.Empty marks the fore color as not yet saved, so only the first check
                    ' captures it and later checks keep that first value.
                    If _OriginalForeColor.IsEmpty Then
                        _OriginalForeColor = MyBase.ForeColor
                    End If
                    MyBase.ForeColor = _CheckedForeColor

                    If _CheckedBold = True Then
                        Dim oldFont As Font = _MadeFont
                        ' Built from the current name and point size with the style set outright
                        ' to Bold, so other styles such as Italic are not carried over.
                        _MadeFont = New Font(MyBase.Font.Name, MyBase.Font.SizeInPoints, FontStyle.Bold)
                        MyBase.Font = _MadeFont
                        ' The old font is disposed only after the new one is assigned, so the
                        ' control never holds a disposed font.
                        If oldFont IsNot Nothing Then oldFont.Dispose()
                    End If
                Else
                    ' An uncheck before any capture leaves the color and font untouched.
                    If Not _OriginalForeColor.IsEmpty Then
                        MyBase.ForeColor = _OriginalForeColor

                        If _CheckedBold = True Then
                            Dim oldFont As Font = _MadeFont
                            _MadeFont = New Font(MyBase.Font.Name, MyBase.Font.SizeInPoints, FontStyle.Regular)
                            MyBase.Font = _MadeFont
                            If oldFont IsNot Nothing Then oldFont.Dispose()
                        End If
                    End If
                End If
            End If

            ' The base call comes after restyling, so CheckedChanged handlers already see the new
            ' color and font.
            MyBase.OnCheckedChanged(e)
        Finally
            If MyBase.FindForm IsNot Nothing Then
                MyBase.FindForm.Cursor = Cursors.Default
            End If
        End Try
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs)
        If e.KeyData = Keys.Tab Then
            If e.KeyData = Keys.Tab Then
                If _MoveType = 遷移タイプ.指定コントロール Then
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                    ' Marking Tab as an input key stops the form's own Tab navigation; only a
                    ' plain Tab matches, so Shift+Tab navigates normally.
                    e.IsInputKey = True
                    Exit Sub
                End If
            End If
        End If
        MyBase.OnPreviewKeyDown(e)
    End Sub
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyData = Keys.Enter Then
            If _MoveType <> 遷移タイプ.なし Then
                If _MoveType = 遷移タイプ.次のコントロール Then
                    ' Under 次のコントロール, Enter sends a synthetic Tab that follows the form's tab
                    ' order; under 指定コントロール it focuses NextControl instead, and both cases
                    ' suppress the Enter key.
                    System.Windows.Forms.SendKeys.SendWait("{TAB}")
                Else
                    If _NextControl IsNot Nothing Then
                        _NextControl.Focus()
                    End If
                End If
                e.SuppressKeyPress = True
                Exit Sub
            End If
        End If

        MyBase.OnKeyDown(e)
    End Sub

End Class
