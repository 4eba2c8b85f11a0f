' Builds a CL object by storing a database handle and the SY, TC and TCN collaborators, then
' filling its class-info and JD list fields for one teacher and class. Both constructors assign
' these fields before calling LoadData, because the list constructors receive _DB, TC or the
' instance itself. The menu number set by the second constructor decides which LoadData overload
' does the loading.
Option Strict On
Option Explicit On

Imports ComLib

Partial Public Class CL

    Public Sub New(ByVal prmDB As DB.clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTC As ComTeacher.TC, ByVal prmTCN As ComTeacher.TCN, ByVal prmTeacherId As String, ByVal prmClassId As String)
        Try
            _DB = prmDB
            SY = prmSY
            TC = prmTC
            TCN = prmTCN

            ' Which path LoadData takes depends on whatever _MenuNo already holds, since this
            ' constructor does not set it.
            LoadData(prmTeacherId, prmClassId)

        Catch ex As Exception
            ' A bare Throw rethrows with the original stack trace, so this Catch adds no handling.
            Throw
        End Try
    End Sub

    Public Sub New(ByVal prmDB As DB.clsDB, ByVal prmSY As TaldeLix.SY, ByVal prmTC As ComTeacher.TC, ByVal prmTCN As ComTeacher.TCN, ByVal prmTeacherId As String, ByVal prmClassId As String, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
        Try
            _DB = prmDB
            SY = prmSY
            TC = prmTC
            TCN = prmTCN
            ' _MenuNo is stored first so that later calls to the two-argument LoadData are routed
            ' to the menu-specific overload.
            _MenuNo = prmMenuNo

            If prmMenuNo = ComShare.CS.clsCst.メニューNO.なし Then
                LoadData(prmTeacherId, prmClassId)
            Else
                LoadData(prmTeacherId, prmClassId, prmMenuNo)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub LoadData(ByVal prmTeacherId As String, ByVal prmClassId As String)
        ' When a menu number is set, reloading stays scoped to that menu by delegating to the
        ' three-argument overload.
        If _MenuNo <> ComShare.CS.clsCst.メニューNO.なし Then
            LoadData(prmTeacherId, prmClassId, _MenuNo)
        Else
            Try
                L_CL_INFO = New LIST_CL_INFO(_DB, prmTeacherId)
                ' A Nothing or empty class id skips the lookup, so D_CL_INFO keeps its previous
                ' value.
                If Not String.IsNullOrEmpty(prmClassId) Then
                    D_CL_INFO = L_CL_INFO.FindData(prmClassId)
                End If
                L_JD_BASE = New LIST_JD_BASE(_DB, TC, prmClassId)
                L_JD_INFO = New LIST_JD_INFO(_DB, prmClassId)
                ' This instance is passed in already holding the lists assigned above it.
                L_JD_TEST = New LIST_JD_TEST(_DB, Me, prmClassId)
                L_JD_TOKUTEN_SYO = New LIST_JD_TOKUTEN_SYO(_DB, prmClassId)
                L_JD_AYUMI_HYOKA = New LIST_JD_AYUMI_HYOKA(_DB, prmClassId)
                L_JD_AYUMI_HYOTEI = New LIST_JD_AYUMI_HYOTEI(_DB, prmClassId)
                L_JD_SIDO_HYOKA = New LIST_JD_SIDO_HYOKA(_DB, prmClassId)
                L_JD_SIDO_HYOTEI = New LIST_JD_SIDO_HYOTEI(_DB, prmClassId)
                L_JD_SINDAN_TAN = New LIST_JD_SINDAN_TAN(_DB, prmClassId)
                L_JD_TOKUTEN_HOJO = New LIST_JD_TOKUTEN_HOJO(_DB, Me, prmClassId)
                L_JD_TOKUTEN_MINI = New LIST_JD_TOKUTEN_MINI(_DB, Me, prmClassId)
                L_JD_HOJO_MEMO = New LIST_JD_HOJO_MEMO(_DB, prmClassId)

            Catch ex As Exception
                Throw
            End Try
        End If
    End Sub

End Class
