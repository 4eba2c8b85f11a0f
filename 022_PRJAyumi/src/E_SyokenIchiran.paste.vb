''' <summary>
''' Copies and rewrites per-child remark text held in the form's L_JD_AYUMI_JIDO data list, with one
''' subclass per remark field. ChangeWordFactory picks the subclass from the form's launch mode and
''' hands it the form, which every method then reads through frm. gakiPaste appends each child's
''' texts from gaki 1, 2 and 3 into the gaki 9 record using the shared PasteJidoInfo joiner, while
''' wordChanged rewrites the text of the current G_Gaki record through EndWordChanged. Both first
''' clear the form's undo history and take the selected child from the active spreadsheet row, then
''' touch either that child only or every child of the G_ClassId class, as the option form says.
''' </summary>
Public MustInherit Class absPasteDao

#Region "メンバー"
    ''' <summary>
    ''' Form that owns the spreadsheet and the data lists; the subclasses cast it to
    ''' ComControl.ComHimaFormB to reach C_CL and the undo methods, so the form passed in must
    ''' derive from that type or the casts throw.
    ''' </summary>
    Protected frm As PRJ_Ayumi.F_SyokenIchiran
#End Region

#Region "コンストラクタ"
    Public Sub New(frm As PRJ_Ayumi.F_SyokenIchiran)
        Me.frm = frm
    End Sub
