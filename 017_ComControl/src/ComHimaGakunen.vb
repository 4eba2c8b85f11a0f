' Fills a combo box with TC_NEN items from the teacher's L_TC_NEN list and ties the selection to
' the global G_Nen. Initialize selects the item whose Nen equals G_Nen, or else the first item,
' then writes the selected Nen back to G_Nen, or -1 when the list is empty.
Imports System.Collections.Generic
Imports ComShare.GL.clsGlobal

Public Class ComHimaGakunen

    Inherits ComHimaCombobox

#Region "プロパティ"
    ''' <summary>
    ''' Returns the selected Nen or -1; the setter selects the first matching Nen but, unlike
    ''' ComHimaGakiCombo, leaves the global unchanged.
    ''' </summary>
    Public Shadows Property SelectedValue As Integer
        Get
            Dim stTC_NEN As ComTeacher.TC_NEN = CType(MyBase.SelectedItem, ComTeacher.TC_NEN)
            If stTC_NEN Is Nothing Then
                Return -1
            End If
            Return stTC_NEN.Nen
        End Get
        Set(value As Integer)
            For i = 0 To Items.Count - 1
                Dim stTC_NEN As ComTeacher.TC_NEN = CType(Items(i), ComTeacher.TC_NEN)
                If stTC_NEN.Nen = value Then
                    MyBase.SelectedIndex = i

                    Exit Property
                End If
            Next
        End Set
    End Property
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        MyBase.New()

        '基本サイズ設定
        Me.BorderWidth = 2
        Me.DisplayItems = 6

    End Sub
#End Region

#Region "イニシャライズ"

    Public Overloads Sub Initialize(ByVal prmTC As ComTeacher.TC)
        Dim SelectGakunen As ComTeacher.TC_NEN = Nothing
        Me.Items.Clear()
        For Each Item As ComTeacher.TC_NEN In prmTC.L_TC_NEN.LIST
            ' When several items share G_Nen's value, the last one is selected.
            If G_Nen = Item.Nen Then
                SelectGakunen = Item
            End If
            Me.Items.Add(Item)
        Next

        If Me.Items.Count > 0 Then
            If Not (SelectGakunen Is Nothing) Then
                MyBase.SelectedItem = SelectGakunen
            Else
                MyBase.SelectedIndex = 0
            End If

            'グローバル変数セット
            G_Nen = SelectedValue
        Else
            MyBase.SelectedIndex = -1

            'グローバル変数セット
            G_Nen = -1
        End If
    End Sub

#End Region

End Class
