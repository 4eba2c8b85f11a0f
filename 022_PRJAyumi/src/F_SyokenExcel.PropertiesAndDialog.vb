' Sets up an options dialog that exports remarks to Excel and then runs the chosen export. OnLoad
' fills the term combo, restores saved print defaults for the launch mode, and adjusts controls
' for 起動モード. The cmbGaki and rdbType1 handlers then keep the panels consistent with the user's
' choices. OnOkButton validates the choices, saves the defaults through SetTC_PRINT_DEFAULT, and
' calls ProcExcel1 or ProcExcel. Callers must set 起動モード and the other properties before the form
' loads, because the load code and the handlers read them.
Imports ComDB
Imports ComShare.GL
Imports ComShare.MS
Imports ComControl
Imports ComClass

Partial Public Class F_SyokenExcel
    Inherits ComControl.ComHimaSubFormA

    'ComTeacher.TCN
    Public Property C_TCN As ComTeacher.TCN
    'ComClass.CL
    Public Property C_CL As ComClass.CL
    ''' <summary>外国語活動３観点形式</summary>
    Public Property 外国語活動３観点形式 As Boolean
    ''' <summary>起動モード</summary>
    Public Property 起動モード As Enum起動モード
    ''' <summary>校務支援評定有無</summary>
    Public Property 校務支援評定有無 As Boolean

    ''' <summary>
    ''' ロードイベント
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)

        MyBase.OnLoad(e)

        ' This runs first because setting the combo's SelectedIndex can raise
        ' cmbGaki_SelectedIndexChanged, and that handler already reads 起動モード.
        Call Me.SetGakiComboBox()

        Dim sFormName As String

        '入力初期値設定処理
        '通知表から起動
        If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
            ' Modes other than the two 通知表 modes use the key Me.Name & "Sido", so their saved
            ' checkbox defaults are stored apart from the 通知表 ones.
            sFormName = Me.Name
        Else
            '指導要録から起動するときは区分を分ける
            sFormName = Me.Name & "Sido"
        End If

        Dim td As ComTeacher.TC_PRINT_DEFAULT
        td = G_TC.L_TC_PRINT_DEFAULT.FindData(sFormName)
        ' An empty Title means no saved record. Boxes are only ever set to checked here, never
        ' cleared, so unsaved boxes keep their designer state.
        If String.IsNullOrEmpty(td.Title) = False Then
            '各列のチェックボックスは顔データで設定されるため設定処理を追加-----start
            If td.S01 = "1" Then
                chkKomoku1.Checked = True
            End If
            If td.S02 = "1" Then
                chkKomoku2.Checked = True
            End If
            If td.S03 = "1" Then
                chkKomoku3.Checked = True
            End If
            If td.S04 = "1" Then
                chkKomoku4.Checked = True
            End If
            If td.S05 = "1" Then
                chkKomoku5.Checked = True
            End If
            '各列のチェックボックスは顔データで設定されるため設定処理を追加-----end
        End If

        If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
            If 外国語活動３観点形式 = True Then
                rdbGaikokugo1.Checked = True
            Else
                rdbGaikokugo2.Checked = True
            End If

            If 起動モード = Enum起動モード.通知表 Then
                rdbType1.Text = "評価・生活・特別活動"
            Else
                rdbType1.Text = "評価・特別活動"
            End If

            pnlGaki.Size = New Size(pnlGaki.Size.Width, 104)

            '通年が選択された場合に発生するため、通年処理をスルー
            If G_Gaki <> 9 Then
                pnlNenkan.Visible = False
            End If

        Else

            Dim tpd As ComTeacher.TC_PRINT_DEFAULT
            tpd = G_TC.L_TC_PRINT_DEFAULT.外国語活動形式()

            ' Only "0" selects rdbGaikokugo2; any other value, including empty, selects
            ' rdbGaikokugo1.
            If tpd.S01 = "0" Then
                rdbGaikokugo2.Checked = True
            Else
                rdbGaikokugo1.Checked = True
            End If

            pnlGaki.Size = New Size(pnlGaki.Size.Width, 104)
            ' In these modes item 1 is forced off and disabled, overriding any saved default
            ' restored above.
            chkKomoku1.Checked = False
            chkKomoku1.Enabled = False
        End If

        '学期数量の引き渡し
        Me.ArrangeValue = 5

        'モードセット
        Call rdbType1_CheckedChanged()

        Call G_SY.SetKeninCombo(cmbKenin)
        cmbKenin.SelectedIndex = 0

        ' If 起動モード matches neither case, td still holds the record found by form name, and its
        ' S01–S06 fill the Kenin controls below.
        Select Case 起動モード
            Case Enum起動モード.通知表, Enum起動モード.校務支援通知表
                'データ取得
                td = G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case Enum起動モード.指導要録, Enum起動モード.校務支援指導要録
                'データ取得
                td = G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select
        ' When the saved value is empty, the selection stays at index 0, which was set just above.
        If String.IsNullOrEmpty(td.S01) = False Then
            cmbKenin.SelectedValue = td.S01
        End If

        txtKenin1.Text = td.S02
        txtKenin2.Text = td.S03
        txtKenin3.Text = td.S04
        txtKenin4.Text = td.S05
        txtKenin5.Text = td.S06

    End Sub

    ''' <summary>
    ''' 学期コンボ選択変更イベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbGaki_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGaki.SelectedIndexChanged

        Dim sy As TaldeLix.SY_GAKI
        sy = CType(cmbGaki.SelectedItem, TaldeLix.SY_GAKI)
        If sy.Gaki = 9 Then
            pnlNenkan.Visible = True

            If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                rdbType1.Checked = True
                rdbType2.Enabled = False
            End If

        Else
            pnlNenkan.Visible = False

            If 起動モード = Enum起動モード.通知表 OrElse 起動モード = Enum起動モード.校務支援通知表 Then
                rdbType2.Enabled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' rdbType1.CheckedChangedを関数に
    ''' </summary>
    Sub rdbType1_CheckedChanged() Handles rdbType1.CheckedChanged
        ' pnlSyoken is usable only while rdbType1 is not selected. OnLoad also calls this directly
        ' so the panel matches the radio state from the start.
        If rdbType1.Checked = True Then
            Me.pnlSyoken.Enabled = False
        Else
            Me.pnlSyoken.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' ＯＫボタンイベント
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' The check applies only to rdbType2. Returning False here happens before any defaults are
        ' saved or any export runs.
        If rdbType2.Checked = True AndAlso chkKomoku1.Checked = False AndAlso chkKomoku2.Checked = False AndAlso chkKomoku3.Checked = False AndAlso _
           chkKomoku4.Checked = False AndAlso chkKomoku5.Checked = False Then
            '出力する所見が一件もチェックされない場合はメッセージ表示し実行しない
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.初期設定なし, "出力する所見")
            Return False
        End If

        '顔印の初期値設定
        Call SetTC_PRINT_DEFAULT()

        ' rdbType1 exports through ProcExcel1; every other case goes through ProcExcel.
        If rdbType1.Checked = True Then
            Call ProcExcel1()
        Else
            Call ProcExcel()
        End If

        Return True

    End Function

    ''' <summary>
    ''' COMBO にデータをセットします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGakiComboBox()

        cmbGaki.Items.Clear()

        Dim tsg As TaldeLix.SY_GAKI

        ' The listed terms come from G_SY filtered by the teacher's Gakisei. The synthetic annual
        ' item is then appended last.
        For Each tsg In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
            cmbGaki.Items.Add(tsg)
        Next

        Dim sy As TaldeLix.SY_GAKI = New TaldeLix.SY_GAKI()
        sy.Gaki = 9
        sy.NmGaki = "年　間"
        cmbGaki.Items.Add(sy)

        If G_Gaki = 9 Then
            ' G_Gaki 9 selects the appended annual item, and values below 1 select the first term.
            ' Any other value maps to index G_Gaki − 1, so G_Gaki 2 selects index 1.
            cmbGaki.SelectedIndex = cmbGaki.Items.Count - 1
        Else
            If G_Gaki < 1 Then
                cmbGaki.SelectedIndex = 0
            Else
                cmbGaki.SelectedIndex = G_Gaki - 1
            End If
        End If

    End Sub

End Class
