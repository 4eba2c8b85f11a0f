' Drives a numeric score-entry popup that sits above a parent spread grid and shows the scores of
' the Jido row that is active in that grid. ProcInit runs the setup in order: it sizes the absence
' button, toggles the keypad panel, resets the calculator display, builds the two parallel
' six-label lists, wires every score and digit button to shared handlers, and subscribes to the
' parent spreads' active-cell changes. It ends with ClearJidoInfo, which lays out the labels for
' the current テンキー種別 and then calls SetKantenTokuten. SetKantenTokuten copies the active row's
' cell texts into the labels and is public so it can be run again when the grid changes. _LoadFlg
' is raised while the combo box and labels are changed by code.
Imports ComClass
Imports ComControl
Imports ComShare.CS.clsCst
Imports ComShare
Imports ComSpread
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports ComTeacher

Partial Public Class ComTenkey
    Inherits ComControl.ComHimaSubForm


    ''' <summary>
    ''' The two label lists must be filled before ClearJidoInfo runs, because ClearJidoInfo and
    ''' SetKantenTokuten index them by slot 0 to 5.
    ''' </summary>
    Private Sub ProcInit()
        _LoadFlg = True
        Me.TopMost = True

        ' With _AllMaxFlg set, btnKetsu shrinks to btn55's single row. Otherwise it covers
        ' everything from btnAllMax's top down to btn55's bottom. For example, with
        ' btnAllMax.Y=100, btn55.Y=140 and btn55 height 36, btnKetsu gets Top 100 and Height
        ' 140+36-100=76.
        If _AllMaxFlg Then
            btnAllMax.Visible = True
            btnKetsu.Top = btn55.Location.Y
            btnKetsu.Height = btn55.Height
        Else
            btnAllMax.Visible = False
            btnKetsu.Top = btnAllMax.Location.Y
            btnKetsu.Height = btn55.Location.Y + btn55.Size.Height - btnAllMax.Location.Y
        End If

        ControlTenkeyDisp()
        _TC_TANGEN = P_TC_TANGEN
        ClearTenkey()

        ' This runs after the _AllMaxFlg layout, so _Hojobo hides both buttons whatever was set
        ' above.
        If _Hojobo Then
            btnAllMax.Visible = False
            btnKetsu.Visible = False
        End If

        ' Index i in _L_KantenNm, index i in _L_Tokuten and _KantenList(i) all describe the same
        ' slot, so the label order added here must match the _KantenList order.
        _L_KantenNm = New List(Of ComControl.ComHimaLabel)
        _L_Tokuten = New List(Of Label)
        _L_KantenNm.Add(lblKantenNm1)
        _L_KantenNm.Add(lblKantenNm2)
        _L_KantenNm.Add(lblKantenNm3)
        _L_KantenNm.Add(lblKantenNm4)
        _L_KantenNm.Add(lblKantenNm5)
        _L_KantenNm.Add(lblKantenNm6)
        _L_Tokuten.Add(lblTokuten1)
        _L_Tokuten.Add(lblTokuten2)
        _L_Tokuten.Add(lblTokuten3)
        _L_Tokuten.Add(lblTokuten4)
        _L_Tokuten.Add(lblTokuten5)
        _L_Tokuten.Add(lblTokuten6)

        ' All twenty score buttons share one handler, so the handler has to tell them apart by
        ' sender.
        AddHandler btn0.Click, AddressOf btnTokuten_Click
        AddHandler btn5.Click, AddressOf btnTokuten_Click
        AddHandler btn10.Click, AddressOf btnTokuten_Click
        AddHandler btn15.Click, AddressOf btnTokuten_Click
        AddHandler btn20.Click, AddressOf btnTokuten_Click
        AddHandler btn25.Click, AddressOf btnTokuten_Click
        AddHandler btn30.Click, AddressOf btnTokuten_Click
        AddHandler btn35.Click, AddressOf btnTokuten_Click
        AddHandler btn40.Click, AddressOf btnTokuten_Click
        AddHandler btn45.Click, AddressOf btnTokuten_Click
        AddHandler btn50.Click, AddressOf btnTokuten_Click
        AddHandler btn55.Click, AddressOf btnTokuten_Click
        AddHandler btn60.Click, AddressOf btnTokuten_Click
        AddHandler btn65.Click, AddressOf btnTokuten_Click
        AddHandler btn70.Click, AddressOf btnTokuten_Click
        AddHandler btn75.Click, AddressOf btnTokuten_Click
        AddHandler btn80.Click, AddressOf btnTokuten_Click
        AddHandler btn85.Click, AddressOf btnTokuten_Click
        AddHandler btn90.Click, AddressOf btnTokuten_Click
        AddHandler btn95.Click, AddressOf btnTokuten_Click

        ' The ten digit buttons likewise share btnNumPad_Click.
        AddHandler btnNumPad0.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad1.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad2.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad3.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad4.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad5.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad6.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad7.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad8.Click, AddressOf btnNumPad_Click
        AddHandler btnNumPad9.Click, AddressOf btnNumPad_Click

        ' _OyaFpSpread1 is required here. The second spread is optional and is only subscribed
        ' when it is present.
        AddHandler _OyaFpSpread1.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged
        If _OyaFpSpread2 IsNot Nothing Then AddHandler _OyaFpSpread2.CustomActiveCellChanged, AddressOf FpSpread_ActiveCellChanged

        ' SetKantenTokuten, which runs at the end of ClearJidoInfo, sets and clears _LoadFlg on
        ' its own as well.
        _LoadFlg = True
        ClearJidoInfo()
        _LoadFlg = False
    End Sub

    Private Sub CreateComboBox()
        P_CL.SetJidoCombo(cmbJidoId, _JidoOrder)
    End Sub

    ''' <summary>
    ''' Sets the form height to end at the bottom of either pnlMain (keypad hidden) or pnlTenkey
    ''' (keypad shown), plus pnlBottom and BorderWidth, and moves pnlBottom directly beneath. For
    ''' example, pnlMain at Y=40 with height 200, pnlBottom height 50 and BorderWidth 8 gives a
    ''' client height of 298 and pnlBottom at Y=240. It is called again after panels move.
    ''' </summary>
    Private Sub ControlTenkeyDisp()
        If Not _TenkeyDisp Then
            btnTenkey.Text = "▼テンキー"
            pnlTenkey.Visible = False
            Me.ClientSize = New Size(Me.ClientSize.Width, pnlMain.Location.Y + pnlMain.Size.Height + pnlBottom.Size.Height + BorderWidth)
            pnlBottom.Location = New Point(pnlBottom.Location.X, pnlMain.Location.Y + pnlMain.Size.Height)
            btnA.Visible = False
            btnB.Visible = False
            btnC.Visible = False
        Else
            btnTenkey.Text = "▲テンキー"
            pnlTenkey.Visible = True
            Me.ClientSize = New Size(Me.ClientSize.Width, pnlTenkey.Location.Y + pnlTenkey.Size.Height + pnlBottom.Size.Height + BorderWidth)
            pnlBottom.Location = New Point(pnlBottom.Location.X, pnlTenkey.Location.Y + pnlTenkey.Size.Height)
            ' The A/B/C buttons appear only when the keypad is shown and CRT is true.
            If CRT Then
                btnA.Visible = True
                btnB.Visible = True
                btnC.Visible = True
            Else
                btnA.Visible = False
                btnB.Visible = False
                btnC.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the calculator to a blank entry showing "0", with no pending decimal point or
    ''' operator.
    ''' </summary>
    Private Sub ClearTenkey()
        _Decimal = False
        _Number = False
        _SaveValue = 0
        _OperationMode = OperationMode.None
        _OperationKey = False
        lblDisplay.Text = "0"
    End Sub

    ''' <summary>
    ''' The combo box is rebuilt before the selection below, so the JidoId being selected must exist
    ''' in the list that P_CL.SetJidoCombo produces.
    ''' </summary>
    Private Sub ClearJidoInfo()
        lblTokuten1.BackColor = CLR_NoInput
        lblTokuten2.BackColor = CLR_NoInput
        lblTokuten3.BackColor = CLR_NoInput
        lblTokuten4.BackColor = CLR_NoInput
        lblTokuten5.BackColor = CLR_NoInput
        lblTokuten6.BackColor = CLR_NoInput

        CreateComboBox()

        If _JidoData IsNot Nothing Then
            cmbJidoId.SelectedValue = _JidoData.JidoId
            lblMeiboNo.Text = CStr(_JidoData.MeiboNo)
        Else
            cmbJidoId.SelectedIndex = 0
            _JidoData = P_CL.L_JD_BASE.FindData(CStr(cmbJidoId.SelectedValue))
            lblMeiboNo.Text = CStr(_JidoData.MeiboNo)
        End If

        Select Case テンキー種別
            Case Enumテンキー種別.通常, Enumテンキー種別.形成プリント, Enumテンキー種別.学力調査トレーニング, Enumテンキー種別.課題なし, Enumテンキー種別.前学年の復習, Enumテンキー種別.単元, Enumテンキー種別.観点, Enumテンキー種別.単元学習
                ' Counts the non-Nothing slots. Only a count of exactly six selects the narrow
                ' six-column layout.
                Dim kantenCount As Integer = 0
                For i As Integer = 0 To _KantenList.Count - 1
                    If _KantenList(i) IsNot Nothing Then kantenCount += 1
                Next

                ' Each label is placed at the previous label's Left plus its Width. With label 0
                ' at Left 10, the 64-px columns land at 74, 138 and so on up to 330.
                If kantenCount = 6 Then
                    For i As Integer = 0 To _L_KantenNm.Count - 1
                        If i <> 0 Then
                            _L_KantenNm(i).Left = _L_KantenNm(i - 1).Left + _L_KantenNm(i - 1).Width
                            _L_Tokuten(i).Left = _L_Tokuten(i - 1).Left + _L_Tokuten(i - 1).Width
                        End If
                        _L_KantenNm(i).Width = 64
                        _L_Tokuten(i).Width = 64
                        _L_KantenNm(i).Visible = True
                        _L_Tokuten(i).Visible = True
                    Next
                Else
                    ' With fewer than six slots, only slot 5 decides the layout. If slot 5 is
                    ' used, slot 4 is hidden and slot 5 sits right after slot 3. If not, slot 5 is
                    ' hidden. Other empty slots stay visible with empty text.
                    If _KantenList(5) IsNot Nothing Then
                        _L_KantenNm(4).Visible = False
                        _L_Tokuten(4).Visible = False
                        For i As Integer = 0 To _L_KantenNm.Count - 1
                            If i = 4 Then Continue For
                            If i <> 0 Then
                                If i = 5 Then
                                    ' Label 3 already has its 76-px width from an earlier pass of
                                    ' this loop, so slot 5 lands flush against it.
                                    _L_KantenNm(i).Left = _L_KantenNm(3).Left + _L_KantenNm(3).Width
                                    _L_Tokuten(i).Left = _L_Tokuten(3).Left + _L_Tokuten(3).Width
                                Else
                                    _L_KantenNm(i).Left = _L_KantenNm(i - 1).Left + _L_KantenNm(i - 1).Width
                                    _L_Tokuten(i).Left = _L_Tokuten(i - 1).Left + _L_Tokuten(i - 1).Width
                                End If
                            End If
                            _L_KantenNm(i).Width = 76
                            _L_Tokuten(i).Width = 76
                            _L_KantenNm(i).Visible = True
                            _L_Tokuten(i).Visible = True
                        Next
                    Else
                        _L_KantenNm(5).Visible = False
                        _L_Tokuten(5).Visible = False
                        For i As Integer = 0 To _L_KantenNm.Count - 1
                            If i = 5 Then Continue For
                            If i <> 0 Then
                                _L_KantenNm(i).Left = _L_KantenNm(i - 1).Left + _L_KantenNm(i - 1).Width
                                _L_Tokuten(i).Left = _L_Tokuten(i - 1).Left + _L_Tokuten(i - 1).Width
                            End If
                            _L_KantenNm(i).Width = 76
                            _L_Tokuten(i).Width = 76
                            _L_KantenNm(i).Visible = True
                            _L_Tokuten(i).Visible = True
                        Next
                    End If
                End If

                ' _KantenList must hold no more than six entries, since each entry indexes a label
                ' slot.
                For i As Integer = 0 To _KantenList.Count - 1
                    If _KantenList(i) IsNot Nothing Then
                        _L_KantenNm(i).Text = _KantenList(i).KantenNm
                        _L_KantenNm(i).ShrinkFit(11.0F)
                    Else
                        _L_KantenNm(i).Text = String.Empty
                    End If
                Next

                ' For these three kinds pnlHyoka is removed and the panels below are moved by
                ' diff. For example, pnlHyoka.Top 120 and pnlTensu.Top 180 give diff -60, so
                ' pnlTensu and pnlTenkey rise 60 px and pnlMain shrinks 60 px. ControlTenkeyDisp
                ' then recomputes the form height.
                If テンキー種別 = Enumテンキー種別.形成プリント OrElse テンキー種別 = Enumテンキー種別.学力調査トレーニング OrElse テンキー種別 = Enumテンキー種別.前学年の復習 Then
                    Dim diff As Integer = pnlHyoka.Top - pnlTensu.Top
                    pnlHyoka.Visible = False
                    pnlTensu.Top += diff
                    pnlTenkey.Top += diff
                    pnlMain.Height += diff
                    ControlTenkeyDisp()
                End If

            ' Only slot 0 is used here, widened to 384 px, and its name shows the Kanten name in
            ' brackets followed by the Tangen name.
            Case Enumテンキー種別.平面図入り問題
                For i As Integer = 1 To _L_KantenNm.Count - 1
                    _L_KantenNm(i).Visible = False
                    _L_Tokuten(i).Visible = False
                Next
                If _KantenList(0) IsNot Nothing Then
                    _L_KantenNm(0).Text = "【" & _KantenList(0).KantenNm & "】" & _KantenList(0).Tangen.TangenNm
                Else
                    _L_KantenNm(0).Text = String.Empty
                End If
                _L_KantenNm(0).Visible = True
                _L_Tokuten(0).Visible = True
                _L_KantenNm(0).Width = 384
                _L_Tokuten(0).Width = 384

            ' Both pnlKanten and pnlTensu are hidden, and pnlHyoka takes pnlKanten's place.
            ' btnSpace2 sits 10 px below pnlHyoka, and pnlMain ends 10 px below btnSpace2.
            Case Enumテンキー種別.漢字書き
                pnlKanten.Visible = False
                pnlHyoka.Location = pnlKanten.Location
                pnlTensu.Visible = False
                btnSpace2.Visible = True
                btnSpace2.Top = pnlHyoka.Top + pnlHyoka.Height + 10
                pnlMain.Height = btnSpace2.Top + btnSpace2.Height + 10
                ControlTenkeyDisp()

            Case Enumテンキー種別.日本語の習熟度診断
                pnlKanten.Visible = False
                ' diff is taken before pnlHyoka moves, so pnlTensu and pnlTenkey shift by exactly
                ' the distance pnlHyoka travels up.
                Dim diff As Integer = pnlKanten.Top - pnlHyoka.Top
                pnlHyoka.Location = pnlKanten.Location
                pnlTensu.Top += diff
                pnlTenkey.Top += diff
                pnlMain.Height += diff
                ControlTenkeyDisp()
        End Select

        SetKantenTokuten(_OyaFpSpread1.ActiveSpread)
    End Sub

    ''' <summary>
    ''' When the spread has a PairSpread and Activate returns False, the method leaves every label
    ''' unchanged.
    ''' </summary>
    Public Sub SetKantenTokuten(FpSpread As ComSpread.ComSpread)
        If FpSpread.PairSpread IsNot Nothing Then
            If Not FpSpread.Activate Then
                Exit Sub
            End If
        End If

        lblTokuten1.BackColor = CLR_NoInput
        lblTokuten2.BackColor = CLR_NoInput
        lblTokuten3.BackColor = CLR_NoInput
        lblTokuten4.BackColor = CLR_NoInput
        lblTokuten5.BackColor = CLR_NoInput
        lblTokuten6.BackColor = CLR_NoInput

        _LoadFlg = True
        ' The Jido for the active row is read from the Tag of the _JidoIdCol cell, and the cell
        ' text is not used.
        Dim jido As JD_BASE = CType(FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _JidoIdCol).Tag, JD_BASE)
        Dim hasJido As Boolean = True
        If jido IsNot Nothing Then
            cmbJidoId.SelectedValue = jido.JidoId
            lblMeiboNo.Text = jido.MeiboNo.ToString()
        Else
            ' A row without a Jido still shows the first combo entry's MeiboNo, but hasJido
            ' becomes False so the score labels are cleared below.
            cmbJidoId.SelectedIndex = 0
            _JidoData = P_CL.L_JD_BASE.FindData(CStr(cmbJidoId.SelectedValue))
            hasJido = False
            lblMeiboNo.Text = CStr(_JidoData.MeiboNo)
        End If
        _LoadFlg = False
        ' _JidoData ends as the row's Tag value, which is Nothing for a row without a Jido, even
        ' after the lookup above.
        _JidoData = jido

        ' In _Hojobo mode only the Jido fields are refreshed, and the score labels keep their
        ' previous text.
        If Not _Hojobo Then
            Select Case テンキー種別
                Case Enumテンキー種別.通常, Enumテンキー種別.形成プリント
                    For i As Integer = 0 To _KantenList.Count - 1
                        ' A P_Status of 1, a missing Jido or an empty slot clears the label. The
                        ' slot whose column is active gets the input colour and its index is
                        ' stored in _TenkeyPos.
                        If P_Status <> 1 AndAlso hasJido AndAlso _KantenList(i) IsNot Nothing Then
                            _L_Tokuten(i).Text = FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _KantenList(i).Col).Text
                            If FpSpread.ActiveSheet.ActiveColumnIndex = _KantenList(i).Col Then
                                _L_Tokuten(i).BackColor = CLR_Input
                                _TenkeyPos = i
                            End If
                            ' Only slot 5 is coloured by grade. Text other than A, B or C leaves
                            ' its ForeColor as it was.
                            If i = 5 Then
                                Select Case _L_Tokuten(i).Text
                                    Case "A"
                                        _L_Tokuten(i).ForeColor = Color_評価A
                                    Case "B"
                                        _L_Tokuten(i).ForeColor = Color_評価B
                                    Case "C"
                                        _L_Tokuten(i).ForeColor = Color_評価C
                                End Select
                            End If
                        Else
                            _L_Tokuten(i).Text = String.Empty
                        End If
                    Next

                Case Enumテンキー種別.平面図入り問題
                    ' Here slot 0 is always given the input colour, and _TenkeyPos is set to 0
                    ' even when P_Status is 1 or there is no Jido.
                    If P_Status <> 1 AndAlso hasJido Then
                        _L_Tokuten(0).Text = FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _KantenList(0).Col).Text
                        _L_Tokuten(0).BackColor = CLR_Input
                        ' Only a Kanten whose GetPKanten result equals C_態度 is coloured by grade.
                        ' All others get Color_評価C.
                        If clsUtil.GetPKanten(_KantenList(0).KantenCd) = C_態度 Then
                            Select Case _L_Tokuten(0).Text
                                Case "A"
                                    _L_Tokuten(0).ForeColor = Color_評価A
                                Case "B"
                                    _L_Tokuten(0).ForeColor = Color_評価B
                                Case "C"
                                    _L_Tokuten(0).ForeColor = Color_評価C
                            End Select
                        Else
                            _L_Tokuten(0).ForeColor = Color_評価C
                        End If
                    End If
                    _TenkeyPos = 0

                ' The remaining kinds ignore P_Status and apply no grade colouring.
                Case Else
                    For i As Integer = 0 To _KantenList.Count - 1
                        If hasJido AndAlso _KantenList(i) IsNot Nothing Then
                            _L_Tokuten(i).Text = FpSpread.ActiveSheet.Cells(FpSpread.ActiveSheet.ActiveRowIndex, _KantenList(i).Col).Text
                            If FpSpread.ActiveSheet.ActiveColumnIndex = _KantenList(i).Col Then
                                _L_Tokuten(i).BackColor = CLR_Input
                                _TenkeyPos = i
                            End If
                        Else
                            _L_Tokuten(i).Text = String.Empty
                        End If
                    Next
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Appends one digit to the display. After an operator key the display starts fresh, as "0.d"
    ''' if a decimal point is pending, and _OperationKey is cleared. Otherwise a pending point is
    ''' appended first. For example, "12" with a pending point and digit 5 gives "12.5", and "0"
    ''' with a pending point and digit 5 gives "0.5", because "0." is no longer the lone "0" that
    ''' gets replaced.
    ''' </summary>
    Private Sub CalcPutNumber(intNumber As Integer)
        If _OperationKey Then
            If _Decimal Then
                lblDisplay.Text = "0." & intNumber.ToString()
                _Decimal = False
            Else
                lblDisplay.Text = intNumber.ToString()
            End If
            _OperationKey = False
        Else
            If _Decimal Then
                lblDisplay.Text &= "."
                _Decimal = False
            End If
            If lblDisplay.Text = "0" Then
                lblDisplay.Text = intNumber.ToString()
            Else
                lblDisplay.Text = lblDisplay.Text & intNumber.ToString()
            End If
        End If
    End Sub

End Class
