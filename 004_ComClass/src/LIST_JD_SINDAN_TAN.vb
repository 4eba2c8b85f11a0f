' Holds per-unit diagnosis comments (D_SINDAN_TAN rows) in LIST for one class, for a teacher's
' classes, or for every regular class of the global Nen, and supports lookup, editing and saving.
' The constructors store the DB object and fill LIST through SelectList and SelectData. FindList,
' FindData and SetData search LIST by writing JidoId and TangenCd into the shared _FindStructure
' field and then calling FindAll with Find, where an empty value means any. Delete only marks
' entries through DelFlg. updateD_SINDAN_TAN has each entry write itself through _DB and then
' drops the marked entries from LIST.
Imports System.Text
Imports ComLib.DB
Imports ComShare
Imports ComControl
''' <summary>
''' 診断分(短評)のリストクラスです。
''' </summary>
''' <remarks></remarks>
Public Class LIST_JD_SINDAN_TAN

    ''' <summary>
    ''' リスト本文
    ''' </summary>
    Public Property LIST As List(Of JD_SINDAN_TAN) = Nothing

    ''' <summary>
    ''' DBアクセス
    ''' </summary>
    ''' <remarks></remarks>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' 検索構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>児童ID</summary>
        Dim JidoId As String
        ''' <summary>単元コード</summary>
        Dim TangenCd As String
    End Structure

    ''' <summary>
    ''' 検索構造体変数
    ''' </summary>
    ''' <remarks></remarks>
    Private _FindStructure As New FindStructure

