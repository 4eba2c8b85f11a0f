' Holds one student's value for one kind of record read from an Excel sheet, checks it while
' reading, and later merges it into in-memory record lists. The first constructor takes a single
' evaluation or grade cell value; the second reads cells of the student's row from the workbook
' for the other record kinds, choosing columns from the header and the kind. Both constructors add
' a row of sheet name, row, column and message to the shared error list for each invalid cell
' instead of throwing. データ設定 is called afterwards with the record lists and updates the matching
' record, or creates one when none exists and something was entered.
Imports ComClass
Imports ComShare

''' <summary>
''' 指導要録．指導要録．各種データを保持するクラス
''' </summary>
Public Class SidoInfo
    ''' <summary>
    ''' The chosen member decides which constructor fills the object (評価 and 評定 come from the first,
    ''' every other member from the second), which properties are set, and which branch and target
    ''' list データ設定 takes.
    ''' </summary>
    Enum Enumデータ種別
        評価
        評定
        総合的な学習の時間の記録
        外国語活動の記録
        道徳
        行動の記録
        総合所見
        教科別所見
        特別活動の記録
    End Enum
    ''' <summary>
    ''' Set once by a constructor; データ設定 reads it to pick the target list and fields.
    ''' </summary>
    Public Property DataType As Enumデータ種別
    ''' <summary>
    ''' 児童情報
    ''' </summary>
    Public Property Jido As JidoInfo
    ''' <summary>
    ''' 学期
    ''' </summary>
    Public Property Gaki As Integer = 0
    ''' <summary>
    ''' 科目コード
    ''' </summary>
    Public Property SubjectCd As Integer
    ''' <summary>
    ''' 観点コード
    ''' </summary>
    Public Property KantenCd As Integer
    ''' <summary>
    ''' 評価
    ''' </summary>
    Public Property Hyoka As String
    ''' <summary>
    ''' 評定
    ''' </summary>
    Public Property Hyotei As Integer = -1
    ''' <summary>
    ''' 連番
    ''' </summary>
    Public Property RenNo As Integer
    ''' <summary>
    ''' 総合的な学習の時間_内容
    ''' </summary>
    Public Property SGnaiyo As String
    ''' <summary>
    ''' 総合的な学習の時間_観点
    ''' </summary>
    Public Property SKanten As String
    ''' <summary>
    ''' 総合的な学習の時間_評価
    ''' </summary>
    Public Property SHyouka As String
    ''' <summary>
    ''' 外国語活動_活動
    ''' </summary>
    Public Property GKatsudo As String
    ''' <summary>
    ''' 外国語活動_観点
    ''' </summary>
    Public Property GKanten As String
    ''' <summary>
    ''' 外国語活動_評価
    ''' </summary>
    Public Property GHyouka As String
    ''' <summary>
    ''' 外国語活動_所見
    ''' </summary>
    Public Property GSyoken As String
    ''' <summary>
    ''' 道徳所見
    ''' </summary>
    Public Property DotokuSyoken As String
    ''' <summary>
    ''' 行動_
    ''' </summary>
    Public Property Kodo As String() = {"", "", "", "", "", "", "", "", "", ""}
    ''' <summary>
    ''' 総合所見
    ''' </summary>
    Public Property Syoken As String
    ''' <summary>
    ''' 教科別所見
    ''' </summary>
    Public Property KyokaSyoken As String() = {"", "", "", "", "", "", "", ""}
    ''' <summary>
    ''' 教科別所見_枠
    ''' </summary>
    Public Property Kyoka1Waku As Boolean = False
    ''' <summary>
    ''' 特別活動_学級活動
    ''' </summary>
    Public Property Gkatsu As String
    ''' <summary>
    ''' 特別活動_学級活動_M
    ''' </summary>
    Public Property GkatsuM As String
    ''' <summary>
    ''' 特別活動_児童会活動
    ''' </summary>
    Public Property Jkatsu As String
    ''' <summary>
    ''' 特別活動_児童会活動_M
    ''' </summary>
    Public Property JkatsuM As String
    ''' <summary>
    ''' 特別活動_クラブ活動
    ''' </summary>
    Public Property Ckatsu As String
    ''' <summary>
    ''' 特別活動_クラブ活動_M
    ''' </summary>
    Public Property CkatsuM As String
    ''' <summary>
    ''' 特別活動_学校行事
    ''' </summary>
    Public Property Gyoji As String
    ''' <summary>
    ''' 特別活動_学校行事_M
    ''' </summary>
    Public Property GyojiM As String
    Public Property TSyoken As String

    ''' <summary>
    ''' データが存在するか否か
    ''' </summary>
    Public Property DataExist As Boolean = False
    Public Property YobiS As String() = {"", "", "", "", "", "", "", "", "", ""}
    Public Property YobiK As String() = {"", "", "", "", "", "", "", "", "", ""}

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="code">教科別計画マスタコード</param>
    ''' <param name="strValue">値</param>
    Sub New(ByVal prmJido As JidoInfo, ByVal Header As HyokaHyoteiHeaderInfo, ByVal code As HyokaHyoteiInfo, strValue As String, ByVal lstError As List(Of Object()))
        ' Reads one evaluation column. The code's Hyotei flag chooses between an A/B/C evaluation,
        ' stored upper-cased in Hyoka, and a numeric grade, stored in Hyotei. Header supplies
        ' Gaki. Invalid input is added to lstError and the object is still built.
        Me.Jido = prmJido
        Me.Gaki = Header.Gaki
        Me.SubjectCd = code.SubjectCd
        If Not code.Hyotei Then
            '評価データの場合
            Me.DataType = Enumデータ種別.評価
            Me.KantenCd = code.KantenCd
            ' Nothing becomes an empty string, so the Length and IndexOf checks below never see a
            ' null.
            If strValue Is Nothing Then
                Me.Hyoka = String.Empty
            Else
                Me.Hyoka = strValue.ToUpper()
            End If
            ' An empty string passes because IndexOf("") returns 0. "b" becomes "B" and passes,
            ' "AB" fails on length, and "D" fails because IndexOf returns -1.
            If Me.Hyoka.Length > 1 OrElse "ABC".IndexOf(Me.Hyoka) = -1 Then
                lstError.Add(New Object() {code.SheetName, Me.Jido.Row, clsUtil.ExlC1toA(code.Col), "A、B、Cのいずれかを入力してください。"})
            End If
        Else
            '評定データの場合
            Me.DataType = Enumデータ種別.評定
            ' An empty or Nothing value leaves Hyotei at its default of -1, which データ設定 treats as
            ' nothing entered.
            If Not String.IsNullOrEmpty(strValue) Then
                Dim Err As Boolean = True
                ' "2" stores 2 with no error. "5" stores 5 and adds an error. "2.5" passes
                ' IsNumeric but fails Integer.TryParse, so Hyotei becomes 0 and an error is added.
                ' "x" skips this block, leaves Hyotei at -1, and is still reported.
                If IsNumeric(strValue) Then
                    Dim iVal As Integer = 0
                    If Integer.TryParse(strValue, iVal) Then
                        If 1 <= iVal AndAlso iVal <= 3 Then
                            Err = False
                        End If
                    End If
                    Me.Hyotei = iVal
                End If
                If Err Then
                    lstError.Add(New Object() {code.SheetName, Me.Jido.Row, clsUtil.ExlC1toA(code.Col), "1、2、3のいずれかを入力してください。"})
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Sub New(ByVal xls As 指導要録読込Excel, ByVal prmType As Enumデータ種別, ByVal Header As HyokaHyoteiHeaderInfo, ByVal prmJido As JidoInfo, ByVal lstError As List(Of Object()))
        ' Reads cells on Jido.Row for one record kind. DataExist becomes True when any cell that
        ' is read is non-empty, and データ設定 later uses it to decide whether a missing record is
        ' created. Validation errors go to lstError under the sheet name from xls.
        Me.DataType = prmType
        Me.Jido = prmJido
        Me.Gaki = Header.Gaki
        With xls
            Select Case prmType
                Case Enumデータ種別.総合的な学習の時間の記録
                    Dim SGnaiyo As String
                    ' Every column from DataCol to LastCol counts toward DataExist, but only the
                    ' first three are stored. With DataCol 5 and LastCol 8, columns 5, 6 and 7
                    ' fill SGnaiyo, SKanten and SHyouka, and column 8 only affects DataExist.
                    For i As Integer = Header.DataCol To Header.LastCol
                        SGnaiyo = .GetCellValue(Me.Jido.Row, i)
                        If Not String.IsNullOrEmpty(SGnaiyo) Then
                            Me.DataExist = True
                        End If
                        Select Case i
                            Case Header.DataCol
                                Me.SGnaiyo = SGnaiyo
                            Case Header.DataCol + 1
                                Me.SKanten = SGnaiyo
                            Case Header.DataCol + 2
                                Me.SHyouka = SGnaiyo
                        End Select
                    Next
                Case Enumデータ種別.外国語活動の記録
                    Dim GKatsudo As String
                    ' Same pattern with four mapped columns: DataCol through DataCol+3 fill
                    ' GKatsudo, GKanten, GHyouka and GSyoken.
                    For i As Integer = Header.DataCol To Header.LastCol
                        GKatsudo = .GetCellValue(Me.Jido.Row, i)
                        If Not String.IsNullOrEmpty(GKatsudo) Then
                            Me.DataExist = True
                        End If
                        Select Case i
                            Case Header.DataCol
                                Me.GKatsudo = GKatsudo
                            Case Header.DataCol + 1
                                Me.GKanten = GKatsudo
                            Case Header.DataCol + 2
                                Me.GHyouka = GKatsudo
                            Case Header.DataCol + 3
                                Me.GSyoken = GKatsudo
                        End Select
                    Next
                ' Only the DataCol cell is read; an empty cell leaves DataExist False.
                Case Enumデータ種別.道徳
                    Dim DotokuSyoken As String = .GetCellValue(Me.Jido.Row, Header.DataCol)
                    If Not String.IsNullOrEmpty(DotokuSyoken) Then
                        Me.DataExist = True
                    End If
                    Me.DotokuSyoken = DotokuSyoken
                Case Enumデータ種別.行動の記録
                    Dim s As String
                    ' Ten consecutive columns starting at DataCol map to Kodo(0) through Kodo(9).
                    ' A non-empty cell other than ○ is reported but is still stored and still sets
                    ' DataExist.
                    For i As Integer = 1 To 10
                        s = CStr(.CellEx(Me.Jido.Row, Header.DataCol + i - 1))
                        If Not String.IsNullOrEmpty(s) Then
                            If s <> "○" Then
                                lstError.Add(New Object() {.SheetName, Me.Jido.Row, clsUtil.ExlC1toA(Header.DataCol + i - 1), "○を入力してください。"})
                            End If
                            Me.DataExist = True
                        End If
                        Kodo(i - 1) = s
                    Next
                Case Enumデータ種別.総合所見
                    Dim Syoken As String = .GetCellValue(Me.Jido.Row, Header.DataCol)
                    If Not String.IsNullOrEmpty(Syoken) Then
                        Me.DataExist = True
                    End If
                    Me.Syoken = Syoken
                ' Row 1 of the DataCol column decides the layout. A value of 0 means one frame:
                ' only the DataCol cell is read into KyokaSyoken(0) and Kyoka1Waku is set.
                ' Otherwise eight columns from DataCol fill KyokaSyoken(0) through KyokaSyoken(7).
                Case Enumデータ種別.教科別所見
                    '前期の枠整となっているか調べ
                    If CInt(.CellEx(1, Header.DataCol)) = 0 Then
                        '枠表示の場合
                        Dim s As String = .GetCellValue(Me.Jido.Row, Header.DataCol)
                        If Not String.IsNullOrEmpty(s) Then
                            Me.DataExist = True
                        End If
                        KyokaSyoken(0) = s
                        Me.Kyoka1Waku = True
                    Else
                        For i As Integer = 1 To 8
                            Dim s As String = .GetCellValue(Me.Jido.Row, Header.DataCol + i - 1)
                            If Not String.IsNullOrEmpty(s) Then
                                Me.DataExist = True
                            End If
                            KyokaSyoken(i - 1) = s
                        Next
                    End If
                Case Enumデータ種別.特別活動の記録
                    Dim s As String
                    ' Uses fixed column numbers rather than Header.DataCol. Only columns 5, 7, 9
                    ' and 11, the ones stored in the _M properties below, must hold ○ when filled.
                    ' This loop does not set DataExist; the next loop does.
                    For i As Integer = 5 To 11 Step 2
                        s = CStr(.CellEx(Me.Jido.Row, i))
                        If Not String.IsNullOrEmpty(s) Then
                            If s <> "○" Then
                                lstError.Add(New Object() {.SheetName, Me.Jido.Row, clsUtil.ExlC1toA(i), "○を入力してください。"})
                            End If
                        End If

                    Next
                    Dim r As String
                    ' Columns 4 to 11 alternate between an activity value and its _M value: 4 goes
                    ' to Gkatsu, 5 to GkatsuM, 6 to Jkatsu, and so on through 11 to GyojiM.
                    For i As Integer = 4 To 11
                        r = CStr(.CellEx(Me.Jido.Row, i))
                        If Not String.IsNullOrEmpty(r) Then
                            Me.DataExist = True
                        End If
                        Select Case i
                            Case 4
                                Me.Gkatsu = r
                            Case 5
                                Me.GkatsuM = r
                            Case 6
                                Me.Jkatsu = r
                            Case 7
                                Me.JkatsuM = r
                            Case 8
                                Me.Ckatsu = r
                            Case 9
                                Me.CkatsuM = r
                            Case 10
                                Me.Gyoji = r
                            Case 11
                                Me.GyojiM = r
                        End Select
                    Next
            End Select
        End With
    End Sub
    ''' <summary>
    ''' データの設定
    ''' </summary>
    Public Sub データ設定(ByVal CL As ComClass.CL)
        ' Merges this object into the list chosen by DataType. Each branch looks up a record by
        ' student id and usually Gaki, plus subject and viewpoint where the kind has them, and
        ' treats an empty JidoId on the result as no record. A missing record is skipped when
        ' nothing was entered; otherwise its keys are filled and AddFlg is set to 1. An existing
        ' record is overwritten even with empty values, so clearing a cell in the sheet clears the
        ' stored field.
        Select Case Me.DataType
            Case Enumデータ種別.評価
                ' The viewpoint code goes through clsUtil.GetPKanten both for the lookup and for
                ' the new record's key, so the two agree.
                Dim F = CL.L_JD_SIDO_HYOKA.FindData(Me.Jido.DAT.JidoId, Me.Gaki, Me.SubjectCd, clsUtil.GetPKanten(Me.KantenCd))
                If String.IsNullOrEmpty(F.JidoId) Then
                    If String.IsNullOrEmpty(Me.Hyoka) Then Exit Sub
                    F.JidoId = Me.Jido.DAT.JidoId
                    F.Gaki = Me.Gaki
                    F.SubjectCd = Me.SubjectCd
                    F.KantenCd = clsUtil.GetPKanten(Me.KantenCd)
                    F.AddFlg = 1
                End If
                F.Hyoka = Me.Hyoka
                CL.L_JD_SIDO_HYOKA.SetData(F)
            Case Enumデータ種別.評定
                Dim F = CL.L_JD_SIDO_HYOTEI.FindData(Me.Jido.DAT.JidoId, Me.Gaki, Me.SubjectCd)
                If String.IsNullOrEmpty(F.JidoId) Then
                    ' -1 is the constructor's default when the grade cell was empty.
                    If Me.Hyotei = -1 Then Exit Sub
                    F.JidoId = Me.Jido.DAT.JidoId
                    F.Gaki = Me.Gaki
                    F.SubjectCd = Me.SubjectCd
                    F.AddFlg = 1
                End If
                F.Hyotei = Me.Hyotei
                CL.L_JD_SIDO_HYOTEI.SetData(F)
            Case Enumデータ種別.総合的な学習の時間の記録
                ' Several kinds share L_JD_INFO for the same student and Gaki, and each branch
                ' assigns only its own fields of the record FindData returns.
                Dim FSGT = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(FSGT.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    FSGT.JidoId = Me.Jido.DAT.JidoId
                    FSGT.Gaki = Me.Gaki
                    FSGT.AddFlg = 1
                End If
                FSGT.SGnaiyo = Me.SGnaiyo
                FSGT.SKanten = Me.SKanten
                FSGT.SHyouka = Me.SHyouka
                CL.L_JD_INFO.SetData(FSGT)
            Case Enumデータ種別.外国語活動の記録
                Dim FGA = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(FGA.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    FGA.JidoId = Me.Jido.DAT.JidoId
                    FGA.Gaki = Me.Gaki
                    FGA.AddFlg = 1
                End If
                FGA.GKatsudo = Me.GKatsudo
                FGA.GKanten = Me.GKanten
                FGA.GHyouka = Me.GHyouka
                FGA.GSyoken = Me.GSyoken
                CL.L_JD_INFO.SetData(FGA)
            Case Enumデータ種別.道徳
                Dim FD = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(FD.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    FD.JidoId = Me.Jido.DAT.JidoId
                    FD.Gaki = Me.Gaki
                    FD.AddFlg = 1
                End If
                FD.DotokuSyoken = Me.DotokuSyoken
                CL.L_JD_INFO.SetData(FD)
            Case Enumデータ種別.行動の記録
                Dim F = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(F.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    F.JidoId = Me.Jido.DAT.JidoId
                    F.Gaki = Me.Gaki
                    F.AddFlg = 1
                End If
                ' The target Kodo array is indexed from 1, so Me.Kodo(0) goes to F.Kodo(1) and
                ' Me.Kodo(9) to F.Kodo(10).
                For i As Integer = 1 To 10
                    F.Kodo(i) = Me.Kodo(i - 1)
                Next
                CL.L_JD_INFO.SetData(F)
            Case Enumデータ種別.総合所見
                Dim F = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(F.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    F.JidoId = Me.Jido.DAT.JidoId
                    F.Gaki = Me.Gaki
                    F.AddFlg = 1
                End If
                F.Syoken = Me.Syoken
                CL.L_JD_INFO.SetData(F)
            Case Enumデータ種別.教科別所見
                ' Looked up by student id alone, without Gaki.
                Dim F = CL.L_JD_SIDO_TOKUGAKU.FindData(Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(F.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    F.JidoId = Me.Jido.DAT.JidoId
                End If
                ' In the single-frame layout only Hyoka is written and HyokaValue is left as it
                ' was. Otherwise the eight values go to HyokaValue(1) through HyokaValue(8).
                If Me.Kyoka1Waku Then
                    F.Hyoka = Me.KyokaSyoken(0)
                Else
                    For i As Integer = 1 To 8
                        F.HyokaValue(i) = Me.KyokaSyoken(i - 1)
                    Next
                End If
                CL.L_JD_SIDO_TOKUGAKU.SetData(F)
            Case Enumデータ種別.特別活動の記録
                Dim F = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If String.IsNullOrEmpty(F.JidoId) Then
                    If Not Me.DataExist Then Exit Sub
                    F.JidoId = Me.Jido.DAT.JidoId
                    F.Gaki = Me.Gaki
                    F.AddFlg = 1
                End If
                F.Gkatsu = Me.Gkatsu
                F.GkatsuM = Me.GkatsuM
                F.Jkatsu = Me.Jkatsu
                F.JkatsuM = Me.JkatsuM
                F.Ckatsu = Me.Ckatsu
                F.CkatsuM = Me.CkatsuM
                F.Gyoji = Me.Gyoji
                F.GyojiM = Me.GyojiM
                CL.L_JD_INFO.SetData(F)
        End Select
    End Sub
End Class
