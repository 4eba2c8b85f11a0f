' Loads every D_NEN_SEISEKI row into LIST and a key table, rebuilds LIST from viewpoint totals,
' writes it back for the year in clsGlobal.G_Nendo, and grades stored rates. The constructor runs
' SelectList at once, so LIST and KEY are filled from the database before any other call. KEY is
' built only there, so FindData and GetHyoka keep reading the loaded rows even after
' CreateSeisekiData has replaced LIST. CreateSeisekiData fills LIST in memory only, and
' updateD_NEN_SEISEKI must follow to delete that year's rows and insert the list. Both
' long-running methods raise UpdateProgress so a caller can advance a progress display.
Imports System.Data.SqlClient
Imports ComClass
Imports ComDB
Imports System.Text
Imports ComLib.DB
Imports ComShare
Imports ComShare.clsConst
Imports ComShare.CS
Imports ComShare.GL
Imports ComShare.clsUtil
Imports TaldeLix

Public Class LIST_ZN_NEN_SEISEKI

    ''' <summary>
    ''' Raised once per inserted row in updateD_NEN_SEISEKI, and once per NenIndex value in
    ''' CreateSeisekiData, which makes seven raises per call there.
    ''' </summary>
    Public Event UpdateProgress()

    ''' <summary>
    ''' Holds records in query order (Nendo, Nen, Gaki, SubjectCd, KantenCd, RyoikiCd);
    ''' CreateSeisekiData clears and refills it, and updateD_NEN_SEISEKI writes whatever it holds.
    ''' </summary>
    Public Property LIST As List(Of ZN_NEN_SEISEKI) = Nothing
    ''' <summary>
    ''' Maps the concatenated key built in SelectList to the same record objects that LIST holds;
    ''' FindData reads only this table.
    ''' </summary>
    Public Property KEY As Hashtable

    ''' <summary>
    ''' Used for the column check, the query, the delete and each insert.
    ''' </summary>
    Private _DB As clsDB = Nothing
    ''' <summary>
    ''' Supplies the single-rate grading in GetHyoka and the border rates from L_ZN_SAIYOKANTEN.
    ''' </summary>
    Private _ZN As ZN = Nothing

    Public Sub New(ByVal prmDB As clsDB, ByVal prmZN As ZN)
        Try
            Me._DB = prmDB
            Me._ZN = prmZN
            ' Loading here means a failed query surfaces from New, and no instance exists without
            ' LIST and KEY set.
            Call SelectList()
        Catch ex As Exception
            Throw
        End Try
    End Sub

