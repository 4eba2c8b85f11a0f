''' <summary>
''' Fills the point combo from a stored FX_DBUNREI_POINT list filtered by KomokuId and NEN, keeping
''' only the first entry for each Point value. The two-argument Initialize refilters the list stored
''' by the three-argument overload. 更新モード decides whether the year must match exactly. For example,
''' take entries (K1,N3,P5), (K1,N4,P5) and (K1,N4,P7). With prmNEN 0 outside update mode, P5 from
''' N3 and then P7 are listed, but in update mode nothing is listed.
''' </summary>
Public Class BunreiPointConboBox
    Inherits ComControl.ComClassicComboBox

    Private _UpdateMode As Boolean = False

    Private _L_FX_DBUNREI_POINT As ComTangen.LIST_FX_DBUNREI_POINT

    Private _LoadFlag As Boolean = False

    <System.ComponentModel.DefaultValue(False)>
    Public Property 更新モード() As Boolean
        Get
            Return _UpdateMode
        End Get
        Set(ByVal Value As Boolean)
            Me._UpdateMode = Value
        End Set
    End Property

    Public Sub Initialize(L_FX_DBUNREI_POINT As ComTangen.LIST_FX_DBUNREI_POINT, prmKomokuId As Integer, prmNEN As Integer)
        _L_FX_DBUNREI_POINT = L_FX_DBUNREI_POINT
        Initialize(prmKomokuId, prmNEN)
    End Sub

    Public Sub Initialize(prmKomokuId As Integer, prmNEN As Integer)
        _LoadFlag = True
        Me.Items.Clear()

        ' This tracks the Point values already added. Because entries are checked in list order,
        ' the first entry for a point wins.
        Dim wPointList As New List(Of Integer)

        For Each DbunreiPoint As ComTangen.FX_DBUNREI_POINT In _L_FX_DBUNREI_POINT.LIST
            If _UpdateMode = True Then
                If DbunreiPoint.KomokuId = prmKomokuId AndAlso DbunreiPoint.NEN = prmNEN Then
                    If Not wPointList.Contains(DbunreiPoint.Point) Then
                        Me.Items.Add(DbunreiPoint)
                        wPointList.Add(DbunreiPoint.Point)
                    End If
                End If
            Else
                ' Outside update mode, prmNEN = 0 accepts every year for the KomokuId.
                If DbunreiPoint.KomokuId = prmKomokuId AndAlso (DbunreiPoint.NEN = prmNEN OrElse prmNEN = 0) Then
                    If Not wPointList.Contains(DbunreiPoint.Point) Then
                        Me.Items.Add(DbunreiPoint)
                        wPointList.Add(DbunreiPoint.Point)
                    End If
                End If
            End If
        Next
        _LoadFlag = False
    End Sub

    Public Sub ItemSelect(prmPoint As Integer)
        Try
            _LoadFlag = True
            Dim cnt As Integer = 0
            For Each DbunreiPoint As ComTangen.FX_DBUNREI_POINT In Me.Items
                If DbunreiPoint.Point = prmPoint Then
                    Me.SelectedIndex = cnt
                    Exit Sub
                End If
                cnt += 1
            Next
            ' If no point matches, the first item, if any, is chosen. ItemSelect(0) ends here unless a
            ' point 0 exists.
            If Me.Items.Count > 0 Then Me.SelectedIndex = 0
        Finally
            _LoadFlag = False
        End Try
    End Sub

    Public Function SelectedPoint() As ComTangen.FX_DBUNREI_POINT
        Return DirectCast(Me.SelectedItem, ComTangen.FX_DBUNREI_POINT)
    End Function
End Class
