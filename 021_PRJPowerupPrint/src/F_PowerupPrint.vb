' Lets a teacher pick a unit and print practice PDFs in one of two modes. In pupil mode
' (FpSpread1), each pupil is matched to a recommended remedial print from their viewpoint grades.
' In print mode (FpSpread2), every step print and remedial print of the unit is listed. Cell Tags
' hold all row state: COL_Sentaku holds "0"/"1", COL_MeiboNo holds the JD_BASE, COL_Osusume holds
' the matched FX_CHIRYO, and COL_Print holds an FX_PDF or FX_CHIRYO. ModuleInitialize loads the
' print catalogues before the unit combo is filled, and each unit change runs ProcSearch to refill
' both grids. OnPrintButton merges the ticked files with iTextSharp and opens the result, while
' InstallPrint copies PDF/PNG files from a source folder or labelled CD-ROM into the folder
' GetFolder reads.
Imports ComDB.DBGlobal
Imports ComSpread.ComSpread
Imports ComControl.ComHimaFormB
Imports ComControl.ComHimaCombobox
Imports System.Runtime.InteropServices
Imports ComClass
Imports ComTangen
Imports TaldeLix
Imports ComTeacher
Imports ComShare.clsUtil
Imports ComShare.CS
Imports ComShare.CS.InputCharTypeExtend
Imports ComShare.GL.Path
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports ComShare.MS
Imports ComShare.MS.clsMsg
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO

''' <summary>
''' Both grids share one set of column constants and keep their state only in cell Tags and the two
''' catalogue fields, so every grid filler must run after the catalogues are loaded.
''' </summary>
Public Class F_PowerupPrint
    Inherits ComControl.ComHimaFormC

#Region "構造体"
    ''' <summary>
    ''' Passed ByRef to the ANSI SHFileOperation entry point, so field order, Pack:=1 and the LPStr
    ''' strings must keep this layout; pFrom and pTo are null-separated lists that end in two nulls.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack:=1, CharSet:=System.Runtime.InteropServices.CharSet.Ansi)> _
    Private Structure SHFILEOPSTRUCT
        Public hWnd As System.IntPtr
        Public wFunc As Integer
        <MarshalAs(UnmanagedType.LPStr)> Public pFrom As String
        <MarshalAs(UnmanagedType.LPStr)> Public pTo As String
        Public fFlags As Short
        Public fAnyOperationsAborted As Boolean
        Public hNameMappings As Integer
        <MarshalAs(UnmanagedType.LPStr)> Public lpszProgressTitle As String
    End Structure
#End Region

#Region "定数"
    ''' <summary>
    ''' InstallPrint writes these as literals: wFunc &amp;H2 is FO_COPY, and fFlags &amp;H210 is
    ''' FOF_NOCONFIRMATION (&amp;H10) plus FOF_NOCONFIRMMKDIR (&amp;H200).
    ''' </summary>
    Private Const FO_COPY As Integer = &H2
    Private Const FOF_NOCONFIRMATION As Integer = &H10
    Private Const FOF_NOCONFIRMMKDIR As Integer = &H200
    Private Const FOF_SIMPLEPROGRESS As Integer = &H100

    ''' <summary>
    ''' Filled once by GetPrintInfo in ModuleInitialize and only read afterwards by SetTangenCombo
    ''' and the grid fillers, so they are Nothing before that call.
    ''' </summary>
    Private L_FX_PDF As LIST_FX_PDF = Nothing
    Private L_FX_CHIRYO As LIST_FX_CHIRYO = Nothing

    ''' <summary>
    ''' Rows 0 to 2 are frozen headers in both grids, and data starts at index 3; the literal 3 used
    ''' in many methods below stands for this same boundary.
    ''' </summary>
    Private Const FIXED_ROWS As Integer = 3
    ''' <summary>
    ''' KantenNameSet stores the SY_KANTEN for each viewpoint as the Tag of this header row in
    ''' COL_Kanten1 and COL_Kanten2, and KantenHyokaSet reads them back to know which grade to fetch
    ''' per column.
    ''' </summary>
    Private Const ROW_Kanten As Integer = 2
    ''' <summary>
    ''' In both grids, this column's Tag is the string "0" or "1" for unticked or ticked, and the
    ''' cell Value is the matching on/off bitmap.
    ''' </summary>
    Private Const COL_Sentaku As Integer = 1
    Private Const COL_MeiboNo As Integer = 2
    Private Const COL_Name As Integer = 3
    Private Const COL_Osusume As Integer = 4
    Private Const COL_Kanten1 As Integer = 5
    Private Const COL_Kanten2 As Integer = 6
    Private Const COL_Sogo As Integer = 7
    ''' <summary>
    ''' Detail column of the pupil grid: clicking it opens the individual preview for that row's
    ''' recommended print.
    ''' </summary>
    Private Const COL_Syosai As Integer = 8

    ''' <summary>
    ''' Print-mode column whose Tag is an FX_PDF or an FX_CHIRYO; it has the same index as
    ''' COL_MeiboNo, which is only used in the pupil grid.
    ''' </summary>
    Private Const COL_Print As Integer = 2
#End Region