#Region " リスト取得処理 "
    Private Sub SelectList()
        Try
            ' Both collections are replaced, so a reload discards earlier contents.
            LIST = New List(Of ZN_NEN_SEISEKI)()
            KEY = New Hashtable()
            Using W_DT As DataTable = SelectData()
                For Each W_Row As DataRow In W_DT.Rows
                    Dim W_DAT As ZN_NEN_SEISEKI = New ZN_NEN_SEISEKI()
                    W_DAT.Nendo = gfncNullDefInt(W_Row("Nendo").ToString())
                    W_DAT.Nen = gfncNullDefInt(W_Row("Nen").ToString())
                    W_DAT.Gaki = gfncNullDefInt(W_Row("Gaki").ToString())
                    W_DAT.SubjectCd = gfncNullDefInt(W_Row("SubjectCd").ToString())
                    ' SelectData always returns KantenCd and RyoikiCd columns; on a table without
                    ' RyoikiCd the stored KantenCd arrives as RyoikiCd and KantenCd as 0, so
                    ' CKantenCd holds the stored code and PKantenCd is 0.
                    W_DAT.PKantenCd = gfncNullDefInt(W_Row("KantenCd").ToString())
                    W_DAT.CKantenCd = gfncNullDefInt(W_Row("RyoikiCd").ToString())
                    W_DAT.Totatsu = gfncNullDefDec(W_Row("Totatsu").ToString())

                    ' A stored code of 9 is kept in memory as 99, the code GetHyoka treats as a
                    ' combined row; InsertData then writes 99 back.
                    If W_DAT.CKantenCd = 9 Then W_DAT.CKantenCd = 99

                    LIST.Add(W_DAT)

                    ' The key joins Nendo and Nen, an underscore, then Gaki, SubjectCd and the
                    ' record's KantenCd with no separators, so 2021, 3, 1, 2, 5 give "20213_125";
                    ' FindData must build its key the same way.
                    Dim strKey As String = String.Concat(W_DAT.Nendo.ToString(), W_DAT.Nen.ToString(), "_",
                                                         W_DAT.Gaki.ToString(), W_DAT.SubjectCd.ToString(), W_DAT.KantenCd.ToString())
                    ' Hashtable.Add throws ArgumentException on a repeated key, and that exception
                    ' escapes through the constructor.
                    KEY.Add(strKey, W_DAT)
                Next W_Row
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Function SelectData() As DataTable
        Try
            Dim W_DT As DataTable = Nothing


            Dim W_SB As StringBuilder

            W_SB = New StringBuilder()
            W_SB.AppendLine(" SELECT ")
            W_SB.AppendLine("      Nendo")
            W_SB.AppendLine("     ,Nen")
            W_SB.AppendLine("     ,Gaki")
            W_SB.AppendLine("     ,SubjectCd")
            ' The column check sets the shape of the result, so SelectList can read KantenCd and
            ' RyoikiCd by name from either table layout.
            If (_DB.IsExistColumn("D_NEN_SEISEKI", "RyoikiCd")) Then
                W_SB.AppendLine("     ,KantenCd")
                W_SB.AppendLine("     ,RyoikiCd")
            Else
                W_SB.AppendLine("     ,KantenCd AS RyoikiCd")
                W_SB.AppendLine("     ,0 AS KantenCd")
            End If
            W_SB.AppendLine("     ,Totatsu")
            W_SB.AppendLine(" FROM ")
            W_SB.AppendLine("     D_NEN_SEISEKI ")
            W_SB.AppendLine(" WHERE ")
            ' 0 = 0 matches every row, so the query reads all years, not only G_Nendo.
            W_SB.AppendLine("     0 = 0 ")
            W_SB.AppendLine(" ORDER BY ")
            W_SB.AppendLine("      Nendo ")
            W_SB.AppendLine("     ,Nen ")
            W_SB.AppendLine("     ,Gaki ")
            W_SB.AppendLine("     ,SubjectCd ")
            W_SB.AppendLine("     ,KantenCd ")
            W_SB.AppendLine("     ,RyoikiCd ")

            ' The returned table is disposed by SelectList's Using block once its rows are copied.
            W_DT = _DB.Fill(W_SB.ToString)

            Return W_DT

        Catch ex As Exception
            Throw
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Rebuilds the SelectList key from the arguments; the kanten argument takes the place of the
    ''' record's KantenCd.
    ''' </summary>
    Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer,
                             ByVal prmKantenCd As Integer) As ZN_NEN_SEISEKI
        Try
            Dim strKey As String = String.Concat(prmNendo.ToString(), prmNen.ToString(), "_",
                                                 prmGaki.ToString(), prmSubjectCd.ToString(), prmKantenCd.ToString())
            Dim W_DAT As ZN_NEN_SEISEKI = DirectCast(KEY(strKey), ZN_NEN_SEISEKI)
            ' A Hashtable miss yields Nothing, so a fresh ZN_NEN_SEISEKI is returned instead;
            ' GetHyoka tests its Nendo, and the viewpoint loop its Totatsu, against -1 to detect
            ' that case.
            If W_DAT Is Nothing Then W_DAT = New ZN_NEN_SEISEKI()
            Return W_DAT
        Catch ex As Exception
            Throw
        End Try
    End Function


