''' <summary>
''' Filters a stored FX_DBUNREI_NEN list by KomokuId and, when the user changes the year, rebuilds
''' the linked point combo. Initialize(list, id) stores the list and then calls Initialize(id),
''' which only refilters that stored list, so the list overload must run first. After the point
''' combo is refilled for the chosen year, it reselects the previous point if that point is still
''' listed, or else the first point. _LoadFlag stops refills and ItemSelect from starting this
''' cascade.
''' </summary>
Public Class BunreiNenComboBox
    Inherits ComControl.ComClassicComboBox

    Private _PointCombo As BunreiPointConboBox

    Private _L_FX_DBUNREI_NEN As ComTangen.LIST_FX_DBUNREI_NEN

    Private _LoadFlag As Boolean = False

    <System.ComponentModel.DefaultValue(GetType(BunreiPointConboBox), "Nothing")>
    Public Property 文例ポイントコンボ() As BunreiPointConboBox
        Get
            Return _PointCombo
        End Get
        Set(ByVal value As BunreiPointConboBox)
            Me._PointCombo = value
        End Set
    End Property

    Public Sub Initialize(L_FX_DBUNREI_NEN As ComTangen.LIST_FX_DBUNREI_NEN, prmKomokuId As Integer)
        _L_FX_DBUNREI_NEN = L_FX_DBUNREI_NEN
        Initialize(prmKomokuId)
    End Sub

    Public Sub Initialize(prmKomokuId As Integer)
        _LoadFlag = True
        Me.Items.Clear()

        For Each DbunreiNen As ComTangen.FX_DBUNREI_NEN In _L_FX_DBUNREI_NEN.LIST
            If DbunreiNen.KomokuId = prmKomokuId Then Me.Items.Add(DbunreiNen)
        Next
        _LoadFlag = False
    End Sub

    Public Sub ItemSelect(prmNen As Integer)
        Try
            ' The Finally block clears the flag even when Exit Sub leaves on a match or an
            ' exception is thrown.
            _LoadFlag = True
            Dim cnt As Integer = 0
            For Each DbunreiNen As ComTangen.FX_DBUNREI_NEN In Me.Items
                If DbunreiNen.NEN = prmNen Then
                    Me.SelectedIndex = cnt
                    Exit Sub
                End If
                cnt += 1
            Next
            ' If no year matches, the first item is chosen. This covers a year the new topic
            ' lacks. An empty list is left with no selection.
            If Me.Items.Count > 0 Then Me.SelectedIndex = 0
        Finally
            _LoadFlag = False
        End Try
    End Sub

    Public Function SelectedNen() As ComTangen.FX_DBUNREI_NEN
        Return DirectCast(Me.SelectedItem, ComTangen.FX_DBUNREI_NEN)
    End Function

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        If _LoadFlag Then Exit Sub

        'コンボの値がスキップする為
        Dim dbNen As ComTangen.FX_DBUNREI_NEN = SelectedNen()
        ' The point is captured before Initialize clears the point combo, so the user's point can
        ' survive a year change.
        Dim dbPoint As ComTangen.FX_DBUNREI_POINT = DirectCast(_PointCombo.SelectedItem, ComTangen.FX_DBUNREI_POINT)
        _PointCombo.Initialize(dbNen.KomokuId, dbNen.NEN)
        If Not dbPoint Is Nothing Then
            _PointCombo.ItemSelect(dbPoint.Point)
        Else
            _PointCombo.ItemSelect(0)
        End If

        MyBase.OnSelectedIndexChanged(e)
    End Sub
End Class