#End Region


    ''' <summary>
    ''' Joins AyumiValue and up to three more texts with CRLF, skipping parts that are empty or
    ''' Nothing and adding a break only when something has already been gathered, so no leading or
    ''' doubled breaks appear. For example ("A", "", "B", "C") gives "A" &amp; vbCrLf &amp; "B"
    ''' &amp; vbCrLf &amp; "C", and ("", "X", "", "") gives just "X".
    ''' </summary>
    Protected Function PasteJidoInfo(AyumiValue As String, JidoValue1 As String, JidoValue2 As String, JidoValue3 As String) As String

        Dim value = AyumiValue

        If (String.IsNullOrEmpty(JidoValue1) = False) Then
            If String.IsNullOrEmpty(value) = False Then
                value = value + vbCrLf
            End If
            value = value + JidoValue1
        End If

        If String.IsNullOrEmpty(JidoValue2) = False Then
            If String.IsNullOrEmpty(value) = False Then
                value = value + vbCrLf
            End If
            value = value + JidoValue2
        End If

        If String.IsNullOrEmpty(JidoValue3) = False Then
            If String.IsNullOrEmpty(value) = False Then
                value = value + vbCrLf
            End If
            value = value + JidoValue3
        End If

        ' When all three extra texts are empty the result is AyumiValue unchanged, which may be
        ' Nothing.
        Return value

    End Function

    ''' <summary>
    ''' Implementations merge the per-gaki texts for the children chosen in the paste option form.
    ''' </summary>
    Public MustOverride Sub gakiPaste(frm As PRJ_Sido.F_PasteOption)

    ''' <summary>
    ''' Implementations run the ending-word conversion described by frmObj.changedDto over the
    ''' current gaki's texts.
    ''' </summary>
    Public MustOverride Sub wordChanged(frm As PRJ_Sido.F_EndWordChangedSettei)

End Class

Public Class ChangeWordFactory
    ''' <summary>
    ''' Returns a new paste object for the launch mode and gives it the same form; a mode not listed
    ''' here raises an exception rather than returning Nothing.
    ''' </summary>
    Public Shared Function getCreator(status As PRJ_Ayumi.F_SyokenIchiran.起動モード, frm As PRJ_Ayumi.F_SyokenIchiran) As PRJ_Ayumi.absPasteDao
        Select Case status
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.外国語活動
                Return New PRJ_Ayumi.ForeignLanguagePaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.学習所見
                Return New PRJ_Ayumi.GakushuPaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.総合所見
                Return New PRJ_Ayumi.TsutiPaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.交流級所見
                Return New PRJ_Ayumi.KoryuPaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.予備項目
                Return New PRJ_Ayumi.ReservePaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.特別支援
                Return New PRJ_Ayumi.SpecialSupport(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.指導要録
                Return New PRJ_Ayumi.SidoPaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.道徳
                Return New PRJ_Ayumi.DotokuPaste(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.指導要録特別支援
                Return New PRJ_Ayumi.SidoSpecialSupport(frm)
            Case PRJ_Ayumi.F_SyokenIchiran.起動モード.指導要録道徳
                Return New SidoDotokuPaste(frm)
            Case Else
                Throw New Exception("文字変換が正しく行われませんでした。")
        End Select
    End Function
End Class

''' <summary>
''' Works on DotokuSyoken; the other subclasses below repeat the same steps on their own field.
''' </summary>
Public Class DotokuPaste : Inherits absPasteDao
    Public Sub New(frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    Public Overrides Sub gakiPaste(frmObj As PRJ_Sido.F_PasteOption)
        ' Clears the form's undo history before the data lists change; wordChanged calls
        ' AllClearUndoRedo instead.
        CType(Me.frm, ComControl.ComHimaFormB).ClearUndoRedo()
        ' The child id comes from the Tag of column 1 in the active row and is used only when the
        ' option is not all children; if that Tag is Nothing, ToString fails before any child is
        ' processed.
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        ' Children are listed by the class id in the global settings, not by the rows shown on the
        ' sheet.
        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            ' Any option other than all children narrows the run to the one child of the active
            ' row.
            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            ' Terms 1 to 3 are taken in order, so the merged text lists them in that order after
            ' whatever gaki 9 already held.
            For gaki = 1 To 3
                Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, gaki)

                ' The gaki 9 record is fetched afresh on each pass, after the previous pass's
                ' SetData, rather than kept from before the loop.
                Dim jidoInfo = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, 9)
                ' Keys are set explicitly before SetData so the record is stored under this child
                ' and gaki 9.
                jidoInfo.JidoId = jido.JidoId
                jidoInfo.Gaki = 9

                ' If each read returns the previous pass's value, gaki 9 holding "A" with terms
                ' "B", "" and "C" becomes "A"+CRLF+"B", then stays the same, then
                ' "A"+CRLF+"B"+CRLF+"C".
                jidoInfo.DotokuSyoken = PasteJidoInfo(jidoInfo.DotokuSyoken, value.DotokuSyoken, String.Empty, String.Empty)
                CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Rewrites ending words only in the current G_Gaki record of each chosen child; other gaki
    ''' records are not touched.
    ''' </summary>
    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)

        CType(Me.frm, ComControl.ComHimaFormB).AllClearUndoRedo()
        ' Read the same way as in gakiPaste; a Nothing Tag on the active row stops the run before
        ' any record is changed.
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, ComShare.GL.clsGlobal.G_Gaki)

            ' The converter is built from the text as read, before any field of value is changed.
            Dim clsEnd As New PRJ_Sido.EndWordChanged(value.DotokuSyoken)
            value.JidoId = jido.JidoId
            value.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' A Nothing string compares equal to "" in VB, so both empty and missing texts skip
            ' the converter.
            If (value.DotokuSyoken <> "") Then
                value.DotokuSyoken = clsEnd.getEndWordChanged(frmObj.changedDto)
            End If

            ' value.JidoId was just set from jido, so this skips only a child whose own id is
            ' empty, and nothing is stored for it.
            If String.IsNullOrEmpty(value.JidoId) Then
                Continue For
            End If

            ' The record, converted or not, is written back under the child and the current gaki.
            CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(value)
        Next

    End Sub
End Class

