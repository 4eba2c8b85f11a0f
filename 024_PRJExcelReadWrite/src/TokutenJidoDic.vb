' Holds, per JidoId, the TokutenInfo entries of one unit identified by Gaki, SubjectCd and
' TangenCd. AddData is called once per column code and appends one entry per JidoInfo. Check欠席
' spreads an absence across a JidoId's score entries. 得点設定 then writes every entry into CL's
' JD_TEST or JD_TOKUTEN_HOJO list, so Check欠席 has to run first for its changes to reach the stored
' records.
Option Strict On
Option Explicit On
Imports ComClass
Imports ComControl
Imports ComTeacher

Public Class TokutenJidoDic
    Inherits Dictionary(Of String, List(Of TokutenInfo))

    Public Property Gaki As Integer
    Public Property SubjectCd As Integer
    Public Property TangenCd As String

    Public Sub New(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTangenCd As String)
        Me.Gaki = prmGaki
        Me.SubjectCd = prmSubjectCd
        Me.TangenCd = prmTangenCd

    End Sub

    ''' <summary>
    ''' Reads column code.Col at each JidoInfo.Row, and a JidoId seen in an earlier column reuses
    ''' its list; after n calls with the same JidoList, each list holds n entries in column order.
    ''' </summary>
    Public Sub AddData(ByVal xls As ComExcelEx, ByVal code As TokutenDataInfo, _
                    ByVal JidoList As List(Of JidoInfo), ByVal lstError As List(Of Object()))
        Dim tokLst As List(Of TokutenInfo) = Nothing

        For Each jin As JidoInfo In JidoList
            tokLst = Nothing

            If Not Me.ContainsKey(jin.DAT.JidoId) Then
                tokLst = New List(Of TokutenInfo)
                Me.Add(jin.DAT.JidoId, tokLst)
            Else
                tokLst = Me.Item(jin.DAT.JidoId)
            End If

            Dim strValue As String = CStr(xls.CellEx(jin.Row, code.Col))

            Dim tok As New TokutenInfo(jin, code, strValue, lstError)
            tokLst.Add(tok)
        Next
    End Sub

    ''' <summary>
    ''' If any non-Hojobo entry of a JidoId has Ketu 1, all of its non-Hojobo entries get Ketu 1 and
    ''' Tokuten 0, blank cells included; Hojobo entries are never changed.
    ''' </summary>
    Public Sub Check欠席()
        For Each jidoID As String In Me.Keys
            Dim tokList As List(Of TokutenInfo) = Me.Item(jidoID)
            Dim 欠席 As Boolean = False
            For Each tok As TokutenInfo In tokList
                If tok.Hojobo = True Then Continue For

                If tok.Ketu = 1 Then
                    欠席 = True
                    Exit For
                End If
            Next
            If 欠席 = True Then
                For Each tok As TokutenInfo In tokList
                    If tok.Hojobo = True Then Continue For

                    ' A blank cell's -1 becomes 0 here, so 得点設定 saves it as an absence with DelFlg
                    ' 0 instead of setting DelFlg 1.
                    tok.Ketu = 1
                    tok.Tokuten = 0
                Next
            End If
        Next

    End Sub

    Public Sub 得点設定(ByVal CL As CL)
        Dim 得点 As JD_TEST = Nothing
        Dim 補助簿 As JD_TOKUTEN_HOJO = Nothing

        For Each jidoID As String In Me.Keys
            Dim tokLst As List(Of TokutenInfo) = Me.Item(jidoID)
            For Each tok As TokutenInfo In tokLst
                If tok.Hojobo = False Then
                    '得点
                    得点 = CL.L_JD_TEST.FindData(Gaki, tok.JidoId, Me.SubjectCd, Me.TangenCd, _
                                                0, tok.Nyujun, tok.KantenCd)

                    ' An empty JidoId on the returned record is treated as not found: it gets
                    ' AddFlg 1, DelFlg 1 and Tokuten 0 until the cell value below sets them.
                    If String.IsNullOrEmpty(得点.JidoId) Then
                        得点.AddFlg = 1
                        得点.DelFlg = 1
                        得点.Tokuten = 0
                    End If

                    得点.JidoId = tok.JidoId
                    得点.Gaki = Me.Gaki
                    得点.SubjectCd = Me.SubjectCd
                    得点.TangenCd = Me.TangenCd
                    得点.Nyujun = tok.Nyujun
                    得点.KantenCd = tok.KantenCd
                    得点.Syosetsu = 0

                    ' A blank cell gives AddFlg 0 and DelFlg 1 whether the record was found or
                    ' not, and Ketsu is left as found; any other value sets Ketsu and Tokuten from
                    ' the cell with DelFlg 0.
                    If tok.Tokuten = -1 Then
                        得点.AddFlg = 0
                        得点.DelFlg = 1
                        得点.Tokuten = 0
                    Else
                        得点.Ketsu = tok.Ketu
                        得点.Tokuten = tok.Tokuten
                        得点.DelFlg = 0
                    End If

                    CL.L_JD_TEST.SetData(得点)
                Else
                    '補助簿
                    補助簿 = CL.L_JD_TOKUTEN_HOJO.FindData(Gaki, tok.JidoId, Me.SubjectCd, Me.TangenCd, tok.RenNo)

                    If String.IsNullOrEmpty(補助簿.JidoId) Then
                        補助簿.AddFlg = 1
                        補助簿.DelFlg = 1
                        補助簿.Hyoka = String.Empty
                    End If
                    補助簿.JidoId = tok.JidoId
                    補助簿.Gaki = Me.Gaki
                    補助簿.SubjectCd = Me.SubjectCd
                    補助簿.TangenCd = Me.TangenCd
                    補助簿.RenNo = tok.RenNo
                    補助簿.Hyoka = tok.Hyoka
                    ' Only an empty Hyoka, which comes from a blank cell, gives DelFlg 1.
                    If String.IsNullOrEmpty(補助簿.Hyoka) Then
                        補助簿.DelFlg = 1
                    Else
                        補助簿.DelFlg = 0
                    End If

                    CL.L_JD_TOKUTEN_HOJO.SetData(補助簿)
                End If
            Next
        Next
    End Sub
End Class
