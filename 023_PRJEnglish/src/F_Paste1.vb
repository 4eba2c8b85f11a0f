''' <summary>
''' A dialog collects options for pasting foreign-language entries: whether to use the selected
''' child or all children, which terms to include, and which input format to use. The caller sets
''' ExecMode before the form loads. Form_Load then runs ProcInit, which sets the controls from the
''' teacher's print default and the school's term system. On OK, ProcExecute validates the choices
''' and copies them into the fields behind Jido, Gaki and GaiInput, which the caller reads
''' afterwards.
''' </summary>
Public Class F_Paste1

    ''' <summary>
    ''' Mode 外国語一覧表 hides the term panel, so no term selection is made or checked in that mode.
    ''' </summary>
    Enum 起動モード
        外国語個人表 = 0
        外国語一覧表 = 1
    End Enum

    Enum 児童
        選択中 = 0
        全児童 = 1
    End Enum

    Enum 外国語活動入力形式
        三観点形式 = 0
        所見形式 = 1
    End Enum

#Region "変数"
    ''' <summary>
    ''' Must be assigned before the form loads, because ProcInit reads it only once, during Load.
    ''' </summary>
    Private _ExecMode As 起動モード = 起動モード.外国語個人表
    Private _Jido As 児童 = 児童.選択中
    ''' <summary>
    ''' Filled with the checked term numbers 1, 2 and 3, plus 9 for chkGaki9.
    ''' </summary>
    Private _Gaki As New List(Of Integer)
    Private _GaiInput As 外国語活動入力形式 = 外国語活動入力形式.三観点形式
    ''' <summary>
    ''' True only while ProcInit runs inside Form_Load; the Finally block resets it even if
    ''' initialisation throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False

#End Region

#Region "プロパティ"

    Public WriteOnly Property ExecMode() As 起動モード
        Set(ByVal value As 起動モード)
            _ExecMode = value
        End Set
    End Property


    Public ReadOnly Property Jido() As 児童
        Get
            Return _Jido
        End Get
    End Property

    Public ReadOnly Property Gaki() As List(Of Integer)
        Get
            Return _Gaki
        End Get
    End Property

    Public ReadOnly Property GaiInput() As 外国語活動入力形式
        Get
            Return _GaiInput
        End Get
    End Property


#End Region

    ''' <summary>
    ''' ロード時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            _LoadFlg = True

            ProcInit()
        Finally

            _LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' ＯＫボタンクリック時処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' The OK result is ProcExecute's result, which is False when validation fails.
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 実行時チェック処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkInputExecute() As Boolean

        ' Panel2 is visible only outside 外国語一覧表 mode, so the term check applies only to the
        ' individual-sheet mode.
        If Panel2.Visible = True Then

            If chkGaki1.Checked = False AndAlso _
               chkGaki2.Checked = False AndAlso _
               chkGaki3.Checked = False AndAlso _
               chkGaki9.Checked = False Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.メッセージ28, "学期")
                Return False
            End If
        End If


        Return True

    End Function

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()

        rdbJido1.Checked = True

        rdbGaiInput1.Checked = True

        Dim Props As ComTeacher.TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.外国語活動形式
        ' When S01 is "0", the second format radio is selected and the label describes the
        ' 3-viewpoint case; otherwise the first radio set above stays selected.
        If Props.S01 = "0" Then
            rdbGaiInput2.Checked = True
            lblAllKanten.Text = "（3観点形式の場合は，各観点の所見がまとめて貼り付きます。）"
        Else
            lblAllKanten.Text = "（所見形式の場合は，主体的に学習に取り組む態度に貼り付きます。）"
        End If


        ' Term checkboxes take their captions from the term records of the current term system;
        ' terms other than 1 to 3 are ignored.
        For Each gakiData As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
            Select Case gakiData.Gaki
                Case 1
                    chkGaki1.Text = gakiData.NmGaki
                Case 2
                    chkGaki2.Text = gakiData.NmGaki
                Case 3
                    chkGaki3.Text = gakiData.NmGaki

            End Select
        Next
        ' For two-term and semester systems, the third box is unchecked and hidden, so 3 is never
        ' added. Term-system values that match no case leave the boxes as they were.
        Select Case ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.三学期制)
                chkGaki1.Checked = True
                chkGaki2.Checked = True
                chkGaki3.Checked = True
                chkGaki3.Visible = True
            Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.セメスター制), ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.二学期制)
                chkGaki1.Checked = True
                chkGaki2.Checked = True
                chkGaki3.Checked = False
                chkGaki3.Visible = False
        End Select

        If _ExecMode = 起動モード.外国語一覧表 Then
            rdbJido1.Text = "現在選択中の児童"

            Panel1.BorderStyle = BorderStyle.None

            Panel2.Visible = False

        Else

            chkGaki9.Checked = True

            chkGaki9.Visible = True
            lblNenkan.Visible = True

            If chkGaki3.Visible = True Then

                ' Spaces chkGaki2 and chkGaki3 evenly between chkGaki1 and chkGaki9. For example,
                ' lefts of 10 and 310 give wkPare 300, so chkGaki2 sits at 110 and chkGaki3 at 10
                ' + 600\3 = 210.
                Dim wkPare As Integer = chkGaki9.Left - chkGaki1.Left
                chkGaki2.Left = chkGaki1.Left + wkPare \ 3
                chkGaki3.Left = chkGaki1.Left + wkPare * 2 \ 3
            End If

        End If

    End Sub

    ''' <summary>
    ''' 実行時処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        ' Validation runs first, so the result properties are untouched when it fails.
        If checkInputExecute() = False Then Return False


        ' The first checked radio wins; if neither is checked, _Jido keeps its previous value.
        Select Case True
            Case rdbJido1.Checked
                _Jido = 児童.選択中
            Case rdbJido2.Checked
                _Jido = 児童.全児童

        End Select

        ' Term numbers are appended in the order 1, 2, 3, 9.
        If chkGaki1.Checked = True Then _Gaki.Add(1)
        If chkGaki2.Checked = True Then _Gaki.Add(2)
        If chkGaki3.Checked = True Then _Gaki.Add(3)
        If chkGaki9.Checked = True Then _Gaki.Add(9)

        Select Case True
            Case rdbGaiInput1.Checked
                _GaiInput = 外国語活動入力形式.三観点形式
            Case rdbGaiInput2.Checked
                _GaiInput = 外国語活動入力形式.所見形式
        End Select

        Return True
    End Function

End Class
