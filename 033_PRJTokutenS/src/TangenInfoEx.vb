' Groups a unit, its optional TC_TANGEN_HOJO and a viewpoint list that starts empty; ColCount
' derives the unit's grid column count from them.
Option Explicit On

Imports CMN = PRJ_TokutenS.Common
Imports CST = ComShare.CS.clsCst
Imports ComClass.ComClsLibrary
Imports ComLib.LibFormat
Imports CC_TEACHER = ComTeacher.ComTcnLibrary
Imports ComTeacher

Public Class TangenInfoEx

    Public Property TC_TANGEN As TC_TANGEN
    Public Property TC_HOJOBO As TC_TANGEN_HOJO
    Public Property TC_KANTEN As List(Of TC_KANTEN)

    Public Sub New(ByVal prmTangen As TC_TANGEN, ByVal prmHojobo As TC_TANGEN_HOJO)
        TC_TANGEN = prmTangen
        TC_HOJOBO = prmHojobo

        TC_KANTEN = New List(Of TC_KANTEN)
    End Sub
    Public ReadOnly Property ColCount As Integer
        Get
            '観点列を表すのに必要な数を返す
            '単元観点列＋単元合計列３つ＋補助簿観点（任意）
            Dim Count As Integer = TC_KANTEN.Count
            If TC_HOJOBO Is Nothing = False Then
                Count += 1
            End If
            ' For example, three viewpoints plus an auxiliary record give 3 + 1 + 3 = 7, and an
            ' empty unit gives 3.
            Count += 3

            Return Count
        End Get
    End Property
End Class
