'=========================================================================================
'
'　　　　　　   【　Ｆ＿ＣＬＡＳＳ　】
'
'=========================================================================================
Option Explicit On

Imports ComDB
Imports ComDB.clsDBComFunc
Imports ComDB.DBGlobal

Imports ComSpread.SpreadCom.ComSpreadEv

Imports ComFunc
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Imports ComTeacher
Imports ComShare
Imports ComShare.GL
Imports ComShare.CS
Imports ComShare.MS
Imports ComShare.MS.clsMsg

Partial Public Class F_CLASS
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Event handlers and input checks for a form that sets up classes, with a single-entry mode (a
    ''' grade combo and a class-name text box) and a spreadsheet mode (one check column per grade
    ''' 1–6 and class rows ROW_CLASS_1 to ROW_CLASS_8). Form load sets _LoadFlg while ProcInit runs,
    ''' so the grade checkbox and single/multi radio handlers ignore events raised during setup.
    ''' After setup, those handlers pass control to ControlNen and ControlPanel. checkInputExecute
    ''' opens G_DB and checks the term system, then the grade and class inputs for the active mode.
    ''' It disconnects on every exit path. _UpdMode picks which existence query the class-name
    ''' checks run.
    ''' </summary>
    Private WithEvents txtKumi As ComControl.ComEdit

#Region "Property"
    '共通情報
    Public Property D_TC_INFO As ComTeacher.TC_INFO     '先生データ

    Public Property C_TC As ComTeacher.TC
    Public Property L_CL_INFO As ComClass.LIST_CL_INFO  'クラスリスト
                                                        '先生区分変更
    Public WriteOnly Property UpdMode As Boolean
        Set(value As Boolean)
            ' Read only by the two checkKumi overloads: False sends the duplicate check to
            ' TC.ExistKumiSinki, True sends it to TC.ExistKumi.
            _UpdMode = value
        End Set
    End Property

