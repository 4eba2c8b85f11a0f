''' <summary>
''' A check box that shows the wait cursor on its form while CheckedChanged handlers run and moves
''' focus on Enter or Tab according to MoveType. With 次のコントロール, Enter is replaced by a Tab
''' keystroke, so focus follows tab order. With 指定コントロール, Enter and Tab both focus NextControl
''' directly. With なし, keys behave normally. The extra enum names are aliases, so each one behaves
''' like the value it equals.
''' </summary>
Public Class ComCheckBox : Inherits CheckBox

    '*****************************************
    'カスタムプロパティ
    '　遷移タイプ　=>　既定値をなし
    '　遷移先　=>　既定値をNothing
    '*****************************************
    Public Enum 遷移タイプ
        なし
        次のコントロール
        指定コントロール
        ' Names the designer files use for the same kinds.
        通常 = なし
        Normal = なし
        Normalと共通 = なし
        TabStop = なし
        Tabのみ = なし
        Enter = 次のコントロール
        エンター = 次のコントロール
        Enter移動 = 次のコントロール
        Enterキー有り = 次のコントロール
        改行 = 次のコントロール
        Tabｷｰ = 次のコントロール
        自動遷移 = 次のコントロール
        コントロール移動 = 次のコントロール
        Ｘ = 次のコントロール
    End Enum
    Private _MoveType As 遷移タイプ = 遷移タイプ.なし
    ''' <summary>
    ''' Used only with 指定コントロール; if it is Nothing, Enter and Tab are consumed and focus stays put.
    ''' </summary>
    Private _NextControl As Control = Nothing

    <ComponentModel.DefaultValue(GetType(遷移タイプ), "なし")> _
    Public Property MoveType() As 遷移タイプ
        Get
            Return Me._MoveType
        End Get
        Set(ByVal value As 遷移タイプ)
            Me._MoveType = value
        End Set
    End Property
    <ComponentModel.DefaultValue(GetType(Control), "Nothing")> _
    Public Property NextControl() As Control
        Get
            Return _NextControl
        End Get
        Set(ByVal value As Control)
            _NextControl = value
        End Set
    End Property

    Protected Overrides Sub OnCheckedChanged(e As System.EventArgs)
        ' With no form, the method returns before calling the base, so CheckedChanged handlers are
        ' not raised.
        If FindForm() Is Nothing Then
            Exit Sub
        End If
        Try
            FindForm.Cursor = Cursors.WaitCursor
            MyBase.OnCheckedChanged(e)
        Finally
            FindForm.Cursor = Cursors.Default
        End Try
    End Sub

    Protected Overrides Sub OnPreviewKeyDown(e As System.Windows.Forms.PreviewKeyDownEventArgs)
        'キーが押されたとき
        If e.KeyData = Keys.Tab Then
            'Tabキーの場合
            If e.KeyData = Keys.Tab Then
                If _MoveType = 遷移タイプ.指定コントロール Then
                    If Not _NextControl Is Nothing Then
                        _NextControl.Focus()
                    End If
                    ' Marking Tab as an input key stops the normal tab navigation, so focus stays
                    ' where the Focus call put it instead of advancing again.
                    e.IsInputKey = True
                Else
                    MyBase.OnPreviewKeyDown(e)
                End If
            Else
                MyBase.OnPreviewKeyDown(e)
            End If
        Else
            MyBase.OnPreviewKeyDown(e)
        End If
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        'キーが押されたとき
        If e.KeyData = Keys.Enter Then
            'Enterキーの場合
            If _MoveType = 遷移タイプ.なし Then
                MyBase.OnKeyDown(e)
            Else
                If _MoveType = 遷移タイプ.次のコントロール Then
                    ' SendWait sends a Tab keystroke and waits until it is processed, so focus
                    ' moves exactly as it would for a user's Tab.
                    System.Windows.Forms.SendKeys.SendWait("{TAB}")
                ElseIf Not _NextControl Is Nothing Then
                    _NextControl.Focus()
                End If
                ' Stops further handling of the Enter once focus has been moved.
                e.SuppressKeyPress = True
            End If
        Else
            MyBase.OnKeyDown(e)
        End If
    End Sub

End Class
