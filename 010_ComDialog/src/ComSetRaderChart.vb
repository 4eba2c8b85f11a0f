''' <summary>
''' Lets the current teacher choose, per subject, which kanten a radar chart shows and in what
''' order, with a live preview. Five combo/checkbox pairs hold the order and the display flags. They
''' are filled from the global TC_FNC record for the teacher and year on load and on each subject
''' change. ReflectRaderChart writes them back as comma-separated code strings into the slot for
''' SelectedSubject. OK saves that record in one database transaction, and Close puts back the copy
''' taken in ProcInit, undoing every in-memory edit.
''' </summary>
Public Class ComSetRaderChart
    Inherits ComControl.ComHimaSubFormA

    ''' <summary>
    ''' Chooses the Kokugo kanten set: True uses codes 1–4 stored in RaderDisp1/RaderSort1, False
    ''' uses codes 1,2,3,5,6 stored in slot 5, and KokugoKantenDisp keeps the other slot in step.
    ''' </summary>
    Public Property UseGengo As Boolean = True
    ''' <summary>
    ''' When True the subject combo offers only Kokugo and Sansu instead of all four subjects.
    ''' </summary>
    Public Property 国算プリント As Boolean = False
    ''' <summary>
    ''' When True the form opens on Kokugo, otherwise on the global subject code; for a senka
    ''' teacher either choice is still checked.
    ''' </summary>
    Public Property 国語固定 As Boolean = True


    Private _LoadFlg As Boolean = True     'ロード中フラグ

    ''' <summary>
    ''' Kanten combos in slot order, paired by index with L_CheckBox; the codes of the enabled
    ''' combos, read in this order, become the saved sort string.
    ''' </summary>
    Private L_ComboBox As List(Of ComControl.ComClassicComboBox) = Nothing
    ''' <summary>
    ''' Display checkboxes paired by index with L_ComboBox; a checked slot puts its kanten into the
    ''' display string and the preview.
    ''' </summary>
    Private L_CheckBox As List(Of ComControl.ComCheckBox) = Nothing

    Private SelectedSubject As Integer = -1     '選択教科コード
    Private OriginalFnc As ComTeacher.TC_FNC = Nothing  '元のM_SENSEI_FNCの値

    ''' <summary>
    ''' Created in ProcInit after SetKantenCombo and before the first DisplayRaderChart, which needs
    ''' it.
    ''' </summary>
    Private _PreviewChart As ComChart.PreviewChart = Nothing

#Region "イベント"
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Raised during ProcInit so that filling and selecting the subject combo does not run the
        ' write-back-and-reload path in cmbSubject_SelectedIndexChanged.
        _LoadFlg = True
        ProcInit()
        _LoadFlg = False
    End Sub

    Private Sub cmbSubject_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSubject.SelectedIndexChanged
        If _LoadFlg Then Return

        ' Order matters: the controls still show the previous subject and SelectedSubject still
        ' names it, so they are written back before SelectedSubject is updated and the slots are
        ' rebuilt for the new subject.
        ReflectRaderChart()
        SelectedSubject = CInt(cmbSubject.SelectedValue)
        SetKantenCombo()
        DisplayRaderChart()
    End Sub

    ''' <summary>
    ''' Attached by SetKantenCombo, not by Handles. When the chosen kanten is already selected in
    ''' another enabled combo, that combo gets the first item in its list that no other enabled
    ''' combo holds, which swaps the two. Example: combos 1,2,3; the user sets the first to 2,
    ''' giving 2,2,3; the second combo is the duplicate, and its first unused item is 1, so the
    ''' result is 2,1,3.
    ''' </summary>
    Private Sub cmbKanten_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim cmbKanten As ComControl.ComClassicComboBox = CType(sender, ComControl.ComClassicComboBox)
        Dim sel As TaldeLix.SY_KANTEN = CType(cmbKanten.SelectedItem, TaldeLix.SY_KANTEN)
        Dim idx As Integer = -1

        For i As Integer = 0 To L_ComboBox.Count - 1
            If L_ComboBox(i) Is cmbKanten Then Continue For
            If Not L_ComboBox(i).Enabled Then Continue For

            Dim selTmp As TaldeLix.SY_KANTEN = CType(L_ComboBox(i).SelectedItem, TaldeLix.SY_KANTEN)
            If sel.KantenCd = selTmp.KantenCd Then
                idx = i
                Exit For
            End If
        Next

        If idx = -1 Then Return

        ' Detached so the SelectedItem assignment below does not re-enter this handler for the
        ' reassigned combo.
        RemoveHandler L_ComboBox(idx).SelectedIndexChanged, AddressOf cmbKanten_SelectedIndexChanged
        For i As Integer = 0 To L_ComboBox(idx).Items.Count - 1
            Dim sy_Kanten As TaldeLix.SY_KANTEN = CType(L_ComboBox(idx).Items(i), TaldeLix.SY_KANTEN)

            Dim find As Boolean = False
            ' The sender is included in this scan, so the code it just took counts as used.
            For ii As Integer = 0 To L_ComboBox.Count - 1
                If ii = idx OrElse Not L_ComboBox(ii).Enabled Then Continue For

                Dim selKantenTmp As TaldeLix.SY_KANTEN = CType(L_ComboBox(ii).SelectedItem, TaldeLix.SY_KANTEN)
                If sy_Kanten.KantenCd = selKantenTmp.KantenCd Then
                    find = True
                    Exit For
                End If
            Next

            If Not find Then
                L_ComboBox(idx).SelectedItem = sy_Kanten
                Exit For
            End If
        Next
        AddHandler L_ComboBox(idx).SelectedIndexChanged, AddressOf cmbKanten_SelectedIndexChanged

        DisplayRaderChart()

    End Sub
    ''' <summary>
    ''' Keeps at least three kanten displayed. When two or fewer remain checked, the first unchecked
    ''' box in slot order other than the sender is checked. That assignment re-enters this handler,
    ''' which then counts three and only redraws. Example: slots 1–3 checked and slot 2 unchecked
    ''' leaves two, so slot 4 becomes checked.
    ''' </summary>
    Private Sub chkKanten_CheckedChanged(sender As Object, e As EventArgs)
        If _LoadFlg Then Return

        Dim check_Cnt As Integer = 0
        For i As Integer = 0 To L_CheckBox.Count - 1
            If L_CheckBox(i).Checked Then
                check_Cnt += 1
            End If
        Next

        If check_Cnt <= 2 Then
            For i As Integer = 0 To L_CheckBox.Count - 1
                If L_CheckBox(i) IsNot sender AndAlso Not L_CheckBox(i).Checked Then
                    L_CheckBox(i).Checked = True
                    Exit For
                End If
            Next
        End If
        DisplayRaderChart()
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        Return SaveSenseiFnc()
    End Function

    Protected Overrides Function OnCloseButton() As Boolean
        ' Subject switches and btnInit write straight into the global record, so cancelling
        ' restores the ProcInit snapshot.
        ComDB.DBGlobal.G_TC.L_TC_FNC.SetData(OriginalFnc)
        Return True
    End Function

    ''' <summary>
    ''' Resets only the current subject's strings in the global record to the default order with
    ''' every code shown, then rebuilds the slots from them; other subjects keep their edits.
    ''' </summary>
    Private Sub btnInit_Click(sender As Object, e As EventArgs) Handles btnInit.Click
        Dim RaderFnc As ComTeacher.TC_FNC = ComDB.DBGlobal.G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)

        ' An empty TeacherId means the record has no keys yet; it is given the teacher and year
        ' and registered with SetData.
        If String.IsNullOrEmpty(RaderFnc.TeacherId) Then
            RaderFnc.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            RaderFnc.Nen = ComShare.GL.clsGlobal.G_Nen
            ComDB.DBGlobal.G_TC.L_TC_FNC.SetData(RaderFnc)
        End If

        Select Case SelectedSubject.ToString
            Case ComShare.CS.clsCst.教科コード.国語.ToID()
                ' Only the slot matching UseGengo is reset; the other Kokugo slot keeps its
                ' values.
                If UseGengo = True Then
                    RaderFnc.RaderDisp1 = "1,2,3,4"
                    RaderFnc.RaderSort1 = "1,2,3,4"
                Else
                    RaderFnc.RaderDisp5 = "1,2,3,5,6"
                    RaderFnc.RaderSort5 = "1,2,3,5,6"
                End If
            Case ComShare.CS.clsCst.教科コード.算数.ToID()
                RaderFnc.RaderDisp2 = "1,2,3"
                RaderFnc.RaderSort2 = "1,2,3"
            Case ComShare.CS.clsCst.教科コード.理科.ToID()
                RaderFnc.RaderDisp3 = "1,2,3"
                RaderFnc.RaderSort3 = "1,2,3"
            Case ComShare.CS.clsCst.教科コード.社会.ToID()
                RaderFnc.RaderDisp4 = "1,2,3"
                RaderFnc.RaderSort4 = "1,2,3"
        End Select

        SetKantenCombo()
        DisplayRaderChart()
    End Sub
