' Bundles a TC_TANGEN with an optional TC_TANGEN_HOJO and a TC_KANTEN list, and works out how many
' sheet columns that unit spans.
Option Strict On
Option Explicit On
Imports ComTeacher

Public Class TangenInfoEx
    ''' <summary>単元</summary>
    Public Property TC_TANGEN As TC_TANGEN = Nothing
    ''' <summary>補助簿</summary>
    Public Property TC_HOJOBO As TC_TANGEN_HOJO = Nothing
    ''' <summary>観点</summary>
    Public Property TC_KANTEN As List(Of TC_KANTEN) = Nothing

    Public Sub New(ByVal prmTangen As TC_TANGEN, ByVal prmHojobo As TC_TANGEN_HOJO)
        Me.TC_TANGEN = prmTangen
        Me.TC_HOJOBO = prmHojobo

        Me.TC_KANTEN = New List(Of TC_KANTEN)
    End Sub

    Public ReadOnly Property ColCount As Integer
        Get
            ' There is one column per TC_KANTEN, one more if TC_HOJOBO is set, and then the 学力
            ' column; e.g. 3 entries with a TC_HOJOBO gives 3+1+1 = 5.
            Dim rc As Integer = Me.TC_KANTEN.Count
            If Me.TC_HOJOBO IsNot Nothing Then
                rc += 1
            End If

            Return rc + 1 '学力列
        End Get
    End Property

End Class
