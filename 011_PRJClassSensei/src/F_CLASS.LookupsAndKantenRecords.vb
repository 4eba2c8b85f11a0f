' Maps the rows and columns of FpSpread1_Sheet1 to grade years, class numbers and subject codes,
' then uses those mappings to lock or unlock subject check cells and to test whether the form's
' teacher has class entries for a year. The Get*Col helpers turn a year from 1 to 6 into that
' year's check, 組 or class-ID column, and GetNen maps a check or 組 column back to its year.
' ControlSubject and both DataExist overloads read those columns, and all three compare subject
' use through CheckUseSubject. The SetTC_SAIYOKANTEN pair writes 採用観点 records through
' C_TC.L_TC_SAIYOKANTEN: the outer overload lists every term, test kind and 観点 code, and the inner
' one fills in each record. D_TC_INFO, holding the teacher ID, teacher kind and 学期制, is state read
' throughout.
Option Explicit On

Imports ComDB
Imports ComTeacher
Imports ComShare.clsUtil
Imports ComShare
Imports ComShare.CS

Partial Public Class F_CLASS
    Inherits ComControl.ComHimaSubFormA


#Region "定数"

#End Region


#Region "教科単位設定"

    ''' --------------------------------------------------
    ''' <summary>
    '''     教科による単位取得の可、不可の設定を行います。</summary>
    ''' <param name="intPos">
    '''     教科行</param>
    ''' <param name="Nen">
    '''     年</param>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Sub ControlSubject(ByVal intPos As Integer, ByVal Nen As Integer)
        Dim intCol As Integer
        Dim bUse As Boolean

        ' The year decides which check column this subject row affects, so each call touches one
        ' cell.
        intCol = GetChkCol(Nen)

        ' Rows not listed below keep False, so their cell ends up unlocked with its default colour
        ' and its title text is left as it was.
        bUse = False
        Select Case intPos

            Case ROW_KKG '国語行

                FpSpread1_Sheet1.Cells(ROW_KKG, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.国語)).SubjectNm
                ' bUse is True when the subject is not used in this year. The cell is then greyed
                ' and locked, so it cannot be ticked.
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.国語)))

            Case ROW_SYA '社会行

                FpSpread1_Sheet1.Cells(ROW_SYA, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.社会)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.社会)))

            Case ROW_SAN '算数行

                FpSpread1_Sheet1.Cells(ROW_SAN, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.算数)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.算数)))

            Case ROW_RKA '理科行

                FpSpread1_Sheet1.Cells(ROW_RKA, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.理科)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.理科)))

            Case ROW_SEI '生活行

                FpSpread1_Sheet1.Cells(ROW_SEI, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.生活)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.生活)))

            Case ROW_OGK '音楽行

                FpSpread1_Sheet1.Cells(ROW_OGK, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.音楽)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.音楽)))

            Case ROW_ZGA '図工行

                FpSpread1_Sheet1.Cells(ROW_ZGA, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.図工)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.図工)))

            Case ROW_KTE  '家庭科行

                FpSpread1_Sheet1.Cells(ROW_KTE, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.家庭科)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.家庭科)))

            Case ROW_TIK '体育行

                FpSpread1_Sheet1.Cells(ROW_TIK, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.体育)).SubjectNm
                bUse = Not (CheckUseSubject(Nen, InputCharTypeExtend.ToID(clsCst.教科コード.体育)))

            Case ROW_ENG '英語行

                FpSpread1_Sheet1.Cells(ROW_ENG, COL_TTL).Text = DBGlobal.G_SY.L_SY_SUBJECT.FindData(InputCharTypeExtend.ToID(clsCst.教科コード.英語)).SubjectNm
                ' The English row skips the CheckUseSubject test and is always greyed and locked
                ' in every year.
                bUse = True

        End Select

        ' True paints the cell with the system control colour and locks it. False restores the
        ' sheet's own colour and reopens the cell. Calling this again with a different year only
        ' changes that year's column.
        If bUse = True Then
            FpSpread1_Sheet1.Cells(intPos, intCol).BackColor = System.Drawing.SystemColors.Control
            FpSpread1_Sheet1.Cells(intPos, intCol).Locked = True
        Else
            FpSpread1_Sheet1.Cells(intPos, intCol).ResetBackColor()
            FpSpread1_Sheet1.Cells(intPos, intCol).Locked = False
        End If

    End Sub

#End Region


#Region "クラス番号取得"

    ''' --------------------------------------------------
    ''' <summary>
    '''     年を取得します</summary>
    ''' <param name="intCol">
    '''     項目列</param>
    ''' <returns>
    '''     年</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetNen(ByVal intCol As Integer) As Integer

        Dim intNen As Integer

        ' -1 marks a column that belongs to no year, so callers can tell it apart from years 1 to
        ' 6.
        intNen = -1
        ' Check and 組 columns for the same year share one case. For example, both COL_CHK_3 and
        ' COL_KUMI_3 give 3.
        Select Case intCol

            Case COL_CHK_1, COL_KUMI_1

                intNen = 1

            Case COL_CHK_2, COL_KUMI_2

                intNen = 2

            Case COL_CHK_3, COL_KUMI_3

                intNen = 3

            Case COL_CHK_4, COL_KUMI_4

                intNen = 4

            Case COL_CHK_5, COL_KUMI_5

                intNen = 5

            Case COL_CHK_6, COL_KUMI_6

                intNen = 6

        End Select

        Return intNen

    End Function


    ''' --------------------------------------------------
    ''' <summary>
    '''     年度に対するチェック列を取得します。</summary>
    ''' <param name="Nen">
    '''     年</param>
    ''' <returns>
    '''     チェック列</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetChkCol(ByVal Nen As Integer) As Integer

        ' Any year outside 1 to 6 leaves the result at 0.
        Dim intCol As Integer = 0

        Select Case Nen

            Case 1

                intCol = COL_CHK_1

            Case 2

                intCol = COL_CHK_2

            Case 3

                intCol = COL_CHK_3

            Case 4

                intCol = COL_CHK_4

            Case 5

                intCol = COL_CHK_5

            Case 6

                intCol = COL_CHK_6

        End Select

        Return intCol

    End Function


    ''' --------------------------------------------------
    ''' <summary>
    '''     年度に対する組番号列を取得します。</summary>
    ''' <param name="Nen">
    '''     年</param>
    ''' <returns>
    '''     組番号列</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetKumiCol(ByVal Nen As Integer) As Integer

        ' As in GetChkCol, a year outside 1 to 6 returns 0.
        Dim intCol As Integer = 0

        Select Case Nen

            Case 1

                intCol = COL_KUMI_1

            Case 2

                intCol = COL_KUMI_2

            Case 3

                intCol = COL_KUMI_3

            Case 4

                intCol = COL_KUMI_4

            Case 5

                intCol = COL_KUMI_5

            Case 6

                intCol = COL_KUMI_6

        End Select

        Return intCol

    End Function


    ''' --------------------------------------------------
    ''' <summary>
    '''     年度に対するクラスID列を取得します。</summary>
    ''' <param name="Nen">
    '''     年</param>
    ''' <returns>
    '''     クラスID列</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetClassIdCol(ByVal Nen As Integer) As Integer

        ' As in GetChkCol, a year outside 1 to 6 returns 0.
        Dim intCol As Integer = 0

        Select Case Nen

            Case 1

                intCol = COL_CLASSID_1

            Case 2

                intCol = COL_CLASSID_2

            Case 3

                intCol = COL_CLASSID_3

            Case 4

                intCol = COL_CLASSID_4

            Case 5

                intCol = COL_CLASSID_5

            Case 6

                intCol = COL_CLASSID_6

        End Select

        Return intCol

    End Function


    ''' --------------------------------------------------
    ''' <summary>
    '''     クラス番号を取得します</summary>
    ''' <param name="intRow">
    '''     項目行</param>
    ''' <returns>
    '''     クラス番号</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetClassNo(ByVal intRow As Integer) As Integer

        Dim intNo As Integer

        ' Class rows ROW_CLASS_1 to ROW_CLASS_8 map to class numbers 1 to 8. Any other row returns
        ' 0.
        intNo = 0
        Select Case intRow

            Case ROW_CLASS_1

                intNo = 1

            Case ROW_CLASS_2

                intNo = 2

            Case ROW_CLASS_3

                intNo = 3

            Case ROW_CLASS_4

                intNo = 4

            Case ROW_CLASS_5

                intNo = 5

            Case ROW_CLASS_6

                intNo = 6

            Case ROW_CLASS_7

                intNo = 7

            Case ROW_CLASS_8

                intNo = 8

        End Select

        Return intNo

    End Function