#End Region

#Region "初期処理"
    Private Sub ProcInit()
        ' Snapshot of the record before any edit, with keys set and the three flags zeroed, for
        ' OnCloseButton to restore.
        OriginalFnc = New ComTeacher.TC_FNC
        OriginalFnc.CopyProperty(ComDB.DBGlobal.G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen))
        OriginalFnc.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
        OriginalFnc.Nen = ComShare.GL.clsGlobal.G_Nen
        OriginalFnc.AddFlg = 0
        OriginalFnc.ModFlg = 0
        OriginalFnc.DelFlg = 0

        ' 各教科のコンボボックスの作成（国語と算数のみ or 国数理社　すべて）
        If Not 国算プリント Then
            ComDB.DBGlobal.G_TC.Set4SubjectCombo(cmbSubject)
        Else
            '国語と算数のみの教科コンボを生成
            ComDB.DBGlobal.G_TC.Set2SubjectCombo(cmbSubject)
        End If

        Dim SubjectCode As Integer
        If 国語固定 = True Then
            SubjectCode = ComShare.CS.clsCst.教科コード.国語.ToID()
        Else
            SubjectCode = ComShare.GL.clsGlobal.G_SubjectCd
        End If

        ' For a senka teacher the subject is kept only if it is not -1 and CheckSenkaSubject
        ' accepts it; otherwise the first subject in the combo is used.
        If ComDB.DBGlobal.G_TC.D_TC_INFO.TeacherKbn = ComShare.CS.clsCst.先生区分.専科.ToID Then
            If SubjectCode <> -1 AndAlso ComDB.DBGlobal.G_TC.CheckSenkaSubject(SubjectCode) Then
                cmbSubject.SelectedValue = SubjectCode.ToString
            Else
                cmbSubject.SelectedIndex = 0
            End If
        Else
            cmbSubject.SelectedValue = SubjectCode.ToString
        End If

        SelectedSubject = CInt(cmbSubject.SelectedValue)

        ' Parallel lists let every loop pair combo and checkbox by index; SetKantenCombo and
        ' DisplayRaderChart rely on both holding five entries.
        L_ComboBox = New List(Of ComControl.ComClassicComboBox)
        L_ComboBox.Add(cmbKanten1)
        L_ComboBox.Add(cmbKanten2)
        L_ComboBox.Add(cmbKanten3)
        L_ComboBox.Add(cmbKanten4)
        L_ComboBox.Add(cmbKanten5)

        L_CheckBox = New List(Of ComControl.ComCheckBox)
        L_CheckBox.Add(chkKanten1)
        L_CheckBox.Add(chkKanten2)
        L_CheckBox.Add(chkKanten3)
        L_CheckBox.Add(chkKanten4)
        L_CheckBox.Add(chkKanten5)

        ' Runs before _PreviewChart exists, which works because SetKantenCombo never draws.
        SetKantenCombo()

        _PreviewChart = New ComChart.PreviewChart()

        DisplayRaderChart()
    End Sub
