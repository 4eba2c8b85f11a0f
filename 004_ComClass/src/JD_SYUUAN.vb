''' <summary>
''' Holds one record for a date and time, keyed by teacher, year, class and child ID, with a list of
''' modules and a few flags. Copy builds a duplicate whose module list holds new JD_MODULE objects,
''' so editing the copy's modules leaves the source untouched. CheckYojitu compares this record's
''' modules with another record's and reports two separate mismatch flags: one for subjects alone
''' and one for subject, unit and comment together. Neither comparison depends on list order.
''' </summary>
Public Class JD_SYUUAN

#Region "メンバー"
    Public Property TeacherId As String = String.Empty      '教師ID
    Public Property Nendo As Integer = -1                   '年度
    Public Property ClassId As String = String.Empty        '組ID
    Public Property JidoId As String = String.Empty         '児童ID
    Public Property datDate As String = String.Empty        '日付
    Public Property intTime As Integer = -1                 '時間
    Public Property YojitsuKbn As Integer = -1              '予日区分
    Public Property Modules As LIST_JD_MODULE = New LIST_JD_MODULE  'モジュール
    Public Property Comment As String                       'コメント
    Public Property Holiday As Integer = 0                  '休日フラグ
    Public Property DummyFlag As Integer = 0                'DummyFlag
    Public Property DelFlag As Boolean = False              '削除フラグ
#End Region

#Region "コピー"
    ''' <summary>
    ''' Relies on New JD_SYUUAN starting with an empty Modules list, which the Sub overload then
    ''' fills.
    ''' </summary>
    Public Function Copy() As JD_SYUUAN
        Dim pobj As New JD_SYUUAN

        Call Copy(pobj)

        Return pobj
    End Function
    ' ''' <summary>現クラスのインスタンスの複製を作成します。(各プロパティが別インスタンスで作成されるため、個別に値を変更可能です。)</summary>
    Public Sub Copy(ByVal prmDST As JD_SYUUAN)
        prmDST.TeacherId = Me.TeacherId
        prmDST.Nendo = Me.Nendo
        prmDST.ClassId = Me.ClassId
        prmDST.JidoId = Me.JidoId
        prmDST.datDate = Me.datDate
        prmDST.intTime = Me.intTime
        prmDST.YojitsuKbn = Me.YojitsuKbn
        prmDST.Comment = Me.Comment
        prmDST.Holiday = Me.Holiday

        ' Clearing first means modules the destination already held are dropped, not merged. Each
        ' module is then rebuilt field by field, so the two lists share no instances.
        prmDST.Modules.Clear()
        For Each tgtMODULE As JD_MODULE In Me.Modules
            Dim pobj As New JD_MODULE
            pobj.SubjectCd = tgtMODULE.SubjectCd
            pobj.SubjectSeqNo = tgtMODULE.SubjectSeqNo
            pobj.TangenCd = tgtMODULE.TangenCd
            pobj.BunkatuNo = tgtMODULE.BunkatuNo
            pobj.TangenNm = tgtMODULE.TangenNm
            pobj.Minutes = tgtMODULE.Minutes
            pobj.Kaisuu = tgtMODULE.Kaisuu
            pobj.Comment = tgtMODULE.Comment
            prmDST.Modules.Add(pobj)
        Next
    End Sub
#End Region

#Region "予定チェック"
    ''' <summary>
    ''' Returns a two-element array in which True means mismatch. Index 0 covers subjects and index
    ''' 1 covers subject, unit and comment. Two empty lists give False for both.
    ''' </summary>
    Public Function CheckYojitu(ByVal prmYOTEI As JD_SYUUAN) As Boolean()
        Dim i, j As Integer
        Dim rtnListB As New List(Of Boolean)
        rtnListB.Add(False)
        rtnListB.Add(False)
        '
        '件数チェック
        '
        If Me.Modules.Count <> prmYOTEI.Modules.Count Then
            rtnListB(0) = True
            rtnListB(1) = True
        Else
            '
            '教科・単元チェック用変数
            '
            Dim ChkOK1 As New List(Of Boolean)
            Dim ChkOK2 As New List(Of Boolean)
            For i = 0 To Me.Modules.Count - 1
                ChkOK1.Add(False)
                ChkOK2.Add(False)
            Next
            '
            '教科の並び順チェック
            '
            For i = 0 To Me.Modules.Count - 1
                ' Each module takes the first unused partner with the same SubjectSeqNo. For
                ' example, sequence numbers 1,2,2 against 2,1,3 pair 1 with index 1 and the first
                ' 2 with index 0, so the last 2 stays unmatched and flag 0 is set.
                For j = 0 To prmYOTEI.Modules.Count - 1
                    If Me.Modules(i).SubjectSeqNo = prmYOTEI.Modules(j).SubjectSeqNo AndAlso ChkOK2(j) = False Then
                        ChkOK1(i) = True
                        ChkOK2(j) = True
                        Exit For
                    End If
                Next
            Next
            For i = 0 To ChkOK1.Count - 1
                If ChkOK1(i) = False OrElse ChkOK2(i) = False Then
                    rtnListB(0) = True
                    Exit For
                ElseIf rtnListB(0) Then
                    Exit For
                End If
            Next
            '
            '教科・単元の並び順チェック
            '
            For i = 0 To Me.Modules.Count - 1
                ' The markers are reset so the stricter second pass starts with every module
                ' unpaired.
                ChkOK1(i) = False
                ChkOK2(i) = False
            Next
            For i = 0 To Me.Modules.Count - 1
                For j = 0 To prmYOTEI.Modules.Count - 1
                    If Me.Modules(i).SubjectSeqNo = prmYOTEI.Modules(j).SubjectSeqNo AndAlso ChkOK2(j) = False Then
                        If Me.Modules(i).TangenCd = prmYOTEI.Modules(j).TangenCd Then
                            ' Unit code MI also requires equal unit names. Every other code needs
                            ' only equal comments on top of equal subject and unit.
                            If Me.Modules(i).TangenCd = "MI" Then
                                '単元コード＝ＭＩの場合は単元略称も同じでないとＮＧ
                                If Me.Modules(i).TangenNm = prmYOTEI.Modules(j).TangenNm AndAlso _
                                    Me.Modules(i).Comment = prmYOTEI.Modules(j).Comment Then
                                    ChkOK1(i) = True
                                    ChkOK2(j) = True
                                    Exit For
                                End If
                            Else
                                If Me.Modules(i).Comment = prmYOTEI.Modules(j).Comment Then
                                    ChkOK1(i) = True
                                    ChkOK2(j) = True
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            For i = 0 To ChkOK1.Count - 1
                If ChkOK1(i) = False OrElse ChkOK2(i) = False Then
                    rtnListB(1) = True
                    Exit For
                ElseIf rtnListB(1) Then
                    Exit For
                End If
            Next
        End If
        Return rtnListB.ToArray()
    End Function
#End Region

End Class