#Region " 生徒一覧取得メソッド(指定クラスコード・サブクラスコード) "

    ''' <summary>
    ''' 生徒一覧取得メソッド
    ''' </summary>
    ''' <param name="prmDB">ＤＢアクセスインスタンス</param>
    ''' <param name="prmClassId">クラスコード</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmClassId As String)

        ' This form passes an empty teacher id. SelectData therefore filters by the class id, or,
        ' when that is empty too, falls back to every class of type クラス in the global Nen.
        Try
            _DB = prmDB
            Call SelectList(String.Empty, prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 生徒一覧取得メソッド
    ''' </summary>
    ''' <param name="prmDB">ＤＢアクセスインスタンス</param>
    ''' <param name="prmTeacherId">教師コード</param>
    ''' <param name="prmClassId">クラスコード</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTeacherId As String, ByVal prmClassId As String)

        Try
            _DB = prmDB
            Call SelectList(prmTeacherId, prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 生徒一覧取得メソッド
    ''' </summary>
    ''' <param name="prmClassId">クラスコード</param>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmTeacherId As String, ByVal prmClassId As String)

        Dim dtTable As DataTable
        Try
            Me.LIST = New List(Of JD_SINDAN_TAN)
            dtTable = SelectData(prmTeacherId, prmClassId)

            For Each dtRow As DataRow In dtTable.Rows
                ' 生徒一覧行データクラス作成
                Dim DAT As New JD_SINDAN_TAN
                DAT.JidoId = dtRow("JidoId").ToString
                ' SubjectCd is converted with gfncNullDefInt. The other columns use ToString, so a
                ' DBNull value becomes an empty string.
                DAT.SubjectCd = clsUtil.gfncNullDefInt(dtRow("SubjectCd").ToString)
                DAT.TangenCd = dtRow("TangenCd").ToString
                DAT.Sindanbun = dtRow("Sindanbun").ToString
                ' Loaded entries start with AddFlg and ModFlg off, whereas SetData turns AddFlg on
                ' for the entries it appends.
                DAT.AddFlg = CS.clsCst.INT_OFF
                DAT.ModFlg = CS.clsCst.INT_OFF

                Me.LIST.Add(DAT)
            Next

        Catch ex As Exception
            Throw
        Finally
            ' The table is disposed once its rows are copied; it stays Nothing if SelectData
            ' threw.
            If dtTable IsNot Nothing Then
                dtTable.Dispose()
            End If
        End Try
    End Sub
#End Region

#Region " 生徒一覧取得メソッド(指定クラスコードのデータ) "

    ''' <summary>
    ''' The filter has three cases. A class id limits rows to that class. Otherwise, a teacher id
    ''' selects that teacher's classes in the global Nen, except subclasses. With neither, every
    ''' class of type クラス in the global Nen is used. Example: New(db, "T1", "") takes the teacher
    ''' branch, and New(db, "") takes the last one. No year condition is applied to D_SINDAN_TAN
    ''' here.
    ''' </summary>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmClassId As String) As DataTable

        SelectData = Nothing

        Dim SQL As New StringBuilder

        Try


            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      B.JidoId")
            SQL.AppendLine("     ,B.SubjectCd")
            SQL.AppendLine("     ,B.TangenCd")
            SQL.AppendLine("     ,B.Sindanbun")
            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     D_JIDO_CLASS A ")
            SQL.AppendLine(" INNER JOIN ")
            SQL.AppendLine("     D_SINDAN_TAN B ")
            SQL.AppendLine(" ON ")
            SQL.AppendLine("     A.JidoId = B.JidoId ")
            ' M_CLASS is joined exactly when no class id is given, which matches the branches
            ' below that read C.TeacherId, C.ClassKbn, C.Nen and C.Kumi.
            If String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" INNER JOIN ")
                SQL.AppendLine("     M_CLASS C ")
                SQL.AppendLine(" ON ")
                SQL.AppendLine("     A.ClassId = C.ClassId ")
            End If
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
            Else
                If Not String.IsNullOrEmpty(prmTeacherId) Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
                    SQL.AppendLine(" AND ")
                    ' The teacher case excludes subclasses with <> instead of requiring type クラス,
                    ' so any other class type belonging to that teacher is kept.
                    SQL.AppendLine("     C.ClassKbn <> " & clsUtil.gfncNullCnvInt(CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.サブクラス)))
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
                Else
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.ClassKbn = " & clsUtil.gfncNullCnvInt(CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.クラス)))
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     C.Nen = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nen.ToString))
                End If
            End If

            SQL.AppendLine(" ORDER BY ")
            ' TangenCd is the last sort key in both orderings, so one child's comments come out
            ' together, sorted by unit.
            If Not String.IsNullOrEmpty(prmClassId) Then
                ' クラス指定時の並び順
                SQL.AppendLine("      A.MeiboNo ")
                SQL.AppendLine("     ,B.TangenCd ")
            Else
                ' 全件取得時の並び順
                SQL.AppendLine("      C.Kumi ")
                SQL.AppendLine("     ,C.ClassId ")
                SQL.AppendLine("     ,A.MeiboNo ")
                SQL.AppendLine("     ,B.TangenCd ")
            End If

            SelectData = _DB.Fill(SQL.ToString)

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " データ検索(児童コード指定) "

    ''' <summary>
    ''' データ検索
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJidoId As String) As List(Of JD_SINDAN_TAN)

        ' TangenCd is cleared so that Find treats it as a wildcard and returns every unit of the
        ' child; an empty prmJidoId returns all of LIST. FindAll builds a new list, so callers can
        ' loop over the result while _FindStructure is reused.
        Try
            ' 検索構造体に設定
            _FindStructure.JidoId = prmJidoId
            _FindStructure.TangenCd = String.Empty
            ' 一致するデータを取得
            Dim DAT As List(Of JD_SINDAN_TAN) = Me.LIST.FindAll(AddressOf Find)

            ' データ返し
            Return DAT

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " データ検索(児童コード・単元コード 指定) "

    ''' <summary>
    ''' データ検索
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmJidoId As String, ByVal prmTangenCd As String) As List(Of JD_SINDAN_TAN)

        ' Either argument may be empty and then acts as a wildcard for that field.
        Try
            ' 検索構造体に設定
            _FindStructure.JidoId = prmJidoId
            _FindStructure.TangenCd = prmTangenCd
            ' 一致するデータを取得
            Dim DAT As List(Of JD_SINDAN_TAN) = Me.LIST.FindAll(AddressOf Find)

            ' データ返し
            Return DAT

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

#Region " データ検索(指定コード) "

    ''' <summary>
    ''' データ検索
    ''' </summary>
    ''' <param name="prmJidoId">児童ID</param>
    ''' <param name="prmTangenCd">単元コード</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmJidoId As String, ByVal prmTangenCd As String) As JD_SINDAN_TAN

        ' SubjectCd is not part of the key, so when two entries share JidoId and TangenCd, the
        ' first in load order is returned. With no match, a new empty JD_SINDAN_TAN is returned
        ' instead of Nothing.
        Try
            ' 検索構造体に設定
            _FindStructure.JidoId = prmJidoId
            _FindStructure.TangenCd = prmTangenCd
            ' 一致するデータを取得
            Dim DAT As List(Of JD_SINDAN_TAN) = Me.LIST.FindAll(AddressOf Find)
            If DAT.Count = 0 Then
                Return New JD_SINDAN_TAN
            End If
            ' データ返し
            Return DAT(0)
        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " データ検索(データ検索用メソッド) "

    ''' <summary>
    ''' データ検索(データ検索用メソッド)
    ''' </summary>
    ''' <param name="x">検索用データクラス</param>
    ''' <returns>比較結果(True:一致 False:不一致)</returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_SINDAN_TAN) As Boolean

        ' Each of the two conditions adds 1 when it matches or when its key is empty, and only a
        ' total of 2 accepts the entry. Example: key JidoId "J1" with an empty TangenCd accepts
        ' every entry of J1, whatever its unit.
        Try
            Dim iResult As Integer = 0

            '　児童IDが一致または、指定なしの場合
            If x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId) Then
                iResult += 1
            End If

            '　単元コードが一致または、指定なしの場合
            If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                iResult += 1
            End If

            '　すべてが一致する場合のみデータ返し
            If iResult = 2 Then Return True

            ' データ無し
            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