#End Region


#Region "教科コード取得"

    ''' --------------------------------------------------
    ''' <summary>
    '''     教科コードを取得します。</summary>
    ''' <param name="intRow">
    '''     行番号</param>
    ''' <returns>
    '''     教科コード</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetSubjectCd(ByVal intRow As Integer) As Integer

        Dim intSubjectCd As Integer

        ' Only the subject rows from ROW_KKG to ROW_ENG map to a code. Any other row returns 0.
        ' DataExist with a subject code relies on this mapping to find the row for a subject.
        intSubjectCd = 0
        Select Case intRow

            Case ROW_KKG

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.国語)

            Case ROW_SYA

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.社会)

            Case ROW_SAN

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.算数)

            Case ROW_RKA

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.理科)

            Case ROW_SEI

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.生活)

            Case ROW_OGK

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.音楽)

            Case ROW_ZGA

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.図工)

            Case ROW_KTE

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.家庭科)

            Case ROW_TIK

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.体育)

            Case ROW_ENG

                intSubjectCd = InputCharTypeExtend.ToID(clsCst.教科コード.英語)

        End Select

        Return intSubjectCd

    End Function

#End Region

#Region "学期制取得"

    ''' --------------------------------------------------
    ''' <summary>
    '''     学期制を取得します。</summary>
    ''' <returns>
    '''     学期制</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function GetGakisei() As Integer

        Dim intGakisei As Integer

        ' Select Case True takes the first checked radio button in the order listed. If none is
        ' checked, -1 is returned.
        intGakisei = -1
        Select Case True

            Case rdbGakisei1.Checked

                intGakisei = InputCharTypeExtend.ToID(clsCst.学期制.三学期制)

            Case rdbGakisei2.Checked

                intGakisei = InputCharTypeExtend.ToID(clsCst.学期制.二学期制前後)

            Case rdbGakisei3.Checked

                intGakisei = InputCharTypeExtend.ToID(clsCst.学期制.二学期制一二)

        End Select

        Return intGakisei

    End Function

