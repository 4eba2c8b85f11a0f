' Prepares and fills a screen where each teaching unit of the selected subject is either listed as
' unassigned or placed under one of up to 20 viewpoint columns. PreInitialDataClass decides which
' subjects have unit-evaluation viewpoints and settles G_SubjectCd before anything is searched.
' ModuleInitialize pairs 20 column spreads with 20 name boxes in the parallel lists lstSyukei and
' edtSyukei, so that the same index always means the same column. ProcSearch labels the columns
' with viewpoint codes in their Tags and distributes the units. UpdateL_TC_TANGEN_HYOKA writes the
' arrangement back as evaluation records, whose KantenCd and DelFlg decide where each unit appears
' on the next search.
Imports ComClass.CL_TCN
Imports ComTeacher.DB_TCN_TBL
Imports ComTeacher
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal
Imports PRJ_TsutiSakusei.mdlGlobals
Imports PRJ_TsutiSakusei
Imports PRJ_Ayumi.PRJ_Ayumi
Imports Service = ComShare

Partial Public Class F_TangenHyoka
  Inherits ComControl.ComHimaFormC

  ''' <summary>
  ''' Chooses the viewpoint source used by PreInitialDataClass and SyukeiNameSet: 通知表 reads the SAVE
  ''' list keyed by the report-format term, 校務連携 reads the KOUMU list keyed by G_Gaki directly.
  ''' </summary>
  Public Enum 起動モード
    通知表
    校務連携
  End Enum



  ''' <summary>
  ''' 画面初期処理いろいろ
  ''' </summary>
  ''' <remarks>サブクラスで画面固有の初期処理を行っていく</remarks>
  Protected Overrides Sub PreInitialDataClass()
    国語表示 = False
    算数表示 = False
    社会表示 = False
    理科表示 = False
    音楽表示 = False
    家庭表示 = False
    図工表示 = False
    生活表示 = False
    体育表示 = False
    外国語表示 = False

    '教科が設定されている場合は無視（通信員による操作）
    Dim firstKyokaCd As Integer = -1
    ' Becomes True once the already selected G_SubjectCd is seen among the qualifying viewpoints,
    ' so that an existing selection is kept.
    Dim isKyokaed As Boolean = False

    ' Both branches apply the same filters and differ only in which list supplies the records.
    Select Case _ExecMode
      Case 起動モード.通知表
        'テスト期間による観点の日付を取得
        Dim page_shoshiki As Integer = GetSyoshikiGaki(mdlDefine.EnumPage.Gakushu)
        For Each tc_gakusyu_yosu_save In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(page_shoshiki)
          ' Only records flagged for display take part.
          If tc_gakusyu_yosu_save.HyojiFlg = 1 Then

            '先生ログインの場合
            If G_TeacherKbn = Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.先生区分.副担任) Then
              ' A sub-homeroom teacher skips subjects with no assigned TeacherId for the current
              ' grade.
              If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, tc_gakusyu_yosu_save.SubjectCd).TeacherId) Then
                '副担任で通知表調製しない場合はスルー
                Continue For
              End If
            End If

            ' Non-unit viewpoints neither raise a subject flag nor count towards the first
            ' subject.
            If Service.clsUtil.Is単元評価観点(tc_gakusyu_yosu_save.KantenCd) Then
              ' The first qualifying record in list order fixes the fallback subject; later
              ' records never change it.
              If firstKyokaCd = -1 Then
                firstKyokaCd = tc_gakusyu_yosu_save.SubjectCd
              End If

              ' Several records of one subject just set the same flag again; a subject code
              ' outside these ten sets no flag but can still become firstKyokaCd.
              Select Case tc_gakusyu_yosu_save.SubjectCd
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.国語)
                  国語表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.算数)
                  算数表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.社会)
                  社会表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.理科)
                  理科表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.音楽)
                  音楽表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.家庭)
                  家庭表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.図工)
                  図工表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.生活)
                  生活表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.体育)
                  体育表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.外国語)
                  外国語表示 = True
              End Select

              ' Checked only for qualifying records, so a subject without unit-evaluation
              ' viewpoints is never kept as the selection.
              If Not isKyokaed AndAlso G_SubjectCd = tc_gakusyu_yosu_save.SubjectCd Then
                isKyokaed = True
              End If
            End If
          End If
        Next
      Case 起動モード.校務連携
        ' Same filtering as the 通知表 branch, except the records are looked up by the current term
        ' without the format adjustment.
        For Each tc_gakusyu_yosu_koumu In C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindList(G_Gaki)
          If tc_gakusyu_yosu_koumu.HyojiFlg = 1 Then

            '先生ログインの場合
            If G_TeacherKbn = Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.先生区分.副担任) Then
              If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, tc_gakusyu_yosu_koumu.SubjectCd).TeacherId) Then
                '副担任で通知表調製しない場合はスルー
                Continue For
              End If
            End If

            If Service.clsUtil.Is単元評価観点(tc_gakusyu_yosu_koumu.KantenCd) Then
              If firstKyokaCd = -1 Then
                firstKyokaCd = tc_gakusyu_yosu_koumu.SubjectCd
              End If

              Select Case tc_gakusyu_yosu_koumu.SubjectCd
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.国語)
                  国語表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.算数)
                  算数表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.社会)
                  社会表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.理科)
                  理科表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.音楽)
                  音楽表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.家庭)
                  家庭表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.図工)
                  図工表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.生活)
                  生活表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.体育)
                  体育表示 = True
                Case Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.教科コード.外国語)
                  外国語表示 = True
              End Select

              If Not isKyokaed AndAlso G_SubjectCd = tc_gakusyu_yosu_koumu.SubjectCd Then
                isKyokaed = True
              End If
            End If
          End If
        Next
    End Select

    '先頭の教科設定 対象の教科がない場合
    If Not isKyokaed Then
      ' Example: G_SubjectCd holds the 算数 code, but only 国語 and 理科 qualify, in that order, so it
      ' becomes the 国語 code. If nothing qualifies it becomes -1.
      G_SubjectCd = firstKyokaCd
    End If
  End Sub

  ''' <summary>
  ''' 初期処理
  ''' </summary>
  ''' <remarks>各クラスでのカスタム処理を記述します。</remarks>
  Protected Overrides Sub ModuleInitialize()
    ' Horizontal range is twice the panel width, and one step of either size is a whole panel
    ' width plus one, so each click moves a full page.
    Me.HScrollBar1.Maximum = Panel1.Width * 2
    Me.HScrollBar1.LargeChange = Panel1.Width + 1
    Me.HScrollBar1.SmallChange = Panel1.Width + 1
    Me.Panel1.HorizontalScroll.Maximum = Panel1.Width * 2
    Me.Panel1.HorizontalScroll.LargeChange = Panel1.Width + 1
    Me.Panel1.HorizontalScroll.SmallChange = Panel1.Width + 1

    ' Index n of lstSyukei pairs with index n of edtSyukei; SyukeiNameSet, SyukeiDataSet and
    ' UpdateL_TC_TANGEN_HYOKA all rely on this pairing.
    Me.lstSyukei = New List(Of FarPoint.Win.Spread.FpSpread)
    Me.lstSyukei.Add(Me.FpSpread1)
    Me.lstSyukei.Add(Me.FpSpread2)
    Me.lstSyukei.Add(Me.FpSpread3)
    Me.lstSyukei.Add(Me.FpSpread4)
    Me.lstSyukei.Add(Me.FpSpread5)
    Me.lstSyukei.Add(Me.FpSpread6)
    Me.lstSyukei.Add(Me.FpSpread7)
    Me.lstSyukei.Add(Me.FpSpread8)
    Me.lstSyukei.Add(Me.FpSpread9)
    Me.lstSyukei.Add(Me.FpSpread10)
    Me.lstSyukei.Add(Me.FpSpread11)
    Me.lstSyukei.Add(Me.FpSpread12)
    Me.lstSyukei.Add(Me.FpSpread13)
    Me.lstSyukei.Add(Me.FpSpread14)
    Me.lstSyukei.Add(Me.FpSpread15)
    Me.lstSyukei.Add(Me.FpSpread16)
    Me.lstSyukei.Add(Me.FpSpread17)
    Me.lstSyukei.Add(Me.FpSpread18)
    Me.lstSyukei.Add(Me.FpSpread19)
    Me.lstSyukei.Add(Me.FpSpread20)

    Dim idx As Integer
    For idx = 0 To Me.lstSyukei.Count - 1
      ' Each column spread gets a wide first column, no focus rectangle and the shared drag, drop
      ' and mouse handlers, so units can be moved between any of the lists.
      Me.lstSyukei(idx).ActiveSheet.Columns(0).Width = 300
      Me.lstSyukei(idx).FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
      Me.lstSyukei(idx).InterfaceRenderer = Nothing
      AddHandler Me.lstSyukei(idx).DragEnter, AddressOf Me.FpSpread_DragEnter
      AddHandler Me.lstSyukei(idx).DragDrop, AddressOf Me.FpSpread_DragDrop
      AddHandler Me.lstSyukei(idx).DragOver, AddressOf Me.FpSpread_DragOver
      AddHandler Me.lstSyukei(idx).MouseDown, AddressOf Me.FpSpread_MouseDown
      AddHandler Me.lstSyukei(idx).MouseUp, AddressOf Me.FpSpread_MouseUp
    Next

    ' The unassigned list gets the same handlers as the columns but a narrower first column.
    Me.FpSpread0.ActiveSheet.Columns(0).Width = 200
    Me.FpSpread0.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
    Me.FpSpread0.InterfaceRenderer = Nothing
    AddHandler Me.FpSpread0.DragEnter, AddressOf Me.FpSpread_DragEnter
    AddHandler Me.FpSpread0.DragDrop, AddressOf Me.FpSpread_DragDrop
    AddHandler Me.FpSpread0.DragOver, AddressOf Me.FpSpread_DragOver
    AddHandler Me.FpSpread0.MouseDown, AddressOf Me.FpSpread_MouseDown
    AddHandler Me.FpSpread0.MouseUp, AddressOf Me.FpSpread_MouseUp


    Me.edtSyukei = New List(Of ComControl.ComEdit)
    Me.edtSyukei.Add(Me.edtName1)
    Me.edtSyukei.Add(Me.edtName2)
    Me.edtSyukei.Add(Me.edtName3)
    Me.edtSyukei.Add(Me.edtName4)
    Me.edtSyukei.Add(Me.edtName5)
    Me.edtSyukei.Add(Me.edtName6)
    Me.edtSyukei.Add(Me.edtName7)
    Me.edtSyukei.Add(Me.edtName8)
    Me.edtSyukei.Add(Me.edtName9)
    Me.edtSyukei.Add(Me.edtName10)
    Me.edtSyukei.Add(Me.edtName11)
    Me.edtSyukei.Add(Me.edtName12)
    Me.edtSyukei.Add(Me.edtName13)
    Me.edtSyukei.Add(Me.edtName14)
    Me.edtSyukei.Add(Me.edtName15)
    Me.edtSyukei.Add(Me.edtName16)
    Me.edtSyukei.Add(Me.edtName17)
    Me.edtSyukei.Add(Me.edtName18)
    Me.edtSyukei.Add(Me.edtName19)
    Me.edtSyukei.Add(Me.edtName20)

    For idx = 0 To Me.edtSyukei.Count - 1
      ' The name boxes only show viewpoint names filled by SyukeiNameSet and cannot be edited.
      Me.edtSyukei(idx).ReadOnly = True
    Next

    Me.cmbClass.Visible = False
  End Sub

  ''' <summary>
  ''' 検索処理
  ''' </summary>
  ''' <param name="Reason">画面表示理由（初期表示、検索ボタンクリック）</param>
  ''' <param name="params">対象生徒</param>
  ''' <remarks>各クラスでのカスタム処理を記述する</remarks>
  Protected Overrides Sub ProcSearch(ByVal Reason As ComControl.ComHimaFormB.画面表示理由, ByVal ParamArray params() As Object)
    ' Order matters: SyukeiNameSet must set the viewpoint codes in the edtSyukei Tags before
    ' SyukeiDataSet matches units against them.
    TangenNameSet()
    SyukeiNameSet()
    SyukeiDataSet()
  End Sub

  ''' <summary>
  ''' 単元名の取得
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub TangenNameSet()
    ' Rebuilt from scratch on every search.
    Me.FpSpread0.ActiveSheet.RowCount = 0
    Dim List_TANGEN As List(Of ComTeacher.TC_TANGEN)
    '単元データを抽出
    List_TANGEN = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

    Dim actRow As Integer = 0
    For idx As Integer = 0 To List_TANGEN.Count - 1
      ' A unit is listed here only if it is not of the つぶやき型 kind and has no evaluation record
      ' (empty TangenCd), a deleted one (DelFlg 1) or one with no viewpoint (KantenCd -1).
      Dim l_tc_tangen As ComTeacher.TC_TANGEN = List_TANGEN(idx)


      '単元区分が4型のデータは除外
      If l_tc_tangen.TangenKbn <> Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.単元区分.つぶやき型) Then
        '単元評価のデータを取得
        Dim l_tc_tangen_hyoka As ComTeacher.TC_TANGEN_HYOKA = C_TCN.L_TC_TANGEN_HYOKA.FindData(G_Gaki, G_SubjectCd, l_tc_tangen.TangenCd)

        '集計が設定されている場合は単元名に表示しない
        If String.IsNullOrEmpty(l_tc_tangen_hyoka.TangenCd) _
      OrElse l_tc_tangen_hyoka.DelFlg = 1 _
      OrElse l_tc_tangen_hyoka.KantenCd = -1 Then
          '変更フラグが１、または存在しない場合は一覧に項目を追加
          With Me.FpSpread0.ActiveSheet
            ' Rows are appended in PickupTangen order, matching the order AddTangen keeps in the
            ' columns.
            .RowCount += 1
            SetTangen(Me.FpSpread0, l_tc_tangen, actRow)
          End With
          ' actRow counts only the rows added, so skipped units leave no gaps.
          actRow += 1
        End If

      End If

    Next
  End Sub

  ''' <summary>
  ''' 　集計データのセット
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub SyukeiDataSet()
    Dim List_TANGEN As List(Of ComTeacher.TC_TANGEN)
    Dim l_tc_tangen As ComTeacher.TC_TANGEN

    Dim idx As Integer
    ' Every column is emptied, including those disabled by SyukeiNameSet.
    For idx = 0 To Me.lstSyukei.Count - 1
      Me.lstSyukei(idx).ActiveSheet.RowCount = 0
    Next

    ' No つぶやき型 check here, so any unit whose record has a viewpoint is placed in a column.
    List_TANGEN = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

    For Each l_tc_tangen In List_TANGEN
      '単元評価のデータを取得
      Dim l_tc_tangen_hyoka As ComTeacher.TC_TANGEN_HYOKA = C_TCN.L_TC_TANGEN_HYOKA.FindData(G_Gaki, G_SubjectCd, l_tc_tangen.TangenCd)

      '集計が設定されている場合は集計先に表示する
      If l_tc_tangen_hyoka.KantenCd <> -1 Then

        For com_idx As Integer = 0 To Me.edtSyukei.Count - 1
          ' The viewpoint code is compared as text with the Tag; disabled slots have an empty Tag
          ' and never match, so a unit whose viewpoint has no column is shown nowhere.
          If Me.edtSyukei(com_idx).Tag = l_tc_tangen_hyoka.KantenCd.ToString Then
            Dim lstTarget As FarPoint.Win.Spread.FpSpread = lstSyukei(com_idx)
            '途中割り込みのため、対象列にデータを挿入

            'データ追加処理
            AddTangen(lstTarget, l_tc_tangen)
            ' A unit goes into the first matching column only.
            Exit For
          End If
        Next
      End If
    Next

  End Sub

  ''' <summary>
  ''' 集計項目の再構成データセット
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub SyukeiNameSet()
    ' intIdx is the next free column slot; slots are filled in list order with no gaps.
    Dim intIdx As Integer = 0
    Dim page_shoshiki As Integer

    '観点名称は毎回取得する
    Select Case _ExecMode
      Case 起動モード.通知表
        ' Unlike PreInitialDataClass, only records of the current G_SubjectCd are read.
        page_shoshiki = GetSyoshikiGaki(mdlDefine.EnumPage.Gakushu)
        For Each tc_gakusyu_yosu_save In C_TCN.L_TC_GAKUSYU_YOSU_SAVE.FindList(page_shoshiki, G_SubjectCd)
          If tc_gakusyu_yosu_save.HyojiFlg = 1 Then

            '先生ログインの場合
            If G_TeacherKbn = Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.先生区分.副担任) Then
              If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, tc_gakusyu_yosu_save.SubjectCd).TeacherId) Then
                '副担任で通知表調製しない場合はスルー
                Continue For
              End If
            End If

            If Service.clsUtil.Is単元評価観点(tc_gakusyu_yosu_save.KantenCd) Then
              ' Fills a slot with the viewpoint name and stores its code in Tag, which
              ' SyukeiDataSet matches against and UpdateL_TC_TANGEN_HYOKA writes back as KantenCd.
              Me.edtSyukei(intIdx).Text = tc_gakusyu_yosu_save.KantenNm
              Me.edtSyukei(intIdx).Enabled = True
              Me.edtSyukei(intIdx).Tag = tc_gakusyu_yosu_save.KantenCd
              Me.lstSyukei(intIdx).Enabled = True
              intIdx += 1
            End If
          End If
        Next
      Case 起動モード.校務連携
        ' Same slot filling from the KOUMU list for the current term and subject.
        For Each tc_gakusyu_yosu_koumu In C_TCN.L_TC_GAKUSYU_YOSU_KOUMU.FindList(G_Gaki, G_SubjectCd)
          If tc_gakusyu_yosu_koumu.HyojiFlg = 1 Then

            '先生ログインの場合
            If G_TeacherKbn = Service.CS.InputCharTypeExtend.ToID(Service.CS.clsCst.先生区分.副担任) Then
              If String.IsNullOrEmpty(G_TC.L_TC_SENKA.FindData(G_Nen, tc_gakusyu_yosu_koumu.SubjectCd).TeacherId) Then
                '副担任で通知表調製しない場合はスルー
                Continue For
              End If
            End If

            If Service.clsUtil.Is単元評価観点(tc_gakusyu_yosu_koumu.KantenCd) Then
              Me.edtSyukei(intIdx).Text = tc_gakusyu_yosu_koumu.KantenNm
              Me.edtSyukei(intIdx).Enabled = True
              Me.edtSyukei(intIdx).Tag = tc_gakusyu_yosu_koumu.KantenCd
              Me.lstSyukei(intIdx).Enabled = True
              intIdx += 1
            End If
          End If
        Next
    End Select

    '使用できない項目を無効化
    For com_idx As Integer = intIdx To Me.edtSyukei.Count - 1
      ' Slots left over after the last viewpoint are blanked and disabled, so a column used on an
      ' earlier search does not keep its old code.
      Me.edtSyukei(com_idx).Text = ""
      Me.edtSyukei(com_idx).Tag = ""
      Me.edtSyukei(com_idx).Enabled = False
      Me.lstSyukei(com_idx).Enabled = False
    Next
  End Sub

  ''' <summary>
  ''' 該当の単元名が何番目にあるか取得する関数
  ''' </summary>
  ''' <param name="prmTANGEN">該当の単元名</param>
  ''' <returns>位置番号、見つからない場合は-1</returns>
  ''' <remarks></remarks>
  Private Function GetTangenIndex(ByVal prmTANGEN As ComTeacher.TC_TANGEN) As Integer
    Dim List_TANGEN As List(Of ComTeacher.TC_TANGEN)
    '単元データを抽出
    List_TANGEN = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

    ' The position is counted over the full PickupTangen list, including units left out of the
    ' unassigned list; the list is fetched again on every call.
    Dim idx As Integer = 0
    For Each l_tc_tangen In List_TANGEN
      If l_tc_tangen.TangenCd = prmTANGEN.TangenCd Then
        Return idx
      End If
      idx += 1
    Next

    Return -1
  End Function

  ''' <summary>
  ''' 単元をスプレッドに追加します
  ''' </summary>
  ''' <param name="FpSpread">格納先のスプレッド</param>
  ''' <param name="prmTANGEN">単元表データ</param>
  ''' <remarks></remarks>
  Private Sub AddTangen(ByVal FpSpread As FarPoint.Win.Spread.FpSpread, ByVal prmTANGEN As ComTeacher.TC_TANGEN)
    ' Rows are kept ordered by each unit's position in PickupTangen, so an insert searches for the
    ' first row whose unit comes later.
    Dim intIdx As Integer = GetTangenIndex(prmTANGEN)
    Dim i As Integer = 0
    ' If the loop ends without Exit For, VB leaves i at RowCount; on an empty sheet the loop does
    ' not run and i stays 0.
    For i = 0 To FpSpread.ActiveSheet.RowCount - 1
      Dim l_tc_tangen As ComTeacher.TC_TANGEN = CType(FpSpread.ActiveSheet.Cells(i, 0).Tag, ComTeacher.TC_TANGEN)
      Dim KBN As Integer = GetTangenIndex(l_tc_tangen)
      '挿入位置がみつかった場合
      If intIdx < KBN Then
        ' Example: rows at positions 1 and 4, new unit at 3; row 0 (1) is not later, row 1 (4) is,
        ' so a row is inserted at 1 and the unit fills it.
        FpSpread.ActiveSheet.Rows.Add(i, 1)
        SetTangen(FpSpread, prmTANGEN, i)
        Exit For
      End If
    Next

    '一番最後に挿入する場合
    If FpSpread.ActiveSheet.RowCount <= i Then
      ' Reached only when no later row was found (i equals RowCount); for rows at 1 and 4 and a
      ' new unit at 6, i ends at 2 and the unit goes into new row 2.
      With FpSpread.ActiveSheet
        .RowCount += 1
        SetTangen(FpSpread, prmTANGEN, FpSpread.ActiveSheet.RowCount - 1)
      End With
    End If
  End Sub

  ''' <summary>
  ''' 単元データを一覧に設定する
  ''' </summary>
  ''' <param name="FpSpread">単元データを設定する一覧</param>
  ''' <param name="prmTC_TANGEN">単元表データ</param>
  ''' <param name="intRow">設定行</param>
  ''' <remarks></remarks>
  Private Sub SetTangen(ByVal FpSpread As FarPoint.Win.Spread.FpSpread, ByVal prmTC_TANGEN As ComTeacher.TC_TANGEN, ByVal intRow As Integer)
    FpSpread.ActiveSheet.Cells(intRow, 0).Value = prmTC_TANGEN.TangenNm   '単元名を設定
    ' The unit object kept in Tag is read back by AddTangen for ordering and by
    ' UpdateL_TC_TANGEN_HYOKA for saving.
    FpSpread.ActiveSheet.Cells(intRow, 0).Tag = prmTC_TANGEN              '単元を設定
    FpSpread.ActiveSheet.Cells(intRow, 0).Locked = True                   '変更不可
    FpSpread.ActiveSheet.Cells(intRow, 0).TabStop = True
    FpSpread.ActiveSheet.Cells(intRow, 0).Font = New Font("ＭＳ ゴシック", 11.25)
    FpSpread.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
    FpSpread.ActiveSheet.Cells(intRow, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
  End Sub
  ''' <summary>
  ''' 単元評価を更新します
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub UpdateL_TC_TANGEN_HYOKA()

    '単元評価DBから該当の単元を削除
    For intRow As Integer = 0 To FpSpread0_Sheet1.RowCount - 1
      ' Every row of the unassigned list is read back as the unit stored in its Tag by SetTangen.
      Dim l_tc_tangen As ComTeacher.TC_TANGEN = CType(FpSpread0_Sheet1.Cells(intRow, 0).Tag, ComTeacher.TC_TANGEN)
      Dim tc_tangen_hyoka As ComTeacher.TC_TANGEN_HYOKA
      tc_tangen_hyoka = C_TCN.L_TC_TANGEN_HYOKA.FindData(G_Gaki, G_SubjectCd, l_tc_tangen.TangenCd)

      '   既存のデータは観点を-1にして変更フラグを1に
      If Not String.IsNullOrEmpty(tc_tangen_hyoka.TeacherId) Then
        ' Only records that have a TeacherId are changed: KantenCd -1 and DelFlg 1 are exactly
        ' what TangenNameSet treats as unassigned.
        tc_tangen_hyoka.KantenCd = -1
        tc_tangen_hyoka.DelFlg = 1
      End If
    Next

    '単元評価DBに集計先の単元を追加する
    For intSyukeiIdx As Integer = 0 To Me.lstSyukei.Count - 1
      ' Each column is saved in turn; its index picks the viewpoint code from the paired name box.
      For intRow As Integer = 0 To Me.lstSyukei(intSyukeiIdx).ActiveSheet.RowCount - 1
        Dim l_tc_tangen As ComTeacher.TC_TANGEN = CType(Me.lstSyukei(intSyukeiIdx).ActiveSheet.Cells(intRow, 0).Tag, ComTeacher.TC_TANGEN)
        Dim tc_tangen_hyoka As ComTeacher.TC_TANGEN_HYOKA
        tc_tangen_hyoka = C_TCN.L_TC_TANGEN_HYOKA.FindData(G_Gaki, G_SubjectCd, l_tc_tangen.TangenCd)


        '更新値設定
        tc_tangen_hyoka.TeacherId = l_tc_tangen.TeacherId
        tc_tangen_hyoka.Nen = l_tc_tangen.Nen
        tc_tangen_hyoka.Gaki = G_Gaki
        tc_tangen_hyoka.SubjectCd = G_SubjectCd
        tc_tangen_hyoka.TangenCd = l_tc_tangen.TangenCd
        ' The viewpoint comes from the Tag that SyukeiNameSet set on the paired name box.
        tc_tangen_hyoka.KantenCd = Me.edtSyukei(intSyukeiIdx).Tag
        tc_tangen_hyoka.DelFlg = 0

        ' The record is fully set before it is stored: DelFlg 0 and a viewpoint other than -1 make
        ' SyukeiDataSet place the unit in that column next time.
        C_TCN.L_TC_TANGEN_HYOKA.SetData(tc_tangen_hyoka)

      Next
    Next

  End Sub

  ''' <summary>
  ''' 通知表の学習要点の各項目の適用範囲に応じた学期を返す
  ''' </summary>
  ''' <param name="Page">ページ区分</param>
  ''' <returns>各項目の適用範囲に応じた学期</returns>
  Private Function GetSyoshikiGaki(ByVal Page As mdlDefine.EnumPage) As Integer

    ' Defaults to the current term; only a first-half report setting for the current grade's page
    ' changes it.
    GetSyoshikiGaki = G_Gaki

    ' 次のページ処理は、１学期に固定
    Select Case Page
      Case mdlDefine.EnumPage.Hyoshi
        ' Example: G_Gaki is 2 and the page's Report is Zenki, so 1 is returned; any other setting
        ' returns 2.
        If G_Page(G_Nen).HYOSHI.Report = mdlDefine.EnumReport.Zenki Then GetSyoshikiGaki = 1
      Case mdlDefine.EnumPage.Gakushu
        If G_Page(G_Nen).GAKUSYU.Report = mdlDefine.EnumReport.Zenki Then GetSyoshikiGaki = 1
      Case mdlDefine.EnumPage.Seikatsu
        If G_Page(G_Nen).SEIKATSU.Report = mdlDefine.EnumReport.Zenki Then GetSyoshikiGaki = 1
      Case mdlDefine.EnumPage.Syuryojo
        If G_Page(G_Nen).SYURYOSYO.Report = mdlDefine.EnumReport.Zenki Then GetSyoshikiGaki = 1
    End Select

  End Function

  Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
    ' The panel follows the bar only when a scroll ends, not during dragging; the bar value is
    ' used directly as the horizontal position.
    If e.Type = ScrollEventType.EndScroll Then
      Me.Panel1.AutoScrollPosition = New Point(Me.HScrollBar1.Value, 0)
    End If
  End Sub

  Private Sub FpSpread_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles FpSpread1.SelectionChanged, FpSpread2.SelectionChanged, FpSpread3.SelectionChanged, FpSpread4.SelectionChanged, FpSpread5.SelectionChanged, FpSpread0.SelectionChanged, FpSpread6.SelectionChanged, FpSpread7.SelectionChanged, FpSpread8.SelectionChanged, FpSpread9.SelectionChanged, FpSpread10.SelectionChanged, FpSpread11.SelectionChanged, FpSpread12.SelectionChanged, FpSpread13.SelectionChanged, FpSpread14.SelectionChanged, FpSpread15.SelectionChanged, FpSpread16.SelectionChanged, FpSpread17.SelectionChanged, FpSpread18.SelectionChanged, FpSpread19.SelectionChanged, FpSpread20.SelectionChanged
  End Sub

End Class
