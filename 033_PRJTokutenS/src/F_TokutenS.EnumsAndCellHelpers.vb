' Helpers for the score-entry grid of F_TokutenS, which shows either a unit layout (rdbTangen,
' FpSpread1) or a viewpoint layout (rdbKanten, FpSpread2). Each grid column is described by a
' ColInfo kept in _ColList and in the Tag of header row 2. Each student row carries a JD_BASE in
' its MeiboNo cell and JD_TEST objects in its score cells. Set欠席 rewrites those tags when absence
' is entered, and SetGoukei refills the total, rate and evaluation cells from the JD_RESULT that
' _TangenKanten returns. Other members sync the ten-key panel, the 言語 checkbox, saved screen
' settings and the order radios, and _LoadFlag makes rdbTangen_CheckedChanged return at once while
' SetGengo runs.
Option Explicit On

Imports CMN = PRJ_TokutenS.Common
Imports CST = ComShare.CS.clsCst
Imports ComLib.LibFormat
Imports CC_TEACHER = ComTeacher.ComTcnLibrary
Imports ComDialog
Imports ComTeacher
Imports ComShare

Partial Public Class F_TokutenS
    Inherits ComControl.ComHimaFormC


    '---------------------------------------------------------------------
    ' ユーザー定義列挙体
    '---------------------------------------------------------------------
    Public Enum 列区分
        観点 = 0
        合計 = 1
        欠席 = 2
        到達率 = 3
        評価 = 4
    End Enum
    Public Enum 観点区分
        開始 = 0
        終了 = 1
        言語 = 2
    End Enum


    ''' <summary>
    ''' ClearGengo picks its call by this value: 言語 calls C_CL.KanjiKotobaToChigi and 漢字言葉 calls
    ''' C_CL.DeleteKanjiKotoba, both for the current term.
    ''' </summary>
    Public Enum 言語クリア
        言語
        漢字言葉
    End Enum


    '---------------------------------------------------------------------
    ' ユーザー定義構造体
    '---------------------------------------------------------------------
    Private Structure KantenSort
        Public Nyujun As Integer
        Public KantenCd As Integer
    End Structure

    '---------------------------------------------------------------------
    '   Member Data
    '---------------------------------------------------------------------

    Private Sub SetGoukei(ByVal prmRow As Integer, ByVal prmCol As Integer)
        ' Refreshes the summary cells of one student row after a score in column prmCol changes.
        ' GetGoukeiCol returns the total, rate and evaluation columns as elements 0, 1 and 2, and
        ' a missing element 0 ends the method with nothing written.
        If rdbTangen.Checked = True Then
            Dim colGoukeiInfo() As ColInfo = GetGoukeiCol(prmCol)
            If colGoukeiInfo(0) Is Nothing = True Then Exit Sub
            Dim JdBase As ComClass.JD_BASE = DirectCast(_FpSpread.ActiveSheet.Cells(prmRow, COL_MeiboNo).Tag, ComClass.JD_BASE)
            Dim JdResult As ComClass.JD_RESULT = Nothing
            If rdbTangen.Checked = True Then
                ' In the unit layout the figures come from GetTangenInfo for the unit of the
                ' summary column, keyed by the row's student id, the current term and the subject.
                JdResult = _TangenKanten.GetTangenInfo(C_CL, JdBase.JidoId, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, colGoukeiInfo(0).TC_TANGEN.TangenCd)
            Else
                JdResult = _TangenKanten.PickupKanten(C_CL, JdBase.JidoId, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, colGoukeiInfo(0).SY_KANTEN.KantenCd, False)
            End If
            ' Each summary cell follows the same rule: an absent student (Ketsu = 1) shows 欠, -1
            ' means no value and leaves the cell empty, and otherwise the number is shown. For
            ' example Tokuten 42 with Ketsu 0 writes 42, and Tokuten -1 with Ketsu 0 writes an
            ' empty string.
            If JdResult.Tokuten <> -1 AndAlso JdResult.Ketsu <> 1 Then
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(0).ColIndex).Value = JdResult.Tokuten
            ElseIf JdResult.Ketsu = 1 Then
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(0).ColIndex).Value = "欠"
            Else
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(0).ColIndex).Value = String.Empty
            End If
            ''20110613
            If JdResult.TotatuRitu <> -1 AndAlso JdResult.Ketsu <> 1 Then
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(1).ColIndex).Value = JdResult.BaseTotatuRitu
            ElseIf JdResult.Ketsu = 1 Then
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(1).ColIndex).Value = "欠"
            Else
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(1).ColIndex).Value = String.Empty
            End If
            ' The evaluation has no -1 check, so any row that is not absent gets BaseHyoka as it
            ' is.
            If JdResult.Ketsu <> 1 Then
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(2).ColIndex).Value = JdResult.BaseHyoka
            ElseIf JdResult.Ketsu = 1 Then
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(2).ColIndex).Value = "欠"
            Else
                _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(2).ColIndex).Value = String.Empty
            End If
            ' Colour is applied after the value is written because SetHyokaColor reads the cell
            ' text.
            SetHyokaColor(prmRow, colGoukeiInfo(2).ColIndex)
        Else
            ' In the viewpoint layout a unit's columns are spread among the viewpoints. Every 単元観点
            ' column with the same unit code as the edited column therefore gets its summary cells
            ' refreshed, each from PickupKanten with that column's viewpoint code.
            Dim curColInfo As ColInfo
            curColInfo = GetColInfo(prmCol)
            For i As Integer = 0 To _ColList.Count - 1
                If _ColList(i).ColType = ColInfo.Enum列種類.単元観点 AndAlso _
                   _ColList(i).TC_TANGEN.TangenCd = curColInfo.TC_TANGEN.TangenCd Then
                    Dim colGoukeiInfo() As ColInfo = GetGoukeiCol(_ColList(i).ColIndex)
                    ' A column without summary columns ends the whole method, so later matching
                    ' columns in _ColList are not refreshed.
                    If colGoukeiInfo(0) Is Nothing = True Then Exit Sub
                    Dim JdBase As ComClass.JD_BASE = DirectCast(_FpSpread.ActiveSheet.Cells(prmRow, COL_MeiboNo).Tag, ComClass.JD_BASE)
                    Dim JdResult As ComClass.JD_RESULT = Nothing
                    JdResult = _TangenKanten.PickupKanten(C_CL, JdBase.JidoId, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, colGoukeiInfo(0).SY_KANTEN.KantenCd, False)
                    If JdResult.Tokuten <> -1 AndAlso JdResult.Ketsu <> 1 Then
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(0).ColIndex).Value = JdResult.Tokuten
                    ElseIf JdResult.Ketsu = 1 Then
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(0).ColIndex).Value = "欠"
                    Else
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(0).ColIndex).Value = String.Empty
                    End If
                    ''20110613
                    If JdResult.TotatuRitu <> -1 AndAlso JdResult.Ketsu <> 1 Then
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(1).ColIndex).Value = JdResult.BaseTotatuRitu
                    ElseIf JdResult.Ketsu = 1 Then
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(1).ColIndex).Value = "欠"
                    Else
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(1).ColIndex).Value = String.Empty
                    End If
                    If JdResult.Ketsu <> 1 Then
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(2).ColIndex).Value = JdResult.BaseHyoka
                    ElseIf JdResult.Ketsu = 1 Then
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(2).ColIndex).Value = "欠"
                    Else
                        _FpSpread.ActiveSheet.Cells(prmRow, colGoukeiInfo(2).ColIndex).Value = String.Empty
                    End If
                    SetHyokaColor(prmRow, colGoukeiInfo(2).ColIndex)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 欠席を設定します。
    ''' </summary>
    ''' <param name="prmRow">The PRM row.</param>
    ''' <param name="prmCol">The PRM col.</param>
    ''' <param name="blnFlag">if set to <c>true</c> [BLN flag].</param>
    ''' <remarks></remarks>
    Private Sub Set欠席(ByVal prmRow As Integer, ByVal prmCol As Integer, ByVal blnFlag As Boolean)
        ' Marks (blnFlag True) or unmarks absence for one student across every viewpoint column of
        ' the unit that contains prmCol. It updates both the visible cells and the JD_TEST objects
        ' held in their Tags.
        Dim curColInfo As ColInfo
        curColInfo = GetColInfo(prmCol)
        If rdbTangen.Checked = True Then
            ' In the unit layout a unit's columns are contiguous, so StartIndex and ColSpan of the
            ' current column give the _ColList range. For example StartIndex 4 with ColSpan 5
            ' scans entries 4 to 8.
            For i As Integer = curColInfo.StartIndex To curColInfo.StartIndex + curColInfo.ColSpan - 1
                If _ColList(i).ColType = ColInfo.Enum列種類.単元観点 Then
                    ' Tags are read through _FpSpread.ActiveSheet, while values go to
                    ' FpSpread1_Sheet1 here and to FpSpread2_Sheet1 below, so _FpSpread has to be
                    ' showing the spread of the chosen layout.
                    Dim jdTest As ComClass.JD_TEST = DirectCast(_FpSpread.ActiveSheet.Cells(prmRow, _ColList(i).ColIndex).Tag, ComClass.JD_TEST)
                    If blnFlag = True Then
                        ' The edited cell is skipped because it already holds what the user typed;
                        ' only the sibling cells get 欠 written.
                        If _ColList(i).ColIndex <> prmCol Then
                            FpSpread1_Sheet1.Cells(prmRow, _ColList(i).ColIndex).Value = "欠"
                        End If
                        ' Absence sets both score fields to -1 and clears DelFlg to 0.
                        jdTest.Ketsu = 1
                        jdTest.Tokuten = -1
                        jdTest.TokutenEx = -1
                        jdTest.DelFlg = 0
                    Else
                        ' Only siblings that were absent are blanked, so real scores in the other
                        ' columns survive unmarking.
                        If _ColList(i).ColIndex <> prmCol AndAlso jdTest.Ketsu = 1 Then
                            FpSpread1_Sheet1.Cells(prmRow, _ColList(i).ColIndex).Value = String.Empty
                        End If
                        ' A record that was absent gets DelFlg 1 when its absence is removed; a
                        ' record that was not absent keeps its DelFlg.
                        If jdTest.Ketsu = 1 Then
                            jdTest.DelFlg = 1
                        End If
                        jdTest.Ketsu = 0
                    End If
                End If
            Next
        Else
            ' In the viewpoint layout a unit's columns are not contiguous, so all of _ColList is
            ' scanned for 単元観点 columns with the same unit code.
            For i As Integer = 0 To _ColList.Count - 1
                If _ColList(i).ColType = ColInfo.Enum列種類.単元観点 AndAlso _
                   _ColList(i).TC_TANGEN.TangenCd = curColInfo.TC_TANGEN.TangenCd Then
                    Dim jdTest As ComClass.JD_TEST = DirectCast(_FpSpread.ActiveSheet.Cells(prmRow, _ColList(i).ColIndex).Tag, ComClass.JD_TEST)
                    If blnFlag = True Then
                        If _ColList(i).ColIndex <> prmCol Then
                            FpSpread2_Sheet1.Cells(prmRow, _ColList(i).ColIndex).Value = "欠"
                        End If
                        jdTest.Ketsu = 1
                        jdTest.Tokuten = -1
                        jdTest.TokutenEx = -1
                        jdTest.DelFlg = 0
                    Else
                        If _ColList(i).ColIndex <> prmCol AndAlso jdTest.Ketsu = 1 Then
                            FpSpread2_Sheet1.Cells(prmRow, _ColList(i).ColIndex).Value = String.Empty
                        End If
                        If jdTest.Ketsu = 1 Then
                            jdTest.DelFlg = 1
                        End If
                        jdTest.Ketsu = 0
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Overload for the sheet's active column.
    ''' </summary>
    Private Function GetColInfo() As ColInfo
        Return GetColInfo(_FpSpread.ActiveSheet.ActiveColumnIndex)
    End Function

    Private Function GetColInfo(ByVal prmCol As Integer) As ColInfo
        ' The header cell in row 2 holds the ColInfo of its column. An empty Tag returns Nothing,
        ' and a Tag of any other type makes DirectCast throw.
        Return DirectCast(_FpSpread.ActiveSheet.Cells(2, prmCol).Tag, ColInfo)
    End Function

    Private Sub SetHyokaColor(ByVal prmRow As Integer, ByVal prmCol As Integer)
        ' Only the exact texts A and B get their own colours. Everything else, including 欠 and an
        ' empty cell, gets the C colour.
        Select Case _FpSpread.ActiveSheet.Cells(prmRow, prmCol).Text
            Case "A"
                _FpSpread.ActiveSheet.Cells(prmRow, prmCol).ForeColor = CST.Color_評価A
            Case "B"
                _FpSpread.ActiveSheet.Cells(prmRow, prmCol).ForeColor = CST.Color_評価B
            Case Else
                _FpSpread.ActiveSheet.Cells(prmRow, prmCol).ForeColor = CST.Color_評価C
        End Select
    End Sub

    Private Sub SetTangenWordWrapColumn()
        ' Both lists are rebuilt from scratch on each call and stay parallel, with one entry for
        ' each ColInfo that has Break set. For example ColIndex 5 with ColSpan 4 adds 5 to the
        ' start list and 8 to the end list.
        _FpSpread.TangenWordWrapStaColumn = New List(Of Integer)
        _FpSpread.TangenWordWrapEndColumn = New List(Of Integer)
        For Each curColInfo As ColInfo In _ColList
            If curColInfo.Break = True Then
                _FpSpread.TangenWordWrapStaColumn.Add(curColInfo.ColIndex)
                _FpSpread.TangenWordWrapEndColumn.Add(curColInfo.ColIndex + curColInfo.ColSpan - 1)
            End If
        Next
    End Sub

    Private Sub SetOrder(ByVal Order As Integer)
        ' Values other than 1 and 2 leave both radios as they are.
        Select Case Order
            Case 1
                rdbOrder1.Checked = True
            Case 2
                rdbOrder2.Checked = True

        End Select
    End Sub
    Private Function GetOrder() As Integer
        ' Returns the number of the first checked radio, or -1 when neither is checked. The
        ' overload below applies the same mapping to a control Name, and an unknown name also
        ' gives -1.
        Select Case True

            Case rdbOrder1.Checked
                Return 1
            Case rdbOrder2.Checked
                Return 2
            Case Else
                Return -1
        End Select
    End Function
    Private Function GetOrder(ByVal rdbOrderName As String) As Integer
        Select Case rdbOrderName
            Case rdbOrder1.Name
                Return 1
            Case rdbOrder2.Name
                Return 2
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' 言語情報 チェックボックス設定
    ''' </summary>
    Private Function SetGengo() As Boolean
        ' _LoadFlag stays True while chkGengo and pnlGengo are changed here, so handlers that test
        ' it, such as rdbTangen_CheckedChanged, exit at once.
        _LoadFlag = True
        ' The panel applies only to the 漢字 subject. The subject code is compared as a string with
        ' the id that ToID gives for that subject code.
        If GL.clsGlobal.G_SubjectCd.ToString = CS.InputCharTypeExtend.ToID(CST.教科コード.漢字) Then
            Dim Kakushu As Boolean = False
            Dim Gengo As Boolean = False
            ' Only units that hold the C_知技知技 viewpoint are counted. Each one is classed by its
            ' Gengo value: 0 sets Kakushu, and any other value sets Gengo.
            For Each stcTangen As TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd)
                If stcTangen.ExistKanten(C_TCN, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, CST.C_知技知技) = True Then
                    If stcTangen.Gengo = 0 Then
                        Kakushu = True
                    Else
                        Gengo = True
                    End If
                End If
            Next
            ' Having both kinds at once needs confirmation. If the user answers No, the method
            ' returns False with no unit changed. On Yes, every counted unit is reset to Gengo 0,
            ' its 漢字言葉 test data is deleted, and the checkbox is left off.
            If Kakushu = True AndAlso Gengo = True Then
                If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.MsgYesNo71) = Windows.Forms.DialogResult.No Then Return False
                For Each stcTangen As TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd)
                    If stcTangen.ExistKanten(C_TCN, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, CST.C_知技知技) = True Then
                        stcTangen.Gengo = 0
                        C_CL.L_JD_TEST.DeleteKanjiKotoba(GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd, stcTangen.TangenCd, stcTangen.Status)
                    End If
                Next
                chkGengo.Checked = False
                pnlGengo.Enabled = True
            ElseIf Kakushu = True AndAlso Gengo = False Then
                chkGengo.Checked = False
                pnlGengo.Enabled = True
            ElseIf Kakushu = False AndAlso Gengo = True Then
                chkGengo.Checked = True
                pnlGengo.Enabled = True
            Else
                chkGengo.Checked = False
                pnlGengo.Enabled = False
            End If
        Else
            ' For any other subject the panel is also hidden.
            chkGengo.Checked = False
            pnlGengo.Enabled = False
            pnlGengo.Visible = False
        End If
        _LoadFlag = False

        ' False comes only from the No answer above; every other path reaches this line.
        Return True
    End Function

    Private Sub ClearGengo(ByVal ClearMode As 言語クリア)
        ' Both branches work on C_TCN for the current term with 0 as the last argument; the mode
        ' only chooses between KanjiKotobaToChigi and DeleteKanjiKotoba.
        If ClearMode = 言語クリア.言語 Then
            C_CL.KanjiKotobaToChigi(C_TCN, GL.clsGlobal.G_Gaki, 0)
        Else
            C_CL.DeleteKanjiKotoba(C_TCN, GL.clsGlobal.G_Gaki, 0)
        End If
    End Sub

    Private Sub SetTC_TANGEN()
        ' Unlike SetGengo, this writes Gengo on every unit of the term and subject, not only on
        ' those with the C_知技知技 viewpoint. It writes ペア区分.後 when chkGengo is checked and 0
        ' otherwise.
        For Each stcTangen As TC_TANGEN In C_TCN.L_TC_TANGEN.PickupTangen(C_TCN, GL.clsGlobal.G_Gaki, GL.clsGlobal.G_SubjectCd)
            If chkGengo.Checked = True Then
                stcTangen.Gengo = CST.ペア区分.後
            Else
                stcTangen.Gengo = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' 画面項目情報をセットします
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SetTC_PRINT_DEFAULT() As TC_PRINT_DEFAULT
        '----------------【設定前処理】------------------
        Dim Data As TC_PRINT_DEFAULT = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)

        '----------------【共通項目設定】------------------
        Data.TeacherId = GL.clsGlobal.G_TeacherId
        ' The record is both looked up and titled by the form Name.
        Data.Title = Me.Name

        '----------------【個別項目設定】----------------
        With rdbCursor1
            ' S01 to S04 hold string codes for the cursor radios, the cursor checkbox, the order
            ' radios and the layout radios. When neither radio of a pair is checked, the field
            ' keeps the value FindData returned.
            Select Case True
                Case .Checked
                    Data.S01 = "1"
                Case rdbCursor2.Checked
                    Data.S01 = "2"
            End Select
        End With
        ' The checkbox always writes a value, with "2" meaning unchecked.
        If chkCursor.Checked = True Then Data.S02 = "1" Else Data.S02 = "2"
        With rdbOrder1
            Select Case True
                Case .Checked
                    Data.S03 = "1"
                Case rdbOrder2.Checked
                    Data.S03 = "2"
            End Select
        End With

        ' S04 "1" stands for the unit layout and "2" for the viewpoint layout.
        With rdbTangen
            Select Case True
                Case .Checked
                    Data.S04 = "1"
                Case rdbKanten.Checked
                    Data.S04 = "2"
            End Select
        End With

        '----------------【設定後処理】-----------------
        Return Data
    End Function

    ''' <summary>
    '''   テンキー: 観点情報をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTenkeyKantenInfo()
        ' Without a ten-key form there is nothing to update.
        If _ComTenkey Is Nothing = True Then Exit Sub

        '複数テスト用 
        _ComTenkey.KantenInfo.Clear()
        ' The list is reset to six empty slots so that indexes 0 to 5 can be assigned directly.
        ' With no columns the slots stay Nothing.
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)

        If _ColList.Count = 0 Then Exit Sub
        Dim curColInfo As ColInfo = GetColInfo()
        ' Only the current column is offered, and always in slot 0. A 単元観点 column gives its
        ' viewpoint code and name, and a 態度 column gives the TC_HOJOBO viewpoint code with the
        ' fixed name 態度. Other column types leave all six slots Nothing.
        If curColInfo.ColType = ColInfo.Enum列種類.単元観点 Then
            Dim kantenEntry As New TenkeyKanten
            kantenEntry.Tangen = curColInfo.TC_TANGEN
            kantenEntry.KantenCd = curColInfo.SY_KANTEN.KantenCd
            kantenEntry.Col = curColInfo.ColIndex
            kantenEntry.KantenNm = curColInfo.SY_KANTEN.KantenNm
            kantenEntry.Visible = True   '20110629
            _ComTenkey.KantenInfo(0) = kantenEntry
        ElseIf curColInfo.ColType = ColInfo.Enum列種類.態度 Then
            Dim Toppoint As New TenkeyKanten
            Toppoint.Tangen = curColInfo.TC_TANGEN
            Toppoint.KantenCd = curColInfo.TC_HOJOBO.KantenCd
            Toppoint.Col = curColInfo.ColIndex
            Toppoint.KantenNm = "態度"
            Toppoint.Visible = True  '20110629
            _ComTenkey.KantenInfo(0) = Toppoint
        End If
    End Sub

    ''' <summary>
    '''   テンキー: 観点情報をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTenkeyTangenInfo()
        If _ComTenkey Is Nothing = True Then Exit Sub

        '複数テスト用
        _ComTenkey.KantenInfo.Clear()
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)

        If _ColList.Count = 0 Then Exit Sub
        Dim curColInfo As ColInfo = GetColInfo()
        Dim Pos As Integer = 0
        ' Every column in the current column's unit block is offered. Viewpoint columns fill the
        ' slots from 0 in order, and an attitude column always goes to slot 5. For example, with
        ' three viewpoints and an attitude column, slots 0 to 2 and 5 are filled and slots 3 and 4
        ' stay Nothing.
        For i As Integer = curColInfo.StartIndex To curColInfo.StartIndex + curColInfo.ColSpan - 1
            If _ColList(i).ColType = ColInfo.Enum列種類.単元観点 Then
                ' Tangen is not set on these entries, unlike in SetTenkeyKantenInfo.
                Dim kantenEntry As New TenkeyKanten
                kantenEntry.KantenCd = _ColList(i).SY_KANTEN.KantenCd
                kantenEntry.Col = _ColList(i).ColIndex
                kantenEntry.KantenNm = _ColList(i).SY_KANTEN.KantenNm
                kantenEntry.Visible = True   '20110629
                _ComTenkey.KantenInfo(Pos) = kantenEntry
                Pos = Pos + 1
            ElseIf _ColList(i).ColType = ColInfo.Enum列種類.態度 Then
                Dim Toppoint As New TenkeyKanten
                Toppoint.KantenCd = _ColList(i).TC_HOJOBO.KantenCd
                Toppoint.Col = _ColList(i).ColIndex
                Toppoint.KantenNm = "態度"
                Toppoint.Visible = True  '20110629
                _ComTenkey.KantenInfo(5) = Toppoint
            End If

        Next
    End Sub

    Protected Overrides Function GetTenkey() As System.Windows.Forms.Form
        ' Both the unit and the viewpoint layout open _ComTenkey (_ComTenkeyTangen is never
        ' created), so _ComTenkey is returned in every case.
        If rdbTangen.Checked = True Then
            Return _ComTenkey
        ElseIf rdbKanten.Checked = True Then
            Return _ComTenkey
        End If
        Return _ComTenkey

    End Function

#Region "Controlイベント"

    '------------------------------------------------------------------------
    '   単元ボタン クリック
    '------------------------------------------------------------------------
    Private Sub rdbTangen_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) _
    Handles rdbTangen.CheckedChanged
        ' CheckedChanged fires both when rdbTangen gains its check and when it loses it, so the
        ' Select below follows whichever radio is now checked.
        If _LoadFlag = True Then Exit Sub

        Try
            ' _ExecFlg is True only while the move-cell action is switched to the spread of the
            ' layout, and Finally resets it even if that call throws.
            _ExecFlg = True

            Select Case True
                Case rdbTangen.Checked
                    SetMoveCellAction(FpSpread1)
                Case rdbKanten.Checked
                    SetMoveCellAction(FpSpread2)
            End Select

        Finally
            _ExecFlg = False
        End Try

        ' The grid is rebuilt as on first display for the new layout, and undo/redo is cleared
        ' only after that rebuild.
        ProcSearch(ComControl.ComHimaFormB.画面表示理由.初期表示, Nothing)
        Call ClearUndoRedo()

    End Sub

#End Region

End Class
