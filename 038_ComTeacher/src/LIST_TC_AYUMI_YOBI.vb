Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の通知表の予備欄の設定（M_AYUMI_YOBI）。
    ''' </summary>
    Public Class LIST_TC_AYUMI_YOBI
        Public Property LIST As List(Of TC_AYUMI_YOBI) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                ' The rows of M_AYUMI_YOBI for this teacher and grade are read here, and the rest
                ' of the class treats the list as holding at most one setting row.
                LIST = TCDB.SelectList(Of TC_AYUMI_YOBI)(_DB, "M_AYUMI_YOBI", _TeacherId, _Nen, False, String.Empty)
            Catch ex As Exception
                Throw
            End Try
        End Sub

        ''' <summary>
        ''' 設定の行。ないときは先生ID・学年だけを入れたリストにない新しい TC_AYUMI_YOBI を返す。
        ''' </summary>
        Public Function FindData() As TC_AYUMI_YOBI
            ' Only the first row is used. The fallback row is not added to LIST, so changes to it
            ' are saved only after the caller passes it to SetData.
            If LIST.Count > 0 Then
                Return LIST(0)
            End If
            Dim DAT As New TC_AYUMI_YOBI
            DAT.TeacherId = _TeacherId
            DAT.Nen = _Nen
            Return DAT
        End Function

        ''' <summary>
        ''' 設定の行を入れ替える（1行だけ持つ）
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_AYUMI_YOBI)
            LIST.Clear()
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行を書き直す。
        ''' </summary>
        Public Sub updateM_AYUMI_YOBI()
            ' DeleteScope is called with the same table, teacher and grade as the read in New, and
            ' the rows in LIST are inserted after it. With LIST empty, only the DeleteScope call
            ' runs.
            TCDB.DeleteScope(_DB, "M_AYUMI_YOBI", _TeacherId, _Nen, False)
            For Each DAT As TC_AYUMI_YOBI In LIST
                TCDB.InsertRow(_DB, "M_AYUMI_YOBI", DAT, TC_AYUMI_YOBI.列)
            Next
        End Sub

    End Class

End Namespace
