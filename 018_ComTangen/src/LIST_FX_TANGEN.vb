''' <summary>
''' Loads S_TANGEN rows into LIST at construction. It loads all of them, or, when a Nen other than
''' -1 is given, only those whose TangenCd appears in S_PAGE for a test in S_TEST with that Nen.
''' FindList and FindData put their criteria into _FindStructure and search LIST with the Find
''' predicate through List.FindAll, so the criteria must be set just before each search.
''' TotatuAverage and TokutenAverage combine each matching row's AvgAll with OmomiRitsu and
''' HaitenGoukei from ComTeacher.TC_TANGEN entries, for one TangenCd or for every entry PickupTangen
''' returns.
''' </summary>
Public Class LIST_FX_TANGEN
    ''' <summary>マスタList</summary>
    Public Property LIST As List(Of FX_TANGEN) = Nothing

    ''' <summary>DB</summary>
    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>前回検索したデータ</summary>
    Private _FindStructure As FindStructure

    ''' <summary>前回検索したデータ格納型</summary>
    Private Structure FindStructure
        Dim Nendo As Integer
        Dim TangenCd As String
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _DB = prmDB
            ' -1 makes SelectData skip the Nen filter and load every row.
            SelectList(-1)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmNen As Integer)
        Try
            _DB = prmDB
            SelectList(prmNen)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds LIST from scratch in Nendo, TangenCd order, which decides which row FindData
    ''' returns first.
    ''' </summary>
    Private Sub SelectList(ByVal prmNen As Integer)
        Dim dr As DataRow
        Dim FX_TANGENEntity As FX_TANGEN
        Try
            LIST = New List(Of FX_TANGEN)

            Using dt As DataTable = SelectData(prmNen)

                For Each dr In dt.Rows
                    FX_TANGENEntity = New FX_TANGEN
                    FX_TANGENEntity.Nendo = ComShare.clsUtil.gfncNullDefInt(dr("Nendo").ToString)
                    FX_TANGENEntity.TangenCd = dr("TangenCd").ToString
                    FX_TANGENEntity.TangenNm = dr("TangenNm").ToString
                    FX_TANGENEntity.TangenKbn = ComShare.clsUtil.gfncNullDefInt(dr("TangenKbn").ToString)
                    FX_TANGENEntity.JisakuFlg = ComShare.clsUtil.gfncNullDefInt(dr("JisakuFlg").ToString)
                    FX_TANGENEntity.AvgAll = ComShare.clsUtil.gfncNullDefInt(dr("AvgAll").ToString)
                    FX_TANGENEntity.Jisuu = ComShare.clsUtil.gfncNullDefInt(dr("Jisuu").ToString)
                    FX_TANGENEntity.Nerai = dr("Nerai").ToString
                    FX_TANGENEntity.TaidoFlg = ComShare.clsUtil.gfncNullDefInt(dr("TaidoFlg").ToString)
                    LIST.Add(FX_TANGENEntity)
                Next
            End Using
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub
    Private Function SelectData(ByVal prmNen As Integer) As DataTable
        Try
            Dim dt As DataTable = Nothing
            Dim sql As New System.Text.StringBuilder

            sql.AppendLine(" SELECT ")
            sql.AppendLine("      Nendo")
            sql.AppendLine("     ,TangenCd")
            sql.AppendLine("     ,TangenNm")
            sql.AppendLine("     ,TangenKbn")
            sql.AppendLine("     ,JisakuFlg")
            sql.AppendLine("     ,AvgAll")
            sql.AppendLine("     ,Jisuu")
            sql.AppendLine("     ,Nerai")
            sql.AppendLine("     ,TaidoFlg")
            sql.AppendLine(" FROM ")
            sql.AppendLine("     S_TANGEN ")
            sql.AppendLine(" WHERE ")
            sql.AppendLine("     0 = 0 ")
            ' The subquery keeps only TangenCd values referenced by S_PAGE rows whose TestCd
            ' belongs to an S_TEST row with Nen equal to prmNen; with -1, only the always-true 0 =
            ' 0 remains.
            If prmNen <> -1 Then
                sql.AppendLine(" AND ")
                sql.AppendLine("     TangenCd IN (SELECT TangenCd FROM S_PAGE WHERE TestCd IN (SELECT TestCd FROM S_TEST WHERE Nen = " + ComShare.clsUtil.gfncNullCnvInt(prmNen.ToString) + "))")
            End If

            sql.AppendLine(" ORDER BY ")
            sql.AppendLine("      Nendo ")
            sql.AppendLine("     ,TangenCd ")

            dt = _DB.Fill(sql.ToString)

            Return dt
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindList(ByVal prmNendo As Integer) As List(Of FX_TANGEN)
        Dim L_FX_TANGEN As List(Of FX_TANGEN)
        Try
            _FindStructure.Nendo = prmNendo
            ' An empty TangenCd makes Find accept every row, so this returns all rows of prmNendo,
            ' or of every Nendo when prmNendo is -1.
            _FindStructure.TangenCd = String.Empty
            L_FX_TANGEN = LIST.FindAll(AddressOf Find)

            Return L_FX_TANGEN
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Public Function FindData(ByVal prmNendo As Integer, _
                             ByVal prmTangenCd As String) As FX_TANGEN
        Dim L_FX_TANGEN As List(Of FX_TANGEN)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            L_FX_TANGEN = LIST.FindAll(AddressOf Find)

            ' A miss returns a new FX_TANGEN rather than Nothing; the averaging methods below
            ' recognise it by its null or empty TangenCd.
            If L_FX_TANGEN.Count = 0 Then
                Return New FX_TANGEN()
            Else
                Return L_FX_TANGEN.Item(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>データ検索</summary>
    Private Function Find(ByVal x As FX_TANGEN) As Boolean
        Try
            ' Nendo -1 and a null or empty TangenCd act as wildcards; otherwise both fields must
            ' match exactly.
            If x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1 Then
                If x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd) Then
                    Return True
                End If
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function
    Public Function TotatuAverage(ByVal prmTCN As ComTeacher.TCN,
                        ByVal prmGaki As Integer,
                        ByVal prmSubjectCd As Integer,
                        ByVal prmTangenCd As String) As Integer
        Dim lstTcTangen As List(Of ComTeacher.TC_TANGEN)
        ' The code 9999999999 switches from the single FindData entry to every entry PickupTangen
        ' returns for prmTCN, prmGaki and prmSubjectCd.
        If prmTangenCd <> "9999999999" Then
            lstTcTangen = New List(Of ComTeacher.TC_TANGEN)
            lstTcTangen.Add(prmTCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd))
        Else
            lstTcTangen = prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)
        End If
        Dim kyotei As Integer = 0
        Dim atarime As Integer = 0
        Dim FX_TANGENEntity As FX_TANGEN
        For Each TC_TANGENEntity As ComTeacher.TC_TANGEN In lstTcTangen
            FX_TANGENEntity = FindData(ComShare.GL.clsGlobal.G_Nendo, TC_TANGENEntity.TangenCd)
            If String.IsNullOrEmpty(FX_TANGENEntity.TangenCd) Then
            Else
                ' Each found row adds AvgAll times OmomiRitsu divided by 100, passed through
                ' ToRoundDown with 0 digits, and adds its HaitenGoukei to atarime. For example,
                ' AvgAll 70, OmomiRitsu 50 and HaitenGoukei 50 give kyotei 35 and atarime 50, so
                ' the result is 35 * 100 / 50 = 70.
                kyotei += CInt(ComShare.clsUtil.ToRoundDown(FX_TANGENEntity.AvgAll * TC_TANGENEntity.OmomiRitsu / 100, 0))
                atarime += TC_TANGENEntity.HaitenGoukei
            End If
        Next
        ' -1 is returned when no row was found or the found HaitenGoukei values sum to 0; this
        ' also keeps the division below from dividing by zero.
        If atarime = 0 Then
            Return -1
        Else
            Return ComShare.clsUtil.ToRoundDown(kyotei * 100 / atarime, 0)
        End If
    End Function
    ''' <summary>
    ''' Builds the same weighted sum as TotatuAverage but returns it without dividing by any
    ''' HaitenGoukei total.
    ''' </summary>
    Public Function TokutenAverage(ByVal prmTCN As ComTeacher.TCN,
                        ByVal prmGaki As Integer,
                        ByVal prmSubjectCd As Integer,
                        ByVal prmTangenCd As String) As Integer
        Dim lstTcTangen As List(Of ComTeacher.TC_TANGEN)
        If prmTangenCd <> "9999999999" Then
            lstTcTangen = New List(Of ComTeacher.TC_TANGEN)
            lstTcTangen.Add(prmTCN.L_TC_TANGEN.FindData(prmGaki, prmSubjectCd, prmTangenCd))
        Else
            lstTcTangen = prmTCN.L_TC_TANGEN.PickupTangen(prmTCN, prmGaki, prmSubjectCd)
        End If
        Dim kyotei As Integer = 0
        Dim isFound As Boolean = False
        Dim FX_TANGENEntity As FX_TANGEN
        For Each TC_TANGENEntity As ComTeacher.TC_TANGEN In lstTcTangen
            FX_TANGENEntity = FindData(ComShare.GL.clsGlobal.G_Nendo, TC_TANGENEntity.TangenCd)
            If String.IsNullOrEmpty(FX_TANGENEntity.TangenCd) Then
            Else
                kyotei += CInt(ComShare.clsUtil.ToRoundDown(FX_TANGENEntity.AvgAll * TC_TANGENEntity.OmomiRitsu / 100, 0))
                isFound = True
            End If
        Next
        ' -1 is returned only when no TangenCd matched in LIST; a matched row whose weighted value
        ' is 0 still gives 0. For example, AvgAll 70 with OmomiRitsu 50 returns 35.
        If Not isFound Then
            Return -1
        Else
            Return ComShare.clsUtil.ToRoundDown(kyotei, 0)
        End If
    End Function
End Class
