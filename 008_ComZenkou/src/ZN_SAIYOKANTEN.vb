Option Strict Off
Option Explicit On

''' <summary>
''' 採用観点インスタンス
''' </summary>
''' <remarks></remarks>
Public Class ZN_SAIYOKANTEN

    '採用観点(ZN_SAIYOKANTEN)要素==============================
    '  年度                                    :Nendo              :NUMERIC 4   
    '  年                                      :Nen                :NUMERIC 1   
    '  学期                                    :Gaki               :NUMERIC 1   
    '  教科CD                                  :SubjectCd          :NUMERIC 3   
    '  観点CD                                  :KantenCd           :NUMERIC 1   
    '  率                                      :RitsuA             :NUMERIC 1   
    '  率                                      :RitsuB             :NUMERIC 1   
    '採用観点(ZN_SAIYOKANTEN)要素==============================

    Property Nendo As Integer = -1
    ''' <summary>
    ''' Like Nendo, every property starts at -1 so an unfilled instance differs from one holding
    ''' 0. KantenCd here is one plain value, not split into two parts as in ZN_NEN_SEISEKI.
    ''' </summary>
    Property Nen As Integer = -1
    Property Gaki As Integer = -1
    Property SubjectCd As Integer = -1
    Property KantenCd As Integer = -1
    Property RitsuA As Integer = -1
    Property RitsuB As Integer = -1

End Class
