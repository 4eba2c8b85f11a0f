' Import workbook that compares each chosen sheet's header TestCd with the TC_SAIYO record for
' that header's Gaki and SubjectCd.
Imports ComDB
Imports ComShare

Public Class 補助簿読込Excel
    Inherits 読込Excel

#Region "Method"
    ''' <summary>
    ''' テストコードチェック
    ''' </summary>
    ''' <returns>True:成功、False:失敗</returns>
    ''' <remarks></remarks>
    Public Function CheckTestCode(ByVal f As Form, ByVal TCN As ComTeacher.TCN, ByVal lstSheetNo As List(Of Integer)) As Boolean

        Dim lst As New List(Of String)
        With Me
            For Each intSheetNo As Integer In lstSheetNo
                ' SheetNo has to be switched first so that ReadHeader reads this sheet's header.
                .SheetNo = intSheetNo
                Dim header As New HojoboHeaderInfo
                header.ReadHeader(Me)
                Dim DAT As ComTeacher.TC_SAIYO = TCN.L_TC_SAIYO.FindData(header.Gaki, header.SubjectCd)
                If DAT.TestCd <> header.TestCd Then
                    Dim SY_SUBJECT As TaldeLix.SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(header.SubjectCd)
                    If Not lst.Contains(SY_SUBJECT.SubjectNm) Then
                        lst.Add(SY_SUBJECT.SubjectNm)
                    End If
                End If
            Next
        End With
        ' Each mismatched subject is reported once, comma-joined in a single 警告641 message; an
        ' empty lstSheetNo returns True.
        If lst.Count > 0 Then
            ComShare.MS.clsMsg.ShowMessageEx(f, ComShare.MS.clsMsg.メッセージID.警告641, String.Join(",", lst.ToArray))
            Return False
        End If
        Return True
    End Function
#End Region

End Class