#Region "DB更新"

    ''' <summary>
    ''' D_NEN_SEISEKI更新
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_NEN_SEISEKI()
        Try
            ' Only rows for clsGlobal.G_Nendo are removed first, so the inserts below replace that
            ' year's data while other years stay.
            DeleteAllData()

            ' Each record is sent as its own INSERT, with one progress event after it.
            For Each W_DAT As ZN_NEN_SEISEKI In LIST
                '   D_NEN_SEISEKI追加
                InsertData(W_DAT)

                RaiseEvent UpdateProgress()
            Next

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub InsertData(ByVal prmDAT As ZN_NEN_SEISEKI)
        Try
            Dim W_SB As StringBuilder
            W_SB = New StringBuilder
            W_SB.AppendLine(" INSERT INTO D_NEN_SEISEKI ( ")
            W_SB.AppendLine("      Nendo")
            W_SB.AppendLine("     ,Nen")
            W_SB.AppendLine("     ,Gaki")
            W_SB.AppendLine("     ,SubjectCd")
            W_SB.AppendLine("     ,KantenCd")
            ' Checked on each insert, so the column list and the value list below follow the same
            ' layout.
            Dim W_HasRyoiki As Boolean = _DB.IsExistColumn("D_NEN_SEISEKI", "RyoikiCd")
            If W_HasRyoiki Then W_SB.AppendLine("     ,RyoikiCd")
            W_SB.AppendLine("     ,Totatsu")
            W_SB.AppendLine(" ) VALUES ( ")
            ' Values are spliced into the SQL text through gfncNullCnvInt, one per column in the
            ' order listed above.
            W_SB.AppendLine("      " & gfncNullCnvInt(prmDAT.Nendo.ToString()))
            W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.Nen.ToString()))
            W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.Gaki.ToString()))
            W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.SubjectCd.ToString()))
            ' PKantenCd goes to KantenCd and CKantenCd to RyoikiCd, or CKantenCd alone to
            ' KantenCd when RyoikiCd is absent, mirroring the column mapping used when loading.
            If W_HasRyoiki Then
                W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.PKantenCd.ToString()))
                W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.CKantenCd.ToString()))
            Else
                W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.CKantenCd.ToString()))
            End If
            W_SB.AppendLine("     ," & gfncNullCnvInt(prmDAT.Totatsu.ToString()))
            W_SB.AppendLine(" ) ")

            _DB.Execute(W_SB.ToString, False)

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub DeleteAllData()
        Try
            Dim W_SB As New StringBuilder

            ' 0 = 0 lets the Nendo condition be appended with AND in the same way as any further
            ' condition.
            W_SB.AppendLine(" DELETE FROM D_NEN_SEISEKI ")
            W_SB.AppendLine(" WHERE ")
            W_SB.AppendLine("     0 = 0 ")
            W_SB.AppendLine(" AND ")
            W_SB.AppendLine("     Nendo = " & gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString()))
            _DB.Execute(W_SB.ToString, False)

        Catch ex As Exception
            Throw
        End Try

    End Sub
#End Region


