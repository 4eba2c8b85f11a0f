' Builds the ordered list of column descriptors, L_TANGEN_INFO, that the partial form F_SYUKEITAN
' uses for its per-unit summary, and defines TangenKantenInfo, the descriptor type.
' MakeupTangenList reads the term G_Gaki, the subject G_SubjectCd and the form's check boxes and
' radio buttons. It then queries C_TCN for units, viewpoints and auxiliary rows and appends
' descriptors in display order: five term-level entries first, then one block per unit, or per
' aggregation number when chkGroup is checked. The first entry of each block carries Break and the
' block's ColSpan. TangenKantenInfo.HaitenGoukei later sums points over the units an entry holds
' in L_TANGEN.
Imports ComControl
Imports ComTeacher
Imports ComShare
Imports ComShare.CS
Imports ComShare.CS.clsCst
Imports ComShare.GL.clsGlobal
Imports ComDB.DBGlobal

Partial Public Class F_SYUKEITAN
    Inherits ComHimaFormC

#Region "メンバー変数"

    '2012/7/13 総括表専用のinfoデータクラスを準備

#End Region

#Region "定数"

#End Region

#Region "コントロール"

#End Region

    ''' <summary>
    ''' Groups a JidoId and MeiboNo with two arrays, Totatsu of Decimal and Ketsu of Integer; as a
    ''' Structure it is copied on assignment.
    ''' </summary>
    Private Structure JIDO_SORT
        Public JidoId As String
        Public MeiboNo As Integer
        Public Totatsu() As Decimal
        Public Ketsu() As Integer
    End Structure

    ''' <summary>
    ''' 単元別表種類に一致する単元一覧を取得
    ''' </summary>
    Sub MakeupTangenList()

        Dim CL_TANGEN_INFO As TangenKantenInfo

        ' The list is replaced up front, so every early return below leaves L_TANGEN_INFO empty
        ' rather than holding entries from an earlier call.
        L_TANGEN_INFO = New List(Of TangenKantenInfo)

        Dim intKantenManager As Enum集計単位 '観点集計単位
        Dim intTotatsuManager As Enum集計単位 '到達率集計単位

        ' These checks run before any entry is added, so with no units (or, in group mode, no
        ' aggregation numbers) for the term and subject the method returns with the list still
        ' empty.
        If Not chkGroup.Checked Then

            If C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd).Count = 0 Then Return

        Else


            Dim W_TC_TangenSyukei_No = C_TCN.L_TC_TANGEN_FUKU.PickupSyukeiNo(C_TCN, G_Gaki, G_SubjectCd)
            If W_TC_TangenSyukei_No.Count = 0 Then Return

        End If

        Dim lstKanten = G_SY.L_SY_KANTEN.GetKantenList(G_SubjectCd, rdbKanten1.Checked, rdbTaido1.Checked, chk関意態.Checked)

        '　学期情報
        Dim CL_GAKKI_INFO = New TangenKantenInfo(TangenKantenInfo.Enumデータ種別.学期総計)

        ' In group mode the term-total entry receives the unit list from L_TC_TANGEN_FUKU, so
        ' HaitenGoukei can be called on it; in the other mode its L_TANGEN stays Nothing.
        If chkGroup.Checked Then

            CL_GAKKI_INFO.L_TANGEN = C_TCN.L_TC_TANGEN_FUKU.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)

        End If

        ' These five type-only entries always head the list; only the first gets Break = True, and
        ' each gets ColSpan 5 from the constructor.
        L_TANGEN_INFO.Add(CL_GAKKI_INFO)

        'Ａの基準点・Ｂの基準点・学期到達率・学期評価の4欄
        L_TANGEN_INFO.Add(New TangenKantenInfo(TangenKantenInfo.Enumデータ種別.Ａの基準点))
        L_TANGEN_INFO.Add(New TangenKantenInfo(TangenKantenInfo.Enumデータ種別.Ｂの基準点))
        L_TANGEN_INFO.Add(New TangenKantenInfo(TangenKantenInfo.Enumデータ種別.学期到達率))
        L_TANGEN_INFO.Add(New TangenKantenInfo(TangenKantenInfo.Enumデータ種別.学期評価))

        '2012/7/13 集計の観点集計単位がまだ未指定だった件 
        '観点集計単位
        If rdbKanten1.Checked Then
            ' With rdbKanten1 checked, viewpoints are picked by 中学観点, otherwise by 学部観点; rdbTaido1
            ' makes the same choice below for how auxiliary rows are picked.
            intKantenManager = Enum集計単位.中学観点
        Else
            intKantenManager = Enum集計単位.学部観点
        End If

        '到達率集計単位
        If rdbTaido1.Checked Then
            intTotatsuManager = Enum集計単位.中学観点
        Else
            intTotatsuManager = Enum集計単位.学部観点
        End If

        If Not chkGroup.Checked Then

            W_TC_TANGEN = C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, G_Gaki, G_SubjectCd)
            If W_TC_TANGEN.Count = 0 Then Return

            For Each TC_TANGEN_ROW In W_TC_TANGEN

                '教科： 教科 ＝ 英語
                If G_SubjectCd.ToString = ToID(教科コード.英語) Then

                    ' For English with rdbKanten2 checked, the viewpoint unit is chosen per unit
                    ' from Gengo: 1 gives 英語観点パート and any other value gives 英語パート. The variable
                    ' keeps this value in later iterations, but each English iteration reassigns
                    ' it.
                    If rdbKanten2.Checked Then

                        If TC_TANGEN_ROW.Gengo = 1 Then
                            intKantenManager = Enum集計単位.英語観点パート
                        Else
                            intKantenManager = Enum集計単位.英語パート
                        End If

                    End If


                End If

                Dim L_TC_KANTEN = C_TCN.L_TC_KANTEN.PickupKanten(TC_TANGEN_ROW, intKantenManager)
                Dim W_TC_Hojobo_LIST = C_TCN.L_TC_TANGEN_HOJO.PickupKanten(TC_TANGEN_ROW, intTotatsuManager)

                Dim blnBreak = True
                ' Example: a unit with 3 viewpoints and 2 auxiliary rows that have recorded data
                ' gets ColSpan 3 + COLS_FIX_KANTEN + 2.
                Dim intColspan As Integer = L_TC_KANTEN.Count + COLS_FIX_KANTEN

                ' The count uses the same CheckDataExist test as the loop at the end of this
                ' block, so ColSpan matches the number of auxiliary entries appended there;
                ' changing one test without the other misaligns the header.
                If chk関意態.Checked Then
                    Dim intCount = 0
                    For Each CL_TC_Hojobo In W_TC_Hojobo_LIST

                        If C_CL.L_JD_TOKUTEN_HOJO.CheckDataExist(G_Gaki, G_SubjectCd, TC_TANGEN_ROW.TangenCd, CL_TC_Hojobo.KantenCd) Then
                            intCount += 1
                        End If

                    Next

                    intColspan = intColspan + intCount

                End If

                ' Only the first viewpoint entry of a unit gets Break = True, because blnBreak
                ' becomes False after it; every viewpoint entry carries the unit's ColSpan.
                For Each TC_KANTEN_ROW In L_TC_KANTEN

                    CL_TANGEN_INFO = New TangenKantenInfo(TC_TANGEN_ROW, TC_KANTEN_ROW, Nothing, TangenKantenInfo.Enumデータ種別.単元観点)
                    CL_TANGEN_INFO.Break = blnBreak
                    CL_TANGEN_INFO.ColSpan = intColspan

                    L_TANGEN_INFO.Add(CL_TANGEN_INFO)
                    blnBreak = False
                Next

                '単元合計
                Dim CL_TANGEN_INFO_GOKEI As New TangenKantenInfo(TC_TANGEN_ROW, Nothing, Nothing, TangenKantenInfo.Enumデータ種別.単元合計)
                ' blnBreak is still True here only when the unit has no viewpoints, in which case
                ' the total entry starts the block instead.
                CL_TANGEN_INFO_GOKEI.Break = blnBreak
                CL_TANGEN_INFO_GOKEI.ColSpan = intColspan

                L_TANGEN_INFO.Add(CL_TANGEN_INFO_GOKEI)

                '単元到達率
                L_TANGEN_INFO.Add(New TangenKantenInfo(TC_TANGEN_ROW, Nothing, Nothing, TangenKantenInfo.Enumデータ種別.単元到達率))

                '単元評価
                L_TANGEN_INFO.Add(New TangenKantenInfo(TC_TANGEN_ROW, Nothing, Nothing, TangenKantenInfo.Enumデータ種別.単元評価))

                ' Auxiliary entries reuse the 単元観点 type but carry TC_HOJOBO with TC_KANTEN
                ' Nothing. They keep Break False and ColSpan 0 from the constructor, and only rows
                ' with recorded data for this unit are added.
                If chk関意態.Checked Then
                    For Each TC_HOJO_ROW In W_TC_Hojobo_LIST
                        If C_CL.L_JD_TOKUTEN_HOJO.CheckDataExist(G_Gaki, G_SubjectCd, TC_TANGEN_ROW.TangenCd, TC_HOJO_ROW.KantenCd) Then
                            CL_TANGEN_INFO = New TangenKantenInfo(TC_TANGEN_ROW, Nothing, TC_HOJO_ROW, TangenKantenInfo.Enumデータ種別.単元観点)
                            L_TANGEN_INFO.Add(CL_TANGEN_INFO)
                        End If
                    Next
                End If

            Next

        Else

            ' Aggregation numbers are fetched again; if none come back, the list is cleared,
            ' dropping the five term-level entries added above, and the method ends.
            Dim W_TC_TangenSyukei_No = C_TCN.L_TC_TANGEN_FUKU.PickupSyukeiNo(C_TCN, G_Gaki, G_SubjectCd)

            If W_TC_TangenSyukei_No.Count = 0 Then
                L_TANGEN_INFO.Clear()
                Exit Sub
            End If


            For Each intTangenSyukei_No In W_TC_TangenSyukei_No

                Dim CL_TC_FUKUNAME = C_TCN.L_TC_FUKUNAME.FindData(G_Gaki, G_SubjectCd, intTangenSyukei_No)

                ' Each number groups several units, so its entries carry the number, its
                ' TC_FUKUNAME record and the whole unit list instead of a single unit.
                Dim L_TC_TANGEN = C_TCN.L_TC_TANGEN_FUKU.PickupTangen(C_TCN, G_Gaki, G_SubjectCd, intTangenSyukei_No)

                If G_SubjectCd.ToString = ToID(教科コード.英語) Then

                    If rdbKanten2.Checked Then

                        ' One viewpoint unit must serve the whole group, so it comes from the mix
                        ' of Gengo values. All 1 gives 英語観点パート, none 1 gives 英語パート, and a mix or
                        ' an empty list falls back to 学部観点. Example: values 1, 1, 2 set both flags
                        ' and yield 学部観点.
                        Dim is昭和或る As Boolean = False
                        Dim is昭和無 As Boolean = False

                        For Each CL_TC_TANGEN In L_TC_TANGEN
                            If CL_TC_TANGEN.Gengo = 1 Then
                                is昭和無 = True
                            Else
                                is昭和或る = True
                            End If
                        Next

                        If is昭和或る And is昭和無 Then
                            intKantenManager = Enum集計単位.学部観点
                        ElseIf is昭和或る And Not is昭和無 Then
                            intKantenManager = Enum集計単位.英語パート
                        ElseIf Not is昭和或る And is昭和無 Then
                            intKantenManager = Enum集計単位.英語観点パート
                        Else
                            intKantenManager = Enum集計単位.学部観点
                        End If


                    End If


                End If

                Dim L_TC_KANTEN = C_TCN.L_TC_KANTEN.PickupKanten(L_TC_TANGEN, intKantenManager)
                Dim W_TC_Hojobo_LIST = C_TCN.L_TC_TANGEN_HOJO.PickupKanten(L_TC_TANGEN, intTotatsuManager)

                Dim blnBreak = True
                Dim intColspan As Integer = L_TC_KANTEN.Count + COLS_FIX_KANTEN

                If chk関意態.Checked Then

                    Dim intCount = 0
                    For Each CL_TC_Hojobo In W_TC_Hojobo_LIST

                        ' Unlike the single-unit branch, the unit code comes from the auxiliary
                        ' row itself, since the rows may belong to any unit in the group.
                        If C_CL.L_JD_TOKUTEN_HOJO.CheckDataExist(G_Gaki, G_SubjectCd, CL_TC_Hojobo.TangenCd, CL_TC_Hojobo.KantenCd) Then
                            intCount += 1
                        End If

                    Next

                    intColspan = intColspan + intCount

                End If

                For Each TC_KANTEN_ROW In L_TC_KANTEN

                    Dim CL_TC_Syukei_Info = New TangenKantenInfo(intTangenSyukei_No, CL_TC_FUKUNAME, L_TC_TANGEN, TC_KANTEN_ROW, Nothing, TangenKantenInfo.Enumデータ種別.単元観点)
                    CL_TC_Syukei_Info.Break = blnBreak
                    CL_TC_Syukei_Info.ColSpan = intColspan

                    L_TANGEN_INFO.Add(CL_TC_Syukei_Info)
                    blnBreak = False
                Next

                '単元合計
                Dim CL_TC_Syukei_Info_GOKEI As New TangenKantenInfo(intTangenSyukei_No, CL_TC_FUKUNAME, L_TC_TANGEN, Nothing, Nothing, TangenKantenInfo.Enumデータ種別.単元合計)
                CL_TC_Syukei_Info_GOKEI.Break = blnBreak
                CL_TC_Syukei_Info_GOKEI.ColSpan = intColspan

                L_TANGEN_INFO.Add(CL_TC_Syukei_Info_GOKEI)

                '単元到達率
                L_TANGEN_INFO.Add(New TangenKantenInfo(intTangenSyukei_No, CL_TC_FUKUNAME, L_TC_TANGEN, Nothing, Nothing, TangenKantenInfo.Enumデータ種別.単元到達率))

                '単元評価
                L_TANGEN_INFO.Add(New TangenKantenInfo(intTangenSyukei_No, CL_TC_FUKUNAME, L_TC_TANGEN, Nothing, Nothing, TangenKantenInfo.Enumデータ種別.単元評価))

                If chk関意態.Checked Then
                    For Each TC_HOJO_ROW In W_TC_Hojobo_LIST
                        If C_CL.L_JD_TOKUTEN_HOJO.CheckDataExist(G_Gaki, G_SubjectCd, TC_HOJO_ROW.TangenCd, TC_HOJO_ROW.KantenCd) Then
                            Dim CL_TC_Syukei_Info2 = New TangenKantenInfo(intTangenSyukei_No, CL_TC_FUKUNAME, L_TC_TANGEN, Nothing, TC_HOJO_ROW, TangenKantenInfo.Enumデータ種別.単元観点)
                            L_TANGEN_INFO.Add(CL_TC_Syukei_Info2)
                        End If
                    Next
                End If

            Next

        End If

    End Sub

    ''' <summary>
    ''' Describes one summary column, whose kind is fixed by DataType. Term-level entries hold no
    ''' unit, per-unit entries hold TC_TANGEN, and grouped entries hold SyukeiNo, TC_FKNAME and
    ''' L_TANGEN; TC_KANTEN or TC_HOJOBO name the viewpoint or auxiliary row of a 単元観点 entry.
    ''' </summary>
    Public Class TangenKantenInfo

        Public Property SyukeiNo As Integer '集計観点番号

        Public Property TC_FKNAME As TC_FUKUNAME '複名称属性

        Public Property TC_TANGEN As TC_TANGEN

        Public Property L_TANGEN As List(Of TC_TANGEN)

        Public Property TC_KANTEN As TC_KANTEN

        Public Property TC_HOJOBO As TC_TANGEN_HOJO

        Public Property DataType As Enumデータ種別

        ''' <summary>
        ''' The first five values are the term-level columns; the last four repeat within each unit
        ''' or group block.
        ''' </summary>
        Enum Enumデータ種別
            学期総計
            Ａの基準点
            Ｂの基準点
            学期到達率
            学期評価
            単元観点
            単元合計
            単元到達率
            単元評価
        End Enum

        ''' <summary>
        ''' True on the entry that starts a block of columns.
        ''' </summary>
        Public Property Break As Boolean

        ''' <summary>
        ''' Header width of a block: set by MakeupTangenList on a block's viewpoint and total
        ''' entries, 5 on type-only entries, otherwise 0.
        ''' </summary>
        Public Property ColSpan As Integer

        ''' <summary>
        ''' 単元情報を含まないコンストラクタ
        ''' </summary>
        ''' <param name="prmDataType"></param>
        ''' <remarks></remarks>
        Sub New(ByVal prmDataType As Enumデータ種別)
            Me.TC_TANGEN = Nothing
            Me.TC_KANTEN = Nothing
            Me.TC_HOJOBO = Nothing
            Me.SyukeiNo = -1
            Me.TC_FKNAME = Nothing
            Me.L_TANGEN = Nothing
            Me.Break = False
            Me.ColSpan = 0

            ' Only 学期総計 starts a block; its ColSpan 5 spans it together with the four term-level
            ' entries added after it.
            If prmDataType = Enumデータ種別.学期総計 Then
                Me.Break = True
            Else
                Me.Break = False
            End If


            Me.DataType = prmDataType
            Me.ColSpan = 5

        End Sub

        ''' <summary>
        ''' 観点ありコンストラクタ
        ''' </summary>
        ''' <param name="prmTC_TANGEN"></param>
        ''' <param name="prmTC_KANTEN"></param>
        ''' <param name="prmTC_HOJOBO"></param>
        ''' <param name="prmDataType"></param>
        ''' <remarks></remarks>
        Sub New(ByVal prmTC_TANGEN As TC_TANGEN, ByVal prmTC_KANTEN As TC_KANTEN, ByVal prmTC_HOJOBO As TC_TANGEN_HOJO, ByVal prmDataType As Enumデータ種別)
            ' Every field is reset first. SyukeiNo -1 and L_TANGEN Nothing mark a single-unit
            ' entry, and Break stays False for every type until the caller sets it.
            Me.TC_TANGEN = Nothing
            Me.TC_KANTEN = Nothing
            Me.TC_HOJOBO = Nothing
            Me.SyukeiNo = -1
            Me.TC_FKNAME = Nothing
            Me.L_TANGEN = Nothing
            Me.Break = False
            Me.ColSpan = 0

            Me.TC_TANGEN = prmTC_TANGEN
            Me.TC_KANTEN = prmTC_KANTEN
            Me.TC_HOJOBO = prmTC_HOJOBO
            Me.DataType = prmDataType

            If Not prmDataType = Enumデータ種別.単元観点 Then
                Me.Break = False
            End If


        End Sub

        ''' <summary>
        ''' 集計観点ありコンストラクタ
        ''' </summary>
        ''' <param name="prmSyukeiNo"></param>
        ''' <param name="prmTC_FUKUNAME"></param>
        ''' <param name="L_TC_TANGEN"></param>
        ''' <param name="prmTC_KANTEN"></param>
        ''' <param name="prmTC_HOJOBO"></param>
        ''' <param name="prmDataType"></param>
        ''' <remarks></remarks>
        Sub New(
            ByVal prmSyukeiNo As Integer,
            ByVal prmTC_FUKUNAME As TC_FUKUNAME,
            ByVal L_TC_TANGEN As List(Of TC_TANGEN),
            ByVal prmTC_KANTEN As TC_KANTEN,
            ByVal prmTC_HOJOBO As TC_TANGEN_HOJO,
            ByVal prmDataType As Enumデータ種別)

            Me.TC_TANGEN = Nothing
            Me.TC_KANTEN = Nothing
            Me.TC_HOJOBO = Nothing
            Me.SyukeiNo = -1
            Me.TC_FKNAME = Nothing
            Me.L_TANGEN = Nothing
            Me.Break = False
            Me.ColSpan = 0

            ' TC_TANGEN stays Nothing; the group's units are reached through L_TANGEN, which
            ' HaitenGoukei iterates.
            Me.SyukeiNo = prmSyukeiNo
            Me.TC_FKNAME = prmTC_FUKUNAME
            Me.TC_TANGEN = Nothing
            Me.TC_KANTEN = prmTC_KANTEN
            Me.TC_HOJOBO = prmTC_HOJOBO
            Me.L_TANGEN = L_TC_TANGEN
            Me.DataType = prmDataType

            If Not prmDataType = Enumデータ種別.単元観点 Then
                Me.Break = False
            End If

        End Sub

        ''' <summary>
        ''' Sums TC_TANGEN.HaitenGoukei over L_TANGEN: units with 30 and 20 give 50, and an empty
        ''' list gives 0. L_TANGEN must be set, because For Each over Nothing raises
        ''' NullReferenceException, so this suits grouped entries and the group-mode term total.
        ''' </summary>
        Function HaitenGoukei() As Integer
            Dim intGoukei As Integer = 0
            For Each TC_TANGEN As TC_TANGEN In L_TANGEN
                intGoukei = intGoukei + TC_TANGEN.HaitenGoukei
            Next
            Return intGoukei
        End Function

        ''' <summary>
        ''' Sums viewpoint points over L_TANGEN for viewpoints that clsUtil.MatchKanten accepts
        ''' against prmKantenCd. blnKanten True picks viewpoints by 中学観点 and False by 学部観点, except
        ''' for English, where False chooses per unit from Gengo as MakeupTangenList does.
        ''' </summary>
        Function HaitenGoukei(ByVal prmTCN As TCN, ByVal blnKanten As Boolean, ByVal prmKantenCd As Integer) As Integer


            Dim intGoukei As Integer = 0

            Dim intKantenManager As Enum集計単位 = Enum集計単位.中学観点
            If Not blnKanten Then
                intKantenManager = Enum集計単位.学部観点
            End If

            Dim L_TC_KANTEN As List(Of TC_KANTEN)

            For Each TC_TANGEN As TC_TANGEN In L_TANGEN

                If G_SubjectCd.ToString = ToID(教科コード.英語) Then

                    If Not blnKanten Then

                        If TC_TANGEN.Gengo = 1 Then
                            intKantenManager = Enum集計単位.英語観点パート
                        Else
                            intKantenManager = Enum集計単位.英語パート
                        End If

                    End If

                End If

                L_TC_KANTEN = prmTCN.L_TC_KANTEN.PickupKanten(TC_TANGEN, intKantenManager)

                For Each TC_KANTEN As TC_KANTEN In L_TC_KANTEN

                    If clsUtil.MatchKanten(prmKantenCd, TC_KANTEN.KantenCd) Then
                        ' Each HaitenEx passes through clsUtil.ToRoundDown with 0 digits and then
                        ' CInt before it is added, so the total is built from whole per-viewpoint
                        ' values.
                        intGoukei = CInt(intGoukei + clsUtil.ToRoundDown(CDbl(TC_KANTEN.HaitenEx), 0))
                    End If

                Next

            Next

            Return intGoukei

        End Function

    End Class

End Class
