''' <summary>
''' Lists FX_DBUNREI_KOMOKU entries and drives a cascade through the linked year combo and its point
''' combo. When the user picks an entry, the year combo is refilled for the new KomokuId and keeps
''' the previous year if it is still listed, or else takes the first year. The point combo is then
''' rebuilt for that year and set to its first point. The year combo's list must already be set
''' through its two-argument Initialize.
''' </summary>
Public Class BunreiKomokuComboBox
    Inherits ComControl.ComClassicComboBox

    Public Const C_全て As Integer = 99999

    Private _NenCombo As BunreiNenComboBox

    ''' <summary>
    ''' While True, OnSelectedIndexChanged returns at once, so refills and code-driven selections
    ''' neither cascade nor raise SelectedIndexChanged.
    ''' </summary>
    Private _LoadFlag As Boolean = False

    <System.ComponentModel.DefaultValue(GetType(BunreiNenComboBox), "Nothing")>
    Public Property 文例年コンボ() As BunreiNenComboBox
        Get
            Return _NenCombo
        End Get
        Set(ByVal Value As BunreiNenComboBox)
            Me._NenCombo = Value
        End Set
    End Property


    Public Sub Initialize(L_FX_DBUNREI_KOMOKU As ComTangen.LIST_FX_DBUNREI_KOMOKU, blnAll As Boolean)
        _LoadFlag = True
        Me.Items.Clear()
        ' With blnAll, the synthetic C_全て entry takes index 0 and the list entries follow from
        ' index 1.
        If blnAll = True Then
            Dim DbunreiKomoku As New ComTangen.FX_DBUNREI_KOMOKU
            DbunreiKomoku.KomokuId = C_全て
            DbunreiKomoku.KomokuNm = "全て"
            Me.Items.Add(DbunreiKomoku)
        End If

        For Each DbunreiKomoku As ComTangen.FX_DBUNREI_KOMOKU In L_FX_DBUNREI_KOMOKU.LIST
            Me.Items.Add(DbunreiKomoku)
        Next
        _LoadFlag = False
    End Sub

    ''' <summary>
    ''' Unlike the year and point combos, a missing id leaves the current selection unchanged.
    ''' </summary>
    Public Sub ItemSelect(prmKomokuId As Integer)
        _LoadFlag = True
        Dim cnt As Integer = 0
        For Each DbunreiKomoku As ComTangen.FX_DBUNREI_KOMOKU In Me.Items
            If DbunreiKomoku.KomokuId = prmKomokuId Then
                Me.SelectedIndex = cnt
                Exit For
            End If
            cnt += 1
        Next
        _LoadFlag = False
    End Sub

    Public Function SelectedKomoku() As ComTangen.FX_DBUNREI_KOMOKU
        Return DirectCast(Me.SelectedItem, ComTangen.FX_DBUNREI_KOMOKU)
    End Function

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        If _LoadFlag Then Exit Sub

        If _NenCombo Is Nothing Then Exit Sub

        Dim dbKomoku As ComTangen.FX_DBUNREI_KOMOKU = SelectedKomoku()
        ' The year is read first because the refill below clears the year combo's items and its
        ' selection.
        Dim dbNen As ComTangen.FX_DBUNREI_NEN = DirectCast(_NenCombo.SelectedItem, ComTangen.FX_DBUNREI_NEN)
        _NenCombo.Initialize(dbKomoku.KomokuId)
        If Not dbNen Is Nothing Then
            _NenCombo.ItemSelect(dbNen.NEN)
            _NenCombo.文例ポイントコンボ.Initialize(dbKomoku.KomokuId, _NenCombo.SelectedNen.NEN)
            _NenCombo.文例ポイントコンボ.ItemSelect(0)
        Else
            _NenCombo.ItemSelect(0)
            _NenCombo.文例ポイントコンボ.Initialize(dbKomoku.KomokuId, _NenCombo.SelectedNen.NEN)
            _NenCombo.文例ポイントコンボ.ItemSelect(0)
        End If

        MyBase.OnSelectedIndexChanged(e)
    End Sub
End Class