#End Region

#Region " データセット "

    ''' <summary>
    ''' データセット
    ''' </summary>
    ''' <param name="prmDAT">検索用データクラス</param>
    ''' <remarks>リストの値とクラスの値が異なる場合、更新フラグをオンにしてクラスの値をセット</remarks>
    Public Sub SetData(ByVal prmDAT As JD_SINDAN_TAN)

        '検索条件をセット
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.TangenCd = prmDAT.TangenCd
        ' The match uses JidoId and TangenCd. With no match, prmDAT is appended with AddFlg on;
        ' otherwise it is handed to the first match's CopyProperty.
        Dim datList As List(Of JD_SINDAN_TAN) = Me.LIST.FindAll(AddressOf Find)

        '更新フラグセット
        If datList.Count = 0 Then
            '追加されていないときは追加
            prmDAT.AddFlg = CS.clsCst.INT_ON
            Me.LIST.Add(prmDAT)
        Else
            '追加されている場合は比較して更新
            datList(0).CopyProperty(prmDAT)
        End If

    End Sub


#End Region

#Region " 更新/挿入/削除 "

    ''' <summary>
    ''' DB更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_SINDAN_TAN()

        ' The loop counts down from the last index so that RemoveAt only shifts entries already
        ' visited. Example: with 3 entries, removing index 2 leaves indexes 0 and 1 in place for
        ' the next passes. Each entry's own update runs before its DelFlg is tested, so an entry
        ' marked by Delete is still passed to its update and then dropped.
        Try
                ' DB更新   
                For intCount As Integer = Me.LIST.Count - 1 To 0 Step -1
                    LIST(intCount).updateD_SINDAN_TAN(_DB)
                    '削除対象データならリストから削除する
                    If LIST(intCount).DelFlg = CS.clsCst.INT_ON Then
                        LIST.RemoveAt(intCount)
                    End If
                Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region " データ削除(ある単元が削除された時に削除対象をセットする) "


    ''' <summary>
    ''' ある単元が削除された時に削除対象のデータがあればセットする
    ''' </summary>
    ''' <param name="prmTC">Listクラス TC_CLASSクラスオブジェクト</param>
    ''' <param name="prmTCN">Listクラス TC_TANGENクラスオブジェクト</param>
    ''' <param name="prmCL">Listクラス JD_BASEクラスオブジェクト</param>
    ''' <param name="prmGaki">削除された単元の学期</param>
    ''' <param name="prmSubjectCd">削除された単元の教科コード</param>
    ''' <remarks></remarks>
    Public Sub Delete(ByVal prmTC As ComTeacher.TC, ByVal prmTCN As ComTeacher.TCN, ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer)

        ' Walks each class of prmTC, then each child of that class taken from prmCL, then that
        ' child's comments in this list. A comment is flagged for deletion when its unit lookup
        ' returns a unit with an empty TeacherId or with DelFlg on. Nothing is removed here;
        ' removal from LIST happens in updateD_SINDAN_TAN.
        For Each objTC_CLASS As ComTeacher.TC_CLASS In prmTC.L_TC_CLASS.LIST

            '中学のサブクラスの場合は処理しない
            If objTC_CLASS.ClassKbn.ToString = CS.InputCharTypeExtend.ToID(CS.clsCst.クラス区分.サブクラス) Then
                Continue For
            End If

            For Each objJD_BASE As JD_BASE In prmCL.L_JD_BASE.FindList(objTC_CLASS.ClassId)
                For Each objJD_SINDAN_TAN As JD_SINDAN_TAN In FindList(objJD_BASE.JidoId)
                    ' The unit is looked up by the comment's own subject and TangenCd, in any
                    ' term.
                    Dim objTC_TANGEN As ComTeacher.TC_TANGEN = prmTCN.L_TC_TANGEN.FindData(-1, objJD_SINDAN_TAN.SubjectCd, objJD_SINDAN_TAN.TangenCd)

                    ' A returned unit with an empty TeacherId counts the same as one flagged
                    ' deleted, and both mark the comment.
                    If String.IsNullOrEmpty(objTC_TANGEN.TeacherId) OrElse objTC_TANGEN.DelFlg = CS.clsCst.INT_ON Then
                        '単元データがクリアされた場合は削除する
                        objJD_SINDAN_TAN.DelFlg = CS.clsCst.INT_ON
                    End If
                Next
            Next
        Next
    End Sub

#End Region


End Class