#End Region

    '-------------------------------------------------------------------------------------
    '　フォームロード
    '-------------------------------------------------------------------------------------
    Private Sub F_CLASS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Finally clears _LoadFlg even if ProcInit throws, so the checkbox and radio handlers
        ' are not left silenced for the rest of the form's life.
        Try

            'ロードフラグ
            _LoadFlg = True

            '初期処理
            Call ProcInit()

        Finally

            'ロードフラグ
            _LoadFlg = False

        End Try
    End Sub

    '-------------------------------------------------------------------------------------
    '　学年チェックイベント
    '-------------------------------------------------------------------------------------
    Private Sub chkNen_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNen1.CheckedChanged, chkNen2.CheckedChanged, chkNen3.CheckedChanged, chkNen4.CheckedChanged, chkNen5.CheckedChanged, chkNen6.CheckedChanged

        '処理中ならば抜ける
        If _LoadFlg = True Then Exit Sub

        ' The sender is matched by control name to a number 1–6 for ControlNen, so the six
        ' checkbox names must stay distinct; a name matching none of them does nothing.
        Select Case DirectCast(sender, CheckBox).Name
            Case chkNen1.Name
                ControlNen(1)
            Case chkNen2.Name
                ControlNen(2)
            Case chkNen3.Name
                ControlNen(3)
            Case chkNen4.Name
                ControlNen(4)
            Case chkNen5.Name
                ControlNen(5)
            Case chkNen6.Name
                ControlNen(6)
        End Select

    End Sub

    '-------------------------------------------------------------------------------------
    '　単一学年あり、単一学年なしイベント
    '-------------------------------------------------------------------------------------
    Private Sub rdbSingleMulti_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbSingle.CheckedChanged, rdbMulti.CheckedChanged

        '処理中ならば抜ける
        If _LoadFlg = True Then Exit Sub

        ' Switching between two grouped radio buttons raises CheckedChanged on both, so
        ' ControlPanel can run twice for one click and must give the same result when repeated.
        ControlPanel()

    End Sub

    '-------------------------------------------------------------------------------------
    '　確定処理
    '-------------------------------------------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean

        ' The result of ProcExecute is handed back to the base form unchanged.
        Return ProcExecute()

    End Function

    '-------------------------------------------------------------------------------------
    '　スプレッドのチェックボックスを変更した時のイベントハンドラ
    '-------------------------------------------------------------------------------------
    Private Sub FpSpread1_CustomCellCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread1.CustomCellCheckedChanged
        Dim intRow As Integer
        Dim intCol As Integer

        ' The cell position comes from the sheet's active cell, not from the event arguments, so
        ' this assumes the toggled checkbox is the active cell.
        intRow = FpSpread1_Sheet1.ActiveRowIndex
        intCol = FpSpread1_Sheet1.ActiveColumnIndex

        'クラス
        If ROW_CLASS_1 <= intRow AndAlso intRow <= ROW_CLASS_8 Then
            'チェック列以外の時は抜ける
            If intCol <> COL_CHK_1 AndAlso intCol <> COL_CHK_2 AndAlso intCol <> COL_CHK_3 AndAlso intCol <> COL_CHK_4 AndAlso intCol <> COL_CHK_5 AndAlso intCol <> COL_CHK_6 Then
                ' Checkboxes in the class rows but outside the six check columns are ignored.
                Exit Sub
            End If
            ' GetNen turns the check column into its grade number before ControlKumi updates that
            ' row.
            ControlKumi(intRow, GetNen(intCol))
        End If
    End Sub

    '-------------------------------------------------------------------------------------
    '　学期制のチェック処理
    '
    '   引数　：なし
    '   戻値　：True  Falseのみ
    '   備考　：
    '-------------------------------------------------------------------------------------

    Private Function checkGakisei() As Boolean

        ' Passes if any one of the three term-system radio buttons is selected.
        If rdbGakisei1.Checked = False AndAlso rdbGakisei2.Checked = False AndAlso rdbGakisei3.Checked = False Then
            Call ShowMessage(Me, gMsgID_F_CLASS_1, "学期制")
            Return False
        End If

        Return True

    End Function

    '--------------------------------------------------------------------------------
    '　学年のチェック処理
    '
    '   引数　：なし
    '   戻値　：True  Falseのみ
    '   備考　：
    '--------------------------------------------------------------------------------
    '変更年月日 : 2011/01/24
    '変更理由   : 元からあったチェック処理の前に、未入力の場合は例外となる為、チェックを追加
    '--------------------------------------------------------------------------------
    Private Function checkNen(ByVal cmbObj As ComControl.ComClassicComboBox) As Boolean

        ' An empty combo selection fails here before any later code uses the value.
        If String.IsNullOrEmpty(cmbObj.SelectedValue) Then
            Call ShowMessage(Me, gMsgID_Required, "学年")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Overload for spreadsheet mode: at least one of the six grade checkboxes must be ticked.
    ''' </summary>
    Private Function checkNen() As Boolean

        If chkNen1.Checked = False AndAlso chkNen2.Checked = False AndAlso chkNen3.Checked = False AndAlso chkNen4.Checked = False AndAlso chkNen5.Checked = False AndAlso chkNen6.Checked = False Then
            Call ShowMessage(Me, gMsgID_F_CLASS_1, "学年")
            Return False
        End If

        Return True

    End Function


    '-------------------------------------------------------------------------------------
    '　単一用のクラスチェック処理
    '
    '   引数　：なし
    '   戻値　：True  Falseのみ
    '   備考　：
    '-------------------------------------------------------------------------------------
    Private Overloads Function checkKumi(ByVal txtObj As ComControl.ComEdit) As Boolean

        '空文字は登録不可
        If String.IsNullOrEmpty(txtObj.Text) Then
            ' Checks run in a fixed order and stop at the first failure, so only one message is
            ' shown per call.
            Call ShowMessage(Me, gMsgID_Required, "クラス名")
            Return False
        End If
        '１０文字以内
        If txtObj.Text.Length > 10 Then
            ' The limit counts characters by String.Length: a 10-character name passes, an
            ' 11-character name fails.
            Call ShowMessage(Me, gMsgID_LenH_AAA_Less, "１０文字以内")
            Return False
        End If

        '使用文字のチェックを行う
        If clsUtil.CheckNotString(txtObj.Text) = False Then
            Call ShowMessage(Me, gMsgID_InvalidChars)
            Return False
        End If
        '行頭行末に半角空白
        '全角空白チェック
        If clsUtil.CheckFirstLastSingle(txtObj.Text) = False Then
            Call ShowMessage(Me, gMsgID_FirstLastChar_Invalid, "クラス名の最初と最後の文字に")
            Return False
        End If
        ' The database duplicate check is skipped when no grade is selected; callers that need a
        ' grade must check it first, as checkInputExecute does with checkNen(cmbNen).
        If String.IsNullOrEmpty(cmbNen.SelectedValue) = False Then
            If _UpdMode = False Then
                ' In new-entry mode the name is looked up in the selected grade with -1 and
                ' クラス区分.対象外 as fixed arguments.
                If TC.ExistKumiSinki(G_DB, cmbNen.SelectedValue, txtObj.Text, -1, clsCst.クラス区分.対象外) Then
                    Call ShowMessage(Me, gMsgID_Exist, "クラス名")
                    Return False
                End If
            Else
                If TC.ExistKumi(G_DB, cmbNen.SelectedValue, txtObj.Text, -1, clsCst.クラス区分.対象外) Then
                    Call ShowMessage(Me, gMsgID_Exist, "クラス名")
                    Return False
                End If
            End If
        End If

        Return True

    End Function

    '-------------------------------------------------------------------------------------
    '　複数用のクラスチェック処理
    '
    '   引数　：intRow - 行  intCol - 列
    '   戻値　：True  Falseのみ
    '   備考　：
    '-------------------------------------------------------------------------------------
    Private Overloads Function checkKumi(ByVal intRow As Integer, ByVal intCol As Integer) As Boolean
        ' intCol here is a class-name column (checkInputExecute passes GetKumiCol), so GetNen must
        ' accept class-name columns as well as check columns.
        Dim strKumi As String = FpSpread1_Sheet1.Cells(intRow, intCol).Text
        Dim intNen As Integer = GetNen(intCol)
        Dim intChkCol As Integer
        Dim intKumiCol As Integer
        Dim strOtherKumi As String
        Dim intSubjectChkCol As Integer
        Dim intSubjectCd As Integer

        '空文字は登録不可
        If String.IsNullOrEmpty(strKumi) Then
            Call ShowMessage(Me, gMsgID_Required, "クラス名")
            Return False
        End If
        '１０文字以内
        If strKumi.Length > 10 Then
            Call ShowMessage(Me, gMsgID_LenH_AAA_Less, "１０文字以内")
            Return False
        End If

        '使用文字のチェックを行う
        If clsUtil.CheckNotString(strKumi) = False Then
            Call ShowMessage(Me, gMsgID_InvalidChars)
            Return False
        End If
        '行頭行末に半角空白
        '全角空白チェック
        If clsUtil.CheckFirstLastSingle(strKumi) = False Then
            Call ShowMessage(Me, gMsgID_FirstLastChar_Invalid, "クラス名の最初と最後の文字に")
            Return False
        End If

        '同じ学年で同じクラス名は登録不可
        For intOtherRow As Integer = ROW_CLASS_1 To ROW_CLASS_8
            If intRow <> intOtherRow Then
                intChkCol = GetChkCol(intNen)
                intKumiCol = GetKumiCol(intNen)
                If FpSpread1_Sheet1.Cells(intOtherRow, intChkCol).Value = True Then
                    strOtherKumi = FpSpread1_Sheet1.Cells(intOtherRow, intKumiCol).Text
                    ' Both names are converted to full-width before comparing, so "A1" and "Ａ１"
                    ' count as the same name and are rejected as a duplicate.
                    If StrConv(strKumi, VbStrConv.Wide) = StrConv(strOtherKumi, VbStrConv.Wide) Then
                        Call ShowMessage(Me, gMsgID_Duplicate, "クラス名")
                        Return False
                    End If
                End If
            End If
        Next

        ' Only the homeroom-teacher case queries the database for an existing class name. The
        ' subject-teacher case reads the spreadsheet only and returns True.
        Select Case D_TC_INFO.TeacherKbn.ToString()
            Case InputCharTypeExtend.ToID(clsCst.先生区分.担任)
                If _UpdMode = False Then
                    If TC.ExistKumiSinki(G_DB, intNen, strKumi, -1, clsCst.クラス区分.対象外) Then
                        Call ShowMessage(Me, gMsgID_Exist, "クラス名")
                        Return False
                    End If
                Else
                    If TC.ExistKumi(G_DB, intNen, strKumi, -1, clsCst.クラス区分.対象外) Then
                        Call ShowMessage(Me, gMsgID_Exist, "クラス名")
                        Return False
                    End If
                End If
            Case InputCharTypeExtend.ToID(clsCst.先生区分.教科担任)
                For intSubjectRow As Integer = ROW_KKG To ROW_ENG
                    intSubjectChkCol = GetChkCol(intNen)
                    If FpSpread1_Sheet1.Cells(intSubjectRow, intSubjectChkCol).Value = True Then
                        intSubjectCd = GetSubjectCd(intSubjectRow)
                    End If
                Next
        End Select

        Return True

    End Function

    '-------------------------------------------------------------------------------------
    '　確定処理
    '
    '   引数　：なし
    '   戻値　：True:確定で行う処理を続行、False:確定で行う処理を行わない
    '   備考　：
    '-------------------------------------------------------------------------------------
    '変更履歴 :　2010/11/10　：　チェック処理が漏れているのを修正
    '--2011/01/24　：　checkNen関数の引数をcmbNenに変更
    '--------
    Private Function checkInputExecute() As Boolean

        ' The connection is opened before any check because checkKumi queries G_DB. The Finally
        ' disconnects on every Return.
        Try
            'DB接続
            G_DB.Connect(GL.Path.P_ORIGINALDB, False)

            '学期制
            If checkGakisei() = False Then
                Return False
            End If

            ' The single-entry path is used only for a homeroom teacher with rdbSingle checked.
            ' Every other combination, including rdbSingle for another teacher kind, is validated
            ' from the spreadsheet.
            If D_TC_INFO.TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.担任) AndAlso rdbSingle.Checked Then
                '学年
                If checkNen(cmbNen) = False Then
                    cmbNen.Focus()
                    Return False
                End If
                'クラス
                If checkKumi(txtKumi) = False Then
                    txtKumi.Focus()
                    Return False
                End If
            Else
                Dim blnClass As Boolean = False
                Dim lstNen As New List(Of Integer)

                '学年
                If checkNen() = False Then
                    chkNen1.Focus()
                    Return False
                End If

                'クラス
                For intNen As Integer = 1 To 6
                    For intRow As Integer = ROW_CLASS_1 To ROW_CLASS_8
                        Dim intChkCol As Integer = GetChkCol(intNen)
                        Dim intKumiCol As Integer = GetKumiCol(intNen)
                        ' Checked cells in hidden grade columns are skipped, so grades whose
                        ' column is hidden are never validated.
                        If FpSpread1_Sheet1.Columns(intChkCol).Visible AndAlso FpSpread1_Sheet1.Cells(intRow, intChkCol).Value = True Then
                            If checkKumi(intRow, intKumiCol) = False Then
                                FpSpread1_Sheet1.SetActiveCell(intRow, intKumiCol)
                                FpSpread1.Focus()
                                Return False
                            End If
                            blnClass = True
                            ' lstNen keeps each grade once, in ascending order. For example,
                            ' checked rows in grades 2 and 2 and 4 give [2, 4].
                            If lstNen.IndexOf(intNen) < 0 Then
                                lstNen.Add(intNen)
                            End If
                        End If
                    Next
                Next

                ' Each checked class has already passed checkKumi here; this only rejects a sheet
                ' with no checked class in any visible column.
                If blnClass = False Then
                    Call ShowMessage(Me, gMsgID_NotSelected, "クラス")
                    FpSpread1_Sheet1.SetActiveCell(ROW_CLASS_1, COL_CHK_1)
                    FpSpread1.Focus()
                    Return False
                End If

                '教科
                If D_TC_INFO.TeacherKbn.ToString() = InputCharTypeExtend.ToID(clsCst.先生区分.教科担任) Then
                    ' A subject teacher needs at least one subject row from ROW_KKG to ROW_ENG
                    ' checked in every grade that has a checked class. A hidden column counts as
                    ' having none.
                    For Each intNen As Integer In lstNen
                        Dim blnSubject As Boolean = False
                        Dim intChkCol As Integer = GetChkCol(intNen)
                        If FpSpread1_Sheet1.Columns(intChkCol).Visible Then
                            For intRow As Integer = ROW_KKG To ROW_ENG
                                If FpSpread1_Sheet1.Cells(intRow, intChkCol).Value = True Then
                                    blnSubject = True
                                    Exit For
                                End If
                            Next
                        End If
                        If blnSubject = False Then
                            ' The grade number is made full-width for the message. For example,
                            ' grade 3 gives "３年の教科".
                            Call ShowMessage(Me, gMsgID_NotSelected, StrConv(intNen.ToString(), VbStrConv.Wide) & "年の教科")
                            FpSpread1_Sheet1.SetActiveCell(ROW_KKG, intChkCol)
                            FpSpread1.Focus()
                            Return False
                        End If
                    Next
                End If
            End If

            ' Reached only after every check for the chosen path has passed.
            Return True

        Finally
            'DB切断
            G_DB.DisConnect(True)
        End Try

    End Function

End Class