#Region "自動採点処理"
    Public Sub CreateSeisekiData(ByVal prmL_CL_INFO As LIST_CL_INFO, ByVal prmL_JD_TANGEN_KANTEN As LIST_JD_TANGEN_KANTEN)
        ' LIST is emptied and rebuilt here, but KEY is left as loaded.
        Me.LIST.Clear()
        ' Grades 1 to 6 are handled one by one; -1 is passed through to TotalNenSubjetKanten and
        ' its rows are stored with Nen 9.
        For Each NenIndex As Integer In {1, 2, 3, 4, 5, 6, -1}
            Dim W_DAT As JD_RESULT
            ' With 3 terms and 4 viewpoints, each subject yields up to 3×(4+1)+4+1 = 20 rows and
            ' the cross-subject part up to 3+1 = 4, so at most 5×20+4 = 104 rows per grade value.
            For Each Subject As Integer In New Integer() {clsCst.教科コード.国語.ToID, clsCst.教科コード.社会.ToID, clsCst.教科コード.数学.ToID, clsCst.教科コード.理科.ToID, clsCst.教科コード.英語.ToID}
                ' The viewpoint list for each subject is fetched once and reused for the per-term
                ' loop and the all-term loop.
                Dim SKanten As List(Of SY_KANTEN) = DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(Subject, True, True, False)
                '   学期
                For Each W_SY_GAKI As SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)
                    '   地域、観点
                    For Each W_SY_KANTEN As SY_KANTEN In SKanten
                        ' A TotatuRitu of -1 marks a total with no result and is skipped; the
                        ' stored Totatsu takes BaseTotatuRituEx, not TotatuRitu.
                        W_DAT = prmL_JD_TANGEN_KANTEN.TotalNenSubjetKanten(prmL_CL_INFO, NenIndex, W_SY_GAKI.Gaki, Subject, W_SY_KANTEN.KantenCd)
                        If W_DAT.TotatuRitu <> -1 Then
                            Dim W_NSD As New ZN_NEN_SEISEKI
                            W_NSD.Nendo = clsGlobal.G_Nendo
                            W_NSD.Gaki = W_SY_GAKI.Gaki
                            W_NSD.SubjectCd = Subject
                            W_NSD.PKantenCd = W_SY_KANTEN.PKantenCd
                            W_NSD.CKantenCd = W_SY_KANTEN.CKantenCd
                            W_NSD.Totatsu = W_DAT.BaseTotatuRituEx
                            If NenIndex <> -1 Then
                                W_NSD.Nen = NenIndex
                            Else
                                W_NSD.Nen = 9 '✕
                            End If
                            Me.LIST.Add(W_NSD)
                        End If
                    Next
                    '   地域、観点の観点のみ
                    W_DAT = prmL_JD_TANGEN_KANTEN.TotalNenSubjetKanten(prmL_CL_INFO, NenIndex, W_SY_GAKI.Gaki, Subject, 99)
                    ' Kanten 99 asks for the combined figure for the subject and term, stored with
                    ' PKantenCd 0 and CKantenCd 99.
                    If W_DAT.TotatuRitu <> -1 Then
                        Dim W_NSD As New ZN_NEN_SEISEKI
                        W_NSD.Nendo = clsGlobal.G_Nendo
                        W_NSD.Gaki = W_SY_GAKI.Gaki
                        W_NSD.SubjectCd = Subject
                        W_NSD.PKantenCd = 0
                        W_NSD.CKantenCd = 99
                        W_NSD.Totatsu = W_DAT.BaseTotatuRituEx
                        If NenIndex <> -1 Then
                            W_NSD.Nen = NenIndex
                        Else
                            W_NSD.Nen = 9 '✕
                        End If
                        Me.LIST.Add(W_NSD)
                    End If
                Next
                '   観点★が全学期
                For Each W_SY_KANTEN As SY_KANTEN In SKanten
                    ' Term 9 asks for the figure over all terms, and these rows keep 9 in Gaki.
                    W_DAT = prmL_JD_TANGEN_KANTEN.TotalNenSubjetKanten(prmL_CL_INFO, NenIndex, 9, Subject, W_SY_KANTEN.KantenCd)
                    If W_DAT.TotatuRitu <> -1 Then
                        Dim W_NSD As New ZN_NEN_SEISEKI
                        W_NSD.Nendo = clsGlobal.G_Nendo
                        W_NSD.Gaki = 9 '★
                        W_NSD.SubjectCd = Subject
                        W_NSD.PKantenCd = W_SY_KANTEN.PKantenCd
                        W_NSD.CKantenCd = W_SY_KANTEN.CKantenCd
                        W_NSD.Totatsu = W_DAT.BaseTotatuRituEx
                        If NenIndex <> -1 Then
                            W_NSD.Nen = NenIndex
                        Else
                            W_NSD.Nen = 9 '✕
                        End If
                        Me.LIST.Add(W_NSD)
                    End If
                Next
                '   学期★地域観点のみ全学期
                W_DAT = prmL_JD_TANGEN_KANTEN.TotalNenSubjetKanten(prmL_CL_INFO, NenIndex, 9, Subject, 99)
                ' Same combined viewpoint 99 as above, but over all terms.
                If W_DAT.TotatuRitu <> -1 Then
                    Dim W_NSD As New ZN_NEN_SEISEKI
                    W_NSD.Nendo = clsGlobal.G_Nendo
                    W_NSD.Gaki = 9 '★
                    W_NSD.SubjectCd = Subject
                    W_NSD.PKantenCd = 0
                    W_NSD.CKantenCd = 99
                    W_NSD.Totatsu = W_DAT.BaseTotatuRituEx
                    If NenIndex <> -1 Then
                        W_NSD.Nen = NenIndex
                    Else
                        W_NSD.Nen = 9 '✕
                    End If
                    Me.LIST.Add(W_NSD)
                End If
            Next
            '   教科なし
            For Each W_SY_GAKI As SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)
                '   観点のみ
                W_DAT = prmL_JD_TANGEN_KANTEN.TotalNenSubjetKanten(prmL_CL_INFO, NenIndex, W_SY_GAKI.Gaki, -1, 99)
                ' Subject -1 asks for the figure across subjects, stored with SubjectCd 0, which
                ' GetHyoka treats as the four-subject case.
                If W_DAT.TotatuRitu <> -1 Then
                    Dim W_NSD As New ZN_NEN_SEISEKI
                    W_NSD.Nendo = clsGlobal.G_Nendo
                    W_NSD.Gaki = W_SY_GAKI.Gaki
                    W_NSD.SubjectCd = 0
                    W_NSD.PKantenCd = 0
                    W_NSD.CKantenCd = 99
                    W_NSD.Totatsu = W_DAT.BaseTotatuRituEx
                    If NenIndex <> -1 Then
                        W_NSD.Nen = NenIndex
                    Else
                        W_NSD.Nen = 9 '✕
                    End If
                    Me.LIST.Add(W_NSD)
                End If
            Next
            '   観点何が全学期
            W_DAT = prmL_JD_TANGEN_KANTEN.TotalNenSubjetKanten(prmL_CL_INFO, NenIndex, 9, -1, 99)
            ' Cross-subject, combined viewpoint and all terms together, stored as SubjectCd 0,
            ' CKantenCd 99 and Gaki 9.
            If W_DAT.TotatuRitu <> -1 Then
                Dim W_NSD As New ZN_NEN_SEISEKI
                W_NSD.Nendo = clsGlobal.G_Nendo
                W_NSD.Gaki = 9 '★
                W_NSD.SubjectCd = 0
                W_NSD.PKantenCd = 0
                W_NSD.CKantenCd = 99
                W_NSD.Totatsu = W_DAT.BaseTotatuRituEx
                If NenIndex <> -1 Then
                    W_NSD.Nen = NenIndex
                Else
                    W_NSD.Nen = 9 '✕
                End If
                Me.LIST.Add(W_NSD)
            End If
            ' One event per grade value, after all its subjects and terms.
            RaiseEvent UpdateProgress()
        Next
    End Sub

