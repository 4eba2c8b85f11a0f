' Builds the class or subject registration form when it opens, in either new-entry or update mode
' as set by _UpdMode. ProcInit first loads the fixed lookup lists from the shared database
' connection, then sets the title, the messages and the radio buttons for the teacher's kind in
' D_TC_INFO. In update mode it fills the term buttons, grade checkboxes and the class/subject grid
' from C_TC. In new mode it writes default class numbers into the grid. Last, ControlPanel and
' ControlFpSpread run, and the form is centred vertically and shrunk if it is taller than the
' screen's working area.
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComTeacher
Imports ComTangen

Partial Public Class F_CLASS
    Inherits ComControl.ComHimaSubFormA

#Region "　共通変数　"

#End Region

#Region "　Customメソッド　"

    ''' <summary>
    '''   初期表示処理
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ProcInit() As Boolean
        ' ProcInit is not set to True anywhere below, so the function returns False whenever it
        ' finishes without an exception.
        ProcInit = False

        ' There is no Catch here. An error from Connect or from building the lists goes back to
        ' the caller, but Finally still closes the shared connection first.
        Try
            With ComDB.DBGlobal.G_DB
                .Connect(ComShare.GL.Path.P_FixPass, False)
                ' Both lists are built from G_DB while the connection opened above is still live.
                ' They must stay inside this With block so they are created before DisConnect
                ' runs.
                _L_FX_TANGEN_GAKUTORE = New LIST_FX_TANGEN_GAKUTORE(ComDB.DBGlobal.G_DB)
                _L_FX_DBUNREI = New LIST_FX_DBUNREI(ComDB.DBGlobal.G_DB)
            End With

        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        ' Yellow title bar for a new entry, gray for an update.
        If _UpdMode = False Then
            TitleBackColor = タイトルカラー.Yellow
        Else
            TitleBackColor = タイトルカラー.Gray
        End If

        CreateComboBox()

        '先生区分毎に処理を分岐する
        Select Case D_TC_INFO.TeacherKbn.ToString
            ' TeacherKbn is compared as a string against each kind's ToID. A kind that matches
            ' none of the three cases leaves the title, the message and both radio buttons as the
            ' designer set them. The 塾講師_高校 case sets no title or message.
            Case 先生区分.担任なし_塾.ToID
                TitleString = "クラスの登録"

                lblMsg2.Text = "③クラス名を入力してください。"

                ' Only for this teacher kind does the mode pick a radio button: a new entry starts
                ' on rdbSingle and an update starts on rdbMulti.
                If _UpdMode = False Then
                    rdbSingle.Checked = True
                    rdbMulti.Checked = False
                Else
                    rdbSingle.Checked = False
                    rdbMulti.Checked = True
                End If

            Case 先生区分.担任あり_中学.ToID
                TitleString = "教科・学年の登録"

                lblMsg2.Text = "③クラス名と教科の選択をしてください。"

                ''//担任区分・全体区分をオフにする
                rdbSingle.Checked = False
                rdbMulti.Checked = False

            Case 先生区分.塾講師_高校.ToID
                rdbSingle.Checked = False
                rdbMulti.Checked = False

        End Select

        ''//先生名を設定する
        lblTeacherNm.Text = D_TC_INFO.TeacherNm & "　先生"

        ' Names of 11 characters or fewer keep the designer font. Names of 12–13 characters drop
        ' to 10pt bold and longer ones to 9pt bold. For example, a 12-character name gives 10pt.
        ' The length counts the name only, not the appended suffix.
        If D_TC_INFO.TeacherNm.Length > 11 Then

            If D_TC_INFO.TeacherNm.Length <= 13 Then
                lblTeacherNm.Font = New System.Drawing.Font(lblTeacherNm.Font.FontFamily, 10, FontStyle.Bold)
            Else
                lblTeacherNm.Font = New System.Drawing.Font(lblTeacherNm.Font.FontFamily, 9, FontStyle.Bold)
            End If

        End If

        ' The stored term system picks one of the three term buttons. An unrecognised value leaves
        ' all three unchecked.
        If _UpdMode = True Then
            Select Case D_TC_INFO.Gakisei.ToString
                Case 学期制.三学期制.ToID
                    rdbGakisei1.Checked = True

                Case 学期制.二学期制前後.ToID
                    rdbGakisei2.Checked = True

                Case 学期制.二学期制一二.ToID
                    rdbGakisei3.Checked = True

            End Select

            ''//20150627
            For Each Class_Row In C_TC.L_TC_CLASS.LIST
                ' Rows whose ClassKbn is 全体 are skipped, so only individual classes reach the
                ' grade checkboxes and the grid.
                If Class_Row.ClassKbn = クラス区分.全体.ToID Then
                    Continue For
                End If

                '//学年
                ''//2018/12/20
                ''//対象：前期後期制　３学期制　２学期制
                ''//備考：2018/8/31改修　リリースされていなかった２学期制云々を反映
                Select Case Class_Row.Nen
                    ' A grade from 1 to 6 ticks its checkbox. Any other Nen ticks nothing here,
                    ' but it still goes to the grid columns below.
                    Case 1
                        chkNen1.Checked = True

                    Case 2
                        chkNen2.Checked = True

                    Case 3
                        chkNen3.Checked = True

                    Case 4
                        chkNen4.Checked = True

                    Case 5
                        chkNen5.Checked = True

                    Case 6
                        chkNen6.Checked = True

                End Select

                ''//組
                Select Case Class_Row.ClassNo
                    ' ClassNo 1–8 chooses the grid row, and GetChkCol/GetKumiCol/GetClassIdCol
                    ' choose that grade's columns. The cell is ticked, and it is given the class
                    ' name and the ClassId so the saved class can be found again. A ClassNo
                    ' outside 1–8 is not shown in the grid.
                    Case 1
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_1, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_1, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_1, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 2
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_2, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_2, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_2, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 3
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_3, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_3, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_3, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 4
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_4, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_4, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_4, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 5
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_5, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_5, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_5, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 6
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_6, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_6, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_6, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 7
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_7, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_7, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_7, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                    Case 8
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_8, GetChkCol(Class_Row.Nen)).Value = True
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_8, GetKumiCol(Class_Row.Nen)).Value = Class_Row.Kumi
                        Me.FpSpread1_Sheet1.Cells(ROW_CLASS_8, GetClassIdCol(Class_Row.Nen)).Value = Class_Row.ClassId

                End Select

                ''//先生区分に応じて対応処理を判断させる
                ''//担任のみ
                Select Case D_TC_INFO.TeacherKbn.ToString
                    Case 先生区分.担任あり_中学.ToID

                        ' Subjects for this grade are looked up with -1 as the second argument,
                        ' and rows with DelFlg = 1 are skipped. The loop runs once per class row,
                        ' so a grade with several classes writes the same subject cells again with
                        ' the same values.
                        For Each Senka_Row In C_TC.L_TC_SENKA.FindList(Class_Row.Nen, -1)
                            If Senka_Row.DelFlg = 1 Then
                                Continue For
                            End If
                            Select Case Senka_Row.SubjectCd.ToString
                                Case 教科コード.国語.ToID
                                    ' For subject rows, the ClassId column holds the subject code
                                    ' as a string rather than a class ID.
                                    Me.FpSpread1_Sheet1.Cells(ROW_KKG, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_KKG, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.社会.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_SYA, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_SYA, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.算数.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_SAN, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_SAN, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.理科.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_RKA, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_RKA, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.生活.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_SEI, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_SEI, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.音楽.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_OGK, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_OGK, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.図工.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_ZGA, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_ZGA, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.家庭科.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_KTE, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_KTE, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.体育.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_TIK, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_TIK, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                                Case 教科コード.英語.ToID
                                    Me.FpSpread1_Sheet1.Cells(ROW_ENG, GetChkCol(Class_Row.Nen)).Value = True
                                    Me.FpSpread1_Sheet1.Cells(ROW_ENG, GetClassIdCol(Class_Row.Nen)).Value = Senka_Row.SubjectCd.ToString

                            End Select
                        Next

                End Select
            Next

        Else
            ' G_Elvebex = 1 preselects the two-term system; otherwise a new entry starts with no
            ' term chosen.
            If ComShare.GL.clsGlobal.G_Elvebex = 1 Then
                ' rdbGakisei1 is the button that the update branch checks for 三学期制.
                rdbGakisei1.Checked = True
            End If

            ' Each of the 6 grade column groups gets the default class names "1" to "8" down its
            ' eight class rows. For example, grade 3 at ROW_CLASS_5 gets "5". Checkboxes and class
            ' IDs stay empty, so nothing starts out selected.
            For Nen_i As Integer = 1 To 6
                For ClassNo_i As Integer = 1 To 8
                    Select Case ClassNo_i
                        Case 1
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_1, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 2
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_2, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 3
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_3, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 4
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_4, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 5
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_5, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 6
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_6, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 7
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_7, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                        Case 8
                            Me.FpSpread1_Sheet1.Cells(ROW_CLASS_8, GetKumiCol(Nen_i)).Value = ClassNo_i.ToString

                    End Select
                Next
            Next
        End If

        ' Both calls come after every radio button, checkbox and grid cell above has been set.
        ControlPanel()
        ControlFpSpread()

        ''//テンプレートによって位置を調整する
        ''//担任区分はOFF,全体区分はON

        If (_UpdMode = False) AndAlso (D_TC_INFO.TeacherKbn.ToString = 先生区分.担任なし_塾.ToID) Then
            ' A new entry for 担任なし_塾 is centred as if the form were 593 pixels tall, not its
            ' current height. For a working area of 1040: (1040 − 593) / 2 = 223.5, and CInt
            ' rounds this to the even value 224.
            Me.Location = New Point(Me.Location.X, CInt((System.Windows.Forms.SystemInformation.WorkingArea.Height - 593) / 2))
        Else
            Me.Location = New Point(Me.Location.X, CInt((System.Windows.Forms.SystemInformation.WorkingArea.Height - Me.Height) / 2))

            ' When the form is taller than the working area, the scrolling panel shrinks and the
            ' bottom panel moves up by 738 minus the working-area height. The form is then clamped
            ' to the working area and re-centred, which puts it at Y = 0. For a working area of
            ' 700, both panels change by 38 pixels and the height becomes 700.
            If Me.Height > System.Windows.Forms.SystemInformation.WorkingArea.Height Then
                Me.pnlMulti.Height = Me.pnlMulti.Height - (738 - System.Windows.Forms.SystemInformation.WorkingArea.Height)
                ' Scrolling keeps the grid rows that no longer fit in the shortened panel
                ' reachable.
                pnlMulti.AutoScroll = True
                Me.pnlBottom.Top = Me.pnlBottom.Top - (738 - System.Windows.Forms.SystemInformation.WorkingArea.Height)
                Me.Height = System.Windows.Forms.SystemInformation.WorkingArea.Height
                Me.Location = New Point(Me.Location.X, CInt((System.Windows.Forms.SystemInformation.WorkingArea.Height - Me.Height) / 2))
            End If

        End If
    End Function

#End Region

End Class
