' Holds one grade-score record whose KantenCd is not stored but computed from PKantenCd and
' CKantenCd, with every numeric property starting at -1.
Option Strict Off
Option Explicit On

''' <summary>
''' 全学年成績インスタンス
''' </summary>
''' <remarks></remarks>
Public Class ZN_NEN_SEISEKI

    '全学年成績(ZN_NEN_SEISEKI)要素==============================
    '  年度                                    :Nendo              :NUMERIC 4   
    '  年                                      :Nen                :NUMERIC 1   
    '  学期                                    :Gaki               :NUMERIC 1   
    '  教科CD                                  :SubjectCd          :NUMERIC 3   
    '  観点CD                                  :KantenCd           :NUMERIC 1   
    '  得点                                    :Totatsu            :NUMERIC 7 2 
    '全学年成績(ZN_NEN_SEISEKI)要素==============================

    Property Nendo As Integer = -1
    Property Nen As Integer = -1
    Property Gaki As Integer = -1
    Property SubjectCd As Integer = -1
    Property PKantenCd As Integer = -1
    Property CKantenCd As Integer = -1
    Private _KantenCd As Integer = -1
    Property KantenCd As Integer
        Get
            ' Assigning to the property name sets the Get's return value, so the code is
            ' recomputed from the two parts on every read.
            KantenCd = ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd)
        End Get
        Set(value As Integer)
            ' Writing a value equal to the current combination changes nothing; otherwise both
            ' parts are re-derived from it with GetPKanten and GetCKanten.
            If value <> ComShare.clsUtil.GetKanten(PKantenCd, CKantenCd) Then
                PKantenCd = ComShare.clsUtil.GetPKanten(value)
                CKantenCd = ComShare.clsUtil.GetCKanten(value)
            End If
        End Set
    End Property
    Property Totatsu As Decimal = -1
End Class
