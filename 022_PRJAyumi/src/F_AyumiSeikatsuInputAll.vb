' A dialog that lets the user choose one daily-life evaluation grade and exposes the chosen code
' through Hyoka after OK. On load, ProcInit fills cmbHyoka with rows whose value is A, B or C.
' Each row's label comes from GetSeikatsuHyokaKigo for the current term G_Gaki. OnOkButton then
' copies the selected value into _Hyoka. The label lookup reads the shared page settings for the
' current year G_Nen, so those globals must be filled before the form opens.
Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.mdlDefine

Public Class F_AyumiSeikatsuInputAll
    Inherits ComControl.ComHimaSubFormA


#Region "定義"

    Public Property C_SY As TaldeLix.SY = Nothing

    Public Property C_TC As ComTeacher.TC = Nothing

    ''' <summary>
    ''' Stays String.Empty until OK is pressed, so a caller that reads Hyoka after a cancel gets an
    ''' empty string.
    ''' </summary>
    Private _Hyoka As String = String.Empty
    Public ReadOnly Property Hyoka() As String
        Get
            Return _Hyoka
        End Get
    End Property

    Private _LoadFlg As Boolean = False

#End Region

#Region "Form_Load"

    ''' <summary>
    ''' Form_Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' The flag is true only while ProcInit runs; the Finally block clears it even if
            ' initialisation throws.
            _LoadFlg = True

            ProcInit()

        Finally
            _LoadFlg = False
        End Try

    End Sub

#End Region

#Region "OK時に呼ばれる"
    ''' <summary>
    ''' OK時に呼ばれる
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        ' ProcExecute always returns True here, so this form never blocks the OK action.
        Return ProcExecute()
    End Function
#End Region

#Region "ProcInit"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()

        'コンボボックス生成
        CreateComboBox()

    End Sub
#End Region

#Region "ProcExecute"
    ''' <summary>
    ''' 処理実行
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean
        ' Because ValueMember is "Hyoka", this holds the letter A, B or C, not the displayed
        ' symbol.
        _Hyoka = cmbHyoka.SelectedValue
        Return True
    End Function
#End Region

#Region "コンボボックスの生成"
    ''' <summary>
    ''' コンボボックスの生成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateComboBox()

        '評価
        SetHyokaCombo(cmbHyoka)

    End Sub

    ''' <summary>
    ''' 評価コンボボックスの生成
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Private Sub SetHyokaCombo(ByVal cmbObj As ComControl.ComClassicComboBox)
        Dim tbl As New DataTable
        tbl.Columns.Add("Hyoka", Type.GetType("System.String"))
        tbl.Columns.Add("HyokaNm", Type.GetType("System.String"))

        ' Counting down from 3 orders the rows A, B, C. A level whose label comes back empty gets
        ' no row, so the list can hold fewer than three entries.
        For i As Integer = 3 To 1 Step -1
            If String.IsNullOrEmpty(GetSeikatsuHyokaKigo(ComShare.GL.clsGlobal.G_Gaki, i)) = False Then
                Dim bln As DataRow = tbl.NewRow
                Select Case i
                    Case 3
                        bln("Hyoka") = "A"
                    Case 2
                        bln("Hyoka") = "B"
                    Case 1
                        bln("Hyoka") = "C"
                End Select
                bln("HyokaNm") = GetSeikatsuHyokaKigo(ComShare.GL.clsGlobal.G_Gaki, i)
                tbl.Rows.Add(bln)
            End If
        Next

        cmbObj.CreateList(tbl)
        cmbObj.ValueMember = "Hyoka"
        cmbObj.DisplayMember = "HyokaNm"

        ' Preselects the first row, which is the highest grade that has a label.
        cmbObj.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' 生活評価記号の取得
    ''' </summary>
    ''' <param name="Gaki"></param>
    ''' <param name="Index"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSeikatsuHyokaKigo(ByVal Gaki As Integer, ByVal Index As Integer) As String

        Dim rtn As String = String.Empty

        ' With a single column for the term, labels come from the configured HyokaKigo entries. If
        ' all three are blank, it falls back to △, ○ and ◎; for example, Index 2 yields ○, shown
        ' against value B. With any other column count it returns plain letters, where 1 is C and
        ' 3 is A.
        If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(Gaki) = 1 Then
            With G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki)

                'A,B,C記号の場合
                If String.IsNullOrEmpty(.HyokaKigo(1)) = True AndAlso _
                   String.IsNullOrEmpty(.HyokaKigo(2)) = True AndAlso _
                   String.IsNullOrEmpty(.HyokaKigo(3)) = True Then

                    Select Case Index
                        Case 1
                            rtn = "△"
                        Case 2
                            rtn = "○"
                        Case 3
                            rtn = "◎"
                        ' Any index outside 1 to 3 leaves rtn empty.
                        Case Else
                    End Select

                Else
                    ' Uses the configured symbol as it is; if this one is blank, SetHyokaCombo
                    ' leaves that grade out.
                    rtn = .HyokaKigo(Index)
                End If

            End With
        Else
            Select Case Index
                Case 1
                    rtn = "C"
                Case 2
                    rtn = "B"
                Case 3
                    rtn = "A"
                Case Else
            End Select
        End If

        Return rtn

    End Function

    ''' <summary>
    ''' 評価の学期の取得
    ''' </summary>
    ''' <param name="Page"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSyoshikiGaki(ByVal Page As EnumPage) As Integer

        ' Starts from the current term and switches to 1 only when the chosen page's report type
        ' is 学期末; a page value not listed below keeps G_Gaki.
        Dim rtn As Integer = G_Gaki

        Select Case Page
            Case EnumPage.Hyoushi
                If G_Page(G_Nen).HYOSHI.Report = EnumReport.学期末 Then
                    rtn = 1
                End If
            Case EnumPage.Gakusyu
                If G_Page(G_Nen).GAKUSYU.Report = EnumReport.学期末 Then
                    rtn = 1
                End If
            Case EnumPage.Seikatsu
                If G_Page(G_Nen).SEIKATSU.Report = EnumReport.学期末 Then
                    rtn = 1
                End If
            Case EnumPage.Syuryo
                If G_Page(G_Nen).SYURYOSYO.Report = EnumReport.学期末 Then
                    rtn = 1
                End If
        End Select

        Return rtn

    End Function

#End Region

End Class
