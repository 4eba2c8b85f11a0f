' Groups TokutenJidoDic instances by TangenCd and forwards the read, absence check and save steps
' to each group: AddData runs per column, then Check欠席 and 得点設定 run over all units.
Option Strict On
Option Explicit On
Imports ComClass
Imports ComControl
Imports ComTeacher

Public Class TokutenTangenDic
    Inherits Dictionary(Of String, TokutenJidoDic)


    Public Sub AddData(ByVal xls As ComExcelEx, ByVal code As TokutenDataInfo, _
        ByVal TAN As ComTeacher.TC_TANGEN, ByVal JidoList As List(Of JidoInfo), _
        ByVal lstError As List(Of Object()))

        Dim tokJidoDic As TokutenJidoDic = Nothing
        ' The first TC_TANGEN seen for a code sets that group's Gaki and SubjectCd; later columns
        ' with the same code only add entries.
        If Me.ContainsKey(TAN.TangenCd) = False Then
            tokJidoDic = New TokutenJidoDic(TAN.Gaki, TAN.SubjectCd, TAN.TangenCd)
            Me.Add(TAN.TangenCd, tokJidoDic)
        Else
            tokJidoDic = Me.Item(TAN.TangenCd)
        End If

        tokJidoDic.AddData(xls, code, JidoList, lstError)
    End Sub

    Public Sub Check欠席()
        Dim todic As TokutenJidoDic
        For Each tangenCd As String In Me.Keys
            todic = Me.Item(tangenCd)
            todic.Check欠席()
        Next
    End Sub

    Public Sub 得点設定(ByVal CL As CL)
        Dim todic As TokutenJidoDic
        For Each tangenCd As String In Me.Keys
            todic = Me.Item(tangenCd)
            todic.得点設定(CL)
        Next
    End Sub
End Class
