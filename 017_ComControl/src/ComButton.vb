' A flat button that draws a one-pixel frame in FrameColor, takes its pressed and hover colours
' from its back colour, and shows the wait cursor on its form while click handlers run. When
' UNDOREDO全クリア is True, after the click handlers return it calls AllClearUndoRedo on the hosting
' form by reflection. Changing FrameColor invalidates the button so OnPaint redraws the frame.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing

Public Class ComButton : Inherits Button
    '*****************************************
    'カスタムプロパティ
    '　フレーム色　=>　既定値を黒
    '　UNDOREDO全クリア　=>　既定値をFalse
    '*****************************************
    Private _Hover As Boolean = False
    Private _FrameColor As Color = Color.Black
    Private _UndoRedoAllClear As Boolean = False

    Protected Overrides Sub OnClick(e As EventArgs)
        Try
            '[2019/09/11] Cursor.Currentだとビジー状態のカーソルが動的に更新されない
            '             FindForm()からCursorを設定することで改善した
            If Not FindForm() Is Nothing Then
                FindForm.Cursor = Cursors.WaitCursor
            End If

            ' Click handlers run here, after the wait cursor is set and before the history clear,
            ' so the clear sees their finished work; if a handler throws, control jumps to Finally
            ' and no clear happens.
            MyBase.OnClick(e)

            '[2015/01/28] パラメータでUNDOREDO履歴のAllClearを指定するようにした
            If _UndoRedoAllClear Then
                Dim frm As Form = FindForm()
                If Not frm Is Nothing Then
                    Try
                        ' Late-bound call, so any form with a parameterless AllClearUndoRedo
                        ' method works; a form lacking it, or a call that throws, is caught and
                        ' ignored so the click still completes.
                        frm.GetType().InvokeMember("AllClearUndoRedo", Reflection.BindingFlags.InvokeMethod, Nothing, frm, Nothing)
                    Catch ex As Exception
                    End Try
                End If
            End If

        Finally
            If Not FindForm() Is Nothing Then
                ' FindForm is checked again because the button may no longer be on a form once the
                ' handlers have run.
                FindForm.Cursor = Cursors.Default
            End If
        End Try
    End Sub

    'フレームカラー
    <DefaultValue(GetType(Color), "Black")> _
    Public Property FrameColor() As Color
        Get
            Return Me._FrameColor
        End Get
        Set(ByVal Value As Color)
            Me._FrameColor = Value
            Me.Invalidate()
        End Set
    End Property
    <DefaultValue(False)> _
    Public Property UNDOREDO全クリア() As Boolean
        Get
            Return Me._UndoRedoAllClear
        End Get
        Set(ByVal value As Boolean)
            Me._UndoRedoAllClear = value
        End Set
    End Property

    '背景色に応じて、押下時、MouseOver時の色が決まる
    Protected Overrides Sub OnBackColorChanged(e As System.EventArgs)
        MyBase.OnBackColorChanged(e)
        ' Control-grey and white get the same fixed greys the constructor sets; any other back
        ' colour is shifted by 20 per channel.
        If Me.BackColor.Equals(Color.FromKnownColor(KnownColor.Control)) OrElse Me.BackColor.Equals(Color.White) Then
            Me.FlatAppearance.MouseDownBackColor = Color.DarkGray
            Me.FlatAppearance.MouseOverBackColor = Color.LightGray
        Else
            ' Pressed colour is 20 darker per channel, floored at 0: back colour (10, 100, 200)
            ' gives (0, 80, 180).
            Me.FlatAppearance.MouseDownBackColor = Color.FromArgb(Math.Max(Me.BackColor.R - 20, 0), Math.Max(Me.BackColor.G - 20, 0), Math.Max(Me.BackColor.B - 20, 0))
            ' Hover colour is 20 lighter, capped at 255: (10, 100, 200) gives (30, 120, 220).
            Me.FlatAppearance.MouseOverBackColor = Color.FromArgb(Math.Min(Me.BackColor.R + 20, 255), Math.Min(Me.BackColor.G + 20, 255), Math.Min(Me.BackColor.B + 20, 255))
        End If
    End Sub

    Public Sub New()

        ' デフォルト色
        Me.ForeColor = Color.Black
        Me.BackColor = Color.FromKnownColor(KnownColor.Control)
        ' The FlatAppearance colours only apply with the Flat style.
        Me.FlatStyle = FlatStyle.Flat
        Me.FlatAppearance.BorderSize = 1
        Me.FlatAppearance.MouseDownBackColor = Color.DarkGray
        Me.FlatAppearance.MouseOverBackColor = Color.LightGray

    End Sub

    'フレームを描画
    Protected Overrides Sub OnPaint(ByVal pevent As PaintEventArgs)
        MyBase.OnPaint(pevent)
        Using p As New Pen(Me._FrameColor, 1)
            ' Width and height are reduced by 1 because a 1-pixel pen draws one pixel past the
            ' given size; a 75x23 client area gives a 74x22 rectangle whose edges sit on the last
            ' visible pixels.
            pevent.Graphics.DrawRectangle(p, New Rectangle(Me.ClientRectangle.Left, Me.ClientRectangle.Top, Me.ClientRectangle.Width - 1, Me.ClientRectangle.Height - 1))
        End Using
    End Sub

End Class