#End Region

    ''' <summary>
    ''' Collects the names of checked kanten in slot order and redraws the preview from them.
    ''' Example: slots 1, 3 and 4 checked give a three-name array; with none checked the array has
    ''' upper bound -1, so it is empty.
    ''' </summary>
    Private Sub DisplayRaderChart()
        Dim disp_Cnt As Integer = 0
        For i As Integer = 0 To L_ComboBox.Count - 1
            If L_CheckBox(i).Checked Then
                disp_Cnt += 1
            End If
        Next

        Dim kantens(disp_Cnt - 1) As String
        disp_Cnt = 0
        For i As Integer = 0 To L_ComboBox.Count - 1
            If L_CheckBox(i).Checked Then
                Dim sy_Kanten As TaldeLix.SY_KANTEN = CType(L_ComboBox(i).SelectedItem, TaldeLix.SY_KANTEN)
                kantens(disp_Cnt) = sy_Kanten.KantenNm
                disp_Cnt += 1
            End If
        Next

        _PreviewChart.Size = picChart.Size
        ' The old image is disposed only after the new one is assigned, so the PictureBox never
        ' holds a disposed image.
        Dim oldImage As System.Drawing.Image = picChart.Image
        picChart.Image = _PreviewChart.CreateImage(kantens)
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the five slots for the subject in cmbSubject, with handlers detached so clearing,
    ''' unchecking and reselecting fire no swap or redraw. Kokugo gives each combo codes 1–4
    ''' (UseGengo) or 1,2,3,5,6 and enables four or five slots. Other subjects get codes 1–3 in
    ''' three enabled combos, with every checkbox disabled. The saved order and display flags are
    ''' then applied slot by slot.
    ''' </summary>
    Private Sub SetKantenCombo()
        For i As Integer = 0 To L_ComboBox.Count - 1
            RemoveHandler L_ComboBox(i).SelectedIndexChanged, AddressOf cmbKanten_SelectedIndexChanged
            RemoveHandler L_CheckBox(i).CheckedChanged, AddressOf chkKanten_CheckedChanged

            L_ComboBox(i).Items.Clear()
            L_CheckBox(i).Checked = False
        Next

        If CStr(cmbSubject.SelectedValue) = ComShare.CS.clsCst.教科コード.国語.ToID Then
            For i As Integer = 0 To L_ComboBox.Count - 1
                For ii As Integer = 1 To 6
                    If UseGengo AndAlso (ii = 5 Or ii = 6) Then
                        Continue For
                    End If
                    If Not UseGengo AndAlso ii = 4 Then
                        Continue For
                    End If

                    Dim sy_Kanten As TaldeLix.SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(CInt(cmbSubject.SelectedValue), ii)
                    L_ComboBox(i).Items.Add(sy_Kanten)
                Next
                L_CheckBox(i).Enabled = True
            Next

            If UseGengo Then
                L_CheckBox(3).Enabled = True
                L_CheckBox(4).Enabled = False
                L_ComboBox(3).Enabled = True
                L_ComboBox(4).Enabled = False
            Else
                L_CheckBox(3).Enabled = True
                L_CheckBox(4).Enabled = True
                L_ComboBox(3).Enabled = True
                L_ComboBox(4).Enabled = True
            End If

        Else
            For i As Integer = 0 To L_ComboBox.Count - 1
                For ii As Integer = 1 To 3
                    Dim sy_Kanten As TaldeLix.SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(CInt(cmbSubject.SelectedValue), ii)
                    L_ComboBox(i).Items.Add(sy_Kanten)
                Next
                L_ComboBox(i).Enabled = True
                L_CheckBox(i).Enabled = False
            Next
            L_CheckBox(3).Enabled = False
            L_CheckBox(4).Enabled = False
            L_ComboBox(3).Enabled = False
            L_ComboBox(4).Enabled = False
        End If

        Dim RaderFnc As ComTeacher.TC_FNC = ComDB.DBGlobal.G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)

        ' Slot i receives the kanten with code sortedRader(i), so this array must not have more
        ' than five entries.
        Dim sortedRader As Integer() = RaderFnc.GetRaderChartSort(CInt(cmbSubject.SelectedValue), UseGengo)

        For i As Integer = 0 To sortedRader.Length - 1
            Dim kanten As TaldeLix.SY_KANTEN = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(CInt(cmbSubject.SelectedValue), sortedRader(i))
            L_ComboBox(i).SelectedItem = kanten
            L_CheckBox(i).Checked = RaderFnc.CheckRaderChartDisp(CInt(cmbSubject.SelectedValue), UseGengo, sortedRader(i))
        Next

        ' Reattached only after every slot is set.
        For i As Integer = 0 To L_ComboBox.Count - 1
            AddHandler L_ComboBox(i).SelectedIndexChanged, AddressOf cmbKanten_SelectedIndexChanged
            AddHandler L_CheckBox(i).CheckedChanged, AddressOf chkKanten_CheckedChanged
        Next
    End Sub

