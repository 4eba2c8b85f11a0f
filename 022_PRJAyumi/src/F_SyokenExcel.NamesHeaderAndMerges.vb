' Builds the fixed parts of the findings sheet through the ComExcel wrapper: the header rows 2 to
' 5, the pupil name block from row 6 down with a grade-symbol legend below it, and merges that
' join cells where one section's rows cross another section's columns. OutputHeader walks _ColList
' and writes group titles only on a group's first column, with per-column labels on rows 4 and 5.
' It draws each column's right border down to _LastRow, so _LastRow must be set before it runs.
' OutputJido sorts the class list in place and writes one block per pupil, followed by the legend
' rows. GetLastRow and the three merge routines depend on row and column-count helpers defined
' elsewhere in the class.
Imports ComDB
Imports ComShare.CS
Imports XC = AdvanceSoftware.ExcelCreator
Imports TSST = PRJ_TsutiSakusei

Partial Public Class F_SyokenExcel
 Inherits ComControl.ComHimaSubFormA

#Region "定数・変数"

 '書式

#End Region

#Region "Excel出力（ヘッダー部分）"

#Region " 自動編集 "

 ''' <summary>
 ''' 児童名を出力する
 ''' </summary>
 ''' <remarks></remarks>
 Private Sub OutputJido(ByVal xls As ComControl.ComExcel, lstGaki As List(Of Integer))

   ' Pupil rows start at row 6 (_StartRow, where SetJidoInfo and SetTotal write each pupil's
   ' marks). Row 6's height is the template copied to every pupil row and legend row below.
   Dim iRow As Integer = 6

   ' Advances the form's progress bar by one step for this stage of the export.
   Me.S_BAR1.Value += 1

   'マスタ(ｸﾗｽ)をソート順/名簿番号順に並べ替え
   C_CL.L_JD_BASE.LIST.Sort(AddressOf CompareMeiboNo)

   ' List(Of T).Sort reorders the shared class list in place, so later code that walks
   ' C_CL.L_JD_BASE.LIST sees the same order as the sheet.
   For Each Jd_base As ComClass.JD_BASE In C_CL.L_JD_BASE.LIST

     '学期制に合わせてデータを出力する
     If lstGaki.Count <> 1 Then
       ' With several terms, the roster number cell spans lstGaki.Count rows. For example, three
       ' entries in lstGaki make the cell at row 6 cover rows 6 to 8.
       xls.CellMergeEx(iRow, 1, lstGaki.Count, 1)
     End If
     xls.SetValue(iRow, 1, Jd_base.MeiboNo)
     xls.HorizontalAlignment(iRow, 1) = CType(22, XC.HorizontalAlignment)
     xls.VerticalAlignment(iRow, 1) = CType(2, XC.VerticalAlignment)

     If lstGaki.Count <> 1 Then
       xls.CellMergeEx(iRow, 2, lstGaki.Count, 1)
     Else
       ' With a single term there is no term label in column 3, so the name is widened across
       ' columns 2 and 3 on one row instead.
       xls.CellMergeEx(iRow, 2, 1, 2)
     End If
     xls.SetValue(iRow, 2, Jd_base.Name)
     xls.HorizontalAlignment(iRow, 2) = CType(21, XC.HorizontalAlignment)
     xls.VerticalAlignment(iRow, 2) = CType(2, XC.VerticalAlignment)

     ' Both branches copy row 6's height onto each new row, so every pupil row matches the
     ' template row.
     If lstGaki.Count = 1 Then

       xls.Height(iRow, 1) = xls.Height(6, 1)
       ' The last bordered column is _ColList.Count + 3: columns 1 to 3 hold number, name and term
       ' label, and each _ColList entry adds one column.
       xls.Under(iRow, 1, iRow, _ColList.Count + 3, CType(16777216, XC.BorderStyle))
       iRow += 1
     Else

       ' Writes one row per term from the term master for the current Gakisei, then one year row.
       ' The vertical merges above use lstGaki.Count, so that count must equal the rows written
       ' here for blocks to line up.
       For Each Gaki As TaldeLix.SY_GAKI In DBGlobal.G_SY.L_SY_GAKI.FindList(DBGlobal.G_TC.D_TC_INFO.Gakisei)

         xls.Height(iRow, 1) = xls.Height(6, 1)
         xls.SetValue(iRow, 3, Gaki.NmGakiOmit1)
         xls.HorizontalAlignment(iRow, 3) = CType(22, XC.HorizontalAlignment)
         xls.VerticalAlignment(iRow, 3) = CType(2, XC.VerticalAlignment)
         ' Rows between terms get the 117440512 style. The year row below gets the 16777216 style,
         ' which marks where one pupil's block ends.
         xls.UnderEx(iRow, 1, 1, _ColList.Count + 3, CType(117440512, XC.BorderStyle))
         iRow += 1

       Next

       xls.Height(iRow, 1) = xls.Height(6, 1)
       ' The year row closes each pupil's block and advances iRow past the block, so the next
       ' pupil starts directly below it.
       xls.SetValue(iRow, 3, "年")
       xls.HorizontalAlignment(iRow, 3) = CType(22, XC.HorizontalAlignment)
       xls.VerticalAlignment(iRow, 3) = CType(2, XC.VerticalAlignment)
       xls.UnderEx(iRow, 1, 1, _ColList.Count + 3, CType(16777216, XC.BorderStyle))
       iRow += 1

     End If
   Next

   With xls

     '段階記号変換
     Dim strDankaiArray As String() = Nothing
     Dim strHyoteiDankaiArray As String() = Nothing

     '評価段階記号の準備
     Select Case _HyokaDankai
     Case 1, 2, 3
       strDankaiArray = New String() {"A", "B", "C", "-", "-"}
     Case 4
       strDankaiArray = New String() {"A", "B", "C", "D", "-"}
     Case 5
       strDankaiArray = New String() {"A", "B", "C", "D", "E"}
     End Select

     '評定段階記号の準備
     Select Case _HyoteiDankai
     ' A 学年 setting (0) gives blank grade numbers. The check inside the loop then drops the
     ' parentheses, so only the letter is written.
     Case 0 '学年
       strHyoteiDankaiArray = New String() {"", "", "", "", ""}
     ' Each array holds exactly five slots, padded with "-", so _HyokaHyoteiDankai must be 0 to 5.
     ' A value over 5 indexes past the end, and 0 writes no legend rows.
     Case 1, 2
       strHyoteiDankaiArray = New String() {"2", "1", "-", "-", "-"}
     Case 3
       strHyoteiDankaiArray = New String() {"3", "2", "1", "-", "-"}
     Case 4
       strHyoteiDankaiArray = New String() {"4", "3", "2", "1", "-"}
     Case 5
       strHyoteiDankaiArray = New String() {"5", "4", "3", "2", "1"}
     End Select

     '評価段階リストの出力
     For i As Integer = 0 To _HyokaHyoteiDankai - 1
       Dim strDankai As String = strDankaiArray(i) & "(" & strHyoteiDankaiArray(i) & ")"

       If _HyoteiDankai = 0 Then
         strDankai = strDankaiArray(i)
       End If

       ' Each legend row merges columns 1 to 3 into one cell, so the label sits under the number,
       ' name and term columns.
       .CellMergeEx(iRow, 1, 1, 3)
       .SetValue(iRow, 1, strDankai)
       .HorizontalAlignment(iRow, 1) = CType(22, XC.HorizontalAlignment)
       .VerticalAlignment(iRow, 1) = CType(2, XC.VerticalAlignment)
       .Height(iRow, 1) = .Height(6, 1)

       '最後の評価段階の下は外枠の罫線を入れる
       If i = _HyokaHyoteiDankai - 1 Then
         ' Legend borders end at _StartCol + _ColList.Count - 1, while pupil rows above end at
         ' _ColList.Count + 3.
         .Under(iRow, 1, iRow, _StartCol + _ColList.Count - 1, CType(16777216, XC.BorderStyle))
       Else
         .Under(iRow, 1, iRow, _StartCol + _ColList.Count - 1, CType(117440512, XC.BorderStyle))
       End If

       iRow += 1
     Next

     ' Only the 通知表 mode adds three symbol rows, written in the order _HyokaKigo3, 2, 1. The third
     ' one gets the 16777216 style. GetLastRow adds 3 rows under the same condition.
     If 起動モード = F_SyokenExcel.Enum起動モード.通知表 Then
       '評価段階記号（無ければ不要）
       '３行目
       .CellMergeEx(iRow, 1, 1, 3)
       .SetValue(iRow, 1, _HyokaKigo3)
       .HorizontalAlignment(iRow, 1) = CType(22, XC.HorizontalAlignment)
       .VerticalAlignment(iRow, 1) = CType(2, XC.VerticalAlignment)
       .Height(iRow, 1) = .Height(6, 1)
       .Under(iRow, 1, iRow, _StartCol + _ColList.Count - 1, CType(117440512, XC.BorderStyle))
       iRow += 1
       '２行目
       .CellMergeEx(iRow, 1, 1, 3)
       .SetValue(iRow, 1, _HyokaKigo2)
       .HorizontalAlignment(iRow, 1) = CType(22, XC.HorizontalAlignment)
       .VerticalAlignment(iRow, 1) = CType(2, XC.VerticalAlignment)
       .Height(iRow, 1) = .Height(6, 1)
       .Under(iRow, 1, iRow, _StartCol + _ColList.Count - 1, CType(117440512, XC.BorderStyle))
       iRow += 1
       '１行目
       .CellMergeEx(iRow, 1, 1, 3)
       .SetValue(iRow, 1, _HyokaKigo1)
       .HorizontalAlignment(iRow, 1) = CType(22, XC.HorizontalAlignment)
       .VerticalAlignment(iRow, 1) = CType(2, XC.VerticalAlignment)
       .Height(iRow, 1) = .Height(6, 1)
       .Under(iRow, 1, iRow, _StartCol + _ColList.Count - 1, CType(16777216, XC.BorderStyle))
       iRow += 1

     End If

     '○を出力する
     .CellMergeEx(iRow, 1, 1, 3)
     .SetValue(iRow, 1, "○")
     .HorizontalAlignment(iRow, 1) = CType(22, XC.HorizontalAlignment)
     .VerticalAlignment(iRow, 1) = CType(2, XC.VerticalAlignment)
     .Height(iRow, 1) = .Height(6, 1)
     .Under(iRow, 1, iRow, _StartCol + _ColList.Count - 1, CType(16777216, XC.BorderStyle))

   End With

 End Sub

 ''' <summary>
 ''' Writes header rows 2 to 5 for every column in _ColList, chosen by ColType. Group-level cells
 ''' are written only on a group's first column, which is flagged by StartCol, or by Kodo = 1 for
 ''' 行動. Each column also gets a right border from its header row down to _LastRow: the 16777216
 ''' style when LastCol is set, otherwise the 117440512 style.
 ''' </summary>
 Private Sub OutputHeader(ByVal xls As ComControl.ComExcel)

   With xls
     For Each ExcelColInfo As SyokenExcelColInfo In _ColList
       Select Case ExcelColInfo.ColType
       Case SyokenExcelColInfo.EnmColType.評価, SyokenExcelColInfo.EnmColType.評定
         ' StartCol marks the first column of a subject. Rows 2 and 3 are merged across the
         ' following columns, so writing them again on later columns would redo the same merge.
         If ExcelColInfo.StartCol Then
           ' Title is checked separately, so only the columns flagged with it get the row-2
           ' heading spanning TitleSpan columns.
           If ExcelColInfo.Title Then
             .CellMergeEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.TitleSpan)
             .SetValue(2, ExcelColInfo.ColIndex, "各教科の学習の記録（観点別学習状況）")
             .HorizontalAlignment(2, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
             .VerticalAlignment(2, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
             .BoxEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.TitleSpan, CType(16777216, XC.BorderStyle))
           End If

           ' The heading starts as the subject master's name and is replaced only in the 校務支援指導要録
           ' mode.
           Dim strSubjectinfo As TaldeLix.SY_SUBJECT = DBGlobal.G_SY.L_SY_SUBJECT.FindData(ExcelColInfo.SubjectCd)
           Dim strSubjectRyakusyou As String = strSubjectinfo.SubjectNm
           Select Case 起動モード
             Case F_SyokenExcel.Enum起動モード.校務支援指導要録
               '基本情報の教科名マスタの設定があればそれに切り替える
               Dim strSidoSubject As ComTeacher.TC_PRINT_DEFAULT = _
                        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData("F_SidoSubject")

               ' The "F_SidoSubject" print default counts as configured only when its TeacherId is
               ' non-empty. Otherwise the master name stays.
               If String.IsNullOrEmpty(strSidoSubject.TeacherId) = False Then
                 Select Case ExcelColInfo.SubjectCd
                   ' Each of the ten listed subject codes maps to one of the fields S01 to S10. A
                   ' subject code outside this list keeps the master name even when the setting
                   ' exists.
                   Case CInt(clsCst.教科コード.国語.ToID())
                     strSubjectRyakusyou = strSidoSubject.S01
                   Case CInt(clsCst.教科コード.社会.ToID())
                     strSubjectRyakusyou = strSidoSubject.S02
                   Case CInt(clsCst.教科コード.算数.ToID())
                     strSubjectRyakusyou = strSidoSubject.S03
                   Case CInt(clsCst.教科コード.理科.ToID())
                     strSubjectRyakusyou = strSidoSubject.S04
                   Case CInt(clsCst.教科コード.生活.ToID())
                     strSubjectRyakusyou = strSidoSubject.S05
                   Case CInt(clsCst.教科コード.音楽.ToID())
                     strSubjectRyakusyou = strSidoSubject.S06
                   Case CInt(clsCst.教科コード.図工.ToID())
                     strSubjectRyakusyou = strSidoSubject.S07
                   Case CInt(clsCst.教科コード.家庭.ToID())
                     strSubjectRyakusyou = strSidoSubject.S08
                   Case CInt(clsCst.教科コード.体育.ToID())
                     strSubjectRyakusyou = strSidoSubject.S09
                   Case CInt(clsCst.教科コード.外国語活動.ToID())
                     strSubjectRyakusyou = strSidoSubject.S10
                 End Select
               End If
           End Select

           ' The subject name on row 3 spans ColSpan columns, so ColSpan must count every 観点 and
           ' 評定 column of that subject.
           .CellMergeEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(3, ExcelColInfo.ColIndex, strSubjectRyakusyou)
           .HorizontalAlignment(3, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
           .VerticalAlignment(3, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
           .BoxEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))
         End If

         ' Rows 4 and 5 merge into one tall cell per column. The label is turned by orientation
         ' 101 to fit the narrow column.
         .CellMergeEx(4, ExcelColInfo.ColIndex, 2, 1)
         .Orientation(4, ExcelColInfo.ColIndex) = CType(101, XC.Orientation)
         .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(1, XC.VerticalAlignment)

         If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.評価 Then
           .SetValue(4, ExcelColInfo.ColIndex, ExcelColInfo.KantenNm)
         Else
           .SetValue(4, ExcelColInfo.ColIndex, "評定")
         End If
         ' Right borders start at row 4 here, because rows 2 and 3 are already boxed by BoxEx.
         If ExcelColInfo.LastCol Then
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))
         Else
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(117440512, XC.BorderStyle))
         End If

       ' All six 合計 types share one group: "評価" on row 3 and "計" on row 4 across ColSpan columns,
       ' then each column's own KomokuNm on row 5.
       Case SyokenExcelColInfo.EnmColType.合計A, SyokenExcelColInfo.EnmColType.合計B, SyokenExcelColInfo.EnmColType.合計C, SyokenExcelColInfo.EnmColType.合計D, SyokenExcelColInfo.EnmColType.合計E, SyokenExcelColInfo.EnmColType.合計X
         If ExcelColInfo.StartCol Then
           .CellMergeEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(3, ExcelColInfo.ColIndex, "評価")
           .HorizontalAlignment(3, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
           .VerticalAlignment(3, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
           .BoxEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))

           .CellMergeEx(4, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(4, ExcelColInfo.ColIndex, "計")
           .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
           .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
           .BoxEx(4, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))
         End If

         ' Row 5 is not merged here, because row 4 already holds the shared "計" cell above these
         ' columns.
         .SetValue(5, ExcelColInfo.ColIndex, ExcelColInfo.KomokuNm)
         .Orientation(5, ExcelColInfo.ColIndex) = CType(101, XC.Orientation)
         .HorizontalAlignment(5, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(5, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央

         If ExcelColInfo.LastCol Then
           .Right(5, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))
         Else
           .Right(5, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(117440512, XC.BorderStyle))
         End If

       Case SyokenExcelColInfo.EnmColType.生活
         If ExcelColInfo.StartCol Then
           .CellMergeEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           ' The row-2 title comes from the TsutiPage entry indexed by G_Nen, with the full-width
           ' brackets removed. For example, a title "【X】" becomes "X".
           .SetValue(2, ExcelColInfo.ColIndex, CType(TSST.mdlGlobals.G_Page, List(Of TSST.TsutiPage))(ComShare.GL.clsGlobal.G_Nen).SEIKATSU.SeikatsuYosu.HeaderKihon.Title.Replace("【", "").Replace("】", ""))
           .HorizontalAlignment(2, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
           .VerticalAlignment(2, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
           .BoxEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))

           .CellMergeEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(3, ExcelColInfo.ColIndex, "評価")
           .HorizontalAlignment(3, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
           .VerticalAlignment(3, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
           .BoxEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))
         End If

         .CellMergeEx(4, ExcelColInfo.ColIndex, 2, 1)

         .SetValue(4, ExcelColInfo.ColIndex, ExcelColInfo.KomokuNm)
         .Orientation(4, ExcelColInfo.ColIndex) = CType(101, XC.Orientation)
         .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
         .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(1, XC.VerticalAlignment)

         If ExcelColInfo.LastCol Then
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))
         Else
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(117440512, XC.BorderStyle))
         End If


       ' 生活合計 columns have no row-2 or row-3 heading of their own, so only "計" on row 4 and
       ' KomokuNm on row 5 are written.
       Case SyokenExcelColInfo.EnmColType.生活合計A, SyokenExcelColInfo.EnmColType.生活合計B, SyokenExcelColInfo.EnmColType.生活合計C
         If ExcelColInfo.StartCol Then
           .CellMergeEx(4, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(4, ExcelColInfo.ColIndex, "計")
           .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
           .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
           .BoxEx(4, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))
         End If

         .SetValue(5, ExcelColInfo.ColIndex, ExcelColInfo.KomokuNm)
         .Orientation(5, ExcelColInfo.ColIndex) = CType(101, XC.Orientation)
         .HorizontalAlignment(5, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(5, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
         If ExcelColInfo.LastCol Then
           .Right(5, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))
         Else
           .Right(5, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(117440512, XC.BorderStyle))
         End If

       ' The four special-activity types share the headings "特別活動" and "活動の状況", written once on
       ' the group's first column.
       Case SyokenExcelColInfo.EnmColType.学級活動, SyokenExcelColInfo.EnmColType.児童会活動, SyokenExcelColInfo.EnmColType.クラブ活動, SyokenExcelColInfo.EnmColType.学校行事
         If ExcelColInfo.StartCol Then
           .CellMergeEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(2, ExcelColInfo.ColIndex, "特別活動")
           .HorizontalAlignment(2, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
           .VerticalAlignment(2, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
           .BoxEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))

           .CellMergeEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(3, ExcelColInfo.ColIndex, "活動の状況")
           .HorizontalAlignment(3, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
           .VerticalAlignment(3, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
           .BoxEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))
         End If

         .CellMergeEx(4, ExcelColInfo.ColIndex, 2, 1)
         .SetValue(4, ExcelColInfo.ColIndex, ExcelColInfo.KomokuNm)
         .Orientation(4, ExcelColInfo.ColIndex) = CType(101, XC.Orientation)
         .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(1, XC.VerticalAlignment)

         If ExcelColInfo.LastCol Then
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))
         Else
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(117440512, XC.BorderStyle))
         End If

       ' A 合計特活 column is always a single column. Its right border is always the 16777216 style,
       ' whatever LastCol holds.
       Case SyokenExcelColInfo.EnmColType.合計特活
         .SetValue(4, ExcelColInfo.ColIndex, "計")
         .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
         .BoxEx(4, ExcelColInfo.ColIndex, 1, 1, CType(16777216, XC.BorderStyle))

         .SetValue(5, ExcelColInfo.ColIndex, "〇")
         .HorizontalAlignment(5, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(5, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
         .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))

       Case SyokenExcelColInfo.EnmColType.行動

         ' For 行動, the group's first column is identified by Kodo = 1, not by StartCol.
         If ExcelColInfo.Kodo = 1 Then
           .CellMergeEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(2, ExcelColInfo.ColIndex, "行動の記録")
           .HorizontalAlignment(2, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
           .VerticalAlignment(2, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
           .BoxEx(2, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))

           .CellMergeEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan)
           .SetValue(3, ExcelColInfo.ColIndex, "行動の状況")
           .HorizontalAlignment(3, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment)
           .VerticalAlignment(3, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
           .BoxEx(3, ExcelColInfo.ColIndex, 1, ExcelColInfo.ColSpan, CType(16777216, XC.BorderStyle))

         End If

         .CellMergeEx(4, ExcelColInfo.ColIndex, 2, 1)

         .SetValue(4, ExcelColInfo.ColIndex, ExcelColInfo.KomokuNm)
         .Orientation(4, ExcelColInfo.ColIndex) = CType(101, XC.Orientation)
         .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(1, XC.VerticalAlignment)

         If ExcelColInfo.LastCol Then
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))
         Else
           .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(117440512, XC.BorderStyle))
         End If

       ' Same layout as 合計特活: "計" above "〇" in one column with a 16777216-style right border.
       Case SyokenExcelColInfo.EnmColType.合計行動
         .SetValue(4, ExcelColInfo.ColIndex, "計")
         .HorizontalAlignment(4, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(4, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment) '中央
         .BoxEx(4, ExcelColInfo.ColIndex, 1, 1, CType(16777216, XC.BorderStyle))

         .SetValue(5, ExcelColInfo.ColIndex, "〇")
         .HorizontalAlignment(5, ExcelColInfo.ColIndex) = CType(22, XC.HorizontalAlignment) '中央
         .VerticalAlignment(5, ExcelColInfo.ColIndex) = CType(2, XC.VerticalAlignment)
         .Right(4, ExcelColInfo.ColIndex, _LastRow, ExcelColInfo.ColIndex, CType(16777216, XC.BorderStyle))

     End Select
     Next
   End With

 End Sub
#End Region

#Region " Excel結合 "
 ''' <summary>
 ''' Merges the 生活, 特別活動 and 行動 areas across the 評価評定 sum rows, so each area shows one empty block
 ''' there instead of a grid of cells.
 ''' </summary>
 Private Sub 評価評定部分の結合(ByVal xls As ComControl.ComExcel)

   ' This is a row count, inclusive of both ends. For example, with total-A row
   ' 40 and last row 45, it is 6.
   Dim iRowSpan As Integer = 評価評定最終行() - 評価評定合計ARow() + 1

   '生活
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     ' Only the first 生活 column is used, because Exit For stops the loop. The merge then spans
     ' 生活列数() columns to the right of it.
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.生活 Then
       '合計A行に結合
       xls.CellMergeEx(評価評定合計ARow(), ExcelColInfo.ColIndex, iRowSpan, 生活列数())
       Exit For
     End If
   Next

   '学級活動
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.学級活動 Then
       '合計A行に結合
       xls.CellMergeEx(評価評定合計ARow(), ExcelColInfo.ColIndex, iRowSpan, 5)
       Exit For
     End If
   Next

   '行動の記録
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.行動 Then
       '合計A行に結合
       xls.CellMergeEx(評価評定合計ARow(), ExcelColInfo.ColIndex, iRowSpan, 11)
       Exit For
     End If
   Next

 End Sub

 ''' <summary>
 ''' Does the converse for the 生活 sum rows: it merges the 評価評定, 特別活動 and 行動 areas across three rows
 ''' starting at 生活合計ARow().
 ''' </summary>
 Private Sub 生活部分の結合(ByVal xls As ComControl.ComExcel)
   '評価、評定
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.評価 Then
       '合計A行に結合
       xls.CellMergeEx(生活合計ARow(), ExcelColInfo.ColIndex, 3, 評価評定列数())
       Exit For
     End If
   Next

   '学級活動
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.学級活動 Then
       '合計A行に結合
       xls.CellMergeEx(生活合計ARow(), ExcelColInfo.ColIndex, 3, 5)
       Exit For
     End If
   Next

   '行動の記録
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.行動 Then
       '合計A行に結合
       xls.CellMergeEx(生活合計ARow(), ExcelColInfo.ColIndex, 3, 11)
       Exit For
     End If
   Next

 End Sub

 ''' <summary>
 ''' On the final row, joins the 評価評定 area and the 生活 area, each into one wide cell.
 ''' </summary>
 Private Sub 特活行動部分の結合(ByVal xls As ComControl.ComExcel)

   '評価、評定
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.評価 Then
       '特別活動所見行に結合
       xls.CellMergeEx(_LastRow, ExcelColInfo.ColIndex, 1, 評価評定列数())
       Exit For
     End If
   Next

   '生活
   For Each ExcelColInfo As SyokenExcelColInfo In _ColList
     If ExcelColInfo.ColType = SyokenExcelColInfo.EnmColType.生活 Then
       '特別活動所見行に結合
       xls.CellMergeEx(_LastRow, ExcelColInfo.ColIndex, 1, 生活列数())
       Exit For
     End If
   Next

 End Sub

 ''' <summary>
 ''' Returns 評価評定最終行() plus 3 in the 通知表 mode, plus 1 in all modes. For example, a result of 50 from
 ''' 評価評定最終行() gives 54 in 通知表 mode and 51 otherwise.
 ''' </summary>
 Private Function GetLastRow() As Integer
   Dim iLastRow As Integer = 評価評定最終行()

   If 起動モード = F_SyokenExcel.Enum起動モード.通知表 Then
     ' These 3 rows are the ones OutputJido writes for _HyokaKigo3, 2 and 1 in the same mode.
     iLastRow += 3
   End If

   '--------------------------------------------------
   ' 最終行調整（空白行を追加）
   '--------------------------------------------------
   iLastRow += 1


   Return iLastRow

 End Function
#End Region

#End Region

End Class
