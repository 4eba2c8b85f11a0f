' Lets the user set the A, B and C raw-score thresholds once and copies them into the teacher's
' saiyo records. Loading shows the values stored for the current term and subject, and each box
' rejects values above 100 when it loses focus. On OK, CheckSoten must pass first; then every
' permitted subject and every term of the teacher's term system gets the same three values through
' C_TCN.L_TC_SAIYO.SetData.
Option Explicit On

Imports ComClass
Imports ComTeacher
Imports ComShare.GL
Imports ComShare.MS
Imports ComShare.CS
Imports ComDB.DBGlobal

Public Class F_ItirituSettei

#Region " 変数の定義 "

    ''' <summary>
    ''' Must be assigned before the form loads, since Form_Load and OnOkButton use it without a null
    ''' check.
    ''' </summary>
    Public Property C_TCN As ComTeacher.TCN = Nothing
    Public Property C_CL As ComClass.CL = Nothing

    Private Structure KANSAN_DATA
        Dim Gaki As Integer         '// 学期
        Dim SubjectCd As Integer    '// 科目コード
    End Structure

#End Region
#Region " フォームロード "

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim objSaiyo As ComTeacher.TC_SAIYO

        ' 素点を初期表示
        objSaiyo = C_TCN.L_TC_SAIYO.FindData(G_Gaki, G_SubjectCd)
        numA.Value = objSaiyo.KanA
        numB.Value = objSaiyo.KanB
        numC.Value = objSaiyo.KanC

    End Sub
    Private Sub numA_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles numC.Validating, numB.Validating, numA.Validating

        Dim numSoten As ComControl.ComNumber = CType(sender, ComControl.ComNumber)
        ' Exactly 100 is accepted; setting e.Cancel keeps focus in the box until the value is
        ' lowered.
        If numSoten.Value > 100 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.文字数が大きすぎます, "素点", "100点")
            e.Cancel = True
            Exit Sub
        End If

    End Sub

#End Region
#Region " ＯＫボタン押下処理 "

    ''' <summary>
    ''' ＯＫボタン押下処理
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        ' Returning False before the loop means no record is written when the order check fails.
        If Not CheckSoten() Then
            Return False
        End If

        Dim objSaiyo As ComTeacher.TC_SAIYO

        For Each objSy_Subject As TaldeLix.SY_SUBJECT In G_SY.L_SY_SUBJECT.LIST
            '（先生区分=全体会計）
            If G_TeacherKbn.ToString = clsCst.先生区分.全体会計.ToID Then
                '//権限のない科目は設定しない
                If G_TC.CheckSenkaSubject(objSy_Subject.SubjectCd) = False Then Continue For
            End If

            For Each objSy_Gaki As TaldeLix.SY_GAKI In G_SY.L_SY_GAKI.FindList(G_TC.D_TC_INFO.Gakisei)
                objSaiyo = C_TCN.L_TC_SAIYO.FindData(objSy_Gaki.Gaki, objSy_Subject.SubjectCd)

                ' Key fields are overwritten from the loop so each saved record matches the term
                ' and subject being visited.
                objSaiyo.NyuryokuKbn = 0
                objSaiyo.TeacherId = G_TeacherId
                objSaiyo.Gaki = objSy_Gaki.Gaki
                objSaiyo.Nen = G_Nen
                objSaiyo.SubjectCd = objSy_Subject.SubjectCd
                objSaiyo.NyuryokuKbn = 0
                objSaiyo.KanA = CType(numA.Value, Integer)
                objSaiyo.KanB = CType(numB.Value, Integer)
                objSaiyo.KanC = CType(numC.Value, Integer)

                C_TCN.L_TC_SAIYO.SetData(objSaiyo)
            Next
        Next

        Return True

    End Function
    ''' <summary>
    ''' 素点のチェックをする
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckSoten() As Boolean

        ' Equal values also fail, so the order must be strictly A > B > C: 80, 80, 60 stops here
        ' and focuses A, while 80, 60, 60 stops at the next check and focuses B.
        If numA.Value <= numB.Value Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.パラメータ１はパラメータ２以下です, "Ａの素点", "Ｂの素点")
            numA.Focus()
            Return False
        End If
        If numB.Value <= numC.Value Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.パラメータ１はパラメータ２以下です, "Ｂの素点", "Ｃの素点")
            numB.Focus()
            Return False
        End If

        Return True

    End Function

#End Region


End Class
