Imports ComLib.DB

''' <summary>
''' 児童指導記録特概Class
''' </summary>
Public Class JD_SIDO_TOKUGAKU

#Region "プロパティ宣言"
    ''' <summary>児童ID</summary>
    Public Property JidoId As String = String.Empty
    ''' <summary>
    ''' The indexer builds names as "Hyoka" plus an integer, so this property and HyokaRead are
    ''' never reached through it.
    ''' </summary>
    Public Property Hyoka As String = String.Empty
    ''' <summary>評価</summary>
    Public Property Hyoka1 As String = String.Empty

    ''' <summary>評価 2016/01/13 個表の字数を変更</summary>
    Public Property Hyoka2 As String = String.Empty

    ''' <summary>評価</summary>
    Public Property Hyoka3 As String = String.Empty
    ''' <summary>評価</summary>
    Public Property Hyoka4 As String = String.Empty
    ''' <summary>評価</summary>
    Public Property Hyoka5 As String = String.Empty
    ''' <summary>評価</summary>
    Public Property Hyoka6 As String = String.Empty
    ''' <summary>評価2</summary>
    Public Property Hyoka7 As String = String.Empty
    ''' <summary>評価3</summary>
    Public Property Hyoka8 As String = String.Empty

    ''' <summary>評価3</summary>
    Public Property HyokaRead As String = String.Empty

    Public Property UpdFlg As Integer = -1

#End Region

    ''' <summary>
    ''' Maps an index to the property named "Hyoka" plus that number through reflection, so obj(3)
    ''' reads or writes Hyoka3.
    ''' </summary>
    Default Public Property HyokaValue(ByVal intIndex As Integer) As String
        Get
            Dim pi As Reflection.PropertyInfo = GetType(JD_SIDO_TOKUGAKU).GetProperty("Hyoka" & intIndex.ToString())
            ' Indexes with no matching property read as String.Empty. This covers 0, 9 and
            ' negative numbers, where for example -1 gives "Hyoka-1".
            If pi Is Nothing Then
                Return String.Empty
            Else
                Return CType(pi.GetValue(Me), String)
            End If
        End Get
        Set(value As String)
            Dim pi As Reflection.PropertyInfo = GetType(JD_SIDO_TOKUGAKU).GetProperty("Hyoka" & intIndex.ToString())
            If pi Is Nothing Then
                ' A write to an index with no matching property is silently ignored.
                Return
            Else
                pi.SetValue(Me, value)
            End If
        End Set
    End Property
End Class
