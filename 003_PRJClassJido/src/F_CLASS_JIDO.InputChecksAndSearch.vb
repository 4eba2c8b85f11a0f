' Validates and loads the pupil roster grid. ModuleInitialize runs first: it lays out the form for
' new or update mode and builds one CL controller per accessible class in DIC_C_CL. It also finds
' the previous-year and current-year database files. ProcSearch then fills FpSpread1_Sheet1 from
' the controller selected by _ClassId. Cell edits go through CheckFpSpread, which calls per-column
' checks that show one message and return False at the first broken rule, while checkInputExecute
' applies the same checks to every data row; the *Value variants apply the same rules to plain
' strings without any message.
Option Explicit On

Imports ComClass
Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.MS
Imports ComTeacher

Partial Public Class F_CLASS_JIDO
    Inherits ComControl.ComHimaFormC

    '----------------------------------------------------
    '画面独自定数
    '----------------------------------------------------
    Private Const intMaxLen48 As Integer = 48 '児童名(フリガナ）の最大バイト数

    '----------------------------------------------------
    '画面独自変数
    '----------------------------------------------------
    Private _TitleName As String    'タイトル
    '変更モードフラグ（True:変更 False:新規）
    Private _UpdMode As Boolean

    'クラスコントローラ－
    Private DIC_C_CL As Dictionary(Of String, CL)

    ''' <summary>
    ''' Key into DIC_C_CL for the class shown in the grid. ModuleInitialize takes it from
    ''' cmbKumiEx's selected value, and ProcSearch reads it to pick the controller to display.
    ''' </summary>
    Private _ClassId As String '現在編集中のクラスID
    Private _TmpJidoId As Integer

    ''' <summary>
    ''' ModuleInitialize overwrites this with the S01 value saved for this form, but only when that
    ''' value is non-empty. ControlFName runs right after so the controls reflect it.
    ''' </summary>
    Private _FNameMode As String

    '前年度DBのパス
    Private _ZenDBPass As String
    '今年度DBのパス
    Private _NowDBPass As String
    '全校管理DBのパス
    Private _AllDBPass As String

    '項目位置
    Private ReadOnly ROW_Title As Integer '明細のタイトル行


    ''' <summary>
    ''' Column indices into FpSpread1_Sheet1. Every check and fill routine here addresses cells
    ''' through these, so they must match the sheet layout.
    ''' </summary>
    Private ReadOnly COL_SyusekiNo As Integer
    Private ReadOnly COL_Name As Integer
    Private ReadOnly COL_FName As Integer
    Private ReadOnly COL_Sex As Integer
    Private ReadOnly COL_TenFlg As Integer

    '児童ID
    Private ReadOnly COL_JidoId As Integer

    ''' <summary>
    ''' ModuleInitialize assigns G_TC to C_TC, and the Security value read through it sets the mask
    ''' checkbox's initial state.
    ''' </summary>
    Private _MB As New MeiboCreatror

    'FPデータを保持するもの
    Private WithEvents FpSpread1DataModel As FarPoint.Win.Spread.Model.DefaultSheetDataModel

    Friend WithEvents FpSpread1 As ComSpread.ComSpread
    Friend WithEvents FpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmbKumiEx As ComControl.ComClassicComboBox
    Friend WithEvents cmbNenEx As ComControl.ComClassicComboBox
    Friend WithEvents pnlHenko As System.Windows.Forms.Panel
    Friend WithEvents chkNiniHanei2 As ComControl.ComCheckBox
    Friend WithEvents pnlNew As System.Windows.Forms.Panel
    Friend WithEvents tabCtrl As System.Windows.Forms.TabControl
    Friend WithEvents lblVersion1 As System.Windows.Forms.Label
    Friend WithEvents rdbNendoNow As System.Windows.Forms.RadioButton
    Friend WithEvents rdbNendoZen As System.Windows.Forms.RadioButton
    Friend WithEvents lblVersion2 As System.Windows.Forms.Label
    Friend WithEvents btnClear As ComControl.ComHimaButton
    Friend WithEvents chkNiniHanei1 As ComControl.ComCheckBox
    Friend WithEvents btnManagement1 As ComControl.ComHimaButton
    Friend WithEvents chkMaskFlg As ComControl.ComCheckBox
    Friend WithEvents lblMask2 As System.Windows.Forms.Label
    Friend WithEvents lblMask1 As System.Windows.Forms.Label

    Private Sub tabCtrl_DrawItem(sender As Object, e As DrawItemEventArgs) Handles tabCtrl.DrawItem

        Dim tab As TabControl = CType(sender, TabControl)
        'タブの見出しのテキストを取得する
        Dim txt As String = tab.TabPages(e.Index).Text

        '背景色と文字色を決定する
        Dim fore As Brush
        Dim back As Brush
        ' The selected tab gets a light custom background and the others use the shared Gainsboro
        ' brush. This drawing only happens because ModuleInitialize sets DrawMode to
        ' OwnerDrawFixed.
        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            'ドロップダウンボタンの色と同じニュアンスを持たせる
            fore = Brushes.Black
            back = New SolidBrush(Color.FromArgb(250, 250, 240))
        Else
            fore = Brushes.Black
            back = Brushes.Gainsboro
        End If

        '文字を描画するときの設定をする
        Dim sf As New StringFormat()
        ' Centers the caption both horizontally and vertically within the tab bounds.
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        '描画する
        e.Graphics.FillRectangle(back, e.Bounds)
        e.Graphics.DrawString(txt, e.Font, fore, e.Bounds, sf)
        sf.Dispose()
        ' Gainsboro is a shared system brush and must not be disposed. Only the SolidBrush created
        ' for the selected tab is owned here, so only that one is released.
        If back IsNot Brushes.Gainsboro Then
            back.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' FpSpread1の内容チェック
    ''' </summary>
    ''' <param name="intRow"></param>
    ''' <param name="intCol"></param>
    ''' <returns></returns>
    Private Function CheckFpSpread(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        Dim retBln As Boolean

        ' Dispatches on the edited column. Columns without a rule, such as COL_TenFlg or
        ' COL_JidoId, pass with True.
        Select Case intCol
            Case Me.COL_SyusekiNo
                retBln = checkSyusekiNo(intRow, intCol)
            Case COL_Name
                ' When the name is cleared, the furigana, sex and flag cells are blanked before
                ' validating, so a row never keeps details without a name.
                Dim strVal As String = Me.FpSpread1_Sheet1.Cells(intRow, COL_Name).Text
                If String.IsNullOrEmpty(strVal) = True Then
                    'セル単位でクリアした場合、附随する項目も空にする
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_FName).Value = String.Empty
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_Sex).Value = String.Empty
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_TenFlg).Value = False
                End If
                retBln = checkName(intRow, intCol)
            Case COL_FName
                ' This tests the name cell, not the edited one. So on a row with no name, furigana
                ' or sex just entered is cleared and then validated as empty.
                Dim strVal As String = Me.FpSpread1_Sheet1.Cells(intRow, COL_Name).Text
                If String.IsNullOrEmpty(strVal) = True Then
                    'セル単位でクリアした場合、附随する項目も空にする
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_FName).Value = String.Empty
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_Sex).Value = String.Empty
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_TenFlg).Value = False
                End If
                retBln = checkFName(intRow, intCol)
            Case COL_Sex
                Dim strVal As String = Me.FpSpread1_Sheet1.Cells(intRow, COL_Name).Text
                If String.IsNullOrEmpty(strVal) = True Then
                    'セル単位でクリアした場合、附随する項目も空にする
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_FName).Value = String.Empty
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_Sex).Value = String.Empty
                    Me.FpSpread1_Sheet1.Cells(intRow, COL_TenFlg).Value = False
                End If
                retBln = checkSex(intRow, intCol)
            Case Else
                retBln = True
        End Select

        Return retBln
    End Function

    ''' <summary>
    ''' 任意番号のチェック
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="intCol">列番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkSyusekiNo(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        ' Three checks run in order, each showing its own message and returning False: required
        ' when the row has a name, digits only, then the range 1 to 99. A row with neither a name
        ' nor a number passes.
        Dim retBln As Boolean = True
        Dim SyusekiNo As String = Me.FpSpread1_Sheet1.Cells(intRow, intCol).Text
        Dim Name As String = Me.FpSpread1_Sheet1.Cells(intRow, COL_Name).Text

        '任意の番号、空は許可
        If String.IsNullOrEmpty(Name) = False AndAlso _
                String.IsNullOrEmpty(SyusekiNo) Then
            '任意番号は必須入力です。 
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.必須入力, "任意番号")
            Return False
        End If

        '数字以外の文字
        If String.IsNullOrEmpty(SyusekiNo) = False Then
            ' The digits-only pattern rejects signs, spaces and decimals, such as "-3" or "1.5",
            ' before any parsing.
            If System.Text.RegularExpressions.Regex.IsMatch(SyusekiNo, "^[0-9]+$") = False Then
                '任意番号は整数で入力してください。
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.数値のみ)
                Return False
            End If
        End If

        If String.IsNullOrEmpty(SyusekiNo) = False Then
            Dim intNo As Integer
            ' Leading zeros are accepted: "007" parses to 7 and passes, while "0" or "100" fails
            ' the range. A digit string too long for Integer fails TryParse and gets the same
            ' range message.
            If Not Integer.TryParse(SyusekiNo, intNo) OrElse intNo < 1 OrElse intNo > 99 Then
                '任意番号は「1」から「99」の範囲で入力してください。
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.指定範囲属性エラー, "任意番号")
                Return False
            End If
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 任意番号のチェック
    ''' </summary>
    ''' <param name="SyusekiNo">任意番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkSyusekiNoValue(ByVal SyusekiNo As String) As Boolean
        ' Applies only the digits-only rule, with no message. Unlike checkSyusekiNo it neither
        ' requires a value nor enforces 1 to 99, so "0" or "500" returns True.
        Dim retBln As Boolean = True

        '数字以外の文字
        If String.IsNullOrEmpty(SyusekiNo) = False Then
            If System.Text.RegularExpressions.Regex.IsMatch(SyusekiNo, "^[0-9]+$") = False Then
                Return False
            End If
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 児童名のチェック
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="intCol">列番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkName(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        ' Runs the byte-length, forbidden-character and leading/trailing blank checks in that
        ' order. The first failure shows its message and returns False.
        Dim retBln As Boolean = True
        Dim Name As String = Me.FpSpread1_Sheet1.Cells(intRow, intCol).Text

        '１．バイト数チェック
        If clsUtil.LenB(Name) > intMaxLen40 Then
            '入力値のバイト数が不正です。\n全角２０文字、または半角４０文字以内で入力してください。
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.バイト数超過エラー, "全角２０文字、または半角４０")
            Return False
        End If

        '文字列チェック
        If Not clsUtil.CheckNotString(Name) Then
            '使用できない文字が入力されています。
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.使用できない文字)
            Return False
        End If
        '文字列の先頭末尾の空白チェック
        If Not clsUtil.CheckFirstLastSingle(Name) Then
            '先頭または末尾に'*'以外の空白文字があるため入力できません。
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.禁止先頭末尾, "児童名の最初と最後の文字に")
            Return False
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 児童名のチェック
    ''' </summary>
    ''' <param name="Name">児童名</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkNameValue(ByVal Name As String) As Boolean
        ' Message-free twin of checkName, with the same rules in the same order, for values not
        ' read from a grid cell.
        Dim retBln As Boolean = True

        '１．バイト数チェック
        If clsUtil.LenB(Name) > intMaxLen40 Then
            Return False
        End If

        '文字列チェック
        If Not clsUtil.CheckNotString(Name) Then
            Return False
        End If
        '文字列の先頭末尾の空白チェック
        If Not clsUtil.CheckFirstLastSingle(Name) Then
            Return False
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 児童名(フリガナ）のチェック
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="intCol">列番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkFName(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        ' Furigana is limited only by length: at most intMaxLen48 bytes as counted by
        ' clsUtil.LenB, which the message pairs with 24 full-width or 48 half-width characters. No
        ' character or blank checks apply here, unlike the name.
        Dim retBln As Boolean = True
        Dim FName As String = Me.FpSpread1_Sheet1.Cells(intRow, intCol).Text

        '１．バイト数チェック
        If clsUtil.LenB(FName) > intMaxLen48 Then
            ' 「フリガナ」入力値のバイト数が不正です。\n全角２４文字、または半角４８
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.バイト数超過エラー, "全角２４文字、または半角４８")
            Return False
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 児童名(フリガナ）のチェック
    ''' </summary>
    ''' <param name="FName">児童名(フリガナ）</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkFNameValue(ByVal FName As String) As Boolean
        ' Same 48-byte limit as checkFName, without the message.
        Dim retBln As Boolean = True

        '１．バイト数チェック
        If clsUtil.LenB(FName) > intMaxLen48 Then
            Return False
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 性別チェック
    ''' </summary>
    ''' <param name="intRow">行番号</param>
    ''' <param name="intCol">列番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkSex(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        ' Accepts an empty cell, or Text equal to one of the two display names clsUtil.GetSexName
        ' returns for the male and female IDs. Anything else shows the required-input message with
        ' the allowed values.
        Dim retBln As Boolean = True
        Dim strVal As String = Me.FpSpread1_Sheet1.Cells(intRow, intCol).Text

        '空はOK
        If String.IsNullOrEmpty(strVal) Then
            Return True
        End If

        '１．「男」「女」以外入力エラー
        If strVal <> clsUtil.GetSexName(clsCst.性別.男.ToID) AndAlso strVal <> clsUtil.GetSexName(clsCst.性別.女.ToID) Then
            'メッセージ種別
            '「男」か「女」で入力してください。
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.必須入力, "「男」か「女」")
            Return False
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 性別チェック
    ''' </summary>
    ''' <param name="Sex">性別</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkSexValue(ByVal Sex As String) As Boolean
        ' Same rule as checkSex applied to a plain string, with no message.
        Dim retBln As Boolean = True

        '空はOK
        If String.IsNullOrEmpty(Sex) Then
            Return True
        End If

        '１．「男」「女」以外入力エラー
        If Sex <> clsUtil.GetSexName(clsCst.性別.男.ToID) AndAlso Sex <> clsUtil.GetSexName(clsCst.性別.女.ToID) Then
            Return False
        End If

        Return retBln
    End Function

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function checkInputExecute() As Boolean
        '任意番号を反映する場合
        Dim blnSyusekiNo As Boolean = GetNiniHanei()

        '入力行のチェック
        For i As Integer = ROW_Title + 1 To Me.FpSpread1_Sheet1.RowCount - 1

            '児童名の取得
            Dim strName As String = CStr(Me.FpSpread1_Sheet1.Cells(i, Me.COL_Name).Value)

            '児童名が空のものは、その行の全ての情報を空にする
            If String.IsNullOrEmpty(strName) Then
                ' Rows with no name are blanked before their checks, so the later checks run
                ' against the blanked values. The name is read via Value, and an unset cell counts
                ' as empty for IsNullOrEmpty.
                Me.FpSpread1_Sheet1.Cells(i, Me.COL_FName).Value = String.Empty
                Me.FpSpread1_Sheet1.Cells(i, Me.COL_Sex).Value = String.Empty
                Me.FpSpread1_Sheet1.Cells(i, Me.COL_TenFlg).Value = False
            End If
            '任意番号のチェック
            If blnSyusekiNo AndAlso Me.checkSyusekiNo(i, Me.COL_SyusekiNo) = False Then

                ' Validation stops at the first failing row and column. The bad cell becomes
                ' active and the grid takes focus, and later rows are not checked. The number
                ' check runs only when GetNiniHanei says the number is applied.
                Me.FpSpread1_Sheet1.SetActiveCell(i, Me.COL_SyusekiNo) '該当セルをACTIVE
                Me.FpSpread1.Focus()
                Return False
            End If
            '児童名のチェック 
            If Me.checkName(i, Me.COL_Name) = False Then
                Me.FpSpread1_Sheet1.SetActiveCell(i, Me.COL_Name) '該当セルをACTIVE
                Me.FpSpread1.Focus()
                Return False
            End If

            'フリガナ文字列チェック
            If Me.checkFName(i, Me.COL_FName) = False Then
                Me.FpSpread1_Sheet1.SetActiveCell(i, Me.COL_FName) '該当セルをACTIVE
                Me.FpSpread1.Focus()
                Return False
            End If

            '性別のチェック
            If Me.checkSex(i, Me.COL_Sex) = False Then
                Me.FpSpread1_Sheet1.SetActiveCell(i, Me.COL_Sex) '該当セルをACTIVE
                Me.FpSpread1.Focus()
                Return False
            End If

        Next

        ' Reached only when every row from ROW_Title + 1 to the last row passed all applicable
        ' checks.
        Return True

    End Function

    ''' <summary>
    ''' Prepares the form before searching: mode-dependent layout, the class controller dictionary,
    ''' saved settings, mask state, the year and class combos, and the database paths. ProcSearch
    ''' depends on DIC_C_CL and _ClassId prepared here.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()

        Dim strKumi As String

        Title = _TitleName

        '新規時
        If _UpdMode = False Then
            ' New mode shows the new-entry panel and clear button, disables the Excel button and
            ' moves the mask controls into the footer. Update mode reverses each of these.
            Me.pnlNew.Visible = True
            Me.pnlHenko.Visible = False
            Me.btnClear.Visible = True  '空行クリア
            Me.EXCELボタン = False  'エクセルボタンは使えない
            Me.chkMaskFlg.Location = New Point(585, 274)    'マスク確認チェックボックスの位置（フッター内に移動）
            Me.lblMask1.Location = New Point(562, 255)    'マスク確認ラベルの位置（フッター内に移動）
            Me.lblMask2.Location = New Point(583, 295)    'マスク確認ラベルの位置（フッター内に移動）
            Me.btnClose.ImageName = "B_登録"

        Else
            Me.pnlNew.Visible = False
            Me.pnlHenko.Visible = True
            Me.btnClear.Visible = False  '空行クリア
            Me.EXCELボタン = True  'エクセルボタンは使える
            Me.chkMaskFlg.Location = New Point(585, 486)    'マスク確認チェックボックスの位置（フッター内ではなく独立して地位真へ戻す）
            Me.lblMask1.Location = New Point(562, 464)    'マスク確認ラベルの位置（フッター内ではなく独立して地位真へ戻す）
            Me.lblMask2.Location = New Point(583, 510)    'マスク確認ラベルの位置（フッター内ではなく独立して地位真へ戻す）
            Me.btnClose.ImageName = "登録して戻る"
        End If

        Me.chkMaskFlg.Visible = True

        Me.tabCtrl.DrawMode = TabDrawMode.OwnerDrawFixed

        ' The management button shows only for the 先生 teacher kind, and is hidden again in new
        ' mode, so it appears only in update mode for that kind.
        Me.btnManagement1.Visible = (G_TeacherKbn = clsCst.先生区分.先生.ToID)
        '登録モード
        If _UpdMode = False Then
            Me.btnManagement1.Visible = False
        End If

        CreateComboBox()


        _TmpJidoId = 1

        ' Read right after CreateComboBox and again after SetKumiCombo refills the class combo.
        ' The final value therefore reflects the combo's contents after the year is chosen.
        _ClassId = CStr(Me.cmbKumiEx.SelectedValue)
        DIC_C_CL = New Dictionary(Of String, CL)

        '担任持ちクラスと担外クラスを読み込んでおく
        strKumi = String.Empty
        ' Chooses which class kind to load: homeroom classes for a teacher, grade classes for a
        ' manager. Any other kind leaves strKumi empty and passes it to FindList as is.
        Select Case G_TeacherKbn
            Case clsCst.先生区分.先生.ToID
                strKumi = clsCst.クラス区分.担任.ToID
            Case clsCst.先生区分.管理.ToID
                strKumi = clsCst.クラス区分.学年.ToID
        End Select

        Dim blnNenFlg As Boolean = False
        ' The connection is opened for building the controllers and closed in Finally, even if a
        ' constructor throws. Dictionary.Add throws on a repeated ClassId, so FindList must return
        ' each class only once.
        Try
            G_DB.Connect()

            For Each tc_class In G_TC.L_TC_CLASS.FindList(G_TeacherKbn, strKumi)

                ' Records whether any loaded class belongs to G_Nen, so the year combo is moved to
                ' G_Nen only when that year has a class.
                If G_Nen = tc_class.Nen Then
                    blnNenFlg = True
                End If
                'クラスコントローラー
                DIC_C_CL.Add(tc_class.ClassId, New CL(G_DB, G_SY, G_TC, C_TCN, G_TeacherId, tc_class.ClassId, clsCst.メニューNO.名簿マスタメンテナンス))

            Next
        Finally
            G_DB.DisConnect(True)
        End Try

        '保存されている設定値を初期値とする
        Dim data = G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        ' A saved value overrides _FNameMode only when it is non-empty; otherwise the field keeps
        ' its prior value.
        If Not String.IsNullOrEmpty(data.S01) Then
            _FNameMode = data.S01
        End If

        '画面コントロールにフリガナ利用・不使用などの調整を行う
        ControlFName()

        _MB.C_TC = G_TC

        ' chkMaskFlg was made visible above, so this block always runs. A Security value of 1
        ' checks the box, and any other value clears it.
        If Me.chkMaskFlg.Visible Then
            'DBからマスクの状態を確認セキュリティー設定1をマスクなしにする
            If _MB.C_TC.D_TC_INFO.Security = 1 Then
                Me.chkMaskFlg.Checked = True
            Else
                Me.chkMaskFlg.Checked = False
            End If
        End If

        If blnNenFlg Then
            Me.cmbNenEx.SelectedValue = G_Nen
        End If

        Select Case G_TeacherKbn
            Case clsCst.先生区分.先生.ToID
                ' Refills the class combo for the selected year, using the same class kind as the
                ' controller load above.
                G_TC.SetKumiCombo(clsCst.クラス区分.担任.ToID, Me.cmbNenEx.SelectedValue, Me.cmbKumiEx)
            Case clsCst.先生区分.管理.ToID
                G_TC.SetKumiCombo(clsCst.クラス区分.学年.ToID, Me.cmbNenEx.SelectedValue, Me.cmbKumiEx)
        End Select


        '変更で呼ばれた場合
        If _UpdMode = True Then
            ' In update mode the class in G_ClassId is preselected. If it is not among the combo's
            ' items, SelectedValue stays Nothing and the first class is chosen instead.
            If String.IsNullOrEmpty(G_ClassId) = False Then
                Me.cmbKumiEx.SelectedValue = G_ClassId
                If Me.cmbKumiEx.SelectedValue Is Nothing Then
                    Me.cmbKumiEx.SelectedIndex = 0
                End If
            End If
        End If
        _ClassId = CStr(Me.cmbKumiEx.SelectedValue)

        ' Captions name the year before G_Nendo and G_Nendo itself, so a G_Nendo of N shows N-1
        ' and N.
        Dim strLabel As String = "ひまわり先生" & CStr(G_Nendo - 1) & "・" & CStr(G_Nendo) & "から名簿を読み込む"
        Me.lblVersion1.Text = strLabel
        Me.lblVersion2.Text = "ひまわり先生" & CStr(G_Nendo - 1) & "・" & CStr(G_Nendo)

        Me.rdbNendoZen.Text = CStr(G_Nendo - 1) & "年度"
        Me.rdbNendoNow.Text = CStr(G_Nendo) & "年度"

        Dim strZenPassC As String = "C:\Program Files\"

        Dim strZenPassX As String = "C:\Program Files (x86)\"


        ' Builds the previous year's database path in the install folder. Years before 2016 keep
        ' the file in a data subfolder and later years in DB. For example, G_Nendo 2016 looks for
        ' 2015Data.sdf under data, while G_Nendo 2018 looks for 2017Data.sdf under DB.
        If G_Nendo - 1 < 2016 Then
            strZenPassC = strZenPassC & "ひまわり先生" & CStr(G_Nendo - 1) & "\data\" & CStr(G_Nendo - 1) & "Data.sdf"
            strZenPassX = strZenPassX & "ひまわり先生" & CStr(G_Nendo - 1) & "\data\" & CStr(G_Nendo - 1) & "Data.sdf"
        Else
            strZenPassC = strZenPassC & "ひまわり先生" & CStr(G_Nendo - 1) & "\DB\" & CStr(G_Nendo - 1) & "Data.sdf"
            strZenPassX = strZenPassX & "ひまわり先生" & CStr(G_Nendo - 1) & "\DB\" & CStr(G_Nendo - 1) & "Data.sdf"
        End If


        ' The Program Files location is tried before the x86 one. If neither file exists,
        ' _ZenDBPass is left unchanged.
        If System.IO.File.Exists(strZenPassC) Then
            _ZenDBPass = strZenPassC
        ElseIf System.IO.File.Exists(strZenPassX) Then
            _ZenDBPass = strZenPassX
        End If


        ' The current year's database is the LAN path when Path.P_LanDBFlg is set, otherwise the
        ' local one. ControlNowZen runs only after both paths are known.
        If Path.P_LanDBFlg Then
            _NowDBPass = Path.P_LanDBPass
        Else
            _NowDBPass = Path.P_DBPass
        End If

        ControlNowZen()
    End Sub

    Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
        Try
            ' _LoadFlag stays True for the whole reload and is reset in Finally, even when filling
            ' throws.
            _LoadFlag = True
            ResetSpread()

            '任意番号反映
            If _UpdMode = False Then
                ' Restores the number-apply checkbox for the current mode from the stored
                ' NiniHanei flag, where 1 means checked. ControlNiniHanei then adjusts the related
                ' controls.
                Me.chkNiniHanei1.Checked = G_TC.D_TC_INFO.NiniHanei = 1
            Else
                Me.chkNiniHanei2.Checked = G_TC.D_TC_INFO.NiniHanei = 1
            End If
            Me.ControlNiniHanei()

            ' The grid is filled only when the selected class has a controller and that class is
            ' not marked deleted. Otherwise the grid stays reset and focus goes to the year combo.
            If DIC_C_CL.ContainsKey(_ClassId) AndAlso
                Me.DIC_C_CL.Item(_ClassId).DelFlg <> 1 Then

                'データがある場合
                '全行表示
                For i As Integer = ROW_Title + 1 To Me.FpSpread1_Sheet1.RowCount - 1
                    Me.FpSpread1_Sheet1.Rows(i).Visible = True '表示
                Next

                '初期表示
                Dim blnDat As Boolean = False
                ' This only asks whether at least one undeleted pupil exists. The fill loop below
                ' then writes every undeleted record in the list.
                For Each d_jd_base As JD_BASE In Me.DIC_C_CL.Item(_ClassId).L_JD_BASE.LIST
                    '削除は表示対象外(削除順にソートされている)
                    If d_jd_base.DelFlg <> 1 Then
                        blnDat = True
                        Exit For
                    End If
                Next
                '名簿No
                For i As Integer = ROW_Title + 1 To Me.FpSpread1_Sheet1.RowCount - 1
                    ' Every data row first gets a sequential number, with row ROW_Title + 1
                    ' showing 1. Rows without a pupil keep that number, and rows with a pupil are
                    ' overwritten below.
                    Me.FpSpread1_Sheet1.Cells(i, Me.COL_SyusekiNo).Value = (i - ROW_Title).ToString
                Next

                If Not blnDat Then
                    '表示するデータはありません。
                Else

                    For Each d_jd_base As JD_BASE In Me.DIC_C_CL.Item(_ClassId).L_JD_BASE.LIST
                        ' Deleted pupils are skipped, so their rows keep the default number and
                        ' blank cells.
                        If d_jd_base.DelFlg = 1 Then
                            Continue For
                        End If

                        ' Each pupil's row comes from its MeiboNo offset by ROW_Title, not from
                        ' its position in the list. The order of L_JD_BASE therefore does not
                        ' affect placement.
                        Dim intRow As Integer = d_jd_base.MeiboNo - ROW_Title
                        ' Stored values are converted for display: the number via gfncEmptyCnvInt,
                        ' the sex code to its display name, and TenFlg to a checkbox value that is
                        ' True only when it converts to 1. JidoId goes into its own column so the
                        ' row stays linked to its record.
                        Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_SyusekiNo).Value = clsUtil.gfncEmptyCnvInt(d_jd_base.SyusekiNoSave)
                        Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_Name).Value = d_jd_base.Name
                        Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_FName).Value = d_jd_base.FName
                        Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_Sex).Value = clsUtil.GetSexName(d_jd_base.Sex)
                        Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_TenFlg).Value = (clsUtil.gfncEmptyCnvInt(d_jd_base.TenFlg) = 1)
                        Me.FpSpread1_Sheet1.Cells(intRow, Me.COL_JidoId).Value = d_jd_base.JidoId
                    Next


                End If
                Me.FpSpread1.CustomSetLeftTopCell(True)
                Me.FpSpread1.Focus()

            Else
                Me.cmbNenEx.Focus()
            End If
            ' The data model is captured after filling, in both branches, so it refers to the
            ' sheet's current data.
            Me.FpSpread1DataModel = CType(Me.FpSpread1_Sheet1.Models.Data, FarPoint.Win.Spread.Model.DefaultSheetDataModel)

        Finally
            _LoadFlag = False
        End Try

    End Sub

End Class
