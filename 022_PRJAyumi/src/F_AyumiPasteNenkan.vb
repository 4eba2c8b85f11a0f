' Shows a grid of term-grade combinations (Hyoka1 to Hyoka3) from C_TCN.L_TC_AYUMI_HYOKANEN, one
' row per RenNo, and lets the user set the annual grade (Hyoka9) for each row. On load, ProcInit
' sets the mode-dependent section code (_GSKbn), seeds the teacher list from the G_SY master when
' it has no rows, and calls ProcSearch. ProcSearch sizes, formats and fills the grid. Key, click
' and paste handlers limit what can be entered in the annual column. On OK, ProcExecute copies the
' grid and checkbox back into the in-memory lists and writes both tables in one database
' transaction.
Imports ComDB.DBGlobal
Imports TaldeLix

Imports ComTeacher

Imports ComShare.CS

Imports ComShare.GL.clsGlobal
Imports PRJ_TsutiSakusei.mdlGlobals

''' <summary>
''' ExecMode and C_TCN must be set before the form loads, because ProcInit reads both. Jido is
''' meaningful only after OK, when ProcExecute sets it from the radio buttons.
''' </summary>
Public Class F_AyumiPasteNenkan

  Inherits ComControl.ComHimaSubFormA

  Public Enum 児童
    選択中
    全児童
  End Enum

  Public Enum 起動モード
    学習 = 0
    生活 = 1
    指導要録 = 2
    指導要録一覧表 = 3
    校務連携一覧表 = 4
  End Enum

  ''' <summary>
  ''' Holds the teacher-side list L_TC_AYUMI_HYOKANEN, which this form reads, seeds and updates in
  ''' place.
  ''' </summary>
  Public Property C_TCN As TCN = Nothing

  ''' <summary>
  ''' Drives which grade letters are allowed, how cells cycle on click, which TC_FNC flag is used
  ''' and whether the child panel is shown.
  ''' </summary>
  Private _ExecMode As 起動モード = 起動モード.学習        '起動モード
  Private _Jido As 児童 = 児童.選択中
  ''' <summary>フォームのロード中の場合、True(各チェックボックスの_CheckedChangedイベントから処理を抜ける場合に使用)</summary>
  Private _LoadFlg As Boolean = False
  ''' <summary>1:学習、2:生活、3:指導要録</summary>
  Private _GSKbn As Integer = 0
  ''' <summary>
  ''' Gakisei key used only for the G_SY master lookup: 0 for 第１学期制 and 1 for _２学期制 or _３学期制. Any
  ''' other value leaves it at 0.
  ''' </summary>
  Private _Gakisei As Integer = 0
  ''' <summary>Keyboardイベントの動作をスキップする場合、True</summary>
  Private _KeyPressSkip As Boolean = False
  ''' <summary>
  ''' Cell clicked last. The first click on a cell only records it, and a second click on the same
  ''' cell cycles its value. -1 means no cell is recorded.
  ''' </summary>
  Private _ClickRow As Integer = -1
  Private _ClickCol As Integer = -1

  ''' <summary>タイトル①行目</summary>
  Private ReadOnly ROW_Title1 As Integer
  ''' <summary>タイトル②行目</summary>
  Private ReadOnly ROW_Title2 As Integer
  ''' <summary>1学期の評価</summary>
  Private ReadOnly COL_Hyoka1 As Integer
  ''' <summary>2学期の評価</summary>
  Private ReadOnly COL_Hyoka2 As Integer
  ''' <summary>3学期の評価</summary>
  Private ReadOnly COL_Hyoka3 As Integer
  ''' <summary>学年末・年間の評価</summary>
  Private ReadOnly COL_Hyoka9 As Integer

  ''' <summary>
  ''' Color.Empty lets an unlocked annual cell fall back to the sheet's default back color.
  ''' </summary>
  Private ReadOnly CLR_Enabled As System.Drawing.Color
  Private ReadOnly CLR_Disabled As System.Drawing.Color
  Private ReadOnly CLR_Cha As System.Drawing.Color

  ''' <summary>
  ''' The ReadOnly indexes and colors are assigned before InitializeComponent, so they are set
  ''' before any designer code or event can use them.
  ''' </summary>
  Public Sub New()

    CLR_Enabled = System.Drawing.Color.Empty
    CLR_Disabled = System.Drawing.Color.FromArgb(225, 225, 225)
    CLR_Cha = System.Drawing.Color.FromArgb(230, 225, 205)

    ROW_Title1 = 0
    ROW_Title2 = 1
    COL_Hyoka1 = 0
    COL_Hyoka2 = 1
    COL_Hyoka3 = 2
    COL_Hyoka9 = 3

    Me.InitializeComponent()

  End Sub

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

  ''' <summary>
  ''' _LoadFlg is raised while ProcInit sets chkNenkanFlg, so CheckedChanged does not run
  ''' ControlKakuteiLock before the grid is built. Finally clears the flag even if ProcInit throws.
  ''' </summary>
  Private Sub Form_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    Try

      _LoadFlg = True

      Call ProcInit()

    Finally

      _LoadFlg = False

    End Try

  End Sub

  ''' <summary>
  ''' Toggling the box locks or unlocks every annual cell. ProcSearch applies the same lock once the
  ''' load has finished.
  ''' </summary>
  Private Sub chkNenkanFlg_CheckedChanged(sender As Object, e As EventArgs) Handles chkNenkanFlg.CheckedChanged

    If _LoadFlg = True Then Return

    Call ControlKakuteiLock()

  End Sub

  ''' <summary>
  ''' Returns ProcExecute's result: True after a successful commit. A database error propagates as
  ''' an exception.
  ''' </summary>
  Protected Overrides Function OnOkButton() As Boolean

    Return ProcExecute()

  End Function

  ''' <summary>
  ''' Applies in every mode. Only A, B or C in either case is accepted, and it is stored
  ''' upper-cased, so pasted D, E or symbol text is refused.
  ''' </summary>
  Private Sub FpSpread1_PasteItemCheck2(sender As Object, e As ComSpread.PasteItemCheckEventArgs) Handles FpSpread1.PasteItemCheck2

    Select Case e.PasteValue.ToUpper()
      Case "A", "B", "C"
        e.PasteValue = e.PasteValue.ToUpper()
      Case Else
        e.Cancel = True
        Return
    End Select

  End Sub

  ''' <summary>
  ''' Only the annual column reacts. Allowed keys write the mapped value straight into the cell and
  ''' run validation, arrow, Delete and Backspace keys pass through, and every other key is
  ''' suppressed.
  ''' </summary>
  Private Sub FpSpread1_CustomEditingControlKeyDown(sender As Object, e As KeyEventArgs) Handles FpSpread1.CustomEditingControlKeyDown

    Dim intRow As Integer = FpSpread1.ActiveSheet.ActiveRowIndex
    Dim intCol As Integer = FpSpread1.ActiveSheet.ActiveColumnIndex

    Select Case intCol

      Case COL_Hyoka9

        _KeyPressSkip = False

        ' _KeyPressSkip is cleared before the mode branches, so any key that does not take the
        ' pass-through branch is also blocked in KeyPress.
        Select Case _ExecMode

          Case 起動モード.学習, 起動モード.校務連携一覧表

            ' Accepts numpad 1 to 5, top-row 1 to 5 and letters A to E. Top-row digits and letters
            ' count only without Shift, Ctrl or Alt.
            If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or
               e.KeyCode = Keys.NumPad4 Or e.KeyCode = Keys.NumPad5 Or
               ((e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3 Or
                    e.KeyCode = Keys.D4 Or e.KeyCode = Keys.D5) And e.Modifiers = Keys.None) Or
               ((e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or e.KeyCode = Keys.C Or
                    e.KeyCode = Keys.D Or e.KeyCode = Keys.E) And e.Modifiers = Keys.None) Then

              Dim Kigo As String = String.Empty

              ' Digits count upward from the lowest grade, using the number of steps GetGakDankai
              ' reports for G_Gaki. With 5 steps, 1 gives E and 5 gives A. With 4 steps, 1 gives D
              ' and 4 gives A. Otherwise 1 gives C and 3 gives A. A digit above the step count is
              ' suppressed.
              Select Case e.KeyCode

                Case Keys.A
                  Kigo = "A"
                Case Keys.B
                  Kigo = "B"
                Case Keys.C
                  Kigo = "C"
                Case Keys.D
                  ' D is typed directly only when the term has at least 4 steps, and E only with
                  ' 5. Otherwise the key is swallowed and the cell is left unchanged.
                  If GetGakDankai(G_Gaki) >= 4 Then
                    Kigo = "D"
                  Else
                    e.SuppressKeyPress = True
                    Exit Sub
                  End If
                Case Keys.E
                  If GetGakDankai(G_Gaki) >= 5 Then
                    Kigo = "E"
                  Else
                    e.SuppressKeyPress = True
                    Exit Sub
                  End If
                Case Keys.D1, Keys.NumPad1
                  Select Case GetGakDankai(G_Gaki)
                    Case 5
                      Kigo = "E"
                    Case 4
                      Kigo = "D"
                    Case Else
                      Kigo = "C"
                  End Select
                Case Keys.D2, Keys.NumPad2
                  Select Case GetGakDankai(G_Gaki)
                    Case 5
                      Kigo = "D"
                    Case 4
                      Kigo = "C"
                    Case Else
                      Kigo = "B"
                  End Select
                Case Keys.D3, Keys.NumPad3
                  Select Case GetGakDankai(G_Gaki)
                    Case 5
                      Kigo = "C"
                    Case 4
                      Kigo = "B"
                    Case Else
                      Kigo = "A"
                  End Select
                Case Keys.D4, Keys.NumPad4
                  Select Case GetGakDankai(G_Gaki)
                    Case 5
                      Kigo = "B"
                    Case 4
                      Kigo = "A"
                    Case Else
                      e.SuppressKeyPress = True
                      Exit Sub
                  End Select
                Case Keys.D5, Keys.NumPad5
                  Select Case GetGakDankai(G_Gaki)
                    Case 5
                      Kigo = "A"
                    Case 4
                      e.SuppressKeyPress = True
                      Exit Sub
                    Case Else
                      e.SuppressKeyPress = True
                      Exit Sub
                  End Select

              End Select

              ' The value is set here rather than by the editor, which is why the matching
              ' KeyPress character is swallowed afterwards.
              FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = Kigo

              Call FpSpread1.DoValidatingEvent()

            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or
              e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then

              _KeyPressSkip = True
              Exit Sub

            End If

            e.SuppressKeyPress = True

          Case 起動モード.生活

            ' Z, X and C select symbol index 3, 2 and 1 for G_Gaki. When that index has no symbol,
            ' nothing is written and the key is still suppressed.
            If (e.KeyCode = Keys.Z Or e.KeyCode = Keys.X Or e.KeyCode = Keys.C) And e.Modifiers = Keys.None Then

              Dim Kigo As String = String.Empty

              Select Case e.KeyCode

                Case Keys.Z
                  Kigo = GetSeikatsuHyokaKigo(G_Gaki, 3)
                Case Keys.X
                  Kigo = GetSeikatsuHyokaKigo(G_Gaki, 2)
                Case Keys.C
                  Kigo = GetSeikatsuHyokaKigo(G_Gaki, 1)

              End Select

              If Not String.IsNullOrEmpty(Kigo) Then
                FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = Kigo
                Call FpSpread1.DoValidatingEvent()
                ' Moves to the next cell on the right. The click memory is then cleared, so a
                ' later click on the new cell counts as a first click rather than a cycle.
                FpSpread1.CustomSetNextCell(ComSpread.ComSpread.移動方向.Right, intRow, intCol, True, True)
                _ClickRow = -1
                _ClickCol = -1
              End If

            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or
              e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then

              _KeyPressSkip = True
              Exit Sub

            End If

            e.SuppressKeyPress = True

          Case 起動モード.指導要録, 起動モード.指導要録一覧表

            ' Only three grades exist in these modes: digits 1, 2 and 3 map to C, B and A, and the
            ' letters map to themselves. No D or E is possible.
            If e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.NumPad3 Or
               ((e.KeyCode = Keys.D1 Or e.KeyCode = Keys.D2 Or e.KeyCode = Keys.D3) And e.Modifiers = Keys.None) Or
               ((e.KeyCode = Keys.A Or e.KeyCode = Keys.B Or e.KeyCode = Keys.C) And e.Modifiers = Keys.None) Then

              Dim Kigo As String = String.Empty

              Select Case e.KeyCode

                Case Keys.A
                  Kigo = "A"
                Case Keys.B
                  Kigo = "B"
                Case Keys.C
                  Kigo = "C"
                Case Keys.D1, Keys.NumPad1
                  Kigo = "C"
                Case Keys.D2, Keys.NumPad2
                  Kigo = "B"
                Case Keys.D3, Keys.NumPad3
                  Kigo = "A"
              End Select

              FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = Kigo

              Call FpSpread1.DoValidatingEvent()

            ElseIf e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or
              e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Then

              _KeyPressSkip = True
              Exit Sub

            End If

            e.SuppressKeyPress = True

        End Select

    End Select

  End Sub

  ''' <summary>
  ''' Completes the KeyDown filter: unless KeyDown flagged a navigation or delete key, the character
  ''' is marked handled so the editor never inserts it.
  ''' </summary>
  Private Sub FpSpread1_CustomEditingControlKeyPress(sender As Object, e As KeyPressEventArgs) Handles FpSpread1.CustomEditingControlKeyPress

    Dim intRow As Integer = FpSpread1.ActiveSheet.ActiveRowIndex
    Dim intCol As Integer = FpSpread1.ActiveSheet.ActiveColumnIndex

    Select Case intCol

      Case COL_Hyoka9

        If _KeyPressSkip = False Then e.Handled = True

    End Select

  End Sub

  ''' <summary>
  ''' Only left clicks on unlocked cells act. The first click enters edit mode and records the cell.
  ''' Later clicks on the same cell cycle the annual value, while a click on another cell only
  ''' updates the record.
  ''' </summary>
  Private Sub FpSpread1_EditingControlClick(sender As Object, e As EventArgs) Handles FpSpread1.CustomEditingControlClick

    If TypeOf e Is MouseEventArgs = False Then Exit Sub

    Dim intRow As Integer = FpSpread1.ActiveSheet.ActiveRowIndex
    Dim intCol As Integer = FpSpread1.ActiveSheet.ActiveColumnIndex

    Dim MouseArg As MouseEventArgs = CType(e, MouseEventArgs)

    If MouseArg.Button = Windows.Forms.MouseButtons.Left Then

      If FpSpread1.ActiveSheet.Cells(intRow, intCol).Locked = True Then Exit Sub

      If FpSpread1.EditCell Is Nothing Then

        FpSpread1.EditCell = FpSpread1.ActiveSheet.ActiveCell
        _ClickRow = FpSpread1_Sheet1.ActiveRowIndex
        _ClickCol = FpSpread1_Sheet1.ActiveColumnIndex
        Exit Sub

      Else

        If _ClickRow <> FpSpread1_Sheet1.ActiveRowIndex OrElse _ClickCol <> FpSpread1_Sheet1.ActiveColumnIndex Then
          _ClickRow = FpSpread1_Sheet1.ActiveRowIndex
          _ClickCol = FpSpread1_Sheet1.ActiveColumnIndex
          Exit Sub
        End If

        Select Case intCol

          Case COL_Hyoka9

            Select Case _ExecMode

              Case 起動モード.学習, 起動モード.校務連携一覧表

                Dim Selected_Hyoka As String = String.Empty

                ' Cycles A to B, B to C, then C to D only with 4 or more steps, and D to E only
                ' with 5, otherwise back to A. Empty or unknown text starts at A. Example with 4
                ' steps: A, B, C, D, A.
                Select Case FpSpread1.ActiveSheet.Cells(intRow, intCol).Text

                  Case "A"
                    Selected_Hyoka = "B"
                  Case "B"
                    Selected_Hyoka = "C"
                  Case "C"
                    If GetGakDankai(G_Gaki) >= 4 Then
                      Selected_Hyoka = "D"
                    Else
                      Selected_Hyoka = "A"
                    End If
                  Case "D"
                    If GetGakDankai(G_Gaki) >= 5 Then
                      Selected_Hyoka = "E"
                    Else
                      Selected_Hyoka = "A"
                    End If
                  Case "E"
                    Selected_Hyoka = "A"
                  Case Else
                    Selected_Hyoka = "A"
                End Select

                FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = Selected_Hyoka

              Case 起動モード.生活

                Dim Selected_Hyoka As String = String.Empty

                ' An empty cell takes the highest non-empty symbol, trying index 3, then 2, then
                ' 1. Each following click steps down to the next non-empty index. From index 1 the
                ' cell is cleared, and text matching no symbol also ends empty.
                If String.IsNullOrEmpty(FpSpread1.ActiveSheet.Cells(intRow, intCol).Text) Then

                  If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 3)) Then
                    Selected_Hyoka = GetSeikatsuHyokaKigo(G_Gaki, 3)
                  ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) Then
                    Selected_Hyoka = GetSeikatsuHyokaKigo(G_Gaki, 2)
                  ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) Then
                    Selected_Hyoka = GetSeikatsuHyokaKigo(G_Gaki, 1)

                  End If

                Else

                  Select Case FpSpread1.ActiveSheet.Cells(intRow, intCol).Text

                    Case GetSeikatsuHyokaKigo(G_Gaki, 3)
                      If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 2)) Then
                        Selected_Hyoka = GetSeikatsuHyokaKigo(G_Gaki, 2)
                      ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) Then
                        Selected_Hyoka = GetSeikatsuHyokaKigo(G_Gaki, 1)
                      End If

                    Case GetSeikatsuHyokaKigo(G_Gaki, 2)
                      If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(G_Gaki, 1)) Then
                        Selected_Hyoka = GetSeikatsuHyokaKigo(G_Gaki, 1)
                      End If
                    Case GetSeikatsuHyokaKigo(G_Gaki, 1)
                      Selected_Hyoka = String.Empty
                  End Select

                End If

                FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = Selected_Hyoka

              Case 起動モード.指導要録, 起動モード.指導要録一覧表

                Dim Selected_Hyoka As String = String.Empty

                ' Three-step cycle A, B, C, A. Anything else, including empty, becomes A.
                Select Case FpSpread1.ActiveSheet.Cells(intRow, intCol).Text

                  Case "A"
                    Selected_Hyoka = "B"
                  Case "B"
                    Selected_Hyoka = "C"
                  Case "C"
                    Selected_Hyoka = "A"
                  Case Else
                    Selected_Hyoka = "A"

                End Select

                FpSpread1.ActiveSheet.Cells(intRow, intCol).Value = Selected_Hyoka

            End Select

        End Select

      End If

      ' The cell stays in edit mode after the value changes, so the next click on it is a second
      ' click on the same cell.
      FpSpread1.EditMode = True

    End If

  End Sub

  ''' <summary>
  ''' The order matters: the layout and radio buttons are adjusted, then _GSKbn and the checkbox are
  ''' taken from TC_FNC, then the list is seeded, and only then is ProcSearch called, because it
  ''' needs both _GSKbn and the seeded rows.
  ''' </summary>
  Private Sub ProcInit()

    '学期制
    Select Case G_TC.D_TC_INFO.Gakisei

      Case InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.第１学期制)
        _Gakisei = 0
      Case InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._２学期制), InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._３学期制)
        _Gakisei = 1

    End Select

    Dim TC_FNC As TC_FNC

    TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)

    ' With the child panel hidden, the grid, checkbox, function panels, bottom panel and form are
    ' all moved up or shortened by the same 38, so the controls keep their layout relative to each
    ' other.
    If _ExecMode = 起動モード.学習 OrElse _ExecMode = 起動モード.生活 Then

      pnlJido.Visible = False

      FpSpread1.Top = FpSpread1.Top - 38
      chkNenkanFlg.Top = chkNenkanFlg.Top - 38
      pnlFnc1.Height = pnlFnc1.Height - 38
      pnlFnc2.Top = pnlFnc2.Top - 38
      pnlBottom.Top = pnlBottom.Top - 38
      Me.Height = Me.Height - 38

    End If

    ' Outside 指導要録 the choice is fixed to rdbJido2, which ProcExecute turns into 全児童.
    If _ExecMode <> 起動モード.指導要録 Then
      rdbJido2.Checked = True
      rdbJido1.Enabled = False
    End If

    Select Case _ExecMode

      Case 起動モード.学習, 起動モード.校務連携一覧表
        _GSKbn = 1

        ' When the stored flag converts to an empty string the box starts unchecked. Otherwise it
        ' is checked only when the flag equals 1, and 学習 and 校務連携一覧表 share NenkanGakusyuFlg.
        If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(TC_FNC.NenkanGakusyuFlg)) Then
          chkNenkanFlg.Checked = False
        Else
          chkNenkanFlg.Checked = TC_FNC.NenkanGakusyuFlg = 1
        End If

      Case 起動モード.生活
        _GSKbn = 2

        If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(TC_FNC.NenkanSeikatsuFlg)) Then
          chkNenkanFlg.Checked = False
        Else
          chkNenkanFlg.Checked = TC_FNC.NenkanSeikatsuFlg = 1
        End If
      Case 起動モード.指導要録, 起動モード.指導要録一覧表
        _GSKbn = 3

        If String.IsNullOrEmpty(ComShare.clsUtil.gfncEmptyCnvInt(TC_FNC.NenkanCheckFlg)) Then
          chkNenkanFlg.Checked = False
        Else
          chkNenkanFlg.Checked = TC_FNC.NenkanCheckFlg = 1
        End If

    End Select

    ' Seeding runs only when the teacher list has no row for this _GSKbn and the real Gakisei.
    ' Each master row found under the mapped _Gakisei is copied by RenNo into the object FindData
    ' returns, stamped with the teacher, year and real Gakisei, and stored with SetData.
    If C_TCN.L_TC_AYUMI_HYOKANEN.FindList(_GSKbn, G_TC.D_TC_INFO.Gakisei).Count = 0 Then

      For Each M_AYUMI_HYOKANEN As SY_AYUMI_HYOKANEN In G_SY.L_SY_AYUMI_HYOKANEN.FindList(_GSKbn, _Gakisei)

        Dim TC_AYUMI_HYOKANEN As TC_AYUMI_HYOKANEN

        TC_AYUMI_HYOKANEN = C_TCN.L_TC_AYUMI_HYOKANEN.FindData(_GSKbn, G_TC.D_TC_INFO.Gakisei, M_AYUMI_HYOKANEN.RenNo)

        TC_AYUMI_HYOKANEN.TeacherId = G_TeacherId
        TC_AYUMI_HYOKANEN.Nen = G_Nen
        TC_AYUMI_HYOKANEN.GSKbn = M_AYUMI_HYOKANEN.GSKbn
        TC_AYUMI_HYOKANEN.Gakisei = G_TC.D_TC_INFO.Gakisei
        TC_AYUMI_HYOKANEN.RenNo = M_AYUMI_HYOKANEN.RenNo
        TC_AYUMI_HYOKANEN.Hyoka1 = M_AYUMI_HYOKANEN.Hyoka1
        TC_AYUMI_HYOKANEN.Hyoka2 = M_AYUMI_HYOKANEN.Hyoka2
        TC_AYUMI_HYOKANEN.Hyoka3 = M_AYUMI_HYOKANEN.Hyoka3
        TC_AYUMI_HYOKANEN.Hyoka9 = M_AYUMI_HYOKANEN.Hyoka9

        C_TCN.L_TC_AYUMI_HYOKANEN.SetData(TC_AYUMI_HYOKANEN)

      Next

    End If

    Call ProcSearch()

  End Sub

  ''' <summary>
  ''' Rebuilds the grid from scratch. ResetSpread trims it to the title rows, HeaderCellSetInfo
  ''' writes the titles, and DetailCellSetInfo sizes and formats one row per record the filter below
  ''' keeps. The fill loop then writes values from row ROW_Title2 + 1 onward.
  ''' </summary>
  Protected Sub ProcSearch()

    Call ResetSpread()

    Call HeaderCellSetInfo()

    Call DetailCellSetInfo()

    Dim RowIndex As Integer

    Dim SeikatsuStr As New List(Of String)

    RowIndex = ROW_Title2 + 1

    For Each TC_AYUMI_HYOKANEN As TC_AYUMI_HYOKANEN In C_TCN.L_TC_AYUMI_HYOKANEN.FindList(_GSKbn, G_TC.D_TC_INFO.Gakisei)

      ' In 学習 and 校務連携一覧表 a row is dropped when a checked term holds a grade beyond that term's
      ' step count: E needs 5 steps, and D needs 4 or more. Term 3 is checked only under 第１学期制.
      ' Example: with 3 steps for term 1, Hyoka1 = "D" drops the row. This must match
      ' DetailCellSetInfo exactly, or row counts and filled rows will disagree.
      If _ExecMode = 起動モード.学習 OrElse _ExecMode = 起動モード.校務連携一覧表 Then

        Dim OK As Boolean = True

        For Gaki As Integer = 1 To 3

          If Gaki = 3 AndAlso G_TC.D_TC_INFO.Gakisei <> InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.第１学期制) Then
            Continue For
          End If

          Select Case GetGakDankai(Gaki)

            Case 5

            Case 4

              Select Case Gaki

                Case 1

                  If TC_AYUMI_HYOKANEN.Hyoka1 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 2

                  If TC_AYUMI_HYOKANEN.Hyoka2 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 3

                  If TC_AYUMI_HYOKANEN.Hyoka3 = "E" Then
                    OK = False
                  End If

              End Select

            Case Else

              Select Case Gaki

                Case 1

                  If TC_AYUMI_HYOKANEN.Hyoka1 <> "D" AndAlso TC_AYUMI_HYOKANEN.Hyoka1 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 2

                  If TC_AYUMI_HYOKANEN.Hyoka2 <> "D" AndAlso TC_AYUMI_HYOKANEN.Hyoka2 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 3

                  If TC_AYUMI_HYOKANEN.Hyoka3 = "D" OrElse TC_AYUMI_HYOKANEN.Hyoka3 = "E" Then
                    OK = False
                  End If

              End Select

          End Select

        Next Gaki

        If OK = False Then Continue For

      End If

      Select Case _ExecMode

        Case 起動モード.学習, 起動モード.校務連携一覧表

          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka1).Value = TC_AYUMI_HYOKANEN.Hyoka1
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka2).Value = TC_AYUMI_HYOKANEN.Hyoka2
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka3).Value = TC_AYUMI_HYOKANEN.Hyoka3

          ' The stored annual grade is clamped to the step count from GetGakDankai(9). With 4
          ' steps, E is shown as D. With 3 or fewer, D and E are shown as C. Saving reads the cell
          ' text, so a clamped value replaces the stored one.
          Select Case GetGakDankai(9)

            Case 5

              FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = TC_AYUMI_HYOKANEN.Hyoka9

            Case 4

              If TC_AYUMI_HYOKANEN.Hyoka9 = "E" Then
                FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = "D"
              Else
                FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = TC_AYUMI_HYOKANEN.Hyoka9
              End If

            Case Else

              If TC_AYUMI_HYOKANEN.Hyoka9 = "D" OrElse TC_AYUMI_HYOKANEN.Hyoka9 = "E" Then
                FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = "C"
              Else
                FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = TC_AYUMI_HYOKANEN.Hyoka9
              End If

          End Select

        Case 起動モード.指導要録, 起動モード.指導要録一覧表

          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka1).Value = TC_AYUMI_HYOKANEN.Hyoka1
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka2).Value = TC_AYUMI_HYOKANEN.Hyoka2
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka3).Value = TC_AYUMI_HYOKANEN.Hyoka3
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = TC_AYUMI_HYOKANEN.Hyoka9

        ' Letters are shown as each term's symbols. Two records showing the same symbol sequence,
        ' joined with "-" and including term 3 only under 第１学期制, keep only the first. Raw letters
        ' go into the term cells' Tag for SetTC_AYUMI_HYOKANEN.
        Case 起動モード.生活
          ' 評価が重複している場合にははじく
          Dim kigo1 As String = GetSeikatsuHyokaDisp(1, TC_AYUMI_HYOKANEN.Hyoka1)
          Dim kigo2 As String = GetSeikatsuHyokaDisp(2, TC_AYUMI_HYOKANEN.Hyoka2)
          Dim kigo3 As String = GetSeikatsuHyokaDisp(3, TC_AYUMI_HYOKANEN.Hyoka3)
          Dim kigo As String
          If G_TC.D_TC_INFO.Gakisei = InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.第１学期制) Then
            kigo = kigo1 & "-" & kigo2 & "-" & kigo3
          Else
            kigo = kigo1 & "-" & kigo2
          End If
          If SeikatsuStr.Contains(kigo) = True Then Continue For

          SeikatsuStr.Add(kigo)
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka1).Value = kigo1
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka2).Value = kigo2
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka3).Value = kigo3
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka1).Tag = TC_AYUMI_HYOKANEN.Hyoka1
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka2).Tag = TC_AYUMI_HYOKANEN.Hyoka2
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka3).Tag = TC_AYUMI_HYOKANEN.Hyoka3
          FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Value = GetSeikatsuHyokaDisp(9, TC_AYUMI_HYOKANEN.Hyoka9)

      End Select

      ' RenNo is kept in the annual cell's Tag. SetTC_AYUMI_HYOKANEN parses it back for every grid
      ' row, so each data row must have it set.
      FpSpread1_Sheet1.Cells(RowIndex, COL_Hyoka9).Tag = TC_AYUMI_HYOKANEN.RenNo.ToString()
      RowIndex = RowIndex + 1

    Next

    ' Rows skipped as duplicates left unfilled rows at the bottom of the count from
    ' DetailCellSetInfo. Trimming to RowIndex removes them, so no row without a RenNo Tag is
    ' saved.
    If _ExecMode = 起動モード.生活 Then FpSpread1_Sheet1.RowCount = RowIndex

    '罫線（内枠太線）
    FpSpread1.CustomCellSetLineOnly(ROW_Title2 + 1, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1, _
    System.Drawing.Color.Black, 1, False, False, True, False)

    '編集対象外の設定を行う（背景色が現在のプロバティセット背景色になっているため）
    FpSpread1.CustomSaveBackColorAll()
    ' Back colors are saved first, and only then is the annual column locked and greyed according
    ' to chkNenkanFlg.
    Call ControlKakuteiLock()
    FpSpread1.CustomSetLeftTopCell(True)
    FpSpread1.Focus()

  End Sub

  ''' <summary>
  ''' Grid values and the checkbox are copied into the in-memory lists before connecting, so those
  ''' lists hold the edits even if the database write fails. Both updates share one transaction: an
  ''' error rolls back and is re-thrown, and Finally disconnects in every case.
  ''' </summary>
  Private Function ProcExecute() As Boolean

    If True = rdbJido1.Checked Then
      _Jido = 児童.選択中
    ElseIf True = rdbJido2.Checked Then
      _Jido = 児童.全児童
    End If

    Call SetTC_FNC()
    Call SetTC_AYUMI_HYOKANEN()

    Try

      G_DB.Connect()

      Try

        G_DB.BeginTransaction()

        '対象者達が何らかの値を設定したり、していなかったりするため、ここで全ての生徒を更新する
        G_TC.L_TC_FNC.updateM_SENSEI_FNC()

        C_TCN.L_TC_AYUMI_HYOKANEN.updateM_AYUMI_HYOKANEN()

        G_DB.Commit()

        Return True

      Catch ex As Exception

        G_DB.RollBack()

        Throw

      End Try

    Finally

      G_DB.DisConnect(True)

    End Try

  End Function

  ''' <summary>
  ''' Leaves only the two title rows and shows COL_Hyoka3 with the wider grid size only under 第１学期制.
  ''' Other Gakisei values leave the column and size as they were.
  ''' </summary>
  Private Sub ResetSpread()

    FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
    FpSpread1.InterfaceRenderer = Nothing
    FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
    FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
    FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never

    FpSpread1.EditModePermanent = True

    ' セルを白紙にする
    FpSpread1_Sheet1.RowCount = ROW_Title2 + 1

    '学期制
    Select Case G_TC.D_TC_INFO.Gakisei

      Case InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.第１学期制)
        FpSpread1.ActiveSheet.Columns(COL_Hyoka3).Visible = True
        FpSpread1.Width = 203
        FpSpread1.Height = 308
      Case InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._２学期制), InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制._３学期制)
        FpSpread1.ActiveSheet.Columns(COL_Hyoka3).Visible = False
        FpSpread1.Width = 159
        FpSpread1.Height = 283

    End Select

  End Sub

  ''' <summary>
  ''' Both title rows get the same centred text style. The term names come from the G_SY term list
  ''' for the current Gakisei, placed by Gaki number 1 to 3. The annual column title is not written
  ''' here.
  ''' </summary>
  Private Sub HeaderCellSetInfo()

    Dim i As Integer
    Dim j As Integer

    For i = ROW_Title1 To ROW_Title2
      For j = 0 To FpSpread1_Sheet1.ColumnCount - 1

        Call FpSpread1.CustomCellSetText(i, j,
            FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Auto,
            True, False, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Hiragana,
            True, False)

      Next j
    Next i

    For Each SY_GAKI As SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
      Select Case SY_GAKI.Gaki
        Case 1
          FpSpread1_Sheet1.Cells(ROW_Title2, COL_Hyoka1).Value = SY_GAKI.NmGaki
        Case 2
          FpSpread1_Sheet1.Cells(ROW_Title2, COL_Hyoka2).Value = SY_GAKI.NmGaki
        Case 3
          FpSpread1_Sheet1.Cells(ROW_Title2, COL_Hyoka3).Value = SY_GAKI.NmGaki
      End Select
    Next

  End Sub

  ''' <summary>
  ''' Counts the records that ProcSearch will show, using the same filter, and sets RowCount to the
  ''' title rows plus that count. It then formats each data row: the term columns are greyed and
  ''' IME-disabled, the annual column uses IME off, and rows are 25 high.
  ''' </summary>
  Private Sub DetailCellSetInfo()

    Dim RowMax As Integer = 0

    For Each TC_AYUMI_HYOKANEN As TC_AYUMI_HYOKANEN In C_TCN.L_TC_AYUMI_HYOKANEN.FindList(_GSKbn, G_TC.D_TC_INFO.Gakisei)

      If _ExecMode = 起動モード.学習 OrElse _ExecMode = 起動モード.校務連携一覧表 Then

        Dim OK As Boolean = True

        For Gaki As Integer = 1 To 3

          If Gaki = 3 AndAlso G_TC.D_TC_INFO.Gakisei <> InputCharTypeExtend.ToID(ComShare.CS.clsCst.学期制.第１学期制) Then
            Continue For
          End If

          Select Case GetGakDankai(Gaki)

            Case 5

            Case 4

              Select Case Gaki

                Case 1

                  If TC_AYUMI_HYOKANEN.Hyoka1 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 2

                  If TC_AYUMI_HYOKANEN.Hyoka2 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 3

                  If TC_AYUMI_HYOKANEN.Hyoka3 = "E" Then
                    OK = False
                  End If

              End Select

            Case Else

              Select Case Gaki

                Case 1

                  If TC_AYUMI_HYOKANEN.Hyoka1 <> "D" AndAlso TC_AYUMI_HYOKANEN.Hyoka1 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 2

                  If TC_AYUMI_HYOKANEN.Hyoka2 <> "D" AndAlso TC_AYUMI_HYOKANEN.Hyoka2 <> "E" Then
                    Continue For
                  Else
                    OK = False
                  End If

                Case 3

                  If TC_AYUMI_HYOKANEN.Hyoka3 = "D" OrElse TC_AYUMI_HYOKANEN.Hyoka3 = "E" Then
                    OK = False
                  End If

              End Select

          End Select

        Next Gaki

        If OK = True Then
          RowMax = RowMax + 1
        End If

      Else

        ' Every record counts here in the other modes. In 生活, ProcSearch may skip duplicates, and
        ' it trims RowCount afterwards.
        RowMax = RowMax + 1

      End If

    Next

    FpSpread1_Sheet1.RowCount = ROW_Title2 + 1 + RowMax

    For i = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
      For j = 0 To FpSpread1_Sheet1.ColumnCount - 1

        Select Case j
          Case COL_Hyoka1 To COL_Hyoka3

            Call FpSpread1.CustomCellSetText(i, j,
              FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Auto,
              False, False, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Disable,
              True, False)

            FpSpread1_Sheet1.Cells(i, j).BackColor = CLR_Cha

          Case COL_Hyoka9

            Call FpSpread1.CustomCellSetText(i, j,
              FarPoint.Win.Spread.CellHorizontalAlignment.Center, FarPoint.Win.Spread.CellVerticalAlignment.Center, FarPoint.Win.TextOrientation.Auto,
              False, False, "ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular, System.Windows.Forms.ImeMode.Off,
              False, True, 1)

        End Select

      Next j

      FpSpread1_Sheet1.Rows(i).Height = 25

    Next i

  End Sub

  ''' <summary>
  ''' When chkNenkanFlg is checked, every annual cell is locked, removed from the tab order and
  ''' greyed. When unchecked, they are unlocked and restored to the default color.
  ''' </summary>
  Private Sub ControlKakuteiLock()

    Dim i As Integer

    For i = ROW_Title2 + 1 To FpSpread1_Sheet1.RowCount - 1
      ControlCell(FpSpread1, i, COL_Hyoka9, Not chkNenkanFlg.Checked, True, True)
    Next i

  End Sub

  ''' <summary>
  ''' Locked is always set from Enabled. TabStop and back color change only when their flags are
  ''' True.
  ''' </summary>
  Private Sub ControlCell(FpSpread As ComSpread.ComSpread, intRow As Integer, intCol As Integer, Enabled As Boolean, TabStopSetFlg As Boolean, ColorSetFlg As Boolean)

    FpSpread.ActiveSheet.Cells(intRow, intCol).Locked = Not Enabled
    If TabStopSetFlg = True Then FpSpread.ActiveSheet.Cells(intRow, intCol).TabStop = Enabled
    If ColorSetFlg = True Then
      If Enabled = True Then
        FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Enabled
      Else
        FpSpread.ActiveSheet.Cells(intRow, intCol).BackColor = CLR_Disabled
      End If
    End If

  End Sub

  ''' <summary>
  ''' Returns 1 when the page's report setting for G_Nen equals EnumReport._１. Otherwise it returns
  ''' G_Gaki. Pages outside P_１ to P_４ also get G_Gaki.
  ''' </summary>
  Private Function GetSyoshikiGaki(Page As PRJ_TsutiSakusei.mdlDefine.EnumPage) As Integer

    Dim Gaki As Integer = G_Gaki

    Select Case Page

      Case PRJ_TsutiSakusei.mdlDefine.EnumPage.P_１
        If G_Page(G_Nen).HYOSHI.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport._１ Then
          Gaki = 1
        End If

      Case PRJ_TsutiSakusei.mdlDefine.EnumPage.P_２
        If G_Page(G_Nen).GAKUSYU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport._１ Then
          Gaki = 1
        End If

      Case PRJ_TsutiSakusei.mdlDefine.EnumPage.P_３
        If G_Page(G_Nen).SEIKATSU.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport._１ Then
          Gaki = 1
        End If

      Case PRJ_TsutiSakusei.mdlDefine.EnumPage.P_４
        If G_Page(G_Nen).SYURYOSYO.Report = PRJ_TsutiSakusei.mdlDefine.EnumReport._１ Then
          Gaki = 1
        End If

    End Select

    Return Gaki

  End Function

  ''' <summary>
  ''' Step count for a term. In 学習 it comes from the detail setting when GakusyuRetsuSu(1) is 1,
  ''' otherwise from GakusyuRetsuSuSave(Gaki). In 校務連携一覧表 it is S01 of the print default keyed
  ''' "F_KantenSettei" plus the year and term, or 3 when that record has an empty TeacherId. In
  ''' other modes the function returns the Integer default of 0, and it is called here only under 学習
  ''' and 校務連携一覧表.
  ''' </summary>
  Private Function GetGakDankai(Gaki As Integer) As Integer

    Select Case _ExecMode

      Case 起動モード.学習
        If G_Page(G_Nen).GAKUSYU.GakusyuRetsuSu(1) = 1 Then
          Return G_Page(G_Nen).GAKUSYU.GakusyuYosu.DetailGakki(Gaki).Dankai
        Else
          Return G_Page(G_Nen).GAKUSYU.GakusyuRetsuSuSave(Gaki)
        End If
      Case 起動モード.校務連携一覧表
        '表示年度の学習記録所見欄の各学期が○段階評価かを取得するため
        Dim ComTC_PRINT_DEFAULT As TC_PRINT_DEFAULT = G_TC.L_TC_PRINT_DEFAULT.FindData("F_KantenSettei" & G_Nen.ToString() & Gaki.ToString())

        If String.IsNullOrEmpty(ComTC_PRINT_DEFAULT.TeacherId) = False Then
          Return ComTC_PRINT_DEFAULT.S01
        Else
          Return 3
        End If

    End Select
  End Function

  ''' <summary>
  ''' Maps a stored letter to the term's display symbol: A to index 3, B to 2 and C to 1. Any other
  ''' value, including empty, yields an empty string.
  ''' </summary>
  Private Function GetSeikatsuHyokaDisp(Gaki As Integer, Value As String) As String

    Dim Seikatsu As String = String.Empty

    Select Case Value
      Case "A"
        Seikatsu = GetSeikatsuHyokaKigo(Gaki, 3)
      Case "B"
        Seikatsu = GetSeikatsuHyokaKigo(Gaki, 2)
      Case "C"
        Seikatsu = GetSeikatsuHyokaKigo(Gaki, 1)
    End Select

    Return Seikatsu

  End Function

  ''' <summary>
  ''' Reverse of GetSeikatsuHyokaDisp. Indexes are tried from 3 down to 1, and empty symbols are
  ''' never matched. If two indexes share a symbol, the higher one wins, so that symbol saves as A
  ''' rather than B. Unmatched text returns empty.
  ''' </summary>
  Private Function GetSeikatsuHyokaValue(Gaki As Integer, Disp As String) As String

    Dim Seikatsu As String = String.Empty

    If Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(Gaki, 3)) AndAlso Disp = GetSeikatsuHyokaKigo(Gaki, 3) Then
      Seikatsu = "A"
    ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(Gaki, 2)) AndAlso Disp = GetSeikatsuHyokaKigo(Gaki, 2) Then
      Seikatsu = "B"
    ElseIf Not String.IsNullOrEmpty(GetSeikatsuHyokaKigo(Gaki, 1)) AndAlso Disp = GetSeikatsuHyokaKigo(Gaki, 1) Then
      Seikatsu = "C"
    End If

    Return Seikatsu

  End Function

  ''' <summary>
  ''' When SeikatsuRetsuSu(Gaki) is 1, the configured symbol for Index is returned, or △, ○ and ◎
  ''' for 1 to 3 when all three are empty. If only some are empty, the configured empty value is
  ''' returned. In the other case the letters C, B and A are used, and an Index outside 1 to 3 gives
  ''' empty.
  ''' </summary>
  Private Function GetSeikatsuHyokaKigo(Gaki As Integer, Index As Integer) As String

    Dim Kigo As String = String.Empty

    If G_Page(G_Nen).SEIKATSU.SeikatsuRetsuSu(Gaki) = 1 Then

      With G_Page(G_Nen).SEIKATSU.SeikatsuYosu.DetailGakki(Gaki)

        If String.IsNullOrEmpty(.HyokaKigo(1)) AndAlso
             String.IsNullOrEmpty(.HyokaKigo(2)) AndAlso
             String.IsNullOrEmpty(.HyokaKigo(3)) Then
          Select Case Index
            Case 1
              Kigo = "△"
            Case 2
              Kigo = "○"
            Case 3
              Kigo = "◎"
          End Select
        Else
          Kigo = .HyokaKigo(Index)

        End If
      End With

    Else
      Select Case Index
        Case 1
          Kigo = "C"
        Case 2
          Kigo = "B"
        Case 3
          Kigo = "A"
      End Select

    End If

    Return Kigo

  End Function

  ''' <summary>
  ''' Writes only the flag belonging to the current mode: 1 when checked, 0 otherwise. The record
  ''' returned by FindData is stamped and stored back with SetData.
  ''' </summary>
  Private Sub SetTC_FNC()
    Dim TC_FNC As TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)

    TC_FNC.TeacherId = G_TeacherId
    TC_FNC.Nen = G_Nen

    Select Case _ExecMode

      Case 起動モード.学習, 起動モード.校務連携一覧表
        If chkNenkanFlg.Checked Then
          TC_FNC.NenkanGakusyuFlg = 1
        Else
          TC_FNC.NenkanGakusyuFlg = 0
        End If

      Case 起動モード.生活
        If chkNenkanFlg.Checked Then
          TC_FNC.NenkanSeikatsuFlg = 1
        Else
          TC_FNC.NenkanSeikatsuFlg = 0
        End If

      Case 起動モード.指導要録, 起動モード.指導要録一覧表
        If chkNenkanFlg.Checked Then
          TC_FNC.NenkanCheckFlg = 1
        Else
          TC_FNC.NenkanCheckFlg = 0
        End If

    End Select

    G_TC.L_TC_FNC.SetData(TC_FNC)
  End Sub

  ''' <summary>
  ''' Walks every data row and looks up the record by the RenNo in its annual Tag. In letter modes
  ''' it copies the cell text, including hidden or clamped values. In 生活 it takes the raw letters
  ''' from the Tags and converts the annual symbol back to a letter.
  ''' </summary>
  Private Sub SetTC_AYUMI_HYOKANEN()
    Dim i As Integer
    Dim TC_AYUMI_HYOKANEN As TC_AYUMI_HYOKANEN
    Dim RenNo As Integer

    For i = ROW_Title2 + 1 To (FpSpread1_Sheet1.RowCount - 1)

      RenNo = CInt(FpSpread1_Sheet1.Cells(i, COL_Hyoka9).Tag.ToString())

      TC_AYUMI_HYOKANEN = C_TCN.L_TC_AYUMI_HYOKANEN.FindData(_GSKbn, G_TC.D_TC_INFO.Gakisei, RenNo)

      TC_AYUMI_HYOKANEN.TeacherId = G_TeacherId
      TC_AYUMI_HYOKANEN.Nen = G_Nen
      TC_AYUMI_HYOKANEN.GSKbn = _GSKbn
      TC_AYUMI_HYOKANEN.Gakisei = G_TC.D_TC_INFO.Gakisei
      TC_AYUMI_HYOKANEN.RenNo = RenNo

      Select Case _ExecMode

        Case 起動モード.指導要録, 起動モード.指導要録一覧表, 起動モード.学習, 起動モード.校務連携一覧表

          TC_AYUMI_HYOKANEN.Hyoka1 = FpSpread1_Sheet1.Cells(i, COL_Hyoka1).Text
          TC_AYUMI_HYOKANEN.Hyoka2 = FpSpread1_Sheet1.Cells(i, COL_Hyoka2).Text
          TC_AYUMI_HYOKANEN.Hyoka3 = FpSpread1_Sheet1.Cells(i, COL_Hyoka3).Text
          TC_AYUMI_HYOKANEN.Hyoka9 = FpSpread1_Sheet1.Cells(i, COL_Hyoka9).Text

        Case 起動モード.生活

          TC_AYUMI_HYOKANEN.Hyoka1 = FpSpread1_Sheet1.Cells(i, COL_Hyoka1).Tag.ToString()
          TC_AYUMI_HYOKANEN.Hyoka2 = FpSpread1_Sheet1.Cells(i, COL_Hyoka2).Tag.ToString()
          TC_AYUMI_HYOKANEN.Hyoka3 = FpSpread1_Sheet1.Cells(i, COL_Hyoka3).Tag.ToString()
          TC_AYUMI_HYOKANEN.Hyoka9 = GetSeikatsuHyokaValue(9, FpSpread1_Sheet1.Cells(i, COL_Hyoka9).Text)

      End Select

      C_TCN.L_TC_AYUMI_HYOKANEN.SetData(TC_AYUMI_HYOKANEN)

    Next
  End Sub

End Class
