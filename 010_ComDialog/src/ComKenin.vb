' A settings dialog that shows a stamp count and five stamp label texts for the chosen print mode
' and saves them on F9. Form_Load runs ProcInit, which picks the icon and title from _ExecMode,
' lays out the panels, fills the combo box and loads the record keyed "Kenin" or "KeninSido" from
' the shared print-default list. OnOkButton calls ProcExecute, which first copies the controls
' into that record through SetTC_PRINT_DEFAULT and then saves the list in one transaction.
' ExecMode and PrintMode must be set before the form loads, because ProcInit reads them only then.
Imports ComDB
Imports ComShare
Imports ComTeacher

Public Class ComKenin
    Inherits ComControl.ComHimaSubFormA

    '起動モード(印刷、Excel）
    Enum 起動モード
        印刷
        Excel
        ' The callers name the modes as below; each is one of the modes above under another name.
        Print = 印刷
        印刷する = 印刷
        エクセル = Excel
        出力 = Excel
    End Enum

    Enum 印刷モード
        通知表
        指導要録
        ' The callers name the modes as below; 通知表 keeps its settings under "Kenin", 指導要録
        ' under "KeninSido".
        歩み = 通知表
        AYUMI = 通知表
        所見一覧 = 通知表
        所見 = 指導要録
        SIDO = 指導要録
    End Enum

    ''' <summary>
    ''' With no caller settings, the dialog opens as 印刷 with 通知表.
    ''' </summary>
    Private _ExecMode As 起動モード = 起動モード.印刷
    Private _PrintMode As 印刷モード = 印刷モード.通知表

    Public WriteOnly Property ExecMode() As 起動モード
        Set(value As 起動モード)
            _ExecMode = value
        End Set
    End Property

    Public WriteOnly Property PrintMode() As 印刷モード
        Set(value As 印刷モード)
            _PrintMode = value
        End Set
    End Property

    ''' <summary>
    ''' P_校務支援行動の記録 adds the panel of ten item texts kept under "F_PrintSetteiKodo"; P_C4 is read
    ''' only when that flag is true, and then hides the stamp panel.
    ''' </summary>
    Public Property P_校務支援行動の記録 As Boolean = False
    Public Property P_C4 As Boolean = False

    '初期処理済フラグ
    Dim _LoadFlg As Boolean = False

    'ワークテーブル
    Dim _TC_PRINT_DEFAULT As TC_PRINT_DEFAULT = Nothing

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' The flag is true only while ProcInit runs, and Finally clears it even if ProcInit
            ' throws.
            _LoadFlg = True
            '初期処理
            Call Me.ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

    ''' <summary>
    ''' [F9 実行]処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        '[F9 実行]処理
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 画面初期処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()

        Select Case _ExecMode
            Case 起動モード.印刷
                Me.IconImage = "アイコン_印刷"
                Me.TitleString = "印刷の設定"

            Case 起動モード.Excel
                Me.IconImage = "アイコン_Excel出力"
                Me.TitleString = "出力の設定"
        End Select

        If P_校務支援行動の記録 Then
            If P_C4 Then
                pnlKenin.Visible = False
                ArrangeControlEx(Me.TitleHeight + 10, pnlKodo, 20, pnlBottom, 0)
            Else
                ArrangeControlEx(Me.TitleHeight + 10, pnlKenin, 10, pnlKodo, 20, pnlBottom, 0)
            End If
            Dim tcPrintKodoSet = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("F_PrintSetteiKodo")
            ' An empty TeacherId is taken to mean no saved record: the ten default item names are
            ' filled in and the record is added to the shared list.
            If String.IsNullOrEmpty(tcPrintKodoSet.TeacherId) Then
                tcPrintKodoSet.TeacherId = GL.clsGlobal.G_TeacherId
                tcPrintKodoSet.Title = "F_PrintSetteiKodo"
                tcPrintKodoSet.S01 = "基本的な生活習慣"
                tcPrintKodoSet.S02 = "健康・体力の向上"
                tcPrintKodoSet.S03 = "自主・自律"
                tcPrintKodoSet.S04 = "責任感"
                tcPrintKodoSet.S05 = "創意工夫"
                tcPrintKodoSet.S06 = "思いやり・協力"
                tcPrintKodoSet.S07 = "生命尊重・自然愛護"
                tcPrintKodoSet.S08 = "勤労・奉仕"
                tcPrintKodoSet.S09 = "公正・公平"
                tcPrintKodoSet.S10 = "公共心・公徳心"
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.LIST.Add(tcPrintKodoSet)
            End If
            Dim i As Integer = 1
            ' i runs from 1 to 10, so txtKodo1 shows Value(1) and txtKodo10 shows Value(10).
            For Each ctrl In {txtKodo1, txtKodo2, txtKodo3, txtKodo4, txtKodo5, txtKodo6, txtKodo7, txtKodo8, txtKodo9, txtKodo10}
                ctrl.Text = tcPrintKodoSet.Value(i)
                i += 1
            Next
        Else
            ArrangeControlEx(Me.TitleHeight + 10, pnlKenin, 20, pnlBottom, 0)
            pnlKodo.Visible = False
        End If

        '検印の取得
        CreateComboBox()

        ' Every alias in 印刷モード equals one of the two base values, so each mode reaches one of
        ' these branches.
        Select Case _PrintMode
            Case 印刷モード.通知表
                _TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("Kenin")
            Case 印刷モード.指導要録
                _TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("KeninSido")
        End Select

        '初期書式
        If Not String.IsNullOrEmpty(_TC_PRINT_DEFAULT.S01) Then
            '検印数(検印なし) "0", (１つ30ピクセル/1cm)
            cmbKenin.SelectedValue = _TC_PRINT_DEFAULT.S01
        End If
        ' The five labels are always loaded, while S01 picks the combo item only when it is
        ' non-empty; otherwise index 0 from CreateComboBox stays selected.
        txtKenin1.Text = _TC_PRINT_DEFAULT.S02
        txtKenin2.Text = _TC_PRINT_DEFAULT.S03
        txtKenin3.Text = _TC_PRINT_DEFAULT.S04
        txtKenin4.Text = _TC_PRINT_DEFAULT.S05
        txtKenin5.Text = _TC_PRINT_DEFAULT.S06
        cmbKenin.Focus()

    End Sub

    ''' <summary>
    ''' 設定の保存処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        ' プロパティに保存
        Call SetTC_PRINT_DEFAULT()

        ' Connect sits outside the inner Try, so a failed connect skips the rollback, but Finally
        ' still disconnects.
        Try

            DBGlobal.G_DB.Connect()
            Try
                ' トランザクション開始
                DBGlobal.G_DB.BeginTransaction()

                ' The list already holds the edits that SetTC_PRINT_DEFAULT made before the
                ' connection was opened.
                DBGlobal.G_TC.L_TC_PRINT_DEFAULT.updateM_PRINT_DEFAULT()

                ' コミット
                DBGlobal.G_DB.Commit()

                Return True

            Catch ee As Exception
                ' ロールバック 
                DBGlobal.G_DB.RollBack()
                ' The error is rethrown after the rollback, so True is returned only after a
                ' commit; the edited values remain in memory either way.
                Throw
            End Try
        Finally
            ' 切断
            DBGlobal.G_DB.DisConnect(True)
        End Try

    End Function

    ''' <summary>
    ''' 検印数コンボボックス作成処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateComboBox()

        '検印数の取得
        DBGlobal.G_SY.SetKeninCombo(cmbKenin)
        ' Index 0 is the default choice whenever no saved S01 overrides it.
        cmbKenin.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' 書式・出力の設定のプロパティ設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTC_PRINT_DEFAULT()

        ' The Title is set again from _PrintMode, so the record is saved under the same key it was
        ' loaded from.
        _TC_PRINT_DEFAULT.TeacherId = GL.clsGlobal.G_TeacherId
        Select Case _PrintMode
            Case 印刷モード.通知表
                _TC_PRINT_DEFAULT.Title = "Kenin"
            Case 印刷モード.指導要録
                _TC_PRINT_DEFAULT.Title = "KeninSido"
        End Select

        ' If no item is selected, SelectedValue is Nothing and S01 becomes Nothing.
        _TC_PRINT_DEFAULT.S01 = CType(cmbKenin.SelectedValue, String)
        _TC_PRINT_DEFAULT.S02 = txtKenin1.Text
        _TC_PRINT_DEFAULT.S03 = txtKenin2.Text
        _TC_PRINT_DEFAULT.S04 = txtKenin3.Text
        _TC_PRINT_DEFAULT.S05 = txtKenin4.Text
        _TC_PRINT_DEFAULT.S06 = txtKenin5.Text
        'Dictionaryにセット
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(_TC_PRINT_DEFAULT)

        ' No SetData call follows for this record; the texts go straight into the object that
        ' FindData returned, in the same order 1 to 10 as in ProcInit.
        If P_校務支援行動の記録 Then
            Dim tcPrintKodoSet = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("F_PrintSetteiKodo")
            Dim i As Integer = 1
            For Each ctrl In {txtKodo1, txtKodo2, txtKodo3, txtKodo4, txtKodo5, txtKodo6, txtKodo7, txtKodo8, txtKodo9, txtKodo10}
                tcPrintKodoSet.Value(i) = ctrl.Text
                i += 1
            Next
        End If
    End Sub
End Class
