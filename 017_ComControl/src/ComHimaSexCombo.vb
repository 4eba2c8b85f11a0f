' A combo box offering three sex filters; each item is a SexItem whose number maps to a fixed
' label, and SelectedValue reads and sets the choice by number. Initialize must be called to fill
' the list.
Option Strict On
Option Explicit On
Option Compare Binary

Public Class ComHimaSexCombo
    Inherits ComHimaCombobox

    Public Sub New()
        MyBase.New()

        BorderWidth = 2

        DisplayItems = 8
    End Sub


    '情報オブジェクト
    Public Class SexItem
        Public Sub New(intSex As Integer)
            Sex = 0

            Me.Sex = intSex
        End Sub

        Public Property Sex() As Integer

        Public Overrides Function ToString() As String
            Dim strValue As String

            strValue = String.Empty

            ' Numbers other than 0, 1 and 2 display as an empty string.
            Select Case Sex
                Case 0
                    strValue = "全員"
                Case 1
                    strValue = "男子のみ"
                Case 2
                    strValue = "女子のみ"
            End Select

            Return strValue
        End Function
    End Class

    '選択内容
    Public Property SelectedValue() As Integer
        Get
            Dim SX As SexItem = CType(SelectedItem, SexItem)
            If SX Is Nothing Then
                ' -1 means nothing is selected.
                Return -1
            Else
                Return SX.Sex
            End If
        End Get
        Set(value As Integer)
            Dim I As Integer
            Dim SX As SexItem

            ' Every item must be a SexItem. A value with no match leaves the selection unchanged,
            ' and duplicates from repeated Initialize calls resolve to the first.
            For I = 0 To Items.Count - 1
                SX = CType(Items(I), SexItem)
                If SX.Sex = value Then
                    SelectedIndex = I
                    Exit Property
                End If
            Next
        End Set
    End Property

    '初期化
    Public Sub Initialize()
        Items.Add(New SexItem(0))
        Items.Add(New SexItem(1))
        Items.Add(New SexItem(2))
    End Sub

End Class
