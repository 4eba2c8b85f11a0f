'=========================================================================================
'
'　　　　　　   【　Ｆ＿ＳＥＮＳＥＩ　】　先生の登録
'
'=========================================================================================
Option Explicit On

Imports ComDB.DBGlobal
Imports ComShare
Imports ComShare.CS
Imports ComShare.MS.clsMsg

''' <summary>
''' 新しい先生の登録。名前と区分を入力し、パスワード（F_PASSWORD）とクラス（F_CLASS）を登録して、
''' 先生（M_SENSEI）とクラス（M_CLASS）などを保存する。
''' </summary>
Public Class F_SENSEI

#Region "Property"
    ''' <summary>登録した先生</summary>
    Public Property P_TC_INFO As ComTeacher.TC_INFO = Nothing

    ''' <summary>登録した先生の最初のクラス（全校管理の先生は空）</summary>
    Public Property ClassId As String = String.Empty
#End Region

    '-------------------------------------------------------------------------------------
    '　確定処理
    '-------------------------------------------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean

        '先生の名前
        If String.IsNullOrEmpty(txtTeacherNm.Text.Trim) Then
            ' A blank or whitespace-only name stops here before any ID is made or any dialog
            ' opens. Returning False keeps the form open for correction.
            Call ShowMessage(Me, gMsgID_Required, "先生の名前")
            txtTeacherNm.Focus()
            Return False
        End If

        Dim D_TC_INFO As New ComTeacher.TC_INFO
        ' 先生IDは16桁の数字（固定DBの診断文を引くときに数値として比べる。学級・児童のIDはこれに続き、
        ' データの読み込みは先頭16文字を先生IDとして読み替える）
        D_TC_INFO.TeacherId = Now.ToString("yyyyMMddHHmmssff")
        D_TC_INFO.TeacherNm = txtTeacherNm.Text.Trim
        ' If neither of the first two radio buttons is checked, the teacher gets the class-room
        ' teacher kind by default.
        If rdbTeacherKbn1.Checked Then
            D_TC_INFO.TeacherKbn = CInt(InputCharTypeExtend.ToID(clsCst.先生区分.専科))
        ElseIf rdbTeacherKbn2.Checked Then
            D_TC_INFO.TeacherKbn = CInt(InputCharTypeExtend.ToID(clsCst.先生区分.全校成績))
        Else
            D_TC_INFO.TeacherKbn = CInt(InputCharTypeExtend.ToID(clsCst.先生区分.学級担任))
        End If
        D_TC_INFO.NGaki = 1

        'パスワードを設定しますか？
        If ShowMessage(Me, メッセージID.Msg0003) = Windows.Forms.DialogResult.Yes Then
            Using frm As New F_PASSWORD
                frm.D_TC_INFO = D_TC_INFO
                ' F_PASSWORD writes into this same D_TC_INFO object. Cancelling it abandons the
                ' whole registration, and nothing has been saved yet.
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return False
            End Using
        End If

        'クラスの登録（全校管理の先生はクラスを持たない）
        Dim C_TC As ComTeacher.TC = Nothing
        Dim L_CL_INFO As ComClass.LIST_CL_INFO = Nothing
        ' The kind is compared as text against ToID's result, so the whole-school kind skips the
        ' class dialog and leaves C_TC and L_CL_INFO as Nothing.
        If D_TC_INFO.TeacherKbn.ToString <> InputCharTypeExtend.ToID(clsCst.先生区分.全校成績) Then
            Try
                ' The connection is opened only to load C_TC and the class list. It is closed
                ' again before the modal F_CLASS dialog, so it is not held open while the user
                ' edits.
                G_DB.Connect(GL.Path.P_ORIGINALDB, False)
                C_TC = New ComTeacher.TC(G_DB, G_SY, D_TC_INFO)
                L_CL_INFO = New ComClass.LIST_CL_INFO(G_DB, False)
            Finally
                G_DB.DisConnect(True)
            End Try

            Using frm As New F_CLASS
                frm.UpdMode = False
                frm.D_TC_INFO = D_TC_INFO
                ' F_CLASS works on these same objects, so its edits are exactly what the save
                ' below writes. Cancelling returns with nothing saved.
                frm.C_TC = C_TC
                frm.L_CL_INFO = L_CL_INFO
                If frm.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Return False
            End Using
        End If

        '保存
        Try
            G_DB.Connect(GL.Path.P_ORIGINALDB, False)
            Try
                G_DB.BeginTransaction()

                If L_CL_INFO IsNot Nothing Then
                    L_CL_INFO.updateM_CLASS(D_TC_INFO)
                    ' The first class whose DelFlg is not 1 becomes the teacher's current class
                    ' and year. This must happen before updateM_SENSEI writes the teacher row. If
                    ' every entry is flagged, ClassId stays empty.
                    Dim firstClass As ComClass.CL_INFO = L_CL_INFO.LIST.Find(Function(x) x.DelFlg <> 1)
                    If firstClass IsNot Nothing Then
                        ClassId = firstClass.ClassId
                        D_TC_INFO.NowClassId = firstClass.ClassId
                        D_TC_INFO.NowNen = firstClass.Nen
                    End If
                End If

                D_TC_INFO.updateM_SENSEI(G_DB)

                If C_TC IsNot Nothing Then
                    C_TC.L_TC_FNC.updateM_SENSEI_FNC()
                    C_TC.L_TC_SENKA.updateM_SENKA_TANTO()
                    C_TC.L_TC_SYOSETSU_GAKUTORE.updateM_SYOSETSU_GAKUTORE()
                    C_TC.L_TC_SINDAN_BUNMATSU.updateM_SINDAN_BUNMATSU()
                    C_TC.L_TC_SAIYOKANTEN.updateM_SAIYO_KANTEN()
                End If

                G_DB.Commit()
            Catch ex As Exception
                ' Any failure rolls back all the tables written above and rethrows. P_TC_INFO then
                ' stays Nothing, and the Finally still closes the connection.
                G_DB.RollBack()
                Throw
            End Try
        Finally
            G_DB.DisConnect(True)
        End Try

        ' P_TC_INFO is set only after a successful commit.
        P_TC_INFO = D_TC_INFO
        Return True

    End Function

End Class
