''' <summary>
''' みまもり記録一覧クラス
''' </summary>
Public Class LIST_JD_MIMAMORI

    Public Enum 検索モード
        全て = 0
        クラス単位 = 1
        児童単位 = 2
    End Enum

    ''' <summary>
    ''' Stays Nothing until SelectAll runs; each SelectAll call replaces it with a new list instead
    ''' of appending.
    ''' </summary>
    Public Property LIST As List(Of JD_MIMAMORI) = Nothing
    Private _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' Stores the connection object that every other method reuses; each public method connects and
    ''' disconnects it itself, except GetKensuu when prmConnect is False.
    ''' </summary>
    Public Sub New(prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' データ件数を取得する
    ''' </summary>
    Public Function GetKensuu(prmConnect As Boolean, prmTokoNo As String) As Integer
        ' Stays 0 when the query returns no row, so the caller gets 0 rather than an error.
        Dim cnt As Integer = 0
        Try
            ' When prmConnect is False the caller must already hold an open connection on the same
            ' object, and this method leaves it open.
            If prmConnect Then
                _DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)
            End If
            Dim sb As New System.Text.StringBuilder()
            sb.AppendLine("SELECT COUNT(*) AS Kensuu")
            sb.AppendLine("FROM ")
            sb.AppendLine("    D_MIMAMORI")
            sb.AppendLine("WHERE ")
            sb.AppendLine("    0 = 0")
            sb.AppendLine(" AND ")
            ' Counts only posts whose TokoNo is greater than the given one, that is posts made
            ' after it, because TokoNo is a fixed-width time stamp with a sequence number (see
            ' Toko).
            sb.AppendLine("    TokoNo > " & ComShare.clsUtil.gfncNullCnvStr(prmTokoNo))
            Using dt As System.Data.DataTable = _DB.Fill(sb.ToString)
                If dt.Rows.Count > 0 Then
                    cnt = CInt(dt.Rows(0).Item("Kensuu").ToString)
                End If
            End Using
        Finally
            ' Disconnects only if this method opened the connection, so a connection the caller
            ' owns is not closed under it.
            If prmConnect Then
                _DB.DisConnect(True)
            End If
        End Try
        Return cnt
    End Function
    ''' <summary>
    ''' 全件データ検索
    ''' </summary>
    ''' <param name="prmFilter">タグフィルタ配列　添え字0-9</param>
    Public Sub SelectAll(ByVal prmMode As 検索モード _
                         , ByVal prmFilter As Boolean() _
                         , Optional ByVal prmValue As String = "")

        ' The list is replaced before connecting, so if the query throws the caller sees an empty
        ' or partly filled list, not the previous results.
        LIST = New List(Of JD_MIMAMORI)
        Try
            _DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)

            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("SELECT ")
            sb.AppendLine("    A.TeacherNm ")
            sb.AppendLine("   ,A.Icon ")
            sb.AppendLine("   ,A.JidoId ")
            sb.AppendLine("   ,A.Comment ")
            sb.AppendLine("   ,A.TokoNen ")
            sb.AppendLine("   ,A.TokoTuki ")
            sb.AppendLine("   ,A.TokoHi ")
            sb.AppendLine("   ,A.TokoJi ")
            sb.AppendLine("   ,A.TokoHun ")
            sb.AppendLine("   ,A.RenNo ")
            sb.AppendLine("   ,A.TokoNo ")
            sb.AppendLine("   ,A.TagFlag")
            sb.AppendLine("   ,C.Name ")
            sb.AppendLine("   ,C.ImagePass ")
            sb.AppendLine("   ,D.Nen ")
            sb.AppendLine("   ,D.Kumi ")
            sb.AppendLine("FROM ")
            sb.AppendLine("    D_MIMAMORI A")
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("    D_JIDO C ")
            sb.AppendLine(" ON ")
            sb.AppendLine("    A.JidoId = C.JidoId ")
            ' Putting the child condition on the INNER JOIN drops every record of other children,
            ' so it acts as a filter.
            If prmMode = 検索モード.児童単位 Then
                sb.AppendLine(" AND ")
                sb.AppendLine("    C.JidoId = " & ComShare.clsUtil.gfncNullCnvStr(prmValue))
            End If
            sb.AppendLine(" INNER JOIN ")
            sb.AppendLine("    M_CLASS D ")
            sb.AppendLine(" ON ")
            sb.AppendLine("    C.ClassId = D.ClassId ")
            ' Same join trick for a class: only records of children whose class matches prmValue
            ' survive the second INNER JOIN.
            If prmMode = 検索モード.クラス単位 Then
                sb.AppendLine(" AND ")
                sb.AppendLine("    D.ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmValue))
            End If
            ' In the all-records mode prmValue is optional; when given it limits the result to
            ' posts newer than that TokoNo, so a grid can fetch only what was added since it was
            ' last drawn.
            If prmMode = 検索モード.全て Then
                '全件検索時、検索更新対応(Grid描画時)
                If Not String.IsNullOrEmpty(prmValue) Then
                    sb.AppendLine(" AND ")
                    sb.AppendLine("    A.TokoNo > " & ComShare.clsUtil.gfncNullCnvStr(prmValue))
                End If
            End If
            ' The constant condition keeps the WHERE clause valid even though every real filter
            ' sits in the join conditions.
            sb.AppendLine("WHERE ")
            sb.AppendLine("    0 = 0")
            ' Newest first; RenNo settles the order of several posts made within the same minute.
            sb.AppendLine("ORDER BY")
            sb.AppendLine("    A.TokoNen DESC ")
            sb.AppendLine("   ,A.TokoTuki DESC ")
            sb.AppendLine("   ,A.TokoHi DESC ")
            sb.AppendLine("   ,A.TokoJi DESC ")
            sb.AppendLine("   ,A.TokoHun DESC ")
            sb.AppendLine("   ,A.RenNo DESC ")

            Using dt As System.Data.DataTable = _DB.Fill(sb.ToString)
                For Each r As System.Data.DataRow In dt.Rows
                    Dim dat As New JD_MIMAMORI

                    dat.JidoId = r("JidoId").ToString
                    dat.Comment = r("Comment").ToString
                    dat.TokoNen = ComShare.clsUtil.gfncNullDefInt(r("TokoNen").ToString)
                    dat.TokoTuki = ComShare.clsUtil.gfncNullDefInt(r("TokoTuki").ToString)
                    dat.TokoHi = ComShare.clsUtil.gfncNullDefInt(r("TokoHi").ToString)
                    dat.TokoJi = ComShare.clsUtil.gfncNullDefInt(r("TokoJi").ToString)
                    dat.TokoHun = ComShare.clsUtil.gfncNullDefInt(r("TokoHun").ToString)
                    dat.RenNo = ComShare.clsUtil.gfncNullDefInt(r("RenNo").ToString)
                    dat.TokoNo = r("TokoNo").ToString
                    dat.TagFlag = r("TagFlag").ToString
                    dat.TeacherNm = r("TeacherNm").ToString
                    dat.Icon = r("Icon").ToString
                    dat.JidoNm = r("Name").ToString
                    dat.ImagePath = r("ImagePass").ToString
                    dat.Nen = ComShare.clsUtil.gfncNullDefInt(r("Nen").ToString)
                    dat.Kumi = r("Kumi").ToString
                    ' With no filter array every record is kept; with one, it must have at least
                    ' 10 elements because indices 0 to 9 are read.
                    If Not prmFilter Is Nothing Then
                        Dim blnFilterOn As Boolean = False
                        ' First checks whether any tag is selected at all; if none is, the tag
                        ' test is skipped and the record is kept.
                        For cnt As Integer = 1 To 10
                            If prmFilter(cnt - 1) Then
                                blnFilterOn = True
                                Exit For
                            End If
                        Next
                        If blnFilterOn Then
                            Dim blnMatch As Boolean = False
                            ' Keeps the record if any selected tag is set on it. Element cnt-1
                            ' maps to tag number cnt, so prmFilter(2) = True asks GetTagOnOff(3).
                            For cnt As Integer = 1 To 10
                                If prmFilter(cnt - 1) Then
                                    If dat.GetTagOnOff(cnt) Then
                                        blnMatch = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If blnMatch = False Then
                                ' Skips the Add below, so records with none of the selected tags
                                ' are left out of LIST.
                                Continue For
                            End If
                        End If
                    End If
                    LIST.Add(dat)
                Next
            End Using
        Finally
            ' Runs whether or not the query or the row mapping threw, so the connection is not
            ' left open.
            _DB.DisConnect(True)
        End Try
    End Sub
    ''' <summary>
    ''' 単体データ登録
    ''' </summary>
    Public Sub Toko(prmTeacherNm As String _
                  , prmIcon As String _
                  , prmJidoId As String _
                  , prmComment As String)

        ' The time is taken once so the RenNo lookup, the stored date fields and TokoNo all refer
        ' to the same minute.
        Dim dtm As Date = Date.Now

        Try
            _DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)

            ' Starts at 1 for the first post in a minute; MAX over no rows comes back empty, which
            ' leaves it at 1. If the minute already holds RenNo 1 and 2, the result is 3.
            Dim RenNo As Integer = 1
            Dim sb As New System.Text.StringBuilder
            sb.AppendLine("SELECT MAX(RenNo) AS RenNo")
            sb.AppendLine("FROM ")
            sb.AppendLine("    D_MIMAMORI")
            sb.AppendLine("WHERE")
            sb.AppendLine("    TokoNen = " & dtm.Year.ToString())
            sb.AppendLine("AND")
            sb.AppendLine("    TokoTuki = " & dtm.Month.ToString())
            sb.AppendLine("AND")
            sb.AppendLine("    TokoHi = " & dtm.Day.ToString())
            sb.AppendLine("AND")
            sb.AppendLine("    TokoJi = " & dtm.Hour.ToString())
            sb.AppendLine("AND")
            sb.AppendLine("    TokoHun = " & dtm.Minute.ToString())
            Using dt As System.Data.DataTable = _DB.Fill(sb.ToString)
                If dt.Rows.Count > 0 Then
                    Dim txtRenNo As String = dt.Rows(0).Item("RenNo").ToString
                    If Not String.IsNullOrEmpty(txtRenNo) Then
                        RenNo = CInt(txtRenNo) + 1
                    End If
                End If
            End Using
            ' Builds a fixed-width key: four-digit year, then month, day, hour and minute padded
            ' to two digits, then RenNo padded to three. For month 3, day 5, 9:07 and RenNo 3 the
            ' part after the year is "0305" + "0907" + "003". The fixed width makes these keys
            ' order the same way as post time, which the TokoNo > comparisons in GetKensuu and
            ' SelectAll rely on.
            Dim strTokoNo As String = String.Concat({dtm.Year.ToString() _
                                       , dtm.Month.ToString().PadLeft(2, "0"c) _
                                       , dtm.Day.ToString().PadLeft(2, "0"c) _
                                       , dtm.Hour.ToString().PadLeft(2, "0"c) _
                                       , dtm.Minute.ToString().PadLeft(2, "0"c) _
                                       , RenNo.ToString().PadLeft(3, "0"c)})

            Try
                ' Only the INSERT is inside the transaction; on any failure it is rolled back and
                ' the exception is rethrown to the caller.
                _DB.BeginTransaction()

                sb = New System.Text.StringBuilder
                sb.AppendLine("INSERT INTO D_MIMAMORI (")
                sb.AppendLine("    TeacherNm")
                sb.AppendLine("   ,Icon")
                sb.AppendLine("   ,JidoId")
                sb.AppendLine("   ,Comment")
                sb.AppendLine("   ,TokoNen")
                sb.AppendLine("   ,TokoTuki")
                sb.AppendLine("   ,TokoHi")
                sb.AppendLine("   ,TokoJi")
                sb.AppendLine("   ,TokoHun")
                sb.AppendLine("   ,RenNo")
                sb.AppendLine("   ,TokoNo")
                sb.AppendLine(") VALUES (")
                sb.AppendLine("    " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherNm))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvStr(prmIcon))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvStr(prmJidoId))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvStr(prmComment))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvInt(dtm.Year.ToString))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvInt(dtm.Month.ToString))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvInt(dtm.Day.ToString))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvInt(dtm.Hour.ToString))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvInt(dtm.Minute.ToString))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvInt(RenNo.ToString))
                sb.AppendLine("   ," & ComShare.clsUtil.gfncNullCnvStr(strTokoNo))
                sb.AppendLine(")")
                _DB.Execute(sb.ToString, False)
                _DB.Commit()
            Catch ex As Exception
                _DB.RollBack()
                Throw
            End Try
        Finally
            ' The outer Finally closes the connection after both success and the rethrown failure.
            _DB.DisConnect(True)
        End Try
    End Sub
    ''' <summary>
    ''' 単体データ削除
    ''' </summary>
    Public Sub Delete(prmDAT As JD_MIMAMORI)

        Try
            _DB.Connect(ComShare.GL.Path.P_ORIGINALDB, False)

            Try
                _DB.BeginTransaction()

                Dim sb As New System.Text.StringBuilder
                sb.AppendLine("DELETE FROM D_MIMAMORI")
                sb.AppendLine("WHERE")
                ' A record is identified by its posting year, month, day, hour, minute and RenNo,
                ' the same fields that make up TokoNo, so only those fields of prmDAT are used.
                sb.AppendLine("    TokoNen = " & prmDAT.TokoNen.ToString())
                sb.AppendLine("AND")
                sb.AppendLine("    TokoTuki = " & prmDAT.TokoTuki.ToString())
                sb.AppendLine("AND")
                sb.AppendLine("    TokoHi = " & prmDAT.TokoHi.ToString())
                sb.AppendLine("AND")
                sb.AppendLine("    TokoJi = " & prmDAT.TokoJi.ToString())
                sb.AppendLine("AND")
                sb.AppendLine("    TokoHun = " & prmDAT.TokoHun.ToString())
                sb.AppendLine("AND")
                sb.AppendLine("    RenNo = " & prmDAT.RenNo.ToString())
                _DB.Execute(sb.ToString, False)
                _DB.Commit()
            Catch ex As Exception
                ' Undoes the delete on failure and rethrows, leaving the table unchanged.
                _DB.RollBack()
                Throw
            End Try
        Finally
            ' Always closes the connection opened at the start of this method.
            _DB.DisConnect(True)
        End Try
    End Sub
End Class