#Region "ボタン制御＆キー制御"
    ''' <summary>
    ''' A new subject or term changes which units exist, so the unit list is rebuilt.
    ''' </summary>
    Protected Overrides Sub OnPostSubjectChanged()
        SetTangenCombo()
    End Sub

    Protected Overrides Sub OnPostGakiChanged()
        SetTangenCombo()
    End Sub

    ''' <summary>
    ''' Each unit selection reloads both grids as an initial display, which also clears every tick.
    ''' </summary>
    Private Sub cmbTangen_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTangen.SelectedIndexChanged
        ProcSearch(画面表示理由.初期表示)
    End Sub

    ''' <summary>
    ''' Pupil mode shows the pupil grid and bulk-select button; print mode shows the print grid and
    ''' the PNG preview.
    ''' </summary>
    Private Sub rdbPrint1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPrint1.CheckedChanged
        If rdbPrint1.Checked Then
            FpSpread1.Visible = True
            btnAllSentaku.Visible = True
            FpSpread2.Visible = False
            picImage.Visible = False
        Else
            FpSpread1.Visible = False
            btnAllSentaku.Visible = False
            FpSpread2.Visible = True
            picImage.Visible = True
        End If

        ' While the form is still loading, only visibility changes; afterwards the unit list is
        ' rebuilt because SetTangenCombo filters units differently per mode.
        If _LoadFlag Then Return

        SetTangenCombo()
        ProcSearch(画面表示理由.初期表示)
    End Sub

    ''' <summary>
    ''' Shared by both grids: clicks on frozen header rows, or outside the select and detail
    ''' columns, do nothing.
    ''' </summary>
    Private Sub FpSpread1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FpSpread1.MouseDown, FpSpread2.MouseDown
        Dim cr As FarPoint.Win.Spread.Model.CellRange

        If sender Is FpSpread1 Then
            cr = FpSpread1.GetCellFromPixel(0, 0, e.X, e.Y)
            If cr.Row < FpSpread1_Sheet1.FrozenRowCount Then Exit Sub
        Else
            cr = FpSpread2.GetCellFromPixel(0, 0, e.X, e.Y)
            If cr.Row < FpSpread2_Sheet1.FrozenRowCount Then Exit Sub
        End If
        If cr.Column <> COL_Sentaku AndAlso cr.Column <> COL_Syosai Then Exit Sub
        Dim sp As ComSpread.ComSpread = CType(sender, ComSpread.ComSpread)
        If cr.Column = COL_Sentaku Then

            If sp Is FpSpread1 Then
                ' A pupil row with no recommended print (COL_Osusume Tag Nothing) cannot be
                ' ticked; print-grid rows have no such check.
                If FpSpread1_Sheet1.Cells(cr.Row, COL_Osusume).Tag Is Nothing Then Exit Sub
            End If

            Dim sData As String = CStr(sp.ActiveSheet.Cells(cr.Row, cr.Column).Tag)
            ' Tag "0" turns into "1" with the on image; any other Tag, including "1", goes back to
            ' "0" with the off image.
            If sData = "0" Then
                sp.ActiveSheet.Cells(cr.Row, cr.Column).Value = New Bitmap(My.Resources.P_ONOFF_2)
                sp.ActiveSheet.Cells(cr.Row, cr.Column).Tag = "1"
            Else
                sp.ActiveSheet.Cells(cr.Row, cr.Column).Value = New Bitmap(My.Resources.P_ONOFF_1)
                sp.ActiveSheet.Cells(cr.Row, cr.Column).Tag = "0"
            End If
        Else
            ' The detail preview needs the row's FX_CHIRYO and JD_BASE, so rows without a
            ' recommendation are ignored.
            If FpSpread1_Sheet1.Cells(cr.Row, COL_Osusume).Tag Is Nothing Then Exit Sub
            Using wf As New F_KobetuPreview
                wf.P_ClassNm = cmbClass.Text
                wf.P_Chiryo = CType(FpSpread1_Sheet1.Cells(cr.Row, COL_Osusume).Tag, FX_CHIRYO)
                wf.P_Jido = CType(FpSpread1_Sheet1.Cells(cr.Row, COL_MeiboNo).Tag, JD_BASE)
                wf.P_Folder = GetFolder()
                wf.ShowDialog()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Cancelling selections that start in rows 0 to 2 keeps the current cell in the data rows, so
    ''' Preview and the click handling only see data rows.
    ''' </summary>
    Private Sub FpSpread_SelectionChanging(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangingEventArgs) Handles FpSpread1.SelectionChanging, FpSpread2.SelectionChanging
        If e.CurrentRow < 3 Then
            e.Cancel = True
        End If
    End Sub

    Private Sub FpSpread2_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread2.SelectionChanged
        Preview()
    End Sub

    ''' <summary>
    ''' The ten-key button is relabelled as the install button in ModuleInitialize. When the install
    ''' does not finish, focus returns to the visible grid; when it does, the grids reload so they
    ''' read the folder that was just filled.
    ''' </summary>
    Protected Overrides Sub OnTenkeyButton()
        If Not InstallPrint(G_SY) Then
            If rdbPrint1.Checked Then
                FpSpread1.Focus()
            Else
                FpSpread2.Focus()
            End If
        Else
            ProcSearch(画面表示理由.初期表示)
        End If
    End Sub
#End Region

#Region "一括選択"
    Private Sub btnAllSentaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSentaku.Click
        ' Builds a list of distinct recommended prints across pupils. For 国語 and 算数, two rows
        ' count as the same when ChiryoNm and Hyoka match; for other subjects, ChiryoNm and SHyoka
        ' are compared. For example, three pupils sharing one ChiryoNm and Hyoka add one entry.
        Dim list As New List(Of FX_CHIRYO)

        For row As Integer = FpSpread1_Sheet1.FrozenRowCount To FpSpread1_Sheet1.RowCount - 1
            If FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag Is Nothing Then Continue For
            Dim chiryo As FX_CHIRYO = CType(FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag, FX_CHIRYO)
            Dim chkF As Boolean = False

            For Each c As FX_CHIRYO In list
                If G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) OrElse _
                            G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.算数) Then
                    If c.ChiryoNm = chiryo.ChiryoNm AndAlso c.Hyoka = chiryo.Hyoka Then
                        chkF = True
                        Exit For
                    End If
                Else
                    If c.ChiryoNm = chiryo.ChiryoNm AndAlso c.SHyoka = chiryo.SHyoka Then
                        chkF = True
                        Exit For
                    End If
                End If
            Next
            If Not chkF Then
                list.Add(chiryo)
            End If
        Next

        ' With no recommendations in the grid there is nothing to choose, so no dialog opens.
        If list.Count = 0 Then
            Return
        End If

        Using wf As New F_Sentaku
            wf.P_CHIRYO = list

            ' On OK, every row that has a recommendation is ticked or unticked by the dialog's
            ' answer for its FX_CHIRYO, replacing any ticks made by hand; rows without a
            ' recommendation are left as they are.
            If wf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                For row As Integer = FpSpread1_Sheet1.FrozenRowCount To FpSpread1_Sheet1.RowCount - 1
                    If FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag Is Nothing Then Continue For
                    Dim chiryo As FX_CHIRYO = CType(FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag, FX_CHIRYO)

                    If wf(chiryo) Then
                        FpSpread1_Sheet1.Cells(row, COL_Sentaku).Value = New Bitmap(My.Resources.P_ONOFF_2)
                        FpSpread1_Sheet1.Cells(row, COL_Sentaku).Tag = "1"
                    Else
                        FpSpread1_Sheet1.Cells(row, COL_Sentaku).Value = New Bitmap(My.Resources.P_ONOFF_1)
                        FpSpread1_Sheet1.Cells(row, COL_Sentaku).Tag = "0"
                    End If
                Next
            End If
        End Using
    End Sub
#End Region

#Region "プリント"
    ''' <summary>
    ''' Counts what is ticked, asks for print conditions, collects file paths in order, merges them
    ''' into one PDF, stamps pupil labels in pupil mode, then opens the result.
    ''' </summary>
    Protected Overrides Sub OnPrintButton()
        Dim flg As Boolean = False
        ' First pass: flg records whether anything is ticked, and cnt sums the List2 file counts
        ' of the ticked rows.
        Dim cnt As Integer = 0

        If rdbPrint1.Checked Then
            For row As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
                ' Tag.ToString relies on SpreadSet1/SpreadSet2 and KantenHyokaSet having set every
                ' data row's select Tag to "0" or "1".
                If FpSpread1_Sheet1.Cells(row, COL_Sentaku).Tag.ToString = "1" Then
                    Dim c As FX_CHIRYO = CType(FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag, FX_CHIRYO)
                    cnt += c.List2.Count
                    flg = True
                End If
            Next
        Else
            For row As Integer = FIXED_ROWS To FpSpread2_Sheet1.RowCount - 1
                If FpSpread2_Sheet1.Cells(row, COL_Sentaku).Tag.ToString = "1" Then
                    If TypeOf FpSpread2_Sheet1.Cells(row, COL_Print).Tag Is FX_PDF Then
                        Dim c As FX_PDF = CType(FpSpread2_Sheet1.Cells(row, COL_Print).Tag, FX_PDF)
                        cnt += c.List2.Count
                    Else
                        Dim c As FX_CHIRYO = CType(FpSpread2_Sheet1.Cells(row, COL_Print).Tag, FX_CHIRYO)
                        cnt += c.List2.Count
                    End If
                    flg = True
                End If
            Next
        End If

        If Not flg Then
            clsMsg.ShowMessage(Me, メッセージID._365)

            If rdbPrint1.Checked Then
                FpSpread1.Focus()
            Else
                FpSpread2.Focus()
            End If
            Exit Sub
        End If

        Using wf As New F_PowerupPrintWhere
            ' When no ticked item has any List2 file, the dialog's PrintTeacher option is turned
            ' off before it is shown.
            If cnt = 0 Then
                wf.PrintTeacher = False
            End If

            ' Cancelling here returns before any file is created.
            If wf.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

            ' Parallel lists that share one index: lstType holds PDF paths, while lstName and
            ' lstNo hold the label and SyusekiNo of the pupil owning that path; print mode fills
            ' only lstType.
            Dim lstType As New List(Of String)
            Dim lstName As New List(Of String)
            Dim lstNo As New List(Of Integer)

            If rdbPrint1.Checked Then
                For row As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
                    If FpSpread1_Sheet1.Cells(row, COL_Sentaku).Tag.ToString = "1" Then
                        Dim c As FX_CHIRYO = CType(FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag, FX_CHIRYO)
                        Dim j As JD_BASE = CType(FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag, JD_BASE)

                        ' PrintJido selects the List1 files of each ticked row, otherwise its
                        ' List2 files; the pupil's label is repeated once per file.
                        If wf.PrintJido Then
                            For Each p2 As String In c.List1
                                lstType.Add(p2)
                                lstName.Add("番　" & j.Name)
                                lstNo.Add(j.SyusekiNo)
                            Next
                        Else
                            For Each p2 As String In c.List2
                                lstType.Add(p2)
                                lstName.Add("番　" & j.Name)
                                lstNo.Add(j.SyusekiNo)
                            Next
                        End If
                    End If
                Next
            Else
                For row As Integer = FIXED_ROWS To FpSpread2_Sheet1.RowCount - 1
                    If FpSpread2_Sheet1.Cells(row, COL_Sentaku).Tag.ToString = "1" Then
                        ' Print-mode rows may hold either tag type, so the type check picks the
                        ' cast; both expose List1 and List2.
                        If TypeOf FpSpread2_Sheet1.Cells(row, COL_Print).Tag Is FX_PDF Then
                            Dim c As FX_PDF = CType(FpSpread2_Sheet1.Cells(row, COL_Print).Tag, FX_PDF)

                            If wf.PrintJido Then
                                For Each p1 As String In c.List1
                                    lstType.Add(p1)
                                Next
                            Else
                                For Each p2 As String In c.List2
                                    lstType.Add(p2)
                                Next
                            End If
                        Else
                            Dim c As FX_CHIRYO = CType(FpSpread2_Sheet1.Cells(row, COL_Print).Tag, FX_CHIRYO)

                            If wf.PrintJido Then
                                For Each p1 As String In c.List1
                                    lstType.Add(p1)
                                Next
                            Else
                                For Each p2 As String In c.List2
                                    lstType.Add(p2)
                                Next
                            End If
                        End If
                    End If
                Next
            End If

            ' Ticked rows whose chosen list is empty add nothing, so the run can still end with no
            ' files; the message names what to select in each mode.
            If lstType.Count = 0 Then
                If rdbPrint1.Checked Then
                    clsMsg.ShowMessage(Me, メッセージID._4, "印刷する児童")
                    FpSpread1.Focus()
                Else
                    clsMsg.ShowMessage(Me, メッセージID._4, "印刷するプリント")
                    FpSpread2.Focus()
                End If
                Exit Sub
            End If

            Dim cc As TC_TANGEN = CType(cmbTangen.SelectedItem, TC_TANGEN)
            ' sOutput is a per-teacher work file that is overwritten on every run and deleted at
            ' the end. sCopy is the unit name plus a MMddHHmmss stamp, for example "0315142530",
            ' so outputs differ from second to second.
            Dim sOutput As String = Path.Combine(P_TemporaryPath, G_TeacherId & "_WORK.PDF")
            Dim sCopy As String = Path.Combine(P_TemporaryPath, cc.TangenNm & Now.ToString("MMddHHmmss") & ".PDF")
            Dim lstNo2 As New List(Of String)
            Dim lstNo3 As New List(Of Integer)

            Dim doc As New Document
            ' PdfCopy appends every page of each source file, in lstType order, into sOutput.
            Dim copy As New PdfCopy(doc, New FileStream(sOutput, FileMode.Create))
            doc.Open()

            ' Labels are added once per page, not once per file, so page n of the merged file
            ' matches index n-1 when stamping. For example, pupil A's 2-page file followed by
            ' pupil B's 1-page file gives [A, A, B].
            For i As Integer = 0 To lstType.Count - 1
                Dim r As Object = New PdfReader(lstType.Item(i))

                ' PdfReader page numbers start at 1.
                For page As Integer = 1 To r.NumberOfPages
                    Dim importedPage As PdfImportedPage = copy.GetImportedPage(r, page)

                    If rdbPrint1.Checked Then
                        lstNo2.Add(lstName(i))
                        lstNo3.Add(lstNo(i))
                    End If
                    copy.AddPage(importedPage)
                Next
                r.Close()
            Next
            copy.Close()
            doc.Close()

            ' Only pupil mode needs names on the pages, so only it re-reads the merged file and
            ' stamps it into sCopy; print mode copies the file unchanged.
            If rdbPrint1.Checked Then
                ' 個人の場合
                Dim rr As Object = New PdfReader(sOutput)
                Dim stamper As Object = New PdfStamper(rr, New FileStream(sCopy, FileMode.Create))

                ' Fonts are loaded from the Windows fonts folder, trying Meiryo Bold first and
                ' falling back to MS Gothic when creating it throws. 国語 gets a vertical font for
                ' the name and a horizontal one for the number; other subjects use one horizontal
                ' font.
                Dim windir As String = Environment.GetEnvironmentVariable("windir")
                Dim ci As BaseFont
                Dim ci2 As BaseFont = Nothing

                With stamper
                    '"Identity-H"　横　"Identity-V"　縦
                    Try
                        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) Then
                            ci = BaseFont.CreateFont(windir & "\fonts\meiryob.ttc,0", "Identity-V", False)
                            ci2 = BaseFont.CreateFont(windir & "\fonts\meiryob.ttc,0", "Identity-H", False)
                        Else
                            ci = BaseFont.CreateFont(windir & "\fonts\meiryob.ttc,0", "Identity-H", False)
                        End If
                    Catch ex As Exception
                        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) Then
                            ci = BaseFont.CreateFont(windir & "\fonts\msgothic.ttc,0", "Identity-V", False)
                            ci2 = BaseFont.CreateFont(windir & "\fonts\msgothic.ttc,0", "Identity-H", False)
                        Else
                            ci = BaseFont.CreateFont(windir & "\fonts\msgothic.ttc,0", "Identity-H", False)
                        End If
                    End Try

                    ' Margins are converted from millimetres to points (72 per inch): 10 mm is
                    ' about 28.35 pt and 7 mm about 19.84 pt.
                    Dim PAGE_LEFT As Single = (10 / 25.4) * 72
                    Dim PAGE_TOP As Single = (7 / 25.4) * 72

                    For i As Integer = 1 To rr.NumberOfPages
                        Dim hei As Single = rr.GetPageSize(i).Height
                        Dim wi As Single = rr.GetPageSize(i).Width
                        ' Text goes on the under-content layer, so it is drawn beneath the page's
                        ' existing content.
                        Dim u As PdfContentByte = .GetUnderContent(i)
                        u.BeginText()
                        u.SetFontAndSize(ci, 12)

                        If G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) Then
                            ' For 国語, the name runs vertically from x = PAGE_LEFT, and a is its
                            ' length times the 12 pt size plus the margin. For a 6-character
                            ' label, a = 72 + 28.35 = 100.35. The seat number is drawn
                            ' horizontally centred at the same x, 4 pt above a.
                            Dim a As Single = (lstNo2(i - 1).Length * 12) + PAGE_LEFT
                            u.ShowTextAligned(6, lstNo2(i - 1), PAGE_LEFT, a, 0)

                            u.SetFontAndSize(ci2, 12)
                            u.ShowTextAligned(PdfContentByte.ALIGN_CENTER, CStr(lstNo3(i - 1)), PAGE_LEFT, a + 4, 0)
                        Else
                            ' In PDF user space, y counts up from the bottom edge, so number plus
                            ' label sits right-aligned 28.35 pt from the right edge and 19.84 pt
                            ' above the bottom.
                            u.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, lstNo3(i - 1) & lstNo2(i - 1), wi - PAGE_LEFT, PAGE_TOP, 0)
                        End If

                        u.EndText()
                    Next
                    ' Closing the stamper writes sCopy; the reader over sOutput is closed only
                    ' afterwards, because the stamper reads from it.
                    .Close()
                End With
                rr.Close()
            Else
                ' 科目、PDF別の場合
                File.Copy(sOutput, sCopy, True)
            End If

            ' Only sCopy remains, and Process.Start opens it with the application associated with
            ' .PDF files.
            File.Delete(sOutput)

            Dim prc As Process = Process.Start(sCopy)
        End Using
    End Sub
#End Region

#Region "画面制御"
    ''' <summary>
    ''' The catalogues must be loaded before SetTangenCombo, which filters units through them. The
    ''' form starts in pupil mode with the print grid and preview hidden.
    ''' </summary>
    Protected Overrides Sub ModuleInitialize()
        GetPrintInfo()
        SetTangenCombo()

        btnTenkey.ImageName = "B_プリントのインストール"
        FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread1.InterfaceRenderer = Nothing
        FpSpread2.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        FpSpread2.InterfaceRenderer = Nothing

        FpSpread2.Visible = False
        picImage.Visible = False
    End Sub

    ''' <summary>
    ''' The reason decides how much is rebuilt. 初期表示 and 再表示 refresh the viewpoint headers; 初期表示 and
    ''' 更新後 resize the pupil grid and refill the pupils. Every reason rebuilds the print grid, the
    ''' grades with their recommendations, and the print names.
    ''' </summary>
    Protected Overrides Sub ProcSearch(ByVal Reason As 画面表示理由, ByVal ParamArray params() As Object)
        If Reason = 画面表示理由.初期表示 OrElse Reason = 画面表示理由.再表示 Then
            KantenNameSet()
        End If
        If Reason = 画面表示理由.初期表示 OrElse Reason = 画面表示理由.更新後 Then
            SpreadSet1()
            JidoSet()
        End If
        SpreadSet2()
        KantenHyokaSet()
        PrintNameSet()

        ' Image.FromFile keeps the image file open until the image is disposed, so the old preview
        ' is disposed before being dropped.
        If Not picImage.Image Is Nothing Then
            picImage.Image.Dispose()
        End If
        picImage.Image = Nothing

        ' Without a selected unit, both grids are disabled, since none of their rows can be
        ' filled.
        If Not cmbTangen.SelectedItem Is Nothing Then
            FpSpread1.Enabled = True
            FpSpread2.Enabled = True
        Else
            FpSpread1.Enabled = False
            FpSpread2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The database is connected only while the two catalogues are read, and the Finally
    ''' disconnects even when loading throws.
    ''' </summary>
    Private Sub GetPrintInfo()
        Try
            G_DB.Connect(P_FixPass, False)

            L_FX_PDF = New LIST_FX_PDF(G_DB)
            L_FX_CHIRYO = New LIST_FX_CHIRYO(G_DB)
        Finally
            G_DB.DisConnect(True)
        End Try
    End Sub

    ''' <summary>
    ''' Units come from C_TCN for the current term and subject. Pupil mode keeps units with at least
    ''' one FX_CHIRYO; print mode keeps units with an FX_PDF for G_Nendo or any FX_CHIRYO.
    ''' </summary>
    Private Sub SetTangenCombo()
        Dim l As List(Of TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
        cmbTangen.Items.Clear()

        For Each t As TC_TANGEN In l
            If rdbPrint1.Checked Then
                Dim c As List(Of FX_CHIRYO) = L_FX_CHIRYO.FindList(t.TangenCd)
                If c.Count = 0 Then
                    Continue For
                End If
            Else
                Dim a As List(Of FX_PDF) = L_FX_PDF.FindList(G_Nendo, t.TangenCd)
                Dim b As List(Of FX_CHIRYO) = L_FX_CHIRYO.FindList(t.TangenCd)
                If a.Count = 0 AndAlso b.Count = 0 Then
                    Continue For
                End If
            End If

            cmbTangen.Items.Add(t)
        Next
    End Sub

    ''' <summary>
    ''' Writes one row per JD_BASE from FIXED_ROWS on, in list order; this relies on SpreadSet1
    ''' having sized the grid to the same list's count.
    ''' </summary>
    Private Sub JidoSet()
        Dim row As Integer = FIXED_ROWS

        For Each cls As JD_BASE In C_CL.L_JD_BASE.LIST
            FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag = cls
            FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Value = cls.MeiboNo
            FpSpread1_Sheet1.Cells(row, COL_Name).Value = cls.Name
            row += 1
        Next
    End Sub

    ''' <summary>
    ''' Resets every data row first (grades and recommendation cleared, unticked, recommendation Tag
    ''' dropped), so a row with no match stays unselectable. Then, for the selected unit, it fetches
    ''' each pupil's viewpoint and unit grades and picks a recommended print.
    ''' </summary>
    Private Sub KantenHyokaSet()
        FpSpread1_Sheet1.Cells(3, COL_Osusume, FpSpread1_Sheet1.RowCount - 1, COL_Sogo).Value = String.Empty
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).Value = New Bitmap(My.Resources.P_ONOFF_1)
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).Tag = "0"
        FpSpread1_Sheet1.Cells(3, COL_Osusume, FpSpread1_Sheet1.RowCount - 1, COL_Osusume).Tag = Nothing
        Dim cc As TC_TANGEN = CType(cmbTangen.SelectedItem, TC_TANGEN)

        If cc Is Nothing Then Exit Sub

        For row As Integer = 3 To FpSpread1_Sheet1.RowCount - 1
            Dim j As JD_BASE = CType(FpSpread1_Sheet1.Cells(row, COL_MeiboNo).Tag, JD_BASE)
            Dim H1 As String = String.Empty
            Dim H2 As String = String.Empty

            ' Walks COL_Kanten1 and COL_Kanten2, and H1 joins the non-empty grades in column
            ' order. For example, "A" and "B" give "AB"; an empty grade and "C" give "C".
            For kanten As Integer = COL_Kanten1 To COL_Kanten2
                Dim sk As SY_KANTEN = CType(FpSpread1_Sheet1.Cells(ROW_Kanten, kanten).Tag, SY_KANTEN)
                If sk Is Nothing Then
                    FpSpread1_Sheet1.Cells(row, kanten).Value = String.Empty
                    Continue For
                End If
                Dim o As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetKantenInfo(C_CL, j.JidoId, G_Gaki, G_SubjectCd, cc.TangenCd, sk.KantenCd)
                FpSpread1_Sheet1.Cells(row, kanten).Value = o.Hyoka

                If Not String.IsNullOrEmpty(o.Hyoka) Then
                    H1 &= o.Hyoka
                End If
            Next

            Dim ot As JD_RESULT = C_CL.L_JD_TANGEN_KANTEN.GetTangenInfo(C_CL, j.JidoId, G_Gaki, G_SubjectCd, cc.TangenCd)
            FpSpread1_Sheet1.Cells(row, COL_Sogo).Value = ot.Hyoka

            H2 = ot.Hyoka

            ' 国語 and 算数 choose the print by the joined viewpoint grades H1 (second argument 1);
            ' other subjects use the unit grade H2 (argument 0). An empty key skips the row, and
            ' an empty TangenCd in the result means no match.
            If G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.国語) OrElse
                    G_SubjectCd.ToString = InputCharTypeExtend.ToID(教科コード.算数) Then
                If String.IsNullOrEmpty(H1) Then
                    Continue For
                End If
                Dim chiryo As FX_CHIRYO = L_FX_CHIRYO.Pickup(cc.TangenCd, 1, H1, GetFolder())
                If Not String.IsNullOrEmpty(chiryo.TangenCd) Then
                    Dim sPdf1 As String = Path.Combine(GetFolder(), chiryo.Pdf1)
                    Dim sPdf2 As String = Path.Combine(GetFolder(), chiryo.Pdf2)

                    FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag = chiryo
                    FpSpread1_Sheet1.Cells(row, COL_Osusume).Value = chiryo.ChiryoNm
                End If
            Else
                If String.IsNullOrEmpty(H2) Then
                    Continue For
                End If
                Dim chiryo As FX_CHIRYO = L_FX_CHIRYO.Pickup(cc.TangenCd, 0, H2, GetFolder())
                If Not String.IsNullOrEmpty(chiryo.TangenCd) Then
                    Dim sPdf1 As String = Path.Combine(GetFolder(), chiryo.Pdf1)
                    Dim sPdf2 As String = Path.Combine(GetFolder(), chiryo.Pdf2)

                    FpSpread1_Sheet1.Cells(row, COL_Osusume).Tag = chiryo
                    FpSpread1_Sheet1.Cells(row, COL_Osusume).Value = chiryo.ChiryoNm
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills COL_Print from FIXED_ROWS: first the FX_PDF entries, labelled by MondaiKbn 1, 2 or 3
    ''' (any other value leaves the label empty), then the FX_CHIRYO entries by ChiryoNm. It uses
    ''' the same Pickup calls that SpreadSet2 used to size the grid.
    ''' </summary>
    Private Sub PrintNameSet()
        Dim cc As TC_TANGEN = CType(cmbTangen.SelectedItem, TC_TANGEN)

        If cc Is Nothing Then Exit Sub

        Dim lst1 As List(Of FX_PDF) = L_FX_PDF.Pickup(cc.TangenCd, GetFolder())
        Dim row As Integer = FIXED_ROWS

        For Each p As FX_PDF In lst1
            Dim sk As String = String.Empty

            Select Case p.MondaiKbn
                Case 1
                    sk = "STEP1"
                Case 2
                    sk = "STEP2"
                Case 3
                    sk = "にゅうもん"
            End Select
            FpSpread2_Sheet1.Cells(row, COL_Print).Tag = p
            FpSpread2_Sheet1.Cells(row, COL_Print).Value = sk
            row += 1
        Next

        Dim lst2 As List(Of FX_CHIRYO) = L_FX_CHIRYO.Pickup(cc.TangenCd, GetFolder())

        For Each c As FX_CHIRYO In lst2
            FpSpread2_Sheet1.Cells(row, COL_Print).Tag = c
            FpSpread2_Sheet1.Cells(row, COL_Print).Value = c.ChiryoNm
            row += 1
        Next
    End Sub

    ''' <summary>
    ''' Puts the 知技 and 思判表 viewpoints of the current subject into header row 2, keeping the
    ''' SY_KANTEN as Tag for KantenHyokaSet and showing its short name.
    ''' </summary>
    Private Sub KantenNameSet()
        Dim col As Integer = COL_Kanten1
        Dim k() As Integer = {GetKanten(clsCst.C_知技, 0), GetKanten(clsCst.C_思判表, 0)}

        For Each kan As Integer In k
            Dim sk As SY_KANTEN = G_SY.L_SY_KANTEN.FindData(G_SubjectCd, kan)
            FpSpread1_Sheet1.Cells(ROW_Kanten, col).Tag = sk
            FpSpread1_Sheet1.Cells(ROW_Kanten, col).Value = sk.KantenRkNm
            col += 1
        Next
    End Sub
#End Region

#Region "スプレッド制御1"
    ''' <summary>
    ''' Sizes the grid to the pupil count plus three header rows and styles the data columns. The
    ''' select and detail image cells are locked; their clicks are handled in FpSpread1_MouseDown.
    ''' </summary>
    Private Sub SpreadSet1()

        FpSpread1_Sheet1.RowCount = C_CL.L_JD_BASE.LIST.Count + FIXED_ROWS
        FpSpread1_Sheet1.FrozenRowCount = FIXED_ROWS

        FpSpread1_Sheet1.Rows(3, FpSpread1_Sheet1.RowCount - 1).Height = 30

        FpSpread1_Sheet1.AlternatingRows(1).BackColor = Color.FromArgb(&HFF, &HF7, &HF7, &HF0)

        FpSpread1.CustomCellSetText( _
                     3, COL_MeiboNo, FpSpread1_Sheet1.RowCount - 1, COL_MeiboNo, _
                     FarPoint.Win.Spread.CellHorizontalAlignment.Right, _
                     FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                     FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                     "メイリオ", 10, FontStyle.Bold, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(3, COL_MeiboNo, FpSpread1_Sheet1.RowCount - 1, COL_MeiboNo).ForeColor = Color.FromArgb(&HFF, 110, 90, 75)

        FpSpread1.CustomCellSetText( _
                     3, COL_Name, FpSpread1_Sheet1.RowCount - 1, COL_Name, _
                     FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                     FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                     FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                     "メイリオ", 12, FontStyle.Bold, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(3, COL_Name, FpSpread1_Sheet1.RowCount - 1, COL_Name).ForeColor = Color.FromArgb(&HFF, 110, 90, 75)

        FpSpread1.CustomCellSetText( _
                     3, COL_Osusume, FpSpread1_Sheet1.RowCount - 1, COL_Osusume, _
                     FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                     FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                     FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                     "メイリオ", 12, FontStyle.Bold, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(3, COL_Osusume, FpSpread1_Sheet1.RowCount - 1, COL_Osusume).ForeColor = Color.FromArgb(&HFF, 110, 90, 75)

        FpSpread1.CustomCellSetText( _
                     3, COL_Kanten1, FpSpread1_Sheet1.RowCount - 1, COL_Sogo, _
                     FarPoint.Win.Spread.CellHorizontalAlignment.Center, _
                     FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                     FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                     "メイリオ", 10, FontStyle.Bold, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread1_Sheet1.Cells(3, COL_Kanten1, FpSpread1_Sheet1.RowCount - 1, COL_Sogo).ForeColor = _
                        Color.FromArgb(&HFF, 145, 120, 85)

        Dim c1 As New FarPoint.Win.Spread.CellType.ImageCellType
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).CellType = c1
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).Value = New Bitmap(My.Resources.P_ONOFF_1)
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).Locked = True
        FpSpread1_Sheet1.Cells(3, COL_Sentaku, FpSpread1_Sheet1.RowCount - 1, COL_Sentaku).Tag = "0"

        FpSpread1_Sheet1.Cells(3, COL_Syosai, FpSpread1_Sheet1.RowCount - 1, COL_Syosai).CellType = c1
        FpSpread1_Sheet1.Cells(3, COL_Syosai, FpSpread1_Sheet1.RowCount - 1, COL_Syosai).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread1_Sheet1.Cells(3, COL_Syosai, FpSpread1_Sheet1.RowCount - 1, COL_Syosai).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FpSpread1_Sheet1.Cells(3, COL_Syosai, FpSpread1_Sheet1.RowCount - 1, COL_Syosai).Value = New Bitmap(My.Resources.B_詳細_1)
        FpSpread1_Sheet1.Cells(3, COL_Syosai, FpSpread1_Sheet1.RowCount - 1, COL_Syosai).Locked = True

        For r As Integer = FIXED_ROWS To FpSpread1_Sheet1.RowCount - 1
            ' Counts data rows from 1: row 3 gives (0+1) Mod 2 = 1 and takes the Else colour, row
            ' 4 gives 0 and takes the first.
            If (((r - FIXED_ROWS) + 1) Mod 2) = 0 Then
                FpSpread1_Sheet1.Cells(r, COL_Syosai).BackColor = Color.FromArgb(&HFF, &HFF, &HFA, &HEB)
            Else
                FpSpread1_Sheet1.Cells(r, COL_Syosai).BackColor = Color.FromArgb(&HFF, &HF5, &HF0, &HDC)
            End If
        Next

        Dim sr As Integer = FpSpread1_Sheet1.RowCount - 1
        Dim sc As Integer = FpSpread1_Sheet1.ColumnCount - 1
        ' Draws cell borders from row 1, column 1 to the last row and column.
        FpSpread1.CustomCellSetLineOnly(1, 1, sr, sc, Color.FromArgb(&HFF, 210, 200, 180), 1, True, True, True, True)

    End Sub
#End Region

#Region "スプレッド制御2"
    ''' <summary>
    ''' Row count is the unit's FX_PDF plus FX_CHIRYO entries plus the 3 header rows. With no unit,
    ''' only the headers remain and styling is skipped.
    ''' </summary>
    Private Sub SpreadSet2()
        Dim cc As TC_TANGEN = CType(cmbTangen.SelectedItem, TC_TANGEN)
        Dim row As Object = 0

        If Not cc Is Nothing Then
            Dim lst1 As List(Of FX_PDF) = L_FX_PDF.Pickup(cc.TangenCd, GetFolder())
            Dim lst2 As List(Of FX_CHIRYO) = L_FX_CHIRYO.Pickup(cc.TangenCd, GetFolder())

            row = lst1.Count + lst2.Count
        End If

        FpSpread2_Sheet1.RowCount = row + 3
        FpSpread2_Sheet1.FrozenRowCount = 3

        ' Zero entries leave only the header rows, so there are no data cells to style.
        If row = 0 Then Exit Sub

        FpSpread2_Sheet1.Rows(3, FpSpread2_Sheet1.RowCount - 1).Height = 30
        FpSpread2_Sheet1.AlternatingRows(1).BackColor = Color.FromArgb(&HFF, &HF7, &HF7, &HF0)

        FpSpread2.CustomCellSetText( _
                     3, COL_Print, FpSpread2_Sheet1.RowCount - 1, COL_Print, _
                     FarPoint.Win.Spread.CellHorizontalAlignment.Left, _
                     FarPoint.Win.Spread.CellVerticalAlignment.Center, _
                     FarPoint.Win.TextOrientation.TextHorizontal, False, False, _
                     "メイリオ", 12, FontStyle.Bold, System.Windows.Forms.ImeMode.Disable, True, False)

        FpSpread2_Sheet1.Cells(3, COL_Print, FpSpread2_Sheet1.RowCount - 1, COL_Print).ForeColor = Color.FromArgb(&HFF, 110, 90, 75)

        Dim c1 As New FarPoint.Win.Spread.CellType.ImageCellType
        FpSpread2_Sheet1.Cells(3, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).CellType = c1
        FpSpread2_Sheet1.Cells(3, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread2_Sheet1.Cells(3, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FpSpread2_Sheet1.Cells(3, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).Value = New Bitmap(My.Resources.P_ONOFF_1)
        FpSpread2_Sheet1.Cells(3, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).Locked = True
        FpSpread2_Sheet1.Cells(3, COL_Sentaku, FpSpread2_Sheet1.RowCount - 1, COL_Sentaku).Tag = "0"

        Dim sr2 As Integer = FpSpread2_Sheet1.RowCount - 1
        Dim sc2 As Integer = FpSpread2_Sheet1.ColumnCount - 1
        FpSpread2.CustomCellSetLineOnly(1, 1, sr2, sc2, Color.FromArgb(&HFF, 210, 200, 180), 1, True, True, True, True)

    End Sub
#End Region

#Region "プレビュー"
    ''' <summary>
    ''' Shows a PNG for the first selected row. For each List1 path in order, it looks in
    ''' GetFolder() for a file with the same base name and .png. For example, "x\abc.pdf" is looked
    ''' up as folder\abc.png, and the first that exists is shown.
    ''' </summary>
    Private Sub Preview()
        Dim cr As FarPoint.Win.Spread.Model.CellRange = FpSpread2_Sheet1.GetSelection(0)

        ' No selection or a header-row selection clears the preview.
        If cr Is Nothing Then
            If Not picImage.Image Is Nothing Then
                picImage.Image.Dispose()
            End If

            picImage.Image = Nothing
            Exit Sub
        End If
        If cr.Row < 3 Then
            If Not picImage.Image Is Nothing Then
                picImage.Image.Dispose()
            End If

            picImage.Image = Nothing
            Exit Sub
        End If

        Dim dir As String = GetFolder()
        Dim sName As String = String.Empty
        Dim flg As Boolean = False

        If TypeOf FpSpread2_Sheet1.Cells(cr.Row, COL_Print).Tag Is FX_PDF Then
            Dim pdf As FX_PDF = CType(FpSpread2_Sheet1.Cells(cr.Row, COL_Print).Tag, FX_PDF)

            For Each p As String In pdf.List1
                sName = Path.Combine(dir, Path.GetFileNameWithoutExtension(p)) & ".png"

                If File.Exists(sName) Then
                    flg = True
                    Exit For
                End If
            Next
        Else
            Dim chiryo As FX_CHIRYO = CType(FpSpread2_Sheet1.Cells(cr.Row, COL_Print).Tag, FX_CHIRYO)

            For Each p As String In chiryo.List1
                sName = Path.Combine(dir, Path.GetFileNameWithoutExtension(p)) & ".png"

                If File.Exists(sName) Then
                    flg = True
                    Exit For
                End If
            Next
        End If

        ' When no matching PNG exists, the preview is cleared instead of keeping the previous
        ' row's image.
        If Not flg Then
            If Not picImage.Image Is Nothing Then
                picImage.Image.Dispose()
            End If

            picImage.Image = Nothing

            Exit Sub
        End If

        picImage.Image = System.Drawing.Image.FromFile(sName)
    End Sub

    ''' <summary>
    ''' Builds P_PdfPass\&lt;G_Nen&gt;NEN\&lt;SubjectNm&gt;; for example, G_Nen 3 gives "3NEN".
    ''' InstallPrint builds the same path as its copy target.
    ''' </summary>
    Private Function GetFolder() As String

        Dim dir As String = Path.Combine(P_PdfPass, G_Nen.ToString & "NEN")
        Dim s As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(G_SubjectCd)
        dir = Path.Combine(dir, s.SubjectNm)

        Return dir
    End Function
#End Region

#Region "インストール"
    ''' <summary>
    ''' Returns True when at least one subject's files were copied. The source root is P_RomPass if
    ''' that folder exists; otherwise the loop keeps scanning CD-ROM drives until one is ready and
    ''' carries the G_ROM label, or the user cancels.
    ''' </summary>
    Public Function InstallPrint(ByVal prmSY As SY) As Boolean
        Using wf As New F_PowerupInstall
            wf.ShowDialog(Me)
            If Not wf.Installed Then
                Return False
            End If
        End Using

        Dim cd As DriveInfo = Nothing
        'DVD-ROM の代わりのフォルダ（P_RomPass）があれば、ドライブを探さずそこをルートにする
        Dim root As String = P_RomPass

        'USBメモリが差し込まれるのを待つ
        Do While Not Directory.Exists(root)
            Dim flg As Boolean = False
            ' The scan stops at the first CD-ROM drive from A to Z that is ready and carries the
            ' G_ROM label; when none does, the first CD-ROM drive is the one checked below.
            For c As Integer = Asc("A") To Asc("Z")
                Dim d As DriveInfo
                Try
                    d = New DriveInfo(Chr(c))
                Catch ex As ArgumentException
                    'ドライブ名の無い環境（Windows 以外）ではドライブなし
                    Continue For
                End Try

                If d.DriveType = DriveType.CDRom Then
                    If Not flg OrElse (d.IsReady AndAlso d.VolumeLabel = G_ROM) Then cd = d
                    flg = True
                    If cd.IsReady AndAlso cd.VolumeLabel = G_ROM Then Exit For
                End If
            Next c

            ' No CD-ROM drive at all ends the install with a message.
            If Not flg Then
                clsMsg.ShowMessage(Me, メッセージID._297)
                Return False
            End If

            ' A drive that is not ready is retried after 500 ms on OK, and a wrong label is
            ' retried at once. The right drive makes its root (for example "D:\") the source.
            If Not cd.IsReady Then
                '「USBメモリが検出されていません。終了するにはキャンセルボタンを押してください。<OK> <キャンセル>」←回避のため。
                If clsMsg.ShowMessage(Me, メッセージID._298) = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
                System.Threading.Thread.Sleep(500)

            ElseIf cd.VolumeLabel <> G_ROM Then
                '「USB-ROMドライブが検出されません。　<OK> <キャンセル>←回避のため。
                If clsMsg.ShowMessage(Me, メッセージID._299) = Windows.Forms.DialogResult.Cancel Then
                    Return False
                End If
            Else
                root = cd.Name
                Exit Do
            End If
        Loop

        ' The four subjects are copied in this order; each failure adds the subject name to
        ' SubjectName and one to errCount.
        Dim sj() As Integer = {InputCharTypeExtend.ToID(教科コード.国語), _
                              InputCharTypeExtend.ToID(教科コード.社会), _
                              InputCharTypeExtend.ToID(教科コード.算数), _
                              InputCharTypeExtend.ToID(教科コード.理科)}

        Dim SubjectName As String = String.Empty
        Dim errCount As Integer = 0

        For Each nSj As Integer In sj
            Dim s As SY_SUBJECT = prmSY.L_SY_SUBJECT.FindData(nSj)
            Dim lst As List(Of SY_FOLDER) = prmSY.L_SY_FOLDER.FindList(G_Nen, nSj)
            Dim str As String = String.Empty

            ' "NEN" here and in GetFolder name the same folder, also where paths are case-sensitive.
            ' The two builders must stay in step or installed files will not be found.
            Dim sDst1 As String = Path.Combine(P_PdfPass, G_Nen.ToString & "NEN\" & s.SubjectNm)

            For Each f As SY_FOLDER In lst
                ' Each SY_FOLDER adds its directory under root twice, once with *.PDF and once
                ' with *.PNG. For example, folders a and b give
                ' "a\*.PDF␀a\*.PNG␀b\*.PDF␀b\*.PNG␀␀", where ␀ marks a null character. An empty
                ' folder list leaves just the closing nulls.
                Dim s1 As String = Path.Combine(root, Path.GetDirectoryName(f.Folder))
                Dim s2 As String = Path.Combine(s1, "*.PDF")
                Dim s3 As String = Path.Combine(s1, "*.PNG")

                If Not String.IsNullOrEmpty(str) Then
                    str &= vbNullChar
                End If
                str &= s2 & vbNullChar & s3
            Next
            str &= vbNullChar & vbNullChar

            Dim fileOpStruct As SHFILEOPSTRUCT

            fileOpStruct.hWnd = Me.Handle.ToInt32
            fileOpStruct.wFunc = &H2
            fileOpStruct.pFrom = str
            fileOpStruct.pTo = sDst1
            fileOpStruct.fFlags = &H210
            fileOpStruct.lpszProgressTitle = vbNullChar

            Dim ret As Integer
            Try
                ' SHFileOperation returns 0 on success; any other value marks the subject as
                ' failed.
                ret = SHFileOperation(fileOpStruct)
            Catch ex As DllNotFoundException
                'shell32 の無い環境（Windows 以外）では同じコピーをここで行う
                ret = CopyFiles(str, sDst1)
            End Try
            If ret <> 0 Then
                If Not String.IsNullOrEmpty(SubjectName) Then
                    SubjectName &= "・"
                End If
                SubjectName &= s.SubjectNm
                errCount = errCount + 1
            End If
        Next

        ' errCount is 4 only when every subject failed; otherwise the message names the failed
        ' subjects, if any, and True lets OnTenkeyButton reload the grids.
        If errCount = 4 Then
            clsMsg.ShowMessage(Me, メッセージID._300)
            Return False
        Else
            If String.IsNullOrEmpty(SubjectName) Then
                clsMsg.ShowMessage(Me, メッセージID._301)
            Else
                clsMsg.ShowMessage(Me, メッセージID._302, SubjectName)
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' A Declare without Ansi/Unicode/Auto is Ansi, so this resolves to the ANSI entry point, which
    ''' matches the structure's LPStr strings.
    ''' </summary>
    Private Declare Function SHFileOperation Lib "shell32.dll" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

    ''' <summary>
    ''' shell32 の無い環境での SHFileOperation（FO_COPY、確認なし・フォルダを作る）の代わり。
    ''' prmFrom の null 区切りの「フォルダ\*.PDF」などに合うファイル（拡張子の大文字・小文字は問わない）を
    ''' prmTo へ上書きコピーする。戻り値は 0:成功、1:コピー元のフォルダが無い
    ''' </summary>
    Private Shared Function CopyFiles(ByVal prmFrom As String, ByVal prmTo As String) As Integer
        ' Only the pattern's extension is compared, so "*.PDF" copies every .pdf or .PDF file in
        ' that folder. A missing folder returns 1 at once, and files already copied for earlier
        ' patterns stay copied.
        For Each pattern As String In prmFrom.Split(New Char() {vbNullChar}, StringSplitOptions.RemoveEmptyEntries)
            Dim dir As String = Path.GetDirectoryName(pattern)
            If Not Directory.Exists(dir) Then Return 1
            Directory.CreateDirectory(prmTo)
            For Each f As String In Directory.GetFiles(dir)
                If String.Equals(Path.GetExtension(f), Path.GetExtension(pattern), StringComparison.OrdinalIgnoreCase) Then
                    File.Copy(f, Path.Combine(prmTo, Path.GetFileName(f)), True)
                End If
            Next
        Next
        Return 0
    End Function

#End Region
End Class
