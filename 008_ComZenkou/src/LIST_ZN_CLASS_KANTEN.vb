' Keeps the per-class, per-term, per-subject attainment rates of table D_CLASS_KANTEN in memory,
' both as LIST and as the string-keyed Hashtable KEY. The constructor loads the whole table at
' once through SelectList and SelectData, which adapt to whether the RyoikiCd column exists.
' CreateSeisekiData rebuilds LIST from class information and unit totals, and updateD_CLASS_KANTEN
' writes LIST back after deleting the current year's rows. CreateSeisekiData does not touch KEY,
' so FindData and GetHyoka keep seeing the table as the constructor read it. UpdateProgress is
' raised as work advances so a caller can drive a progress display.
Option Explicit On

Imports System.Text
Imports ComShare
Imports ComShare.CS
Imports ComClass
Imports ComDB
Imports TaldeLix

Public Class LIST_ZN_CLASS_KANTEN
	''' <summary>
	''' Raised once per row written in updateD_CLASS_KANTEN and once per class in CreateSeisekiData,
	''' skipped classes included, so listeners can count steps against those totals.
	''' </summary>
	Public Event UpdateProgress()

	Public Property LIST() As List(Of ZN_CLASS_KANTEN)
	''' <summary>
	''' Maps the concatenated key built in SelectList to the same ZN_CLASS_KANTEN objects held in
	''' LIST; FindData must build its key in exactly the same way.
	''' </summary>
	Public Property KEY() As Hashtable

	Private _DB As ComLib.DB.clsDB

	Private _ZN As ZN

	''' <summary>
	''' Both fields are set before SelectList runs because SelectData queries through _DB; any
	''' database error is rethrown to the caller.
	''' </summary>
	Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmZN As ZN)
		LIST = Nothing
		Me._DB = Nothing
		Me._ZN = Nothing

		Try
			Me._DB = prmDB
			Me._ZN = prmZN

			SelectList()

		Catch ex As Exception
			Throw
		End Try
	End Sub

	''' <summary>
	''' Rebuilds LIST and KEY from scratch; Hashtable.Add throws on a repeated key, so two rows
	''' producing the same concatenated key abort the load.
	''' </summary>
	Private Sub SelectList()
		Try
			LIST = New List(Of ZN_CLASS_KANTEN)
			KEY = New Hashtable

			Using tmpDT_D As DataTable = SelectData()
				For Each r As DataRow In tmpDT_D.Rows
					Dim tmpDAT As New ZN_CLASS_KANTEN

					tmpDAT.Nendo = clsUtil.gfncNullDefInt(r("Nendo").ToString)
					tmpDAT.Nen = clsUtil.gfncNullDefInt(r("Nen").ToString)
					tmpDAT.Kumi = r("Kumi").ToString
					tmpDAT.Gaki = clsUtil.gfncNullDefInt(r("Gaki").ToString)
					tmpDAT.SubjectCd = clsUtil.gfncNullDefInt(r("SubjectCd").ToString)
					' KantenCd feeds PKantenCd and RyoikiCd feeds CKantenCd; without a RyoikiCd
					' column SelectData aliases the old KantenCd as RyoikiCd and supplies 0 for
					' KantenCd.
					tmpDAT.PKantenCd = clsUtil.gfncNullDefInt(r("KantenCd").ToString)
					tmpDAT.CKantenCd = clsUtil.gfncNullDefInt(r("RyoikiCd").ToString)
					tmpDAT.Totatsu = clsUtil.gfncNullDefDec(r("Totatsu").ToString)

					' A stored CKantenCd of 9 is read as 99, the code CreateSeisekiData and
					' GetHyoka use for the subject-wide row.
					If tmpDAT.CKantenCd = 9 Then
						tmpDAT.CKantenCd = 99
					End If

					LIST.Add(tmpDAT)

					' Key layout is Nendo, Nen, "_", Kumi, "_", Gaki, SubjectCd, KantenCd with no
					' separator between the numeric parts; for example 2021, 3, "A", 1, 2 and 5
					' give "20213_A_125".
					Dim tmpARY(7) As String
					tmpARY(0) = tmpDAT.Nendo.ToString
					tmpARY(1) = tmpDAT.Nen.ToString
					tmpARY(2) = "_"
					tmpARY(3) = tmpDAT.Kumi
					tmpARY(4) = "_"
					tmpARY(5) = tmpDAT.Gaki.ToString
					tmpARY(6) = tmpDAT.SubjectCd.ToString
					tmpARY(7) = tmpDAT.KantenCd.ToString
					Dim tmpKey As String = String.Concat(tmpARY)
					KEY.Add(tmpKey, tmpDAT)
				Next
			End Using

		Catch ex As Exception
			Throw
		End Try
	End Sub


	Private Function SelectData() As DataTable
		Try
			Dim tmpDT As DataTable = Nothing
			Dim tmpSB As New StringBuilder()

			tmpSB.AppendLine(" SELECT ")
			tmpSB.AppendLine("      Nendo")
			tmpSB.AppendLine("     ,Nen")
			tmpSB.AppendLine("     ,Kumi")
			tmpSB.AppendLine("     ,Gaki")
			tmpSB.AppendLine("     ,SubjectCd")

			' Both branches yield columns named KantenCd and RyoikiCd, so SelectList reads the
			' same names whichever schema the table has.
			If _DB.IsExistColumn("D_CLASS_KANTEN", "RyoikiCd") Then
				tmpSB.AppendLine("     ,KantenCd")
				tmpSB.AppendLine("     ,RyoikiCd")
			Else
				tmpSB.AppendLine("     ,KantenCd AS RyoikiCd")
				tmpSB.AppendLine("     ,0 AS KantenCd")
			End If

			tmpSB.AppendLine("     ,Totatsu")
			tmpSB.AppendLine(" FROM ")
			tmpSB.AppendLine("     D_CLASS_KANTEN ")
			tmpSB.AppendLine(" WHERE ")
			' 0 = 0 leaves the query unfiltered, so rows of every year are loaded.
			tmpSB.AppendLine("     0 = 0 ")
			tmpSB.AppendLine(" ORDER BY ")
			tmpSB.AppendLine("      Nendo ")
			tmpSB.AppendLine("     ,Nen ")
			tmpSB.AppendLine("     ,Kumi ")
			tmpSB.AppendLine("     ,Gaki ")
			tmpSB.AppendLine("     ,SubjectCd ")
			tmpSB.AppendLine("     ,KantenCd ")
			tmpSB.AppendLine("     ,RyoikiCd ")

			tmpDT = _DB.Fill(tmpSB.ToString())

			Return tmpDT

		Catch ex As Exception
			Throw
		End Try
	End Function

	''' <summary>
	''' Builds the same key as SelectList. A Hashtable indexer returns Nothing for an absent key, so
	''' a miss yields a fresh ZN_CLASS_KANTEN instead of Nothing. GetHyoka treats a result with
	''' Nendo = -1 as no row.
	''' </summary>
	Public Function FindData(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, _
							 ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As ZN_CLASS_KANTEN
		Try
			Dim tmpDAT As ZN_CLASS_KANTEN = Nothing

			tmpDAT = DirectCast(KEY(String.Concat(prmNendo.ToString, _
												  prmNen.ToString, _
												  "_", _
												  prmKumi, _
												  "_", _
												  prmGaki.ToString, _
												  prmSubjectCd.ToString, _
												  prmKantenCd.ToString)), ZN_CLASS_KANTEN)
			If tmpDAT Is Nothing Then
				tmpDAT = New ZN_CLASS_KANTEN()
			End If

			Return tmpDAT

		Catch ex As Exception
			Throw
		End Try
	End Function

	''' <summary>
	''' Deletes only the rows of GL.clsGlobal.G_Nendo, then inserts every LIST entry one statement
	''' at a time, raising UpdateProgress after each; an exception from any insert propagates and
	''' stops the loop.
	''' </summary>
	Public Sub updateD_CLASS_KANTEN()
		Try
			DeleteAllData()

			For Each dat As ZN_CLASS_KANTEN In LIST
				InsertData(dat)

				RaiseEvent UpdateProgress()
			Next

		Catch ex As Exception
			Throw
		End Try
	End Sub

	Private Sub InsertData(ByVal prmDAT As ZN_CLASS_KANTEN)
		Try
			Dim tmpSB As New StringBuilder()

			tmpSB.AppendLine(" INSERT INTO D_CLASS_KANTEN ( ")
			tmpSB.AppendLine("      Nendo")
			tmpSB.AppendLine("     ,Nen")
			tmpSB.AppendLine("     ,Kumi")
			tmpSB.AppendLine("     ,Gaki")
			tmpSB.AppendLine("     ,SubjectCd")
			tmpSB.AppendLine("     ,KantenCd")
			' Checked per row so that the column list and the VALUES list below stay in step.
			Dim tmpHasRyoiki As Boolean = _DB.IsExistColumn("D_CLASS_KANTEN", "RyoikiCd")
			If tmpHasRyoiki Then tmpSB.AppendLine("     ,RyoikiCd")
			tmpSB.AppendLine("     ,Totatsu")
			tmpSB.AppendLine(" ) VALUES ( ")
			' PKantenCd goes into KantenCd and CKantenCd into RyoikiCd, or CKantenCd alone into
			' KantenCd when RyoikiCd is absent, mirroring the read in SelectList.
			tmpSB.AppendLine("      " & clsUtil.gfncNullCnvInt(prmDAT.Nendo.ToString))
			tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.Nen.ToString))
			tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvStr(prmDAT.Kumi))
			tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.Gaki.ToString))
			tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.SubjectCd.ToString))
			If tmpHasRyoiki Then
				tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.PKantenCd.ToString))
				tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.CKantenCd.ToString))
			Else
				tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.CKantenCd.ToString))
			End If
			tmpSB.AppendLine("     ," & clsUtil.gfncNullCnvInt(prmDAT.Totatsu.ToString))
			tmpSB.AppendLine(" ) ")

			_DB.Execute(tmpSB.ToString, False)

		Catch ex As Exception
			Throw
		End Try
	End Sub

	Private Sub DeleteAllData()
		Try
			Dim tmpSB As New StringBuilder()

			tmpSB.AppendLine(" DELETE FROM D_CLASS_KANTEN ")
			tmpSB.AppendLine(" WHERE ")
			tmpSB.AppendLine("     0 = 0 ")
			tmpSB.AppendLine(" AND ")
			' Rows of other years are left in the table.
			tmpSB.AppendLine("     Nendo = " & clsUtil.gfncNullCnvInt(GL.clsGlobal.G_Nendo.ToString))

			_DB.Execute(tmpSB.ToString, False)

		Catch ex As Exception
			Throw
		End Try
	End Sub

	''' <summary>
	''' Clears LIST and refills it from prmCL_INFO. Each qualifying class gets a row per subject,
	''' per term from P_SY_GAKI.FindList, and per kanten, plus one code-99 row per subject and term,
	''' each stored only when TotalClassSubjetKanten returns a rate other than -1.
	''' </summary>
	Public Sub CreateSeisekiData(ByVal prmCL_INFO As LIST_CL_INFO, ByVal prmL_JD_TANGEN_KANTEN As LIST_JD_TANGEN_KANTEN)
		Dim tmp_Res As JD_RESULT
		Dim tmpYearList As New List(Of Integer)
		LIST.Clear()
		For Each dat As CL_INFO In prmCL_INFO.LIST

			' Other class types produce no rows but still count one progress step.
			If dat.ClassKbn.ToString <> InputCharTypeExtend.ToID(CS.clsCst.クラス区分.通常クラス) Then
				RaiseEvent UpdateProgress()
				Continue For
			End If

			Dim PendingSubjectCode() As Integer
			' Nen 5 and above add 社会 to the four subjects used for lower grades.
			If dat.Nen >= 5 Then
				PendingSubjectCode = {InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.数学), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.英語), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.理科), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.社会)}
			Else
				PendingSubjectCode = {InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.数学), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.英語), _
									  InputCharTypeExtend.ToID(CS.clsCst.教科コード.理科)}
			End If

			For Each SCode As Integer In PendingSubjectCode

				Dim ExistL_SY_KANTEN As List(Of SY_KANTEN) =
					ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(SCode, True, True, False)

				For Each dat_gaki As SY_GAKI In prmL_JD_TANGEN_KANTEN.P_SY_GAKI.FindList(prmL_JD_TANGEN_KANTEN.P_GakiSei)


					For Each DAT_KANTEN As SY_KANTEN In ExistL_SY_KANTEN

						Dim tmp_ZN_Class_KANTEN As ZN_CLASS_KANTEN
						tmp_Res =
							prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, dat, dat_gaki.Gaki, SCode, DAT_KANTEN.KantenCd, False, False)


						' A result of -1 means no rate for this class and kanten, so no row is
						' stored.
						If tmp_Res.BaseTotatuRituEx <> -1 Then
							tmp_ZN_Class_KANTEN = New ZN_CLASS_KANTEN

							tmp_ZN_Class_KANTEN.Nendo = ComShare.GL.clsGlobal.G_Nendo
							tmp_ZN_Class_KANTEN.Nen = dat.Nen
							tmp_ZN_Class_KANTEN.Kumi = dat.Kumi
							tmp_ZN_Class_KANTEN.Gaki = dat_gaki.Gaki
							tmp_ZN_Class_KANTEN.SubjectCd = SCode
							tmp_ZN_Class_KANTEN.PKantenCd = DAT_KANTEN.PKantenCd
							tmp_ZN_Class_KANTEN.CKantenCd = DAT_KANTEN.CKantenCd
							tmp_ZN_Class_KANTEN.Totatsu = tmp_Res.BaseTotatuRituEx
							LIST.Add(tmp_ZN_Class_KANTEN)
						End If

						' tmpYearList gets dat.Nen only after all subjects of this class are done.
						' So every subject and term of the first qualifying class of a grade also
						' yields a grade-wide row, marked by Kumi "\学年\" and requested with True
						' as the last argument. Later classes of that grade skip these rows.
						If Not tmpYearList.Contains(dat.Nen) Then
							'学年から求める
							tmp_Res =
								prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(
									prmCL_INFO, dat, dat_gaki.Gaki, SCode, DAT_KANTEN.KantenCd, False, True)
							If tmp_Res.BaseTotatuRituEx <> -1 Then
								tmp_ZN_Class_KANTEN = New ZN_CLASS_KANTEN

								tmp_ZN_Class_KANTEN.Nendo = ComShare.GL.clsGlobal.G_Nendo
								tmp_ZN_Class_KANTEN.Nen = dat.Nen
								tmp_ZN_Class_KANTEN.Kumi = "\学年\"
								tmp_ZN_Class_KANTEN.Gaki = dat_gaki.Gaki
								tmp_ZN_Class_KANTEN.SubjectCd = SCode
								tmp_ZN_Class_KANTEN.PKantenCd = DAT_KANTEN.PKantenCd
								tmp_ZN_Class_KANTEN.CKantenCd = DAT_KANTEN.CKantenCd
								tmp_ZN_Class_KANTEN.Totatsu = tmp_Res.BaseTotatuRituEx
								LIST.Add(tmp_ZN_Class_KANTEN)
							End If
						End If
					Next

					' Code 99 requests the subject as a whole. This branch tests TotatuRitu but
					' stores BaseTotatuRituEx, with PKantenCd 0 and CKantenCd 99.
					tmp_Res =
						prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, dat, dat_gaki.Gaki, SCode, 99, False, False)
					If tmp_Res.TotatuRitu <> -1 Then
						Dim tmp_ZN_Class_KANTEN As New ZN_CLASS_KANTEN

						tmp_ZN_Class_KANTEN.Nendo = ComShare.GL.clsGlobal.G_Nendo
						tmp_ZN_Class_KANTEN.Nen = dat.Nen
						tmp_ZN_Class_KANTEN.Kumi = dat.Kumi
						tmp_ZN_Class_KANTEN.Gaki = dat_gaki.Gaki
						tmp_ZN_Class_KANTEN.SubjectCd = SCode
						tmp_ZN_Class_KANTEN.PKantenCd = 0
						tmp_ZN_Class_KANTEN.CKantenCd = 99
						tmp_ZN_Class_KANTEN.Totatsu = tmp_Res.BaseTotatuRituEx
						LIST.Add(tmp_ZN_Class_KANTEN)
					End If

					If Not tmpYearList.Contains(dat.Nen) Then
						'学年から求める
						tmp_Res =
							prmL_JD_TANGEN_KANTEN.TotalClassSubjetKanten(prmCL_INFO, dat, dat_gaki.Gaki, SCode, 99, False, True)
						If tmp_Res.TotatuRitu <> -1 Then
							Dim tmp_ZN_Class_KANTEN As New ZN_CLASS_KANTEN

							tmp_ZN_Class_KANTEN.Nendo = ComShare.GL.clsGlobal.G_Nendo
							tmp_ZN_Class_KANTEN.Nen = dat.Nen
							tmp_ZN_Class_KANTEN.Kumi = "\学年\"
							tmp_ZN_Class_KANTEN.Gaki = dat_gaki.Gaki
							tmp_ZN_Class_KANTEN.SubjectCd = SCode
							tmp_ZN_Class_KANTEN.PKantenCd = 0
							tmp_ZN_Class_KANTEN.CKantenCd = 99
							tmp_ZN_Class_KANTEN.Totatsu = tmp_Res.BaseTotatuRituEx
							LIST.Add(tmp_ZN_Class_KANTEN)
						End If
					End If
				Next
			Next
			tmpYearList.Add(dat.Nen)
			RaiseEvent UpdateProgress()
		Next

	End Sub

	''' <summary>
	''' Returns an empty JD_RESULT when the needed row is absent. For a single kanten the rating
	''' comes from _ZN.GetHyoka on the truncated rate. For 99 it compares the sum of truncated
	''' kanten rates with the summed RitsuA and RitsuB thresholds.
	''' </summary>
	Public Function GetHyoka(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmKumi As String, _
							 ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer) As JD_RESULT

		Dim DAT As New JD_RESULT

		If prmKantenCd <> 99 Then
			Dim tmp_ZN_KANTEN As ZN_CLASS_KANTEN = FindData(prmNendo, prmNen, prmKumi, prmGaki, prmSubjectCd, prmKantenCd)
			If tmp_ZN_KANTEN.Nendo = -1 Then
				Return DAT
			End If
			DAT.TotatuRituEx = tmp_ZN_KANTEN.Totatsu
			DAT.TotatuRitu = CInt(clsUtil.ToRoundDown(DAT.TotatuRituEx, 0))
			DAT.Hyoka = _ZN.GetHyoka(prmNendo, prmNen, prmGaki, prmSubjectCd, prmKantenCd, DAT.TotatuRitu)
		Else
			Dim PList As List(Of TaldeLix.SY_KANTEN)

			' Years before 2020 use FindOldKanten, and the thresholds below are then keyed by
			' CKantenCd; from 2020 they are keyed by PKantenCd.
			If prmNendo < 2020 Then
				PList = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindOldKanten(prmSubjectCd)
			Else
				PList = ComDB.DBGlobal.G_SY.L_SY_KANTEN.GetKantenList(prmSubjectCd, True, True, False)
			End If

			Dim tmpRitsuA As Integer = 0
			Dim tmpRitsuB As Integer = 0
			Dim tmptotal As Integer = 0
			Dim tmpExist As Boolean = False


			For Each DAT_KANTEN As SY_KANTEN In PList
				' Entries with both codes 0 carry no kanten and are left out of the sums.
				If DAT_KANTEN.PKantenCd = 0 AndAlso DAT_KANTEN.CKantenCd = 0 Then
					Continue For
				End If

				' This test reads the global GL.clsGlobal.G_SubjectCd, not prmSubjectCd, when
				' dropping CKantenCd 5 and 6 for 国語.
				If GL.clsGlobal.G_SubjectCd.ToString = InputCharTypeExtend.ToID(CS.clsCst.教科コード.国語) Then
					If DAT_KANTEN.CKantenCd = 5 OrElse
						DAT_KANTEN.CKantenCd = 6 Then
						Continue For
					End If
				End If


				Dim DAT_NEN As ZN_CLASS_KANTEN
				DAT_NEN = FindData(prmNendo, prmNen, prmKumi, prmGaki, prmSubjectCd, DAT_KANTEN.KantenCd)
				If DAT_NEN.Nendo = -1 Then
					Continue For
				End If
				Dim DAT_MASTER As ZN_SAIYOKANTEN
				If prmNendo < 2020 Then
					DAT_MASTER = _ZN.L_ZN_SAIYOKANTEN.FindData(prmNendo, prmNen, prmGaki, prmSubjectCd, DAT_KANTEN.CKantenCd)
				Else
					DAT_MASTER = _ZN.L_ZN_SAIYOKANTEN.FindData(prmNendo, prmNen, prmGaki, prmSubjectCd, DAT_KANTEN.PKantenCd)
				End If
				' For example, three kanten with no threshold rows give RitsuA 240 and RitsuB 180.
				' Rates 85.7, 70.2 and 50.9 then sum to 85+70+50 = 205, which is at least 180 but
				' below 240, so the rating is B.
				If DAT_MASTER.Nendo = -1 Then
					'データがない場合は、80,60で算定する。
					DAT_MASTER.RitsuA = 80
					DAT_MASTER.RitsuB = 60
				End If
				tmpRitsuA += DAT_MASTER.RitsuA
				tmpRitsuB += DAT_MASTER.RitsuB
				tmptotal += CInt(clsUtil.ToRoundDown(DAT_NEN.Totatsu, 0))
				tmpExist = True
			Next

			' The returned rate comes from the stored 99 row itself; if that row is missing, the
			' result stays empty even when kanten rows were summed.
			Dim tmp_ZN_KANTEN As ZN_CLASS_KANTEN = FindData(prmNendo, prmNen, prmKumi, prmGaki, prmSubjectCd, prmKantenCd)
			If tmp_ZN_KANTEN.Nendo = -1 Then
				Return DAT
			End If
			DAT.TotatuRituEx = tmp_ZN_KANTEN.Totatsu
			DAT.TotatuRitu = CInt(clsUtil.ToRoundDown(DAT.TotatuRituEx, 0))

			' If no kanten row was found, Hyoka keeps the default value of a new JD_RESULT.
			If tmpExist Then
				If tmptotal >= tmpRitsuA Then
					DAT.Hyoka = "A"
				ElseIf tmptotal >= tmpRitsuB Then
					DAT.Hyoka = "B"
				Else
					DAT.Hyoka = "C"
				End If
			End If
		End If
		Return DAT
	End Function

End Class
