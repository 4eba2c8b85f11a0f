''' <summary>
''' Collects Excel values per pupil for one Gaki, SubjectCd and TangenCd, keyed by JidoId, and then
''' saves them to the CL lists. AddData reads each JidoInfo's row at the code's column, wraps the
''' text with lstError in a HojoboInfo and appends it to that pupil's list, so one call per column
''' builds each full row. 得点設定 saves nonzero RenNo entries upper-cased to L_JD_TOKUTEN_HOJO,
''' skipping those whose L_TC_TANGEN_HOJO record has no TeacherId, and saves RenNo 0 entries as text
''' to L_JD_HOJO_MEMO. A found record with an empty JidoId gets AddFlg 1; an empty value sets DelFlg
''' 1 and clears AddFlg, and any other value sets ModFlg 1.
''' </summary>
Public Class HojoboJidoDic
    Inherits Dictionary(Of String, List(Of HojoboInfo))

#Region "Property"
    Public Property Gaki As Integer
    Public Property SubjectCd As Integer
    Public Property TangenCd As String
#End Region

#Region "Method"
    Public Sub New(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)
        Gaki = prmGaki
        SubjectCd = prmSubjectCd
        TangenCd = prmTangenCd
    End Sub

    ''' <summary>
    ''' 補助簿データ設定
    ''' </summary>
    ''' <param name="xls">EXCELインスタンス</param>
    ''' <param name="code">補助簿データ</param>
    ''' <param name="JidoList">児童一覧</param>
    ''' <remarks></remarks>
    Public Sub AddData(ByVal xls As ComControl.ComExcelEx, ByVal code As HojoboDataInfo, ByVal JidoList As List(Of JidoInfo), ByVal lstError As List(Of Object()))
        Dim col As List(Of HojoboInfo)

        For Each JD As JidoInfo In JidoList

            col = Nothing

            If Not Me.ContainsKey(JD.DAT.JidoId) Then
                col = New List(Of HojoboInfo)
                Add(JD.DAT.JidoId, col)
            Else
                col = Item(JD.DAT.JidoId)
            End If
            Dim strValue As String = CStr(xls.CellEx(JD.Row, code.Col))
            Dim info As New HojoboInfo(JD, code, strValue, lstError)
            col.Add(info)

        Next

    End Sub

    Public Sub 得点設定(ByVal TCN As ComTeacher.TCN, ByVal CL As ComClass.CL)
        For Each strKey As String In Keys
            Dim col As List(Of HojoboInfo) = Item(strKey)
            Dim DATTenban As ComClass.JD_TOKUTEN_HOJO
            Dim DATMemo As ComClass.JD_HOJO_MEMO
            Dim DATTangen As ComTeacher.TC_TANGEN_HOJO
            For Each info As HojoboInfo In col
                If info.RenNo <> 0 Then
                    DATTangen = TCN.L_TC_TANGEN_HOJO.FindData(SubjectCd, TangenCd, info.KantenCd, info.RenNo)
                    If String.IsNullOrEmpty(DATTangen.TeacherId) Then
                        Continue For
                    End If
                    DATTenban = CL.L_JD_TOKUTEN_HOJO.FindData(Gaki, strKey, SubjectCd, TangenCd, info.RenNo)
                    If String.IsNullOrEmpty(DATTenban.JidoId) Then
                        DATTenban.AddFlg = 1
                    End If
                    DATTenban.JidoId = strKey
                    DATTenban.TangenCd = TangenCd
                    DATTenban.SubjectCd = SubjectCd
                    DATTenban.KantenCd = info.KantenCd
                    DATTenban.RenNo = info.RenNo
                    DATTenban.Hyoka = info.Hyoka.ToUpper
                    If String.IsNullOrEmpty(DATTenban.Hyoka) Then
                        DATTenban.DelFlg = 1
                        DATTenban.AddFlg = 0
                    Else
                        DATTenban.ModFlg = 1
                    End If
                    CL.L_JD_TOKUTEN_HOJO.SetData(DATTenban)
                Else
                    DATMemo = CL.L_JD_HOJO_MEMO.FindData(strKey, _
                                                         SubjectCd, _
                                                         TangenCd)
                    If String.IsNullOrEmpty(DATMemo.JidoId) Then
                        DATMemo.AddFlg = 1
                    End If
                    DATMemo.JidoId = strKey
                    DATMemo.TangenCd = TangenCd
                    DATMemo.SubjectCd = SubjectCd
                    DATMemo.Memo = info.Hyoka
                    If String.IsNullOrEmpty(DATMemo.Memo) Then
                        DATMemo.DelFlg = 1
                        DATMemo.AddFlg = 0
                    Else
                        DATMemo.ModFlg = 1
                    End If
                    CL.L_JD_HOJO_MEMO.SetData(DATMemo)
                End If
            Next

        Next
    End Sub
#End Region

End Class
