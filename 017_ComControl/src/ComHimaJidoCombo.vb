''' <summary>
''' 児童コンボボックス
''' </summary>
''' <remarks>
''' 児童を選択する
''' </remarks>
Public Class ComHimaJidoCombo

    Inherits ComHimaCombobox

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Index 0 is always a made-up クラス全体 entry placed before every item of the given list, and each
    ''' call selects it.
    ''' </summary>
    Public Sub SetJido(ByVal prmL_JD_BASE As ComClass.LIST_JD_BASE)
        Me.Items.Clear()
        Dim stJD_BASE As New ComClass.JD_BASE
        stJD_BASE.JidoId = String.Empty
        stJD_BASE.Name = "クラス全体"
        Me.Items.Add(stJD_BASE)
        For Each Item In prmL_JD_BASE.LIST
            Me.Items.Add(Item)
        Next
        Me.SelectedIndex = 0
    End Sub

End Class
