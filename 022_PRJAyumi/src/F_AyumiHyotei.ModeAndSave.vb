' Copies the evaluation grid's per-subject values into the records held in C_TCN, and picks which
' term a page layout uses. SetTC_AYUMI_HYOTEI and SetTC_SIDO_HYOTEI each walk the grid's data rows
' and read the subject code from the name cell's Tag. Each fetches the stored record for the
' current global term, stamps it with the global teacher, year and term, and sets AutoFlg from the
' two radio buttons. It then copies the grid columns and writes the record back with SetData. Only
' SetTC_AYUMI_HYOTEI also copies the Hyotei4 and Hyotei5 columns, and only as far as Dankai
' allows.
Option Strict Off
Imports FarPoint.Win.Spread
Imports PRJ_TsutiSakusei.mdlDefine
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei.InputData
Imports ComShare
Imports ComShare.clsUtil
Imports ComTeacher

Partial Public Class F_AyumiHyotei
    Inherits ComControl.ComHimaSubFormA

#Region "Enum"
    Enum 起動モード
        通知表 = 0
        指導要録 = 1
        校務連携 = 2
    End Enum

#End Region

#Region "変数"
    '================
    ' メンバー変数 *
    '================

#End Region

    ''' <summary>
    ''' Returns the global term G_Gaki unless the current year's setting for the given page is 学期毎,
    ''' in which case it returns 1. For example, with G_Gaki = 3 and 学習 set to 学期毎 the result is 1,
    ''' otherwise 3. Page values outside the four cases also return G_Gaki.
    ''' </summary>
    Private Function GetSyoshikiGaki(ByVal Page As EnumPage) As Integer
        GetSyoshikiGaki = comShare.GL.clsGlobal.G_Gaki

        Select Case Page
            Case EnumPage.通知表
                If G_Page.Item(comShare.GL.clsGlobal.G_Nen).HYOSHI.Report = EnumReport.学期毎 Then
                    GetSyoshikiGaki = 1
                End If
            Case EnumPage.学習
                If G_Page.Item(comShare.GL.clsGlobal.G_Nen).GAKUSYU.Report = EnumReport.学期毎 Then
                    GetSyoshikiGaki = 1
                End If

            Case EnumPage.生活

                If G_Page.Item(comShare.GL.clsGlobal.G_Nen).SEIKATSU.Report = EnumReport.学期毎 Then
                    GetSyoshikiGaki = 1
                End If
            Case EnumPage.終了所見

                If G_Page.Item(comShare.GL.clsGlobal.G_Nen).SYURYOSYO.Report = EnumReport.学期毎 Then
                    GetSyoshikiGaki = 1
                End If
        End Select



    End Function

    Private Sub SetTC_AYUMI_HYOTEI()

        ' Data rows start just below the title row and run to the last row of the active sheet.
        Dim j As Integer = ROW_HYO_TITLE + 1

        Dim i1 As Integer
        Dim hyotei As TC_AYUMI_HYOTEI

        Dim j1 As Integer = Me.FpSpreadHyo.ActiveSheet.RowCount - 1

        For i1 = j To j1

            ' The Tag text becomes an Integer by implicit conversion under Option Strict Off, so a
            ' Tag that is not numeric throws here.
            Dim SubjectCd As Integer = Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_SubjectNm).Tag.ToString

            ' The record is looked up by the current term and subject code, changed in place, then
            ' stored again by SetData at the end of the loop.
            hyotei = Me.C_TCN.L_TC_AYUMI_HYOTEI.FindData(comShare.GL.clsGlobal.G_Gaki, SubjectCd)

            hyotei.TeacherId = comShare.GL.clsGlobal.G_TeacherId
            hyotei.Nen = comShare.GL.clsGlobal.G_Nen
            hyotei.Gaki = comShare.GL.clsGlobal.G_Gaki
            hyotei.SubjectCd = SubjectCd

            '県が返還する場合   2022/02/01 UPDATE START ---------------------------------------------------------------------------------------------------------
            Select Case True
                ' The first checked button wins; if neither is checked, AutoFlg keeps the value
                ' already held in the loaded record.
                Case Me.rdbHyotei1.Checked
                    hyotei.AutoFlg = 0
                Case Me.rdbHyotei2.Checked
                    hyotei.AutoFlg = 1
            End Select
            '県が返還する場合   2022/02/01 UPDATE E N D ---------------------------------------------------------------------------------------------------------

            '客観的傾向
            hyotei.HyoteiA = clsUtil.gfncNullDefDec(Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_Hyotei3).Text)
            ' The column mapping crosses over: Hyotei3 fills HyoteiA and Hyotei2 fills HyoteiB.
            hyotei.HyoteiB = clsUtil.gfncNullDefDec(Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_Hyotei2).Text)

            'Hyotei4  2009/06/19 START
            If hyotei.Hyotei4 < 0 Then hyotei.Hyotei4 = 0

            'Hyotei5  2009/06/19 START
            If hyotei.Hyotei5 < 0 Then hyotei.Hyotei5 = 0

            ' With Dankai = 3 neither column is read, with 4 only Hyotei4 is read, and with 5 or
            ' more both are read.
            If Dankai >= 4 Then
                hyotei.Hyotei4 = clsUtil.gfncNullDefDec(Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_Hyotei4).Text)
            End If
            If Dankai >= 5 Then
                hyotei.Hyotei5 = clsUtil.gfncNullDefDec(Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_Hyotei5).Text)
            End If

            Me.C_TCN.L_TC_AYUMI_HYOTEI.SetData(hyotei)

        Next

    End Sub

    ''' <summary>
    ''' Follows the same row walk and stamping as SetTC_AYUMI_HYOTEI, but on the L_TC_SIDO_HYOTEI
    ''' list, and it copies only the HyoteiA and HyoteiB columns.
    ''' </summary>
    Private Sub SetTC_SIDO_HYOTEI()

        Dim j As Integer = ROW_HYO_TITLE + 1

        Dim i1 As Integer
        Dim hyotei As TC_SIDO_HYOTEI

        Dim j1 As Integer = Me.FpSpreadHyo.ActiveSheet.RowCount - 1

        For i1 = j To j1

            Dim SubjectCd As Integer = Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_SubjectNm).Tag.ToString

            hyotei = Me.C_TCN.L_TC_SIDO_HYOTEI.FindData(comShare.GL.clsGlobal.G_Gaki, SubjectCd)

            hyotei.TeacherId = comShare.GL.clsGlobal.G_TeacherId
            hyotei.Nen = comShare.GL.clsGlobal.G_Nen
            hyotei.Gaki = comShare.GL.clsGlobal.G_Gaki
            hyotei.SubjectCd = SubjectCd

            '県が返還する場合   2022/02/01 UPDATE START ---------------------------------------------------------------------------------------------------------
            Select Case True
                Case Me.rdbHyotei1.Checked
                    hyotei.AutoFlg = 0
                Case Me.rdbHyotei2.Checked
                    hyotei.AutoFlg = 1
            End Select
            '県が返還する場合   2022/02/01 UPDATE E N D ---------------------------------------------------------------------------------------------------------
            '客観的傾向
            hyotei.HyoteiA = clsUtil.gfncNullDefDec(Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_Hyotei3).Text)
            hyotei.HyoteiB = clsUtil.gfncNullDefDec(Me.FpSpreadHyo.ActiveSheet.Cells(i1, COL_HYO_Hyotei2).Text)

            Me.C_TCN.L_TC_SIDO_HYOTEI.SetData(hyotei)

        Next

    End Sub

End Class
