''' <summary>
''' Describes one evaluation viewpoint of a subject, keyed by subject code plus a parent and a child
''' code. KantenCd packs both codes into one number. The Is properties classify the pair by its
''' values, and Is親観点 builds on Is旧観点.
''' </summary>
Public Class SY_KANTEN

    Public Property SubjectCd As Integer = -1           '【KEY】科目コード
    Public Property PKantenCd As Integer = -1           '【KEY】親観点コード
    Public Property CKantenCd As Integer = -1           '【KEY】子観点コード
    Public Property KantenCd As Integer                 '親観点コード + 子観点コード
        Get
            ' The parent code takes the thousands: P=2 and C=3 give 2003, and the setter splits
            ' 2003 back into 2 and 3, which round-trips only while CKantenCd stays within 0 to
            ' 999.
            Return (PKantenCd * 1000) + CKantenCd
        End Get
        Set(ByVal value As Integer)
            PKantenCd = value \ 1000
            CKantenCd = value Mod 1000
        End Set
    End Property
    Public Property KantenNm As String = String.Empty   '観点名
    Public Property KantenRkNm As String = String.Empty '観点略称
    Public Property KantenSeiNm As String = String.Empty           '観点正式名
    Public Property KantenSeiNmKoumu As String = String.Empty      '観点正式名（教務）


    Public ReadOnly Property Is態度() As Boolean
        Get
            If PKantenCd = ComShare.CS.clsCst.C_態度 OrElse CKantenCd = ComShare.CS.clsCst.C_態度 OrElse CKantenCd = ComShare.CS.clsCst.C_粘り強さ _
                OrElse CKantenCd = ComShare.CS.clsCst.C_自己調整 OrElse CKantenCd = ComShare.CS.clsCst.C_その他 Then

                Return True
            End If

            Return False
        End Get
    End Property

    Public ReadOnly Property Is旧観点() As Boolean
        Get
            ' One code zero and the other below 10 counts; the default pair -1, -1 matches neither
            ' test.
            If PKantenCd = 0 AndAlso CKantenCd < 10 Then
                Return True
            End If
            If PKantenCd < 10 AndAlso CKantenCd = 0 Then
                Return True
            End If
            Return False
        End Get
    End Property

    Public ReadOnly Property Is親観点() As Boolean
        Get
            ' Checked first, so the pair 5, 0 is not a parent but 12, 0 is.
            If Me.Is旧観点 Then Return False
            If PKantenCd <> 0 AndAlso CKantenCd = 0 Then
                Return True
            End If
            Return False
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return KantenNm
    End Function
End Class