#End Region

#Region "定着判定"
    ''' <summary>
    ''' メソッド呼び出し側が再度クラス・試験・科目等でマージしてから
    ''' 呼び出さないとならないのが、ものすごい気持ち悪い。
    ''' JD_TOTAL_SUM↓の判定を移植
    ''' </summary>
    ''' <param name="prmNendo"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmGaki"></param>
    ''' <param name="prmSubjectCd"></param>
    ''' <param name="prmKantenCd"></param>
    ''' <remarks></remarks>
    Public Function GetHyoka(prmNendo As Integer, prmNen As Integer, prmGaki As Integer, prmSubjectCd As Integer, prmKantenCd As Integer) As JD_RESULT
        ' The looked-up row gives the base rate; on a miss a JD_RESULT with its default values is
        ' returned and no grading runs.
        Dim W_DAT As ZN_NEN_SEISEKI = FindData(prmNendo, prmNen, prmGaki, prmSubjectCd, prmKantenCd)

        Dim Result As New JD_RESULT

        If W_DAT.Nendo = -1 Then
            Return Result
        End If
        Result.TotatuRituEx = W_DAT.Totatsu
        ' TotatuRitu is the whole-number rate from ToRoundDown, and it is the value _ZN.GetHyoka
        ' grades.
        Result.TotatuRitu = CInt(ToRoundDown(CDbl(Result.TotatuRituEx), 0))
        '   判定
        Result.Hyoka = _ZN.GetHyoka(prmNendo, prmNen, prmGaki, prmSubjectCd, prmKantenCd, Result.TotatuRitu)

        '   観点に関する評価が不可の場合は「教科」での評価も不可
        If prmSubjectCd = 0 OrElse prmKantenCd = 99 Then
            '   4/5教科の場合
            Dim W_SUBJECT As Integer()
            ' Subject 0 expands to 国語, 社会, 数学 and 理科; any other subject with kanten 99 is graded
            ' from its own viewpoints.
            If prmSubjectCd = 0 Then
                W_SUBJECT = New Integer() {clsCst.教科コード.国語.ToID, clsCst.教科コード.社会.ToID, clsCst.教科コード.数学.ToID, clsCst.教科コード.理科.ToID}
            Else
                W_SUBJECT = New Integer() {prmSubjectCd}
            End If

            Dim TotatuRituEx As Decimal = 0
            Dim HighBorder As Integer = 0
            Dim LowBorder As Integer = 0
            Dim HasSeiseki As Boolean = False

            For Each Subject As Integer In W_SUBJECT
                Dim W_KANTEN As Integer()

                ' From 2020 two viewpoint codes come from GetKanten; earlier years use fixed
                ' numeric codes.
                If prmNendo >= 2020 Then
                    W_KANTEN = New Integer() {GetKanten(clsCst.C_知技, 0), GetKanten(clsCst.C_思判表, 0)}
                Else
                    ' This test reads the loop's Subject, so 国語 uses viewpoints 1 to 4
                    ' and other subjects 1 to 3.
                    If Subject.ToString = clsCst.教科コード.国語.ToID Then
                        W_KANTEN = New Integer() {1, 2, 3, 4}
                    Else
                        W_KANTEN = New Integer() {1, 2, 3}
                    End If
                End If

                For Each Kanten As Integer In W_KANTEN
                    ' Each viewpoint row is fetched with the subject from this loop, not
                    ' prmSubjectCd, which may be 0.
                    Dim KantenData As ZN_NEN_SEISEKI = FindData(prmNendo, prmNen, prmGaki, Subject, Kanten)
                    '   ★の場合は観点が出来てないので何もしない
                    If KantenData.Totatsu = -1 Then
                    Else
                        ' Set once any viewpoint has a rate, so the combined grade below replaces
                        ' the earlier one.
                        HasSeiseki = True
                        ' Each rate is truncated before summing, and each counted viewpoint adds
                        ' its own RitsuA and RitsuB, so the sum and both borders grow together.
                        TotatuRituEx += CInt(ToRoundDown(CDbl(KantenData.Totatsu), 0))

                        ' Borders come from ZN_SAIYOKANTEN for the code that GetPKanten returns
                        ' for this viewpoint.
                        Dim W_CL_SAIKAN As ZN_SAIYOKANTEN = _ZN.L_ZN_SAIYOKANTEN.FindData(prmNendo, prmNen, prmGaki, Subject, GetPKanten(Kanten))
                        HighBorder += W_CL_SAIKAN.RitsuA
                        LowBorder += W_CL_SAIKAN.RitsuB
                    End If
                Next
            Next

            ' For subject 0 or viewpoint 99, this replaces the rating that _ZN.GetHyoka gave
            ' above. With no stored viewpoint row, the grade from _ZN.GetHyoka stays.
            If Not HasSeiseki Then
            ElseIf TotatuRituEx >= HighBorder Then
                ' For example, rates 70 and 55 sum to 125; with RitsuA 80 and RitsuB 50 on each
                ' viewpoint the borders are 160 and 100, so the grade is B.
                Result.Hyoka = "A"
            ElseIf TotatuRituEx >= LowBorder Then
                Result.Hyoka = "B"
            Else
                Result.Hyoka = "C"
            End If
        End If
        ' For a single subject and viewpoint, the grade is the one from _ZN.GetHyoka.
        Return Result
    End Function
#End Region
End Class
