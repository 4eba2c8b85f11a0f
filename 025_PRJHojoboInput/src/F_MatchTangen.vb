''' <summary>
''' Lets the user pair each previous-year unit with a current-year unit, subject by subject, and
''' hands the pairs back through P_Matching. On load, CreateMatchingList fills P_Matching and
''' pre-pairs units that share a TangenCd, and InitializeSpread turns each pair into a grid row.
''' Each row's column 0 tag holds its subject code and its column 1 tag holds its list index, which
''' is how the OK path finds the pair again. OK runs the duplicate check, then the empty-pick
''' confirmation, and only when both pass does SaveSpreadData write the combo choices back.
''' </summary>
Public Class F_MatchTangen
    Inherits ComControl.ComHimaSubFormA
    Public Property C_TCN As ComTeacher.TCN = Nothing
    ''' <summary>
    ''' The current-year units; they fill the combos and are used to resolve a chosen code back to a
    ''' unit.
    ''' </summary>
    Public Property L_TC_TANGEN As ComTeacher.LIST_TC_TANGEN = Nothing
    ''' <summary>
    ''' The previous-year units; each one becomes exactly one grid row.
    ''' </summary>
    Public Property B_TC_TANGEN As ComTeacher.LIST_TC_TANGEN = Nothing
    Public Property B_Nendo As Integer = -1
    ''' <summary>
    ''' The default of -1 makes OnLoad use all nine subject codes; any other value limits the form
    ''' to that single subject.
    ''' </summary>
    Public Property P_SubjectCd As Integer = -1
    ''' <summary>
    ''' Indexed by term number minus one, so term 1 is index 0; a term whose flag is False adds
    ''' neither rows nor combo items.
    ''' </summary>
    Public Property P_Gaki() As Boolean() = Nothing
    ''' <summary>
    ''' Each array has two elements: the previous-year unit, then its current-year match or Nothing.
    ''' Entries are added with Add, so each subject code can be loaded only once per form instance.
    ''' </summary>
    Public Property P_Matching As New Generic.Dictionary(Of Integer, Generic.List(Of ComTeacher.TC_TANGEN())) '-- <キー:教科CD, リスト:マッチした単元)
    Dim _LoadFlag As Boolean = True

#Region "---イベント処理"
    ''' <summary>
    ''' フォームイベント
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        ' The panel title is used as a format string: the previous year fills placeholder 0 and
        ' the current year fills placeholder 1.
        pnlTangen.Title = String.Format(pnlTangen.Title, Me.B_Nendo.ToString, ComShare.GL.clsGlobal.G_Nendo.ToString)

        Dim lstSubjectCd() As Integer '-- 教科                
        If Me.P_SubjectCd = -1 Then
            lstSubjectCd = {
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.書),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.数),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.英),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.音),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.美),
                ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.体)
                }
        Else
            lstSubjectCd = {Me.P_SubjectCd}
        End If

        ' CreateMatchingList must run first, because InitializeSpread reads P_Matching and needs
        ' the pair count to size the sheet.
        Dim intCount As Integer = CreateMatchingList(lstSubjectCd)
        InitializeSpread(intCount, lstSubjectCd)

        _LoadFlag = False

    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)

        ' Focus goes to the grid so that keyboard input starts in the combos.
        FpSpread1.Focus()

    End Sub
    Protected Overrides Function OnOkButton() As Boolean
        ' Both checks must pass before saving. If the user cancels, P_Matching keeps the pairs
        ' built at load time.
        If Not CheckDuplicate() Then Return False
        If Not CheckNoSet() Then Return False
        ' The picks are handed back to the owner through P_Matching.
        SaveSpreadData()

        Return True

    End Function
#End Region

#Region "---データベース処理"
    ''' <summary>
    ''' マッチングデータを作成
    ''' </summary>
    ''' <param name="lstSubjectCd"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateMatchingList(lstSubjectCd() As Integer) As Integer
        Dim intCount As Integer = 0
        For Each SubjectCd As Integer In lstSubjectCd
            Dim lstData As New Generic.List(Of ComTeacher.TC_TANGEN())
            For Each SY_GAKI As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                ' Skips terms that the caller did not flag in P_Gaki.
                If Not Me.P_Gaki(SY_GAKI.Gaki - 1) Then Continue For

                For Each TangenOld As ComTeacher.TC_TANGEN In Me.B_TC_TANGEN.FindList(SY_GAKI.Gaki, SubjectCd) '--- 旧年度の単元(学期、教科コードステータス)
                    ' Pre-pairs units by equal TangenCd within the same term and subject. A lookup
                    ' whose TangenCd is empty counts as no match.
                    Dim TangenNew As ComTeacher.TC_TANGEN = Me.L_TC_TANGEN.FindData(SY_GAKI.Gaki, SubjectCd, TangenOld.TangenCd)
                    If Not String.IsNullOrEmpty(TangenNew.TangenCd) Then
                        lstData.Add(New ComTeacher.TC_TANGEN() {TangenOld, TangenNew})
                    Else
                        '--- マッチング初期設定(今年度はないセット)
                        lstData.Add(New ComTeacher.TC_TANGEN() {TangenOld, Nothing})
                    End If
                    ' Counts one row per previous-year unit, whether or not it was matched.
                    intCount += 1
                Next
            Next
            ' The list can be empty; the subject is still registered, so InitializeSpread's Item
            ' lookup succeeds.
            Me.P_Matching.Add(SubjectCd, lstData)
        Next
        Return intCount

    End Function
#End Region

#Region "---見た目"
    ''' <summary>
    ''' スプレッド初期化
    ''' </summary>
    ''' <param name="lstSubjectCd"></param>
    ''' <remarks></remarks>
    Private Sub InitializeSpread(intCount As Integer, lstSubjectCd() As Integer)
        '入力スプレッドを構成
        FpSpread1_Sheet1.Reset()
        '行、列ヘッダーを非表示
        FpSpread1_Sheet1.RowHeaderVisible = False
        FpSpread1_Sheet1.ColumnHeaderVisible = False
        'ﾌｫｰｶｽ
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        ' Adds one extra row for the header at row 0, so the data rows run from 1 to intCount.
        FpSpread1_Sheet1.RowCount = intCount + 1
        FpSpread1_Sheet1.ColumnCount = 3
        ' Freezing row 0 keeps the year headings visible while scrolling.
        Me.FpSpread1_Sheet1.FrozenRowCount = 1
        FpSpread1_Sheet1.Rows(0).BackColor = ComShare.CS.clsCst.Color_ヘッダ
        For RowIndex As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            FpSpread1_Sheet1.Rows(RowIndex).Height = 22
        Next
        FpSpread1_Sheet1.Columns(0).Width = 50
        FpSpread1_Sheet1.Columns(1).Width = 275
        FpSpread1_Sheet1.Columns(2).Width = 275

        Me.FpSpread1.CustomCellSetText(0, 0, 0, 2, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Disable, True, False)
        FpSpread1_Sheet1.Cells(0, 0).Value = "教科"
        FpSpread1_Sheet1.Cells(0, 1).Value = Me.B_Nendo.ToString & "年度の単元"
        FpSpread1_Sheet1.Cells(0, 2).Value = ComShare.GL.clsGlobal.G_Nendo.ToString & "年度の単元"


        Dim Row As Integer = 1
        For Each SubjectCd As Integer In lstSubjectCd

            '-- マッチング用コンボ作成(今年度)
            Dim lstCombo_TangenNm As New Generic.List(Of String)
            Dim lstCombo_TangenCd As New Generic.List(Of String)
            ' An empty first item, with an empty code, lets the user leave a row unmatched.
            lstCombo_TangenNm.Add(String.Empty)
            lstCombo_TangenCd.Add(String.Empty)
            For Each SY_GAKI As TaldeLix.SY_GAKI In ComDB.DBGlobal.G_SY.L_SY_GAKI.FindList(ComDB.DBGlobal.G_TC.D_TC_INFO.Gakisei)
                If Not Me.P_Gaki(SY_GAKI.Gaki - 1) Then Continue For

                For Each TC_TANGEN As ComTeacher.TC_TANGEN In Me.L_TC_TANGEN.PickupTangen(Me.C_TCN, SY_GAKI.Gaki, SubjectCd)
                    lstCombo_TangenNm.Add(TC_TANGEN.TangenNm)
                    lstCombo_TangenCd.Add(TC_TANGEN.TangenCd)
                Next
            Next

            Dim lstTangen As Generic.List(Of ComTeacher.TC_TANGEN()) = Me.P_Matching.Item(SubjectCd)
            ' Subjects with no previous-year units get no rows. This matches intCount, which
            ' counted nothing for them.
            If lstTangen.Count = 0 Then Continue For

            Dim CS_SYOKAMOKU As TaldeLix.SY_SUBJECT = ComDB.DBGlobal.G_SY.L_SY_SUBJECT.FindData(SubjectCd)
            Me.FpSpread1.CustomCellSetText(Row, 0, FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Disable, True, False)
            ' Splits the subject name into one character per line so it fits the narrow 50-wide
            ' column.
            FpSpread1_Sheet1.Cells(Row, 0).Value = GetVerticalString(CS_SYOKAMOKU.SubjectNm)
            ' Merges the subject cell down over all of that subject's rows.
            FpSpread1_Sheet1.Cells(Row, 0).RowSpan = lstTangen.Count
            For Index As Integer = 0 To lstTangen.Count - 1
                ' The tag is set on every row, not only the merged first one, because
                ' SaveSpreadData and CheckDuplicate read it row by row.
                FpSpread1_Sheet1.Cells(Row, 0).Tag = SubjectCd
                '-- 旧年度単元名
                Me.FpSpread1.CustomCellSetText(Row, 1, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.TextHorizontal, True, True, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Disable, True, False)
                FpSpread1_Sheet1.Cells(Row, 1).Value = lstTangen(Index)(0).TangenNm
                ' The index into the subject's list lets SaveSpreadData find the original pair for
                ' this row.
                FpSpread1_Sheet1.Cells(Row, 1).Tag = Index
                '-- 新年度単元名(コンボボックス)
                Me.FpSpread1.CustomCellSetCombo(Row, 2, FarPoint.Win.Spread.CellHorizontalAlignment.Left, FarPoint.Win.Spread.CellVerticalAlignment.Center, lstCombo_TangenNm.ToArray, lstCombo_TangenCd.ToArray, FarPoint.Win.Spread.CellType.EditorValue.ItemData, "ＭＳ ゴシック", 11.25!, FontStyle.Regular, ImeMode.Disable, False, True)
                ' Pre-selects the load-time match by its code, or the empty item when there is
                ' none.
                If Not lstTangen(Index)(1) Is Nothing Then
                    FpSpread1_Sheet1.Cells(Row, 2).Value = lstTangen(Index)(1).TangenCd
                Else
                    FpSpread1_Sheet1.Cells(Row, 2).Value = String.Empty
                End If
                Row += 1
            Next
        Next
        FpSpread1.CustomCellSetLineOnly(0, 0, FpSpread1_Sheet1.RowCount - 1, 2, Color.Black, 1, True, True, True, True)

    End Sub
    Private Sub SaveSpreadData()
        For Row As Integer = 1 To FpSpread1_Sheet1.RowCount - 1
            ' Reads back the tags written by InitializeSpread to locate the pair behind this row.
            Dim SubjectCd As Integer = DirectCast(FpSpread1_Sheet1.Cells(Row, 0).Tag, Integer)
            Dim lstTangen As Generic.List(Of ComTeacher.TC_TANGEN()) = Me.P_Matching.Item(SubjectCd)
            Dim Index As Integer = DirectCast(FpSpread1_Sheet1.Cells(Row, 1).Tag, Integer)
            Dim Tangen_Old As ComTeacher.TC_TANGEN = lstTangen(Index)(0)
            If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(Row, 2).Value) Then
                ' Resolves the chosen code to a current-year unit, using the term and subject of
                ' the previous-year unit.
                Dim Tangen_New As ComTeacher.TC_TANGEN = Me.L_TC_TANGEN.FindData(Tangen_Old.Gaki, Tangen_Old.SubjectCd, FpSpread1_Sheet1.Cells(Row, 2).Value)
                ' Replaces the array in place inside the list held by P_Matching, so the owner
                ' sees the new pairing.
                lstTangen.Item(Index) = New ComTeacher.TC_TANGEN() {Tangen_Old, Tangen_New}
            Else
                lstTangen.Item(Index) = New ComTeacher.TC_TANGEN() {Tangen_Old, Nothing}
            End If
        Next

    End Sub
    ''' <summary>
    ''' チェック 単元重複チェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckDuplicate() As Boolean
        For Row1 As Integer = 1 To FpSpread1_Sheet1.RowCount - 1
            Dim Subject1 As Integer = DirectCast(FpSpread1_Sheet1.Cells(Row1, 0).Tag, Integer)
            If Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(Row1, 2).Value) Then
                ' Compares each picked row with every earlier row. For example, if rows 3 and 5
                ' are both in the same subject and pick the same code, the error is shown when row
                ' 5 is reached.
                For Row2 As Integer = 1 To Row1 - 1
                    Dim Subject2 As Integer = DirectCast(FpSpread1_Sheet1.Cells(Row2, 0).Tag, Integer)
                    ' Equal codes in different subjects are allowed; only same-subject duplicates
                    ' are rejected.
                    If Subject1 = Subject2 AndAlso FpSpread1_Sheet1.Cells(Row1, 2).Value = FpSpread1_Sheet1.Cells(Row2, 2).Value Then
                        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Err425)
                        FpSpread1.Focus()
                        ' Moves the cursor to the later of the two duplicate rows.
                        FpSpread1.CustomSetActiveCell(Row1, 2, False)
                        Return False
                    End If
                Next
            End If
        Next
        Return True

    End Function
    ''' <summary>
    ''' チェック いづれかの教科が設定されていない場合
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckNoSet() As Boolean
        For Row As Integer = 1 To FpSpread1_Sheet1.RowCount - 1
            ' Only the first empty row triggers the message, and both branches return. One
            ' confirmation therefore covers every unmatched row.
            If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(Row, 2).Value) Then
                Dim result As DialogResult = ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Err426, ComShare.GL.clsGlobal.G_Nendo.ToString, Me.B_Nendo.ToString)
                ' Any answer other than No accepts the empty picks, which SaveSpreadData then
                ' stores as Nothing.
                If result = DialogResult.No Then
                    FpSpread1.Focus()
                    FpSpread1.CustomSetActiveCell(Row, 2, False)
                    Return False
                Else
                    Return True
                End If
            End If
        Next
        Return True

    End Function
    ''' <summary>
    ''' 縦書き用の文字列を作成
    ''' </summary>
    ''' <param name="prmText"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetVerticalString(ByVal prmText As String) As String
        Dim strResult As String = String.Empty
        ' Puts a CRLF between characters: a three-character name "ABC" becomes A, CRLF, B, CRLF,
        ' C. An empty name gives an empty string.
        For Index As Integer = 0 To prmText.Length - 1
            If Index <> 0 Then strResult &= vbCrLf '---改行コード
            strResult &= prmText.Substring(Index, 1)
        Next
        Return strResult

    End Function
#End Region

End Class
