' Shows the signed-in teacher's classes in a spreadsheet grid so each class can be marked open and
' given a password, then saves those settings. OnLoad loads the class records through G_DB and
' closes the connection again. It then sizes and formats the grid in SpreadInitialize and fills it
' in ClassInfoSet, which stores each class object in its row's Tag. OnOkButton validates the rows,
' writes the grid values back into those same objects, and saves them in one transaction.
Imports ComDB.DBGlobal
Imports ComShare.MS
Imports ComShare.CS


Public Class F_Open

    ''' <summary>
    ''' Class records loaded for the teacher. Its LIST fills the grid and updateM_CLASS saves it, so
    ''' the objects kept in cell Tags are the ones written to the database.
    ''' </summary>
    Private L_CL_INFO As ComClass.LIST_CL_INFO = Nothing
    ''' <summary>
    ''' Rows 0 and 1 are headers, so every data loop starts at row 2. With three classes, RowCount
    ''' is 5 and the data rows are 2 to 4.
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 2
    Private Const COL_Class As Integer = 1
    Private Const COL_Open As Integer = 2
    Private Const COL_Password As Integer = 3

    '------------------------------------------------------------------------------------------------
    ' OnLoad
    '------------------------------------------------------------------------------------------------
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        'データベース接続
        Try
            ' The connection is used only for loading and is closed in Finally even if loading
            ' throws.
            G_DB.Connect()

            ' クラス情報クラス生成と読込み
            L_CL_INFO = New ComClass.LIST_CL_INFO(G_DB, G_TC.D_TC_INFO.TeacherId)

        Finally
            G_DB.DisConnect(True)
        End Try

        '初期設定
        SpreadInitialize()

        '[SET]クラス情報のセット
        ClassInfoSet()

    End Sub

    '------------------------------------------------------------------------------------------------
    ' 確定処理
    '------------------------------------------------------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean
        Dim i As Integer
        Dim CL_INFO As ComClass.CL_INFO

        ' First pass: an open row whose password is non-empty but fails CheckPassword stops the
        ' save and moves focus to that cell. Empty passwords are left to the next pass.
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1

            'パスワードチェック
            If CBool(FpSpread1_Sheet1.Cells(i, COL_Open).Value) = True Then
                If String.IsNullOrEmpty(CStr(FpSpread1_Sheet1.Cells(i, COL_Password).Value)) = False Then
                    If (DataReadWrite.CheckPassword(CStr(FpSpread1_Sheet1.Cells(i, COL_Password).Value)) = False) Then
                        clsMsg.ShowMessage(Me, clsMsg.メッセージID.入力パスワードエラー)
                        FpSpread1.CustomSetActiveCell(i, COL_Password, True)
                        FpSpread1.Focus()
                        Return False
                    End If
                End If
            End If
        Next

        ' Second pass: an open row with an empty password prompts the user. No returns to that
        ' cell. Any other answer ends the loop, so one confirmation accepts every later empty
        ' password too.
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1

            '必須チェック
            If CBool(FpSpread1_Sheet1.Cells(i, COL_Open).Value) = True Then
                If String.IsNullOrEmpty(CStr(FpSpread1_Sheet1.Cells(i, COL_Password).Value)) = True Then
                    If clsMsg.ShowMessage(Me, clsMsg.メッセージID.パスワード未設定) = Windows.Forms.DialogResult.No Then
                        FpSpread1.CustomSetActiveCell(i, COL_Password, True)
                        FpSpread1.Focus()
                        Return False
                    Else
                        Exit For
                    End If
                End If
            End If
        Next

        '画面⇒クラスへ転送
        For i = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1

            ' This casts the CL_INFO that ClassInfoSet stored, so every data row relies on having
            ' been filled there. Changing it changes the item inside L_CL_INFO directly.
            CL_INFO = CType(FpSpread1_Sheet1.Cells(i, COL_Class).Tag, ComClass.CL_INFO)

            If CBool(FpSpread1_Sheet1.Cells(i, COL_Open).Value) = True Then
                CL_INFO.PublicFlg = 1
            Else
                CL_INFO.PublicFlg = 0
            End If

            CL_INFO.PassWord = CStr(FpSpread1_Sheet1.Cells(i, COL_Password).Value)

        Next


        'データベース接続
        Try
            G_DB.Connect()

            'トランザクション開始
            Try
                ' The update and commit share one transaction. Any exception rolls back and is
                ' rethrown, so no True is returned, while the outer Finally still disconnects.
                G_DB.BeginTransaction()
                'データ更新
                L_CL_INFO.updateM_CLASS(G_TC.D_TC_INFO)

                'コミット
                G_DB.Commit()

            Catch ex As Exception
                G_DB.RollBack()
                Throw

            End Try

        Finally
            G_DB.DisConnect(True)
        End Try

        ' This is reached only after a successful commit.
        Return True

    End Function


    Private Sub ClassInfoSet()

        ' スプレッドセット
        Dim currentRowIdx As Integer = FIXED_ROWS

        For Each CL_INFO As ComClass.CL_INFO In Me.L_CL_INFO.LIST
            ' Classes of kind 総合 get no row. currentRowIdx advances only for shown classes, so the
            ' rows stay contiguous from row 2.
            Select Case CL_INFO.ClassKbn.ToString
                Case clsCst.クラス区分.総合.ToID()
                    Continue For
                Case Else
                    ' For example, Nen 2 and Kumi "3" give the label "2年3組".
                    FpSpread1_Sheet1.Cells(currentRowIdx, COL_Class).Value = CL_INFO.Nen.ToString & "年" & CL_INFO.Kumi & "組"
                    If CL_INFO.PublicFlg = 1 Then
                        FpSpread1_Sheet1.Cells(currentRowIdx, COL_Open).Value = True
                    Else
                        FpSpread1_Sheet1.Cells(currentRowIdx, COL_Open).Value = False
                    End If
                    FpSpread1_Sheet1.Cells(currentRowIdx, COL_Password).Value = CL_INFO.PassWord

                    FpSpread1_Sheet1.Cells(currentRowIdx, COL_Class).Tag = CL_INFO
                    currentRowIdx += 1
            End Select

        Next

    End Sub

    Private Sub SpreadInitialize()
        Dim TcClassList As List(Of ComTeacher.TC_CLASS)
        ' The row count comes from the teacher's class list filtered by TeacherKbn and the 通常
        ' kind, not from L_CL_INFO.
        TcClassList = G_TC.L_TC_CLASS.FindList(G_TC.D_TC_INFO.TeacherKbn, CInt(clsCst.クラス区分.通常.ToID()))

        FpSpread1_Sheet1.RowCount = FIXED_ROWS + TcClassList.Count
        FpSpread1_Sheet1.FrozenRowCount = FIXED_ROWS

        ' Both header rows are coloured across every column.
        FpSpread1_Sheet1.Cells(0, 0, 1, FpSpread1_Sheet1.ColumnCount - 1).BackColor = clsCst.Color_ヘッダ

        FpSpread1.CustomCellSetText(FIXED_ROWS, COL_Class, FpSpread1_Sheet1.RowCount - 1, COL_Class _
                                    , FarPoint.Win.Spread.CellHorizontalAlignment.Left _
                                    , FarPoint.Win.Spread.CellVerticalAlignment.Center _
                                    , FarPoint.Win.TextOrientation.TextHorizontal _
                                    , False, False, "メイリオ", 11, FontStyle.Regular, ImeMode.Disable, True, False)

        FpSpread1.CustomCellSetCheck(FIXED_ROWS, COL_Open, FpSpread1_Sheet1.RowCount - 1, COL_Open _
                          , FarPoint.Win.Spread.CellHorizontalAlignment.Center _
                          , FarPoint.Win.Spread.CellVerticalAlignment.Center _
                          , False, True)

        ' Password cells are set up one row at a time, using the same font and IME settings as the
        ' class column.
        For currentRowIdx As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            FpSpread1.CustomCellSetText(currentRowIdx, COL_Password _
                                        , FarPoint.Win.Spread.CellHorizontalAlignment.Left _
                                        , FarPoint.Win.Spread.CellVerticalAlignment.Center _
                                        , FarPoint.Win.TextOrientation.TextHorizontal _
                                        , False, False, "メイリオ", 11, FontStyle.Regular, ImeMode.Disable, False, True, 10)

        Next

        ' The range starts at row 1, so the second header row and all data rows get height 26,
        ' while row 0 keeps its own height.
        FpSpread1_Sheet1.Rows(1, FpSpread1_Sheet1.RowCount - 1).Height = 26

        ' Borders run from row 1, column 1 to the last cell, so row 0 and column 0 get none.
        FpSpread1.CustomCellSetLineOnly(1, 1, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, Color.Black, 1, True, True, True, True)

        Dim renderer As New FarPoint.Win.Spread.EnhancedInterfaceRenderer
        ' Making the gray area transparent hides the empty space outside the cells.
        renderer.GrayAreaColor = Color.Transparent
        FpSpread1.InterfaceRenderer = renderer

    End Sub

End Class
