' Lets the user pick one viewpoint, or all of them, and one grade to apply in bulk. Form_Load
' fills the viewpoint list with an all-viewpoints entry. It then adds the viewpoints found for the
' current subject and C_TANGEN's unit, sorted by code, and offers grades A to C. C_TCN and
' C_TANGEN must be set before loading, and the caller reads KantenCd and Hyoka afterwards.
Imports System.Data.SqlClient

Imports ComClass
Imports ComDB
Imports ComShare
Imports TaldeLix
Imports ComTeacher

Public Class F_InputAll

#Region "プロパティ"
    Public Property C_TCN As TCN = Nothing
    Public Property C_TANGEN As TC_TANGEN = Nothing
#End Region

#Region "読み取り専用プロパティ"
    ''' <summary>
    ''' For the all-viewpoints entry this returns the KantenCd of a newly made SY_KANTEN, since only
    ''' its name is set.
    ''' </summary>
    Public ReadOnly Property KantenCd As Integer
        Get
            Dim kanten As SY_KANTEN = CType(Me.cmbKanten.SelectedItem, SY_KANTEN)
            Return kanten.KantenCd
        End Get
    End Property
    Public ReadOnly Property Hyoka As String
        Get
            Return Me.cmbHyoka.Text
        End Get
    End Property
#End Region

#Region "イベント"
    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '観点コンボボックスの設定
        Me.cmbKanten.Items.Clear()
        '全観点をブランク
        Dim zenkanten As New SY_KANTEN
        zenkanten.KantenNm = "全観点"
        Me.cmbKanten.Items.Add(zenkanten)
        Dim kanten As SY_KANTEN
        Dim _List As List(Of Integer) = C_TCN.L_TC_TANGEN_HOJO.PickupKanten(GL.G_SubjectCd, C_TANGEN.TangenCd)
        ' Exchange sort, ascending and in place, on the list PickupKanten returned. For example,
        ' [3,1,2] becomes [1,3,2] when iIndex1 is 0, then [1,2,3] when iIndex1 is 1.
        For iIndex1 As Integer = 0 To _List.Count - 1
            For iIndex2 As Integer = iIndex1 + 1 To _List.Count - 1
                Dim i1 As Integer = _List(iIndex1)
                Dim i2 As Integer = _List(iIndex2)
                If i1 > i2 Then
                    _List(iIndex1) = i2
                    _List(iIndex2) = i1
                End If
            Next
        Next
        For Each p As Integer In _List
            kanten = DBGlobal.G_SY.L_SY_KANTEN.FindData(GL.G_SubjectCd, p)
            Me.cmbKanten.Items.Add(kanten)
        Next
        ' Selects the all-viewpoints entry by reference, so it is the default.
        Me.cmbKanten.SelectedItem = zenkanten

        '評価コンボの設定
        Me.cmbHyoka.Items.Clear()
        Me.cmbHyoka.Items.Add("A")
        Me.cmbHyoka.Items.Add("B")
        Me.cmbHyoka.Items.Add("C")
        ' Grade A is selected by default.
        Me.cmbHyoka.SelectedIndex = 0

    End Sub

#End Region

End Class
