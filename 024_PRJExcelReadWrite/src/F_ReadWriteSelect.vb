' Lets the user choose between exporting class data to Excel and importing it back, for one of
' four data kinds that the caller sets through the public fields before showing the form. OnLoad
' shows or hides the term and subject panels by kind and presets the mask checkbox from the
' teacher security setting. The write radio button enables or disables those write-only options.
' On OK, the write path checks that units exist for the chosen subjects and then calls an
' ExcelReadWrite export. The read path picks a file and a sheet, runs the matching import, reports
' collected errors and leaves the outcome in P_Result and P_Error.
Imports ComClass
Imports TaldeLix
Imports ComDB
Imports ComTeacher

Public Class F_ReadWriteSelect
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' The second group of names equal the first four values, so there are only four distinct
    ''' kinds, and either name reaches the same Select Case branch.
    ''' </summary>
    Enum Enumデータ区分
        得点入力 = 0
        補助簿 = 1
        通知表 = 2
        指導要録 = 3

        '呼び出し側が使う名前（同じ値）
        テスト得点入力集計表 = 得点入力
        補助簿の入力 = 補助簿
        通知表の入力 = 通知表
        指導要録の入力 = 指導要録
    End Enum

    Enum Enum単元観点
        単元
        観点
    End Enum

    Public P_TCN As TCN
    Public P_CL As CL
    ''' <summary>
    ''' Decides the panel layout in OnLoad and which export or import routine OnOkButton calls, so
    ''' it must be set before the form loads.
    ''' </summary>
    Public P_Kubun As Enumデータ区分 = Enumデータ区分.得点入力
    ''' <summary>
    ''' Term passed to the routines for most kinds; for 指導要録 it only preselects the combo item, and
    ''' the combo selection is what gets used.
    ''' </summary>
    Public P_Gaki As Integer = 0
    ''' <summary>
    ''' Passed through unchanged for 通知表, but for 指導要録 it is overwritten in OnOkButton from the
    ''' evaluation records' AutoFlg.
    ''' </summary>
    Public P_HyoteiAuto As Boolean = True
    Public P_1Waku As Boolean = False
    ''' <summary>
    ''' Read only when rdbSubject1 is unchecked, and it must be non-null then because ToArray is
    ''' called on it.
    ''' </summary>
    Public P_SubjectList As List(Of Integer)
    Public P_SubjectCd As Integer
    ''' <summary>
    ''' Assigned only on the read path; the write path leaves it as the caller set it.
    ''' </summary>
    Public P_Result As Boolean = False
    ''' <summary>
    ''' Import routines append error rows here; this form never clears it, and a non-empty list
    ''' opens F_ErrorList.
    ''' </summary>
    Public P_Error As New List(Of Object())
    Public P_TangenKanten As Enum単元観点 = Enum単元観点.単元
    Public P_入力順 As Boolean = True
    Public P_漢字言葉 As Boolean = False
    Public P_TEST As LIST_JD_TEST
    Public P_HOJO As LIST_JD_TOKUTEN_HOJO

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        'コンボボックスに学期を設定（指導要録用：年間を追加）
        If P_Kubun = Enumデータ区分.得点入力 OrElse P_Kubun = Enumデータ区分.補助簿 Then
            pnlGaki.Visible = False
            pnlSubject.Visible = True

            Me.ArrangeControlEx(Me.TitleHeight + 20, _
               rdbWrite, 5, _
               pnlSubject, 0, _
               chkMask, 10, _
               rdbRead, 20, _
               pnlBottom, 0)

        ElseIf P_Kubun = Enumデータ区分.通知表 Then
            pnlGaki.Visible = False
            pnlSubject.Visible = False

            Me.ArrangeControlEx(Me.TitleHeight + 20, _
           rdbWrite, 5, _
           chkMask, 10, _
           rdbRead, 20, _
           pnlBottom, 0)

        Else

            ' Extra combo item with code 9 labelled 年間, added after the terms of the school's term
            ' system and only for 指導要録.
            Dim year As New SY_GAKI
            year.Gaki = 9
            year.NmGaki = "年　間"

            For Each buff As TaldeLix.SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)
                Me.cmbGaki.Items.Add(buff)
            Next

            Me.cmbGaki.Items.Add(year)

            ' Selects the item whose Gaki equals P_Gaki, for example P_Gaki = 9 picks the appended
            ' yearly item; with no match it falls back to index 0, which always exists because the
            ' yearly item was added.
            Dim index As Integer = 0
            Dim find As Boolean = False
            For Each buff As TaldeLix.SY_GAKI In Me.cmbGaki.Items
                If buff.Gaki = P_Gaki Then
                    Me.cmbGaki.SelectedIndex = index
                    find = True
                    Exit For
                End If
                index = index + 1
            Next
            If find = False Then
                Me.cmbGaki.SelectedIndex = 0
            End If

            pnlGaki.Visible = True
            pnlSubject.Visible = False

            Me.ArrangeControlEx(Me.TitleHeight + 20, _
               pnlGaki, 10, _
               rdbWrite, 5, _
               chkMask, 10, _
               rdbRead, 20, _
               pnlBottom, 0)

        End If

        ' The mask checkbox starts checked only when the security setting is 1.
        If P_TCN.TC.D_TC_INFO.Security = 1 Then
            Me.chkMask.Checked = True
        Else
            Me.chkMask.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Subject choice and masking only affect export, so they are disabled while read is selected.
    ''' </summary>
    Private Sub rdbWrite_CheckedChanged() Handles rdbWrite.CheckedChanged
        If rdbWrite.Checked = True Then
            pnlSubject.Enabled = True
            chkMask.Enabled = True

        Else
            pnlSubject.Enabled = False
            chkMask.Enabled = False

        End If
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        If rdbWrite.Checked = True Then
            Select Case P_Kubun
                Case Enumデータ区分.得点入力
                    Dim SubjectList As New List(Of Integer)
                    If rdbSubject1.Checked = True Then
                        SubjectList.Add(P_SubjectCd)
                    Else
                        SubjectList.AddRange(P_SubjectList.ToArray())
                    End If

                    ' Stops at the first subject that has at least one unit in term P_Gaki; if
                    ' none has any, the message is shown and no export runs.
                    Dim hit As Boolean = False
                    For Each buff As Integer In SubjectList
                        Dim butu As List(Of ComTeacher.TC_TANGEN) = P_TCN.L_TC_TANGEN.FindList(P_Gaki, buff)
                        If butu.Count > 0 Then
                            hit = True
                            Exit For
                        End If
                    Next
                    If hit = False Then
                        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.指定学期単元なし)
                        Return True
                    End If

                    ' The unit layout receives P_入力順 and the viewpoint layout receives P_漢字言葉;
                    ' neither routine gets the other flag.
                    If P_TangenKanten = Enum単元観点.単元 Then
                        Call ExcelReadWrite.得点入力集計表_単元別(Me, P_TCN, P_CL, P_TEST, P_HOJO, P_入力順, P_Gaki, Me.rdbSubject1.Checked, SubjectList, Me.chkMask.Checked)
                    Else
                        Call ExcelReadWrite.得点入力集計表_観点別(Me, P_TCN, P_CL, P_TEST, P_HOJO, P_漢字言葉, P_Gaki, Me.rdbSubject1.Checked, SubjectList, Me.chkMask.Checked)
                    End If

                Case Enumデータ区分.補助簿
                    Dim SubjectList As New List(Of Integer)
                    If rdbSubject1.Checked = True Then
                        SubjectList.Add(P_SubjectCd)
                    Else
                        SubjectList.AddRange(P_SubjectList.ToArray())
                    End If

                    ' Same unit check as the score case, so the auxiliary ledger is not exported
                    ' for a term without units.
                    Dim hit As Boolean = False
                    For Each buff As Integer In SubjectList
                        Dim butu As List(Of ComTeacher.TC_TANGEN) = P_TCN.L_TC_TANGEN.FindList(P_Gaki, buff)
                        If butu.Count > 0 Then
                            hit = True
                            Exit For
                        End If
                    Next
                    If hit = False Then
                        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.指定学期単元なし)
                        Return True
                    End If
                    '補助簿形式で出力
                    Call ExcelReadWrite.補助簿出力(Me, P_TCN, P_CL, P_Gaki, Me.rdbSubject1.Checked, SubjectList, Me.chkMask.Checked)

                Case Enumデータ区分.通知表
                    '通知表を出力する
                    Call ExcelReadWrite.通知表出力(Me, P_TCN, P_CL, P_Gaki, Me.chkMask.Checked, P_HyoteiAuto)


                Case Enumデータ区分.指導要録
                    ' Export uses the term chosen in the combo, not P_Gaki.
                    Dim Gaki As SY_GAKI = CType(cmbGaki.SelectedItem, SY_GAKI)

                    ' Becomes True if any evaluation record for that term has AutoFlg 1, otherwise
                    ' False, so the caller's value is discarded.
                    P_HyoteiAuto = False
                    For Each buff As ComTeacher.TC_SIDO_HYOTEI In P_TCN.L_TC_SIDO_HYOTEI.FindList(Gaki.Gaki)
                        If buff.AutoFlg = 1 Then
                            P_HyoteiAuto = True
                            Exit For
                        End If
                    Next
                    Call ExcelReadWrite.指導要録出力(Me, P_TCN, P_CL, Gaki.Gaki, Me.chkMask.Checked, P_HyoteiAuto, P_1Waku)
            End Select

            Me.Owner.Cursor = Cursors.Default
            Return True

        Else
            ' Import term is P_Gaki, except for 指導要録, where the combo selection replaces it.
            Dim G As Integer = P_Gaki

            If P_Kubun = Enumデータ区分.指導要録 Then
                Dim Gaki As SY_GAKI = CType(cmbGaki.SelectedItem, SY_GAKI)
                G = Gaki.Gaki
            End If

            ' An empty or Nothing name means no file was chosen, and the method returns False
            ' without importing.
            Dim FileName As String = ExcelReadWrite.SelectExcelFile(Me, P_Kubun, P_CL, G)
            If String.IsNullOrEmpty(FileName) = True Then
                Return False
            End If

            'シート選択フォーム表示
            Using f As New F_SelectSheet()
                f.P_FileName = FileName
                ' Cancelling the sheet dialog also returns False; the Using block disposes the
                ' dialog on every exit.
                If f.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If

                '入力処理
                Me.Owner.Cursor = Cursors.WaitCursor

                Select Case P_Kubun
                    Case Enumデータ区分.得点入力
                        P_Result = ExcelReadWrite.得点入力集計表読込(Me, FileName, P_TCN, P_CL, G, f.P_SelectedSheet, _
                                                              P_Error)
                    Case Enumデータ区分.補助簿
                        P_Result = ExcelReadWrite.補助簿読込(Me, FileName, P_TCN, P_CL, G, f.P_SelectedSheet, _
                                                           P_Error)
                    Case Enumデータ区分.通知表
                        P_Result = ExcelReadWrite.通知表読込(Me, FileName, P_TCN, P_CL, G, P_HyoteiAuto, f.P_SelectedSheet, P_Error)

                    Case Enumデータ区分.指導要録

                        ' Derived the same way as in the export branch, from the AutoFlg of the
                        ' chosen term's records.
                        P_HyoteiAuto = False
                        For Each buff As ComTeacher.TC_SIDO_HYOTEI In P_TCN.L_TC_SIDO_HYOTEI.FindList(G)
                            If buff.AutoFlg = 1 Then
                                P_HyoteiAuto = True
                                Exit For
                            End If
                        Next

                        P_Result = ExcelReadWrite.指導要録読込(Me, FileName, P_TCN, P_CL, G, P_HyoteiAuto, f.P_SelectedSheet, _
                                                           P_Error)

                End Select
                Me.Owner.Cursor = Cursors.Default

                ' Errors are shown after the cursor is restored; P_Result is still returned to the
                ' caller through the field whether or not errors occurred.
                If P_Error.Count > 0 Then
                    Using f2 As New F_ErrorList()
                        f2.P_Error = P_Error
                        f2.ShowDialog(Me)

                    End Using
                End If
            End Using
            Return True
        End If

    End Function


End Class
