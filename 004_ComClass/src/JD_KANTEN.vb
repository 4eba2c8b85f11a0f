' Holds one record keyed by JidoId, SubjectCd and KantenCd; numeric properties start at -1 and
' strings start empty. DispKantenGoukeiEx gives a whole-number view of KantenGoukeiEx.
Option Explicit On
Imports ComShare

Public Class JD_KANTEN
    Public Property JidoId As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property KantenCd As Integer = -1
    Public Property KantenGoukei As Integer = -1
    Public Property KantenGoukeiEx As Decimal = -1
    Public ReadOnly Property DispKantenGoukeiEx As Integer
        Get
            ' The decimal total goes through Double to clsUtil.ToRoundDown with 0 digits, then
            ' CInt, for display.
            Return CInt(clsUtil.ToRoundDown(CDbl(KantenGoukeiEx), 0))
        End Get
    End Property
    Public Property KantenRitu As Integer = -1
    Public Property KantenRituDec As Decimal = -1
    Public Property KantenHyoka As String = String.Empty
    Public Property KantenHyokaA As Integer = -1
End Class