''' <summary>
''' Same steps as DotokuPaste, applied to LSyoken.
''' </summary>
Public Class ForeignLanguagePaste : Inherits absPasteDao
    Public Sub New(frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    Public Overrides Sub gakiPaste(frmObj As PRJ_Sido.F_PasteOption)
        CType(Me.frm, ComControl.ComHimaFormB).ClearUndoRedo()
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            For gaki = 1 To 3
                Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, gaki)

                Dim jidoInfo = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, 9)
                jidoInfo.JidoId = jido.JidoId
                jidoInfo.Gaki = 9

                ' Only LSyoken is merged; the other fields of the gaki 9 record keep what FindData
                ' returned.
                jidoInfo.LSyoken = PasteJidoInfo(jidoInfo.LSyoken, value.LSyoken, String.Empty, String.Empty)
                CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
            Next
        Next

    End Sub

    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)

        CType(Me.frm, ComControl.ComHimaFormB).AllClearUndoRedo()
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, ComShare.GL.clsGlobal.G_Gaki)

            Dim clsEnd As New PRJ_Sido.EndWordChanged(value.LSyoken)
            value.JidoId = jido.JidoId
            value.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' An empty or Nothing LSyoken skips conversion but is still saved back with its keys.
            If (value.LSyoken <> "") Then
                value.LSyoken = clsEnd.getEndWordChanged(frmObj.changedDto)
            End If

            If String.IsNullOrEmpty(value.JidoId) Then
                Continue For
            End If

            CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(value)
        Next

    End Sub
End Class

''' <summary>
''' Same steps as DotokuPaste, applied to GSyoken.
''' </summary>
Public Class GakushuPaste : Inherits absPasteDao
    Public Sub New(frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    Public Overrides Sub gakiPaste(frmObj As PRJ_Sido.F_PasteOption)
        CType(Me.frm, ComControl.ComHimaFormB).ClearUndoRedo()
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            For gaki = 1 To 3
                Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, gaki)

                Dim jidoInfo = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, 9)
                jidoInfo.JidoId = jido.JidoId
                jidoInfo.Gaki = 9

                ' Only GSyoken is merged into the gaki 9 record; the other text fields are left as
                ' read.
                jidoInfo.GSyoken = PasteJidoInfo(jidoInfo.GSyoken, value.GSyoken, String.Empty, String.Empty)
                CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
            Next
        Next

    End Sub

    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)

        CType(Me.frm, ComControl.ComHimaFormB).AllClearUndoRedo()
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, ComShare.GL.clsGlobal.G_Gaki)

            Dim clsEnd As New PRJ_Sido.EndWordChanged(value.GSyoken)
            value.JidoId = jido.JidoId
            value.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' An empty or Nothing GSyoken is not converted but the record is still stored.
            If (value.GSyoken <> "") Then
                value.GSyoken = clsEnd.getEndWordChanged(frmObj.changedDto)
            End If

            If String.IsNullOrEmpty(value.JidoId) Then
                Continue For
            End If

            CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(value)
        Next

    End Sub
End Class

''' <summary>
''' Same steps as DotokuPaste, applied to KoryuSyoken.
''' </summary>
Public Class KoryuPaste : Inherits absPasteDao
    Public Sub New(frm As F_SyokenIchiran)
        MyBase.New(frm)
    End Sub
    Public Overrides Sub gakiPaste(frmObj As PRJ_Sido.F_PasteOption)
        CType(Me.frm, ComControl.ComHimaFormB).ClearUndoRedo()
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            For gaki = 1 To 3
                Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, gaki)

                Dim jidoInfo = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, 9)
                jidoInfo.JidoId = jido.JidoId
                jidoInfo.Gaki = 9

                ' Only KoryuSyoken is merged into the gaki 9 record; the other text fields are
                ' left as read.
                jidoInfo.KoryuSyoken = PasteJidoInfo(jidoInfo.KoryuSyoken, value.KoryuSyoken, String.Empty, String.Empty)
                CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(jidoInfo)
            Next
        Next

    End Sub

    Public Overrides Sub wordChanged(frmObj As PRJ_Sido.F_EndWordChangedSettei)

        CType(Me.frm, ComControl.ComHimaFormB).AllClearUndoRedo()
        Dim jidoId As String = Me.frm.FpSpread1_Sheet1.Cells(Me.frm.FpSpread1_Sheet1.ActiveRowIndex, 1).Tag.ToString()

        For Each jido In CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)

            If frmObj.Jido <> PRJ_Sido.F_PasteOption.児童.全児童 Then
                If jido.JidoId <> jidoId Then
                    Continue For
                End If
            End If

            Dim value = CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.FindData(jido.JidoId, ComShare.GL.clsGlobal.G_Gaki)

            Dim clsEnd As New PRJ_Sido.EndWordChanged(value.KoryuSyoken)
            value.JidoId = jido.JidoId
            value.Gaki = ComShare.GL.clsGlobal.G_Gaki
            ' An empty or Nothing KoryuSyoken is not passed to the converter.
            If (value.KoryuSyoken <> "") Then
                value.KoryuSyoken = clsEnd.getEndWordChanged(frmObj.changedDto)
            End If

            If String.IsNullOrEmpty(value.JidoId) Then
                Continue For
            End If

            ' Stored under the child and G_Gaki whether or not the text was converted.
            CType(Me.frm, ComControl.ComHimaFormB).C_CL.L_JD_AYUMI_JIDO.SetData(value)
        Next
    End Sub
End Class
