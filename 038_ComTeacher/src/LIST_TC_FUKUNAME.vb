Imports ComLib.DB

Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年の単元のまとめの名前（M_FUKUNAME）。
    ''' </summary>
    Public Class LIST_TC_FUKUNAME
        Public Property LIST As List(Of TC_FUKUNAME) = Nothing
        Private _DB As clsDB = Nothing
        Private _TeacherId As String = String.Empty
        ''' <summary>
        ''' This is the year the list was read for; together with _TeacherId it fixes the scope that
        ''' updateM_FUKUNAME deletes and rewrites.
        ''' </summary>
        Private _Nen As Integer = -1

        Public Sub New(ByVal prmDB As clsDB, ByVal prmTeacherId As String, ByVal prmNen As Integer)
            Try
                _DB = prmDB
                _TeacherId = prmTeacherId
                _Nen = prmNen
                Call SelectList()
            Catch ex As Exception
                Throw
            End Try
        End Sub

        Private Sub SelectList()
            ' Replaces LIST with a new list ordered by Gaki, SubjectCd and SyukeiCd, so anyone
            ' holding the old list still sees the discarded rows.
            LIST = TCDB.SelectList(Of TC_FUKUNAME)(_DB, "M_FUKUNAME", _TeacherId, _Nen, False, "Gaki, SubjectCd, SyukeiCd")
        End Sub

        ''' <summary>
        ''' 変更を捨てて読み直す
        ''' </summary>
        Public Sub Reset()
            ' Opened tells whether this call opened the connection, and the connection is closed
            ' afterwards only in that case, so a connection the caller already holds stays open.
            Dim Opened As Boolean = TCDB.Open(_DB)
            Try
                Call SelectList()
            Finally
                If Opened Then _DB.DisConnect(True)
            End Try
        End Sub

        ''' <summary>
        ''' 学期・教科・まとめの番号の名前。ないときはリストにない新しい TC_FUKUNAME（SyukeiCd は -1）を返す。
        ''' </summary>
        Public Function FindData(ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmSyukeiCd As Integer) As TC_FUKUNAME
            For Each DAT As TC_FUKUNAME In LIST
                ' Teacher and year are not compared, because LIST only holds the constructor's
                ' teacher and year.
                If DAT.Gaki = prmGaki AndAlso DAT.SubjectCd = prmSubjectCd AndAlso DAT.SyukeiCd = prmSyukeiCd Then Return DAT
            Next
            Return New TC_FUKUNAME
        End Function

        ''' <summary>
        ''' 同じ先生・学年・学期・教科・番号の行を入れ替え、なければ追加する。
        ''' </summary>
        Public Sub SetData(ByVal prmDAT As TC_FUKUNAME)
            For i As Integer = 0 To LIST.Count - 1
                Dim DAT As TC_FUKUNAME = LIST(i)
                ' Unlike FindData, the key includes TeacherId and Nen, so a row carrying another
                ' teacher or year is appended instead of replacing an existing one.
                If DAT.TeacherId = prmDAT.TeacherId AndAlso DAT.Nen = prmDAT.Nen AndAlso DAT.Gaki = prmDAT.Gaki AndAlso _
                   DAT.SubjectCd = prmDAT.SubjectCd AndAlso DAT.SyukeiCd = prmDAT.SyukeiCd Then
                    LIST(i) = prmDAT
                    Return
                End If
            Next
            LIST.Add(prmDAT)
        End Sub

        ''' <summary>
        ''' 読んだ範囲の行をすべて書き直す。
        ''' </summary>
        Public Sub updateM_FUKUNAME()
            ' Deletes the rows of this teacher and year, then inserts each row of LIST; a row that
            ' was dropped from LIST is therefore not written back.
            TCDB.DeleteScope(_DB, "M_FUKUNAME", _TeacherId, _Nen, False)
            For Each DAT As TC_FUKUNAME In LIST
                TCDB.InsertRow(_DB, "M_FUKUNAME", DAT, TC_FUKUNAME.列)
            Next
        End Sub

    End Class

End Namespace
