' A comBtn variant that holds a menu of text/ID items and reports which one was chosen.
' AddMenuItem adds items and keeps each ID in the item's Tag. Choosing an item stores its text and
' ID and then raises the control's Click, so Click handlers can read exSelectText and exSelectId.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class comBtnMenu
    Inherits ComControl.comBtn

    ''' <summary>
    ''' The last chosen item. Both values are empty until a choice is made and are kept across
    ''' ClearMenuItem.
    ''' </summary>
    Private strSelectItemText As String = String.Empty
    Private strSelectItemId As String = String.Empty


#Region "Defined Propaty"
    <System.ComponentModel.Description("選択アイテムText")>
    Public Property exSelectText() As String
        Set(value As String)
            strSelectItemText = value
        End Set
        Get
            Return strSelectItemText
        End Get
    End Property

    <System.ComponentModel.Description("選択アイテムID")>
    Public Property exSelectId() As String
        Set(value As String)
            strSelectItemId = value
        End Set
        Get
            Return strSelectItemId
        End Get
    End Property
#End Region

    Private Sub Me_Click(sender As Object, e As EventArgs) Handles Me.Click

    End Sub

    Private Sub srpMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles srpMenu.ItemClicked
        ' Expects a ToolStripMenuItem with a non-null Tag. This holds for items added through
        ' AddMenuItem when strId is not Nothing, and strId defaults to an empty string.
        Dim menuItem As ToolStripMenuItem = CType(e.ClickedItem, ToolStripMenuItem)
        strSelectItemText = menuItem.Text
        strSelectItemId = menuItem.Tag.ToString
        ' The selection is stored before Click is raised, so handlers see the new values.
        MyBase.OnClick(e)
    End Sub

    Public Sub AddMenuItem(ByVal strTitle As String, Optional strId As String = "")
        Dim menuItem As New ToolStripMenuItem
        With menuItem
            .Text = strTitle
            .Tag = strId
            srpMenu.Items.Add(menuItem)
        End With
    End Sub

    Public Sub ClearMenuItem()
        srpMenu.Items.Clear()
    End Sub


End Class
