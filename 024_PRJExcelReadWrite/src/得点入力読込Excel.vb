' Checks each listed worksheet of a workbook read through the 読込Excel base. The header's TestCd
' must equal the TestCd that TCN.L_TC_SAIYO holds for the header's Gaki and SubjectCd. Subject
' names of any mismatching sheets are gathered into one Z118 message, and the check then returns
' False.
Imports ComControl.ComSpreadExt
Imports ComShare.clsUtil
Imports ComClass
Imports ComDB
Imports TaldeLix
Imports ComTeacher
Imports ComShare
Imports ComShare.MS

Public Class 得点入力読込Excel
    Inherits 読込Excel

    Public Function CheckTestCode(ByVal f As Form,
                                  ByVal TCN As TCN,
                                  ByVal lstSheetNo As List(Of Integer)) As Boolean

        Dim strList As New List(Of String)

        With Me
            For Each intSheetNo As Integer In lstSheetNo
                ' Setting SheetNo before ReadHeader makes the header come from this sheet; after
                ' the loop, SheetNo is left on the last listed sheet.
                .SheetNo = intSheetNo

                Dim header As New TokutenHeaderInfo
                header.ReadHeader(Me)

                Dim TC_SAIYO As TC_SAIYO = TCN.L_TC_SAIYO.FindData(header.Gaki, header.SubjectCd)
                If TC_SAIYO.TestCd <> header.TestCd Then
                    Dim SBJ As SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(header.SubjectCd)
                    strList.Add(SBJ.SubjectNm)
                End If
            Next

        End With

        If strList.Count > 0 Then
            clsMsg.ShowMessageEx(f, ComShare.MS.clsMsg.メッセージID.Z118, String.Join(",", strList.ToArray()))
            Return False
        End If

        Return True
    End Function
End Class