#End Region


#Region "教員クラスデータ存在チェック"

    ''' --------------------------------------------------
    ''' <summary>
    '''     教員クラスデータが存在するかチェックします。</summary>
    ''' <param name="prmTeacherId">
    '''     先生ID</param>
    ''' <param name="prmNen">
    '''     年</param>
    ''' <returns>
    '''     True:存在する、False：存在しない</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function DataExist(ByVal prmTeacherId As String, ByVal prmNen As Integer) As Boolean

        Dim intCol As Integer
        Dim intClassIdCol As Integer
        Dim intKumiCol As Integer
        Dim intNo As Integer

        ' The result stays False unless the teacher ID matches the form's teacher, and a year
        ' outside 1 to 6 also never matches the loop below.
        DataExist = False
        If Me.D_TC_INFO.TeacherId = prmTeacherId Then
            For nen As Integer = 1 To 6
                If nen = prmNen Then
                    ' This scans every row from ROW_CLASS_1 to ROW_CLASS_8 in the column for the
                    ' requested year.
                    For intNo = ROW_CLASS_1 To ROW_CLASS_8 Step 1
                        intCol = GetChkCol(nen)
                        intKumiCol = GetKumiCol(nen)
                        intClassIdCol = GetClassIdCol(nen)
                        ' A row counts if its check cell is True or its class-ID cell holds text.
                        ' For example, a class already saved with an ID but later unticked still
                        ' counts.
                        If FpSpread1_Sheet1.Cells(intNo, intCol).Value = True OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intNo, intClassIdCol).Text) Then
                            ' The row is only used while the year's check column is visible.
                            If FpSpread1_Sheet1.Columns(intCol).Visible = True Then

                                DataExist = True
                                If DataExist = True Then Exit For

                            End If
                        End If
                    Next

                    ' The search stops once a row is found, because only one year is examined.
                    If DataExist = True Then Exit For

                End If
            Next
        End If

    End Function

    ' === 20160630 追加(s) ===

    ''' --------------------------------------------------
    ''' <summary>
    '''     教員クラスデータが存在するかチェックします。</summary>
    ''' <param name="prmTeacherId">
    '''     先生ID</param>
    ''' <param name="prmNen">
    '''     年</param>
    ''' <param name="prmSubjectCd">
    '''     教科コード</param>
    ''' <returns>
    '''     True:存在する、False：存在しない</returns>
    ''' <remarks></remarks>
    ''' --------------------------------------------------
    Private Function DataExist(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmSubjectCd As Integer) As Boolean

        Dim intCol As Integer
        Dim intClassIdCol As Integer
        Dim intKumiCol As Integer
        Dim intNo As Integer

        ' Same scan as the two-argument overload, but a counted class row must also pass a subject
        ' test that depends on the teacher kind.
        DataExist = False
        If Me.D_TC_INFO.TeacherId = prmTeacherId Then
            For nen As Integer = 1 To 6
                If nen = prmNen Then
                    For intNo = ROW_CLASS_1 To ROW_CLASS_8 Step 1
                        intCol = GetChkCol(nen)
                        intKumiCol = GetKumiCol(nen)
                        intClassIdCol = GetClassIdCol(nen)
                        If FpSpread1_Sheet1.Cells(intNo, intCol).Value = True OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(intNo, intClassIdCol).Text) Then
                            If FpSpread1_Sheet1.Columns(intCol).Visible = True Then

                                Dim objPasteFlg As Boolean = False
                                ' The teacher kind is compared as a string. Any kind other than 担任
                                ' or 副担任 leaves objPasteFlg False, so this overload then returns
                                ' False.
                                Select Case Me.D_TC_INFO.TeacherKbn.ToString()
                                    Case InputCharTypeExtend.ToID(clsCst.先生区分.担任)
                                        ' For 担任, the result depends only on whether the year uses
                                        ' the subject. The sheet's subject rows are not read here.
                                        objPasteFlg = ComShare.clsUtil.CheckUseSubject(nen, prmSubjectCd.ToString())

                                    Case InputCharTypeExtend.ToID(clsCst.先生区分.副担任)
                                        ' For 副担任, this scans the subject rows in the same year
                                        ' columns. It looks for the row whose code equals
                                        ' prmSubjectCd and tests whether that row is ticked or has
                                        ' a class ID.
                                        For RowLoop As Integer = ROW_KKG To ROW_ENG
                                            Dim shtSubjectCd As Integer = GetSubjectCd(RowLoop)
                                            If shtSubjectCd = prmSubjectCd Then
                                                ' The test is the same one applied to class rows,
                                                ' now made on the subject row. For example, a 副担任
                                                ' with the 理科 row ticked in year 4 passes when
                                                ' prmSubjectCd is 理科's code.
                                                If FpSpread1_Sheet1.Cells(RowLoop, intCol).Value = True OrElse Not String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(RowLoop, intClassIdCol).Text) Then
                                                    objPasteFlg = True
                                                    Exit For
                                                End If
                                            End If
                                        Next

                                End Select

                                ' The first class row that passes the subject test ends the scan
                                ' with True.
                                If objPasteFlg = True Then
                                    DataExist = True
                                    Exit For
                                End If

                            End If
                        End If
                    Next

                    If DataExist = True Then Exit For

                End If
            Next
        End If

    End Function

    ' === 20160630 追加(e) ===

