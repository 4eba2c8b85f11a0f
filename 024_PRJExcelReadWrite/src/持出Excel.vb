' Base for workbooks written out through ComControl.ComExcel. It writes a comma-joined header into
' cell (1,1), a title built from a placeholder format, one banded and bordered row per student of
' a class, a header-area fill and a print date in row 2. OutputJido fills JidoList with each
' student's record and sheet row, so that list is only populated after that call. Layout positions
' come from a HeaderBaseInfo (JidoRow, LastCol).
Imports ComControl.ComSpreadExt
Imports ComShare.clsUtil
Imports ComClass
Imports ComDB
Imports TaldeLix
Imports ComTeacher
Imports ComShare
Imports ComShare.MS

''' <summary>
''' 持出Excelの基本クラス
''' </summary>
''' <remarks></remarks>
Public Class 持出Excel
    Inherits ComControl.ComExcel

    ''' <summary>
    ''' Rebuilt on each OutputJido call; it pairs every JD_BASE of the class with the sheet row it
    ''' was written to.
    ''' </summary>
    Protected JidoList As List(Of JidoInfo)

    ''' <summary>
    ''' Excelヘッダーを作成します。
    ''' </summary>
    ''' <param name="lstData">ヘッダーの列順設定されたリスト</param>
    ''' <remarks></remarks>
    Public Overridable Sub WriteHeader(ByVal lstData As List(Of String))
        With Me
            .SetValue(1, 1, String.Join(",", lstData.ToArray()))
        End With
    End Sub

    ''' <summary>
    ''' Excelタイトルを作成します。Option 1を置換してください。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub OutputTitle(ByVal strFormat As String, ByVal SBJ As SY_SUBJECT, ByVal CL As CL, ByVal prmGaki As Integer, ByVal strOption As String, Optional ByVal intCol As Integer = 7)
        Dim strTitle As String = GetTitleString(strFormat, SBJ, CL, prmGaki, strOption)

        SetValue(2, intCol, strTitle)
        FontStyle(2, intCol) = ComControl.ComExcel.xlFontStyles.Bold
    End Sub

    ''' <summary>
    ''' Excelタイトルを作成します。Option 1を置換してください。
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub OutputTitleEx(ByVal strFormat As String, ByVal SBJ As SY_SUBJECT, ByVal CL As CL, ByVal prmGaki As Integer, ByVal strOption As String)
        Dim strTitle As String

        ' Prepends whatever text cell (2,2) already holds to the built title, where OutputTitle
        ' would overwrite its cell instead.
        strTitle = CellEx(2, 2) + GetTitleString(strFormat, SBJ, CL, prmGaki, strOption)

        SetValue(2, 2, strTitle)
        FontStyle(2, 2) = ComControl.ComExcel.xlFontStyles.Bold
    End Sub

    Private Function GetTitleString(ByVal strFormat As String, ByVal SBJ As SY_SUBJECT, ByVal CL As CL, ByVal prmGaki As Integer, ByVal strOption As String) As String
        If Not SBJ Is Nothing Then
            strFormat = strFormat.Replace("{S}", SBJ.SubjectNm)
        End If
        ' CL is used without a null check, unlike SBJ; e.g. Nen 2 and Kumi "3" give "2 年 3 組".
        strFormat = strFormat.Replace("{C}", CL.D_CL_INFO.Nen.ToString() + " 年 " + CL.D_CL_INFO.Kumi + " 組")

        ' A Gaki value of 9 is written as the whole year; any other value is looked up in
        ' L_SY_GAKI under the current Gakisei.
        If prmGaki = 9 Then
            strFormat = strFormat.Replace("{G}", "年間")
        Else
            strFormat = strFormat.Replace("{G}", DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, prmGaki).NmGaki)
        End If

        ' When strOption is null or empty, the {1} placeholder stays in the title unchanged.
        If Not String.IsNullOrEmpty(strOption) Then
            strFormat = strFormat.Replace("{1}", strOption)
        End If

        Return strFormat
    End Function

    Public Sub OutputJido(ByVal CL As CL, ByVal header As HeaderBaseInfo, ByVal blnMask As Boolean)
        JidoList = New List(Of JidoInfo)
        Dim intCount1 As Integer = 0
        Dim intCount2 As Integer = 0
        Dim J_row As Integer = header.JidoRow


        With Me
            For Each JD As JD_BASE In CL.L_JD_BASE.LIST
                Dim JINF As New JidoInfo
                JINF.DAT = JD
                JINF.Row = J_row

                Dim strName As String = JD.OriginalName
                If blnMask Then
                    strName = clsUtil.JidoNameMasking(strName)
                End If

                .SetValue(J_row, 1, JD.JidoId)
                .SetValue(J_row, 2, JD.MeiboNo)
                .HorizontalAlignment(J_row, 2) = ComControl.ComExcel.xlHorizontalAlignment.HAlgnRight
                .VerticalAlignment(J_row, 2) = ComControl.ComExcel.xlVerticalAlignment.VAlgnCenter
                .SetValue(J_row, 3, strName)
                .HorizontalAlignment(J_row, 3) = ComControl.ComExcel.xlHorizontalAlignment.HAlgnLeft
                .VerticalAlignment(J_row, 3) = ComControl.ComExcel.xlVerticalAlignment.VAlgnCenter

                ' intCount1 cycles to 5, so every fifth student gets a dash-dot-dot underline and
                ' the rest a thin one, grouping rows in fives; intCount2 shades every second row
                ' gray. E.g. for students 1 to 5, rows 2 and 4 are gray and row 5 is dashed below.
                intCount1 += 1
                intCount2 += 1
                If intCount1 = 5 Then
                    .Under(J_row, 2, J_row, header.LastCol, xlBorderLinestyle.SOLID_DASH_DOT_DOT_THIN)
                    intCount1 = 0
                Else
                    .Under(J_row, 2, J_row, header.LastCol, xlBorderLinestyle.SOLID_THIN)
                End If
                If intCount2 = 2 Then
                    .BackColor(J_row, 2, J_row, header.LastCol) = xlColor.DOFF_GRAY
                    intCount2 = 0
                End If

                ' Applied after the gray banding, so a TenFlg of 1 replaces the gray fill with
                ' light green.
                If JD.TenFlg = 1 Then
                    .BackColor(J_row, 2, J_row, header.LastCol) = xlColor.xlLightGreen
                End If

                Me.JidoList.Add(JINF)
                J_row += 1
            Next
            ' Column borders span JidoRow to the last written row; with an empty student list,
            ' J_row - 1 is the row above JidoRow.
            .Left(header.JidoRow, 2, J_row - 1, 2, xlBorderLinestyle.SOLID_DASH_DOT_DOT_THIN)
            .Right(header.JidoRow, 2, J_row - 1, 2, xlBorderLinestyle.SOLID_THIN)
            .Right(header.JidoRow, 3, J_row - 1, 3, xlBorderLinestyle.SOLID_DASH_DOT_DOT_THIN)
            ' Redraws the final student's underline as dash-dot-dot, whatever its place in the
            ' group of five.
            .Under(J_row - 1, 2, J_row - 1, header.LastCol, xlBorderLinestyle.SOLID_DASH_DOT_DOT_THIN)
        End With
    End Sub

    Public Sub SetHeaderBackColor(ByVal header As HeaderBaseInfo, ByVal intRow1 As Integer, ByVal intRow2 As Integer)
        Me.BackColor(intRow1, 2, intRow2, header.LastCol) = xlColor.COL_18_80_GRAY
    End Sub

    Public Sub OutputPrintDate(ByVal header As HeaderBaseInfo, ByVal intPrintCol As Integer, ByVal prmAlignment As AdvanceSoftware.ExcelCreator.HorizontalAlignment)
        Dim intCol As Integer = header.LastCol

        ' The date goes in LastCol unless intPrintCol lies further right; e.g. LastCol 8 and
        ' intPrintCol 10 give column 10.
        If intCol < intPrintCol Then
            intCol = intPrintCol
        End If

        SetValue(2, intCol, "出力日：" + Now.ToString("yyyy/MM/dd"))
        HorizontalAlignment(2, intCol) = prmAlignment
        FontStyle(2, intCol) = ComControl.ComExcel.xlFontStyles.Regular
    End Sub

End Class
''' <summary>
''' Adds LastSumRow and LastKanten to HeaderBaseInfo; the class-and-Gaki constructor passes the
''' fixed code "D04" to the base.
''' </summary>
Public Class HyokaHyoteiHeaderInfo
    Inherits HeaderBaseInfo

    Public Property LastSumRow As Integer
    Public Property LastKanten As Integer

    Sub New(ByVal CL As CL, ByVal prmGaki As Integer)
        MyBase.New("D04", CL, prmGaki)
    End Sub

    Sub New()

    End Sub

    Public Sub ReadHeader(ByVal xls As ComControl.ComExcelEx)
        Dim Header As List(Of String) = MyBase.ReadHeader(xls)

    End Sub

End Class