#Region "DB SaveFunction"
    ''' <summary>
    ''' Reflects the controls into the global record, then writes L_TC_FNC in one transaction. On
    ''' failure the transaction is rolled back and the exception reaches the caller. The connection
    ''' is closed in every case.
    ''' </summary>
    Private Function SaveSenseiFnc() As Boolean
        ReflectRaderChart()

        Dim Result As Boolean = False

        Try
            ComDB.DBGlobal.G_DB.Connect()

            Try
                ComDB.DBGlobal.G_DB.BeginTransaction()

                ComDB.DBGlobal.G_TC.L_TC_FNC.updateM_SENSEI_FNC()

                ComDB.DBGlobal.G_DB.Commit()
                Result = True

            Catch ex As Exception
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try

        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        Return Result
    End Function

    ''' <summary>
    ''' The sort string lists the codes of every enabled combo in slot order, and the display string
    ''' lists those whose checkbox is also checked. Example: combos 2,1,3 with the first and third
    ''' checked give sort "2,1,3" and display "2,3".
    ''' </summary>
    Private Sub ReflectRaderChart()
        Dim RaderFnc As ComTeacher.TC_FNC = ComDB.DBGlobal.G_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, ComShare.GL.clsGlobal.G_Nen)

        If String.IsNullOrEmpty(RaderFnc.TeacherId) Then
            RaderFnc.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
            RaderFnc.Nen = ComShare.GL.clsGlobal.G_Nen
            ComDB.DBGlobal.G_TC.L_TC_FNC.SetData(RaderFnc)
        End If

        Dim rader_Sort As String = ""
        Dim rader_disp As String = ""
        For i As Integer = 0 To L_ComboBox.Count - 1
            If L_ComboBox(i).Enabled Then
                Dim sel_Kanten As TaldeLix.SY_KANTEN = CType(L_ComboBox(i).SelectedItem, TaldeLix.SY_KANTEN)
                If Not String.IsNullOrEmpty(rader_Sort) Then
                    rader_Sort &= ","
                End If
                rader_Sort &= sel_Kanten.KantenCd.ToString

                If L_CheckBox(i).Checked Then
                    If Not String.IsNullOrEmpty(rader_disp) Then
                        rader_disp &= ","
                    End If
                    rader_disp &= sel_Kanten.KantenCd.ToString
                End If
            End If
        Next

        ' Uses SelectedSubject rather than cmbSubject because, on a subject change, this runs
        ' while the combo already shows the new subject.
        Select Case SelectedSubject.ToString
            Case ComShare.CS.clsCst.教科コード.国語.ToID()
                ' Both Kokugo slots share codes 1–3, so after one slot is written, the other's
                ' display string is recomputed to match.
                If UseGengo = True Then
                    RaderFnc.RaderDisp1 = rader_disp
                    RaderFnc.RaderSort1 = rader_Sort
                    RaderFnc.RaderDisp5 = KokugoKantenDisp(RaderFnc.RaderDisp1, RaderFnc.RaderSort5, RaderFnc.RaderDisp5)
                Else
                    RaderFnc.RaderDisp5 = rader_disp
                    RaderFnc.RaderSort5 = rader_Sort
                    RaderFnc.RaderDisp1 = KokugoKantenDisp(RaderFnc.RaderDisp5, RaderFnc.RaderSort1, RaderFnc.RaderDisp1)
                End If
            Case ComShare.CS.clsCst.教科コード.算数.ToID()
                RaderFnc.RaderDisp2 = rader_disp
                RaderFnc.RaderSort2 = rader_Sort
            Case ComShare.CS.clsCst.教科コード.理科.ToID()
                RaderFnc.RaderDisp3 = rader_disp
                RaderFnc.RaderSort3 = rader_Sort
            Case ComShare.CS.clsCst.教科コード.社会.ToID()
                RaderFnc.RaderDisp4 = rader_disp
                RaderFnc.RaderSort4 = rader_Sort
        End Select


    End Sub
    ''' <summary>
    ''' Builds a display string for the other Kokugo slot in its sort order. Codes 1–3 are shown
    ''' when present in strSource, the slot just edited, and any other code keeps its state from
    ''' strDisp. Example: strSource "1,3,4", strSort "1,2,3,5,6" and strDisp "1,2,5" give "1,3,5".
    ''' </summary>
    Private Function KokugoKantenDisp(ByVal strSource As String, ByVal strSort As String, ByVal strDisp As String) As String
        Dim sAry As String() = strSource.Split(","c)
        Dim Sort_Ary As String() = strSort.Split(","c)
        Dim Disp_Ary As String() = strDisp.Split(","c)
        Dim new_Disp As String = String.Empty
        Dim disp_Cnt As Integer = 0

        For Each sort As String In Sort_Ary
            Dim find As Boolean = False
            If sort = "1" OrElse sort = "2" OrElse sort = "3" Then
                For i As Integer = 0 To sAry.Length - 1
                    If sort = sAry(i) Then
                        find = True
                    End If
                Next
            Else
                For i As Integer = 0 To Disp_Ary.Length - 1
                    If sort = Disp_Ary(i) Then
                        find = True
                    End If
                Next
            End If

            If find = True Then
                If Not String.IsNullOrEmpty(new_Disp) Then
                    new_Disp &= ","
                End If
                new_Disp &= sort
                disp_Cnt += 1
            End If
        Next
        ' Fewer than three shown codes falls back to showing every code in strSort. Example: with
        ' strDisp "1,2" the case above yields "1,3", so the result becomes "1,2,3,5,6".
        If disp_Cnt < 3 Then
            new_Disp = strSort
        End If

        Return new_Disp
    End Function
#End Region

End Class