#End Region

    ''' <summary>
    ''' Creates or refreshes every 採用観点 record for one year and subject under the form's current
    ''' 学期制.
    ''' </summary>
    Private Sub SetTC_SAIYOKANTEN(ByVal Nen As Integer, ByVal SubjectCd As Integer)

        Dim TestKbn As Integer


        ' Test kind 1 writes 観点 codes 11 and 12, and test kind 2 also writes 13. Each term from
        ' L_SY_GAKI and the extra term 9 get this set. For example, if FindList returns three
        ' terms, kind 1 writes 3×2+2 = 8 records and kind 2 writes 3×3+3 = 12 records, 20 in all.
        For TestKbn = 1 To 2

            ' The terms come from the 学期制 stored in D_TC_INFO, not from the radio buttons read by
            ' GetGakisei.
            For Each SYGKI_DATA As TaldeLix.SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(Me.D_TC_INFO.Gakisei)
                SetTC_SAIYOKANTEN(Nen, SubjectCd, SYGKI_DATA.Gaki, TestKbn, 11)
                SetTC_SAIYOKANTEN(Nen, SubjectCd, SYGKI_DATA.Gaki, TestKbn, 12)
                If TestKbn = 2 Then
                    SetTC_SAIYOKANTEN(Nen, SubjectCd, SYGKI_DATA.Gaki, TestKbn, 13)
                End If
            Next

            ' Term 9 is written after the listed terms for both test kinds, regardless of 学期制.
            SetTC_SAIYOKANTEN(Nen, SubjectCd, 9, TestKbn, 11)
            SetTC_SAIYOKANTEN(Nen, SubjectCd, 9, TestKbn, 12)
            If TestKbn = 2 Then
                SetTC_SAIYOKANTEN(Nen, SubjectCd, 9, TestKbn, 13)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Writes one 採用観点 record. Rates and weights are only set when the lookup gives back a record
    ''' that has no teacher ID yet.
    ''' </summary>
    Private Sub SetTC_SAIYOKANTEN(ByVal Nen As Integer, ByVal SubjectCd As Integer, ByVal Gaki As Integer, ByVal TestKbn As Integer, ByVal KantenCd As Integer)

        Dim TC_SAIYOKANTEN_DATA As ComTeacher.TC_SAIYOKANTEN
        Dim FirstFlg As Boolean

        ' The lookup key uses the global teacher ID, while the record is stamped below with
        ' D_TC_INFO.TeacherId.
        TC_SAIYOKANTEN_DATA = C_TC.L_TC_SAIYOKANTEN.FindData(ComShare.GL.clsGlobal.G_TeacherId, Nen, Gaki, SubjectCd, TestKbn, KantenCd)
        ' An empty TeacherId on the returned record marks it as new. That makes this the only
        ' point where default values are applied.
        FirstFlg = String.IsNullOrEmpty(TC_SAIYOKANTEN_DATA.TeacherId)

        ' The key fields are always rewritten, so a found record keeps its identity and a new one
        ' gets its full key before it is saved.
        TC_SAIYOKANTEN_DATA.TeacherId = Me.D_TC_INFO.TeacherId
        TC_SAIYOKANTEN_DATA.Nen = Nen
        TC_SAIYOKANTEN_DATA.Gaki = Gaki
        TC_SAIYOKANTEN_DATA.SubjectCd = SubjectCd
        TC_SAIYOKANTEN_DATA.TestKbn = TestKbn
        TC_SAIYOKANTEN_DATA.KantenCd = KantenCd

        ' Existing records keep their stored rates and weights. Only new ones get the defaults.
        If FirstFlg = True Then
            Select Case TestKbn
                ' Test kind 1 defaults to RitsuA 80 and RitsuB 60, with test weight 1 and
                ' supplementary weight 0.5.
                Case 1
                    TC_SAIYOKANTEN_DATA.RitsuA = 80
                    TC_SAIYOKANTEN_DATA.RitsuB = 60
                    If FirstFlg = True Then
                        TC_SAIYOKANTEN_DATA.TestOmomi = 1
                        TC_SAIYOKANTEN_DATA.HojoOmomi = 0.5D
                    End If
                ' Test kind 2 differs from kind 1 only in RitsuB, which defaults to 40. Any other
                ' test kind gets no defaults.
                Case 2
                    If FirstFlg = True Then
                        TC_SAIYOKANTEN_DATA.RitsuA = 80
                        TC_SAIYOKANTEN_DATA.RitsuB = 40
                        TC_SAIYOKANTEN_DATA.TestOmomi = 1
                        TC_SAIYOKANTEN_DATA.HojoOmomi = 0.5D
                    End If
            End Select
        End If

        ' DelFlg is reset to 0 on every call, so a record found with another flag value is stored
        ' as 0 again.
        TC_SAIYOKANTEN_DATA.DelFlg = 0

        ' The record is handed back to the same list it was looked up in, so the changes take
        ' effect through SetData.
        C_TC.L_TC_SAIYOKANTEN.SetData(TC_SAIYOKANTEN_DATA)

    End Sub


End Class
