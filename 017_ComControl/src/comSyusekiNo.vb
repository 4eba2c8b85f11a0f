' A whole-number input field, built on ComNumber, that keeps its text between MinValue and
' MaxValue. The bounds are checked at four points: assigning Value, the spin buttons, validation,
' and pressing Enter. In each case out-of-range text is replaced by the nearer bound.
Imports System.ComponentModel

Public Class ComSyusekiNo
    Inherits ComNumber

#Region "生徒項目追加部"

    ''' <summary>
    ''' Both bounds start at 0, so until they are set every clamp below turns any number into "0".
    ''' No check keeps MinValue at or below MaxValue.
    ''' </summary>
    Private _MinValue As Integer = 0
    Private _MaxValue As Integer = 0

    <DefaultValue(0)> _
    Public Property MinValue() As Integer
        Get
            Return _MinValue
        End Get
        Set(ByVal Value As Integer)
            _MinValue = Value
        End Set
    End Property

    <DefaultValue(0)> _
    Public Property MaxValue() As Integer
        Get
            Return _MaxValue
        End Get
        Set(ByVal Value As Integer)
            _MaxValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the designer. It shadows the base Value so that assignments go through the range
    ''' check, while reads return the raw Text.
    ''' </summary>
    <Browsable(False)> _
    Public Shadows Property Value() As String
        Get
            Return MyBase.Text
        End Get

        Set(ByVal value As String)
            ' The value is converted with CInt, so it must be numeric. For example, with bounds 1
            ' and 40, "0" stores "1", "55" stores "40" and "12" is kept.
            If CInt(value) < _MinValue Then
                MyBase.Text = _MinValue.ToString
            Else
                If CInt(value) > _MaxValue Then
                    MyBase.Text = _MaxValue.ToString
                Else
                    MyBase.Text = value
                End If
            End If
        End Set
    End Property
#End Region

    Public Sub New()
        Me.ClearAction = GrapeCity.Win.Input.Interop.ClearAction.Minimum
        Me.Format.Digit = "##0"
        Me.DisplayFormat.Digit = "##0"
        Me.ValueSign = GrapeCity.Win.Input.Interop.ValueSign.Plus
    End Sub

    ''' <summary>
    ''' スピンダウンボタン押下時処理
    ''' </summary>
    ''' <remarks>最小値を下回る場合は最小値で制御</remarks>
    Protected Overrides Sub OnSpinDown(ByVal e As System.EventArgs)
        ' The base applies the spin step first, so this check sees the decremented text. For
        ' example, spinning down from 1 with MinValue 1 gives 0, which is reset to "1".
        MyBase.OnSpinDown(e)

        If CInt(MyBase.Text) < _MinValue Then
            MyBase.Text = _MinValue.ToString
        End If
    End Sub

    ''' <summary>
    ''' スピンアップボタン押下時処理
    ''' </summary>
    ''' <remarks>最大値を上回る場合は最大値で制御</remarks>
    Protected Overrides Sub OnSpinUp(ByVal e As System.EventArgs)
        MyBase.OnSpinUp(e)

        If CInt(MyBase.Text) > _MaxValue Then
            MyBase.Text = _MaxValue.ToString

        End If
    End Sub

    ''' <summary>
    ''' 値の妥当性検査
    ''' </summary>
    ''' <remarks>最小値を下回る場合は最小値で、最大値を上回る場合は最大値で制御</remarks>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        ' Empty text skips the clamp, so a cleared field stays empty.
        If Not String.IsNullOrEmpty(MyBase.Text) Then
            Dim chkFunc As Integer
            If CInt(MyBase.Text) >= _MinValue AndAlso CInt(MyBase.Text) <= _MaxValue Then chkFunc = 0 Else chkFunc = 1
            If chkFunc Then
                If CInt(MyBase.Text) < _MinValue Then
                    MyBase.Text = _MinValue.ToString
                Else
                    MyBase.Text = _MaxValue.ToString
                End If
            End If
        End If

        MyBase.OnValidating(e)
    End Sub

    ''' <summary>
    ''' Returnキー押下時処理
    ''' </summary>
    ''' <remarks>次コントロールへフォーカス移動</remarks>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter alone, with non-empty text, clamps like validation does. It then moves focus
        ' forward to the next tab stop, wrapping around the form, and suppresses the key press.
        If e.KeyCode = Keys.Enter AndAlso e.Shift = False AndAlso e.Control = False Then
            If Not String.IsNullOrEmpty(MyBase.Text) Then
                Dim chkFunc As Integer
                If CInt(MyBase.Text) >= _MinValue AndAlso CInt(MyBase.Text) <= _MaxValue Then chkFunc = 0 Else chkFunc = 1

                If chkFunc Then
                    If CInt(MyBase.Text) < _MinValue Then
                        MyBase.Text = _MinValue.ToString
                    Else
                        MyBase.Text = _MaxValue.ToString
                    End If
                End If

                Me.FindForm.SelectNextControl(Me, True, True, True, True)
                e.SuppressKeyPress = True
            End If
        End If

        MyBase.OnKeyDown(e)
    End Sub

End Class
