' Keeps the form's input controls in step with its option buttons and shared settings. It shows or
' hides the foreign-language labels and three numbered sets of text boxes, lays out helper labels,
' makes controls read-only or editable, sets a font check box from stored teacher data, and writes
' character counts against per-item limits. Controls are reached by building names such as
' "txtLanguage" plus 1 to 3 and passing them to Controls.Find, so a missing or renamed control
' makes the (0) index throw. ControlGai calls ControlMojiSu for the current term's box, and the
' module globals G_Nen, G_Gaki, G_Page and G_Yobi are read throughout.
Imports ComDB.DBGlobal
Imports ComShare.GL.clsGlobal
Imports ComShare.CS.clsFunction
Imports FarPoint.Win.Spread
Imports PRJ_TsutiSakusei.mdlGlobals
Imports ComControl.ComFunction
Imports ComShare.CS
Imports ComTeacher

Partial Public Class F_AyumiSeikatsu
    Inherits ComControl.ComHimaFormC

#Region "コントロールの状態"
    ''' <summary>
    ''' Switches the foreign-language area between two input modes: rdbGaiInput1 shows the language,
    ''' kanten and hyouka columns, and rdbGaiInput2 shows the syoken column.
    ''' </summary>
    Private Sub ControlGai()

        '表示・非表示
        lblLanguage.Visible = rdbGaiInput1.Checked
        lblLKanten.Visible = rdbGaiInput1.Checked
        lblLHyouka.Visible = rdbGaiInput1.Checked
        lblLSyoken.Visible = rdbGaiInput2.Checked
        'V4.0　2017/03/01 補助欄表示をみまもり、通知に合わせる
        Dim k As Integer = 0
        ' One header helper label is expected per entry returned by GetKantenRyoiki, numbered from
        ' 0, so every entry needs a matching lblLHojo{k} control. These labels can show only while
        ' G_Nen is below 5 and rdbGaiInput2 is checked. From 5 on they are always hidden.
        For Each ent In G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語活動)), False)
            If G_Nen < 5 Then
                Me.Controls.Find("lblLHojo" & k.ToString, True)(0).Visible = rdbGaiInput2.Checked
            Else
                Me.Controls.Find("lblLHojo" & k.ToString, True)(0).Visible = False
            End If
            k += 1
        Next

        '文字数
        For j As Integer = 1 To 3
            Me.Controls.Find("txtLanguage" & j.ToString(), True)(0).Visible = rdbGaiInput1.Checked
            Me.Controls.Find("txtLKanten" & j.ToString(), True)(0).Visible = rdbGaiInput1.Checked
            Me.Controls.Find("txtLHyouka" & j.ToString(), True)(0).Visible = rdbGaiInput1.Checked
            Me.Controls.Find("txtLSyoken" & j.ToString(), True)(0).Visible = rdbGaiInput2.Checked
            'V4.0　2017/03/01 補助欄表示をみまもり、通知に合わせる
            k = 0
            ' Same rule per column, with names built as lblLHojo{k}_{j}; for example, k = 1 and j
            ' = 2 gives lblLHojo1_2.
            For Each ent In G_SY.L_SY_KANTEN.GetKantenRyoiki(CInt(ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.外国語活動)), False)
                If G_Nen < 5 Then
                    Me.Controls.Find("lblLHojo" & k.ToString() & "_" & j.ToString(), True)(0).Visible = rdbGaiInput2.Checked
                Else
                    Me.Controls.Find("lblLHojo" & k.ToString() & "_" & j.ToString(), True)(0).Visible = False
                End If
                k += 1
            Next

            ' Only the column of the current term (G_Gaki) refreshes the counter. Select Case True
            ' takes the first checked button, and if neither is checked the counter keeps its old
            ' text.
            If j = G_Gaki Then
                Select Case True
                    Case rdbGaiInput1.Checked
                        ControlMojiSu(DirectCast(Me.Controls.Find("txtLanguage" & j.ToString(), True)(0), ComControl.ComEdit))
                    Case rdbGaiInput2.Checked
                        ControlMojiSu(DirectCast(Me.Controls.Find("txtLSyoken" & j.ToString(), True)(0), ComControl.ComEdit))
                End Select
            End If

        Next
        '位置
        If G_Nen < 5 Then
            ' This block runs after the visibility loops, so in rdbGaiInput1 mode its Visible =
            ' True overrides the hidden state those loops set. Moving it earlier would leave the
            ' labels hidden.
            For i As Integer = 1 To 3
                Dim lblLH0 As Label = DirectCast(Me.Controls.Find("lblLHojo0_" & i.ToString, True)(0), Label)
                Dim lblLH1 As Label = DirectCast(Me.Controls.Find("lblLHojo1_" & i.ToString, True)(0), Label)
                Dim lblLH2 As Label = DirectCast(Me.Controls.Find("lblLHojo2_" & i.ToString, True)(0), Label)
                Dim txtLan As ComControl.ComEdit = DirectCast(Me.Controls.Find("txtLanguage" & i.ToString, True)(0), ComControl.ComEdit)
                Dim txtKan As ComControl.ComEdit = DirectCast(Me.Controls.Find("txtLKanten" & i.ToString, True)(0), ComControl.ComEdit)
                Dim txtSyo As ComControl.ComEdit = DirectCast(Me.Controls.Find("txtLHyouka" & i.ToString, True)(0), ComControl.ComEdit)
                ' Each helper label becomes a 30-wide tag left of its text box, and the box starts
                ' one pixel inside the label's right edge. For example, a label at Left 100 puts
                ' the box at Left 129, width 181, ending at 310.
                If rdbGaiInput1.Checked = True Then
                    lblLH0.Left = lblLanguage.Left
                    lblLH0.Width = 30
                    lblLH0.Visible = True
                    lblLH1.Left = lblLKanten.Left
                    lblLH1.Width = 30
                    lblLH1.Visible = True
                    lblLH2.Left = lblLHyouka.Left
                    lblLH2.Width = 30
                    lblLH2.Visible = True
                    txtLan.Left = lblLH0.Left + lblLH0.Width - 1
                    txtLan.Width = 181
                    txtKan.Left = lblLH1.Left + lblLH1.Width - 1
                    txtKan.Width = 181
                    txtSyo.Left = lblLH2.Left + lblLH2.Width - 1
                    txtSyo.Width = 181
                Else
                    ' In the other mode the per-column labels copy position and width from the
                    ' header labels lblLHojo0 to lblLHojo2, while the text boxes keep their
                    ' current layout.
                    lblLH0.Left = Me.lblLHojo0.Left
                    lblLH0.Width = Me.lblLHojo0.Width
                    lblLH1.Left = Me.lblLHojo1.Left
                    lblLH1.Width = Me.lblLHojo1.Width
                    lblLH2.Left = Me.lblLHojo2.Left
                    lblLH2.Width = Me.lblLHojo2.Width
                End If
            Next
        End If

        ' The example-text list is refreshed only once loading has finished (_LoadFlag False) and
        ' only if the list object exists.
        If _LoadFlag = False Then
            If _JidoBunrei Is Nothing = False Then
                Dim bunsyo1 As Integer = -1
                Dim bunsyo2 As Integer = -1
                If rdbGaiInput1.Checked = True Then
                    ' The ID string is split into two 2-character parts, each converted with CInt.
                    ' For example, "0305" gives 3 and 5. The string must have at least four digit
                    ' characters, or Substring or CInt throws.
                    bunsyo1 = CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.文例区分.外国語).Substring(0, 2))
                    bunsyo2 = CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.文例区分.外国語).Substring(2, 2))
                Else
                    bunsyo1 = CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.文例区分.外国語所見).Substring(0, 2))
                    bunsyo2 = CInt(ComShare.CS.InputCharTypeExtend.ToID(clsCst.文例区分.外国語所見).Substring(2, 2))
                End If

                _JidoBunrei.RefreshList(bunsyo1, bunsyo2)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Edit and number boxes are never disabled here. They become read-only, leave the tab order
    ''' and change colour, so text can still be selected. Combo boxes use Enabled instead. Any other
    ''' control type is left untouched.
    ''' </summary>
    Private Sub ControlEnabled(ByVal ctlObj As Control, ByVal Enabled As Boolean)
        If TypeOf ctlObj Is ComControl.ComEdit Then
            CType(ctlObj, ComControl.ComEdit).ReadOnly = Not Enabled
            CType(ctlObj, ComControl.ComEdit).TabStop = Enabled
            If Enabled = True Then
                ctlObj.BackColor = Me.CLR_Enabled
            Else
                ctlObj.BackColor = Me.CLR_Disabled
            End If
        ElseIf TypeOf ctlObj Is ComControl.ComNumber Then
            CType(ctlObj, ComControl.ComNumber).ReadOnly = Not Enabled
            CType(ctlObj, ComControl.ComNumber).TabStop = Enabled
            If Enabled = True Then
                ctlObj.BackColor = Me.CLR_Enabled
            Else
                ctlObj.BackColor = Me.CLR_Disabled
            End If
        ElseIf TypeOf ctlObj Is ComControl.ComClassicComboBox Then
            CType(ctlObj, ComControl.ComClassicComboBox).Enabled = Enabled
        ElseIf TypeOf ctlObj Is ComControl.ComClassicComboBox2 Then
            CType(ctlObj, ComControl.ComClassicComboBox2).Enabled = Enabled
        End If
    End Sub

    ''' <summary>
    ''' Copies the stored font flag for the checked spare item (11 to 20) into chkFontControlYob,
    ''' using the record for the current teacher and G_Nen. A stored 1 checks the box, and any other
    ''' value clears it. If no rdbYobi button is checked, the box is left as it was.
    ''' </summary>
    Private Sub ControlYobiFont()
        Dim lst As TC_FNC = G_TC.L_TC_FNC.FindData(G_TeacherId, G_Nen)
        Select Case True
            Case rdbYobi11.Checked
                chkFontControlYob.Checked = (lst.YobFontControl11 = 1)
            Case rdbYobi12.Checked
                chkFontControlYob.Checked = (lst.YobFontControl12 = 1)
            Case rdbYobi13.Checked
                chkFontControlYob.Checked = (lst.YobFontControl13 = 1)
            Case rdbYobi14.Checked
                chkFontControlYob.Checked = (lst.YobFontControl14 = 1)
            Case rdbYobi15.Checked
                chkFontControlYob.Checked = (lst.YobFontControl15 = 1)
            Case rdbYobi16.Checked
                chkFontControlYob.Checked = (lst.YobFontControl16 = 1)
            Case rdbYobi17.Checked
                chkFontControlYob.Checked = (lst.YobFontControl17 = 1)
            Case rdbYobi18.Checked
                chkFontControlYob.Checked = (lst.YobFontControl18 = 1)
            Case rdbYobi19.Checked
                chkFontControlYob.Checked = (lst.YobFontControl19 = 1)
            Case rdbYobi20.Checked
                chkFontControlYob.Checked = (lst.YobFontControl20 = 1)
        End Select
    End Sub

    ''' <summary>
    ''' Read-only boxes are skipped, so their counter keeps its last text.
    ''' </summary>
    Private Sub ControlMojiSu(ByVal txtObj As ComControl.ComEdit)
        If txtObj.ReadOnly Then
            Exit Sub
        End If

        ' Only CRLF pairs are removed before counting, so "ab" & vbCrLf & "c" counts 3, while a
        ' lone line feed still counts as one character.
        Dim intMojiSu As Integer = txtObj.Text.Replace(vbCrLf, "").Length
        Select Case txtObj.Name         '//選択されたセルのNAME
            Case txtTSyoken1.Name, txtTSyoken2.Name, txtTSyoken3.Name
                lblCounterTok.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.Tokkatsu.Detail(4).MojiSu & "文字(目安)"
            Case txtSougou1.Name, txtSougou2.Name, txtSougou3.Name
                lblCounterSou.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(0).MojiSu & "文字(目安)"
            ' The Sougou, SKanten and SHyouka boxes all write to lblCounterSou, each against its
            ' own Detail index, so that label shows whichever box was counted last.
            Case txtSKanten1.Name, txtSKanten2.Name, txtSKanten3.Name
                lblCounterSou.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(1).MojiSu & "文字(目安)"
            Case txtSHyouka1.Name, txtSHyouka2.Name, txtSHyouka3.Name
                lblCounterSou.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.SogoGakusyu.Detail(2).MojiSu & "文字(目安)"
            ' The Detail indexes 0 to 3 pair with the language, kanten, hyouka and syoken boxes. A
            ' box name outside every case leaves all counters unchanged.
            Case txtLanguage1.Name, txtLanguage2.Name, txtLanguage3.Name
                lblCounterGai.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(0).MojiSu & "文字(目安)"
            Case txtLkanten1.Name, txtLkanten2.Name, txtLkanten3.Name
                lblCounterGai.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(1).MojiSu & "文字(目安)"
            Case txtLHyouka1.Name, txtLHyouka2.Name, txtLHyouka3.Name
                lblCounterGai.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(2).MojiSu & "文字(目安)"
            Case txtLSyoken1.Name, txtLSyoken2.Name, txtLSyoken3.Name
                lblCounterGai.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.Gaikokugo.Detail(3).MojiSu & "文字(目安)"
            Case txtSyoken1.Name, txtSyoken2.Name, txtSyoken3.Name
                lblCounterSkn.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.SogoSyoken.MojiSu & "文字(目安)"
            Case txtDotoku1.Name, txtDotoku2.Name, txtDotoku3.Name
                lblCounterDtk.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.Dotoku.MojiSu & "文字(目安)"
            Case txtKoryuSyoken.Name
                lblCounterKou.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).SEIKATSU.KoryuSyoken.MojiSu & "文字(目安)"
            '予備
            Case txtYobi11.Name
                ' Each spare box has its own counter, and its limit comes from G_Yobi for the
                ' current year and term, at the YobiDetail index equal to the box's suffix (11 to
                ' 20).
                lblCounterYob11.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(11).MojiSu & "文字(目安)"
            Case txtYobi12.Name
                lblCounterYob12.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(12).MojiSu & "文字(目安)"
            Case txtYobi13.Name
                lblCounterYob13.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(13).MojiSu & "文字(目安)"
            Case txtYobi14.Name
                lblCounterYob14.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(14).MojiSu & "文字(目安)"
            Case txtYobi15.Name
                lblCounterYob15.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(15).MojiSu & "文字(目安)"
            Case txtYobi16.Name
                lblCounterYob16.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(16).MojiSu & "文字(目安)"
            Case txtYobi17.Name
                lblCounterYob17.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(17).MojiSu & "文字(目安)"
            Case txtYobi18.Name
                lblCounterYob18.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(18).MojiSu & "文字(目安)"
            Case txtYobi19.Name
                lblCounterYob19.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(19).MojiSu & "文字(目安)"
            Case txtYobi20.Name
                lblCounterYob20.Text = intMojiSu.ToString() & "／ " & G_Yobi(G_Nen).Gakki(G_Gaki).YobiDetail(20).MojiSu & "文字(目安)"
            Case txtGSyoken.Name
                lblCounterGsk.Text = intMojiSu.ToString() & "／ " & G_Page(G_Nen).GAKUSYU.GakusyuSyoken.MojiSu & "文字(目安)"
        End Select
    End Sub

    ''' <summary>
    ''' Spread overload: only FpSpreadKou is handled, and only its Komoku and Hyoka cells below the
    ''' title row get a live count. Every other cell shows 0 against the default HyokaMojisu.
    ''' </summary>
    Private Sub ControlMojiSu(ByVal FpSpread As ComSpread.ComSpread, ByVal intRow As Integer, ByVal intCol As Integer)
        Select Case FpSpread.Name
            Case FpSpreadKou.Name
                If intRow >= ROW_KOU_TITLE + 1 AndAlso (intCol = COL_KOU_Komoku OrElse intCol = COL_KOU_Hyoka) Then
                    Dim intMojiSu As Integer = FpSpread.ActiveSheet.Cells(intRow, intCol).Text.Replace(vbCrLf, "").Length
                    ' The subject key is read from the Tag of the same row's subject-name cell and
                    ' must hold integer text. Together with G_Gaki it selects the saved record
                    ' whose KomokuMeyasu or HyokaMeyasu becomes the limit.
                    Dim intGakkan As Integer = CInt(FpSpreadKou.ActiveSheet.Cells(intRow, COL_KOU_SubjectNm).Tag.ToString)
                    Dim intSuryo As TC_TOKUGAKU_YOSU_SAVE = C_TCN.L_TC_TOKUGAKU_YOSU_SAVE.FindData(G_Gaki, intGakkan)
                    If intCol = COL_KOU_Komoku Then
                        lblCounterTks.Text = intMojiSu.ToString() & "／ " & intSuryo.KomokuMeyasu & "文字(目安)"
                    Else
                        lblCounterTks.Text = intMojiSu.ToString() & "／ " & intSuryo.HyokaMeyasu & "文字(目安)"
                    End If
                Else
                    lblCounterTks.Text = "0／ " & G_Page(G_Nen).GAKUSYU.TokuGakuYosu.DetailKihon.HyokaMojisu & "文字(目安)"
                End If
        End Select
    End Sub
#End Region

End Class
