' Builds a picker for a KantenCd and an A/B/C Hyoka value. On load, the Kanten list gets a "全観点"
' entry, then each distinct KantenCd from C_TCN's TC_TANGEN_HOJO records for the current subject
' and C_TANGEN, in ascending order. C_TCN and C_TANGEN must be set before the form loads.
Imports ComTeacher
Imports ComDB

Public Class F_InputAll

#Region "宣言"
    Public Property C_TCN As TCN = Nothing
    Public Property C_TANGEN As TC_TANGEN = Nothing
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Returns -1 for the "全観点" entry, which is recognised by its PKantenCd of -1; any other entry
    ''' gives its own KantenCd.
    ''' </summary>
    Public ReadOnly Property KantenCd As Integer
        Get
            Dim cls As TaldeLix.SY_KANTEN = cmbKanten.SelectedItem
            If cls.PKantenCd = -1 Then Return -1
            Return cls.KantenCd
        End Get
    End Property
    Public ReadOnly Property Hyoka() As String
        Get
            Return cmbHyoka.Text
        End Get
    End Property

#End Region

#Region "F5,F9ファンクション"

#End Region

#Region "フォームイベント"
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cmbKanten.Items.Clear()
        Dim cls As New TaldeLix.SY_KANTEN
        cls.KantenNm = "全観点"
        cls.PKantenCd = -1
        cls.CKantenCd = -1
        cmbKanten.Items.Add(cls)


        '既に入力されている観点を取得
        Dim L_TC_TANGEN_HOJO As New List(Of Integer)
        ' Skips rows with RenNo 1 and any KantenCd already collected, so each code appears once.
        For Each cls_TC_TANGEN_HOJO As TC_TANGEN_HOJO In C_TCN.L_TC_TANGEN_HOJO.FindList(ComShare.GL.clsGlobal.G_SubjectCd, C_TANGEN.TangenCd)
            If cls_TC_TANGEN_HOJO.RenNo = 1 Then Continue For
            If L_TC_TANGEN_HOJO.Contains(cls_TC_TANGEN_HOJO.KantenCd) Then Continue For
            L_TC_TANGEN_HOJO.Add(cls_TC_TANGEN_HOJO.KantenCd)
        Next

        ' Swap sort into ascending order, e.g. [3,1,2] becomes [1,2,3].
        For i As Integer = 0 To L_TC_TANGEN_HOJO.Count - 1
            For j As Integer = i + 1 To L_TC_TANGEN_HOJO.Count - 1
                Dim beforeI As Integer = L_TC_TANGEN_HOJO(i)
                Dim beforeJ As Integer = L_TC_TANGEN_HOJO(j)
                If beforeI > beforeJ Then
                    L_TC_TANGEN_HOJO(i) = beforeJ
                    L_TC_TANGEN_HOJO(j) = beforeI
                End If
            Next
        Next

        For Each KantenCd As Integer In L_TC_TANGEN_HOJO
            Dim clsKanten As TaldeLix.SY_KANTEN = DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, KantenCd)
            cmbKanten.Items.Add(clsKanten)
        Next

        ' Starts with "全観点" selected.
        cmbKanten.SelectedItem = cls

        With cmbHyoka
            .Items.Clear()
            .Items.Add("A")
            .Items.Add("B")
            .Items.Add("C")
            ' Hyoka defaults to "A".
            .SelectedIndex = 0
        End With

    End Sub




#End Region

#Region "内部メソッド"


#End Region

End Class
