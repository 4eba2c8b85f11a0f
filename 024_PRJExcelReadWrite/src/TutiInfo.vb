' Turns one child's cells from a report-card Excel import into one TutiInfo per kind of entry,
' checks the input, and later writes it into the matching record list of a ComClass.CL. Each of
' the four constructors fills only the properties for its kinds of data and adds input errors to a
' caller-supplied list as {sheet name, row, column from clsUtil.ExlC1toA, message}. データ設定 then
' branches on the DataType a constructor set. It looks up a record by child ID and term, plus
' subject, viewpoint or serial number where needed, and creates one only when there is something
' to store. It then copies the values across and passes the record to SetData.
Imports ComShare

''' <summary>
''' 通知表の各評価内容の情報を管理します。
''' </summary>
Public Class TutiInfo
#Region "コンストラクタ"
    ''' <summary>
    ''' 学習記録所見の観点別評価／評定をインスタンスを生成します。
    ''' </summary>
    Public Sub New(ByVal prmJido As JidoInfo, ByVal Header As GakusyuHeaderInfo, ByVal code As HyokaHyoteiInfo _
          , ByVal strValue As String, ByVal lstError As List(Of Object()))

        ' Jido must be set before any check below, because every error entry reads Jido.Row.
        Me.Jido = prmJido
        Me.Gaki = Header.Gaki
        Me.SubjectCd = code.SubjectCd

        ' When code.Hyotei is False the cell is a viewpoint letter grade keyed by KantenCd; when
        ' True it is a numeric 評定 for the whole subject and KantenCd stays unset.
        If Not code.Hyotei Then
            Me.DataType = Enumデータ種別.評価
            Me.KantenCd = code.KantenCd

            ' Nothing becomes an empty string so that Length and IndexOf below never run on
            ' Nothing.
            If strValue Is Nothing Then
                Me.Hyoka = String.Empty
            Else
                ' Upper-casing lets lowercase input pass the check and be stored in capitals, e.g.
                ' "b" becomes "B".
                Me.Hyoka = strValue.ToUpper
            End If

            ' HyokaDankai picks the allowed letters, and 1, 2 and 3 share the set "ABC". An empty
            ' value passes because its Length is 0 and IndexOf("") returns 0. Any other
            ' HyokaDankai skips the check, so any text is kept. Example with HyokaDankai 4: "AB"
            ' fails on length, "E" fails because IndexOf returns -1, and "d" passes as "D".
            Select Case Header.HyokaDankai
                Case 1, 2, 3
                    If Hyoka.Length > 1 OrElse "ABC".IndexOf(Hyoka) = -1 Then
                        lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "A、B、Cのいずれかを入力してください。"})
                    End If
                Case 4
                    If Hyoka.Length > 1 OrElse "ABCD".IndexOf(Hyoka) = -1 Then
                        lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "A、B、C、Dのいずれかを入力してください。"})
                    End If
                Case 5
                    If Hyoka.Length > 1 OrElse "ABCDE".IndexOf(Hyoka) = -1 Then
                        lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "A、B、C、D、Eのいずれかを入力してください。"})
                    End If
            End Select

        Else
            ' Only SubjectCd identifies a 評定, so KantenCd is left at its default.
            Me.DataType = Enumデータ種別.評定
            ' An empty or Nothing cell gives no error and leaves Hyotei at its default of -1,
            ' which データ設定 reads as no value.
            If Not String.IsNullOrEmpty(strValue) Then
                ' flg starts True and is cleared only when the text parses as an Integer inside
                ' the range for HyoteiDankai; every other outcome reports an error.
                Dim flg As Boolean = True
                Dim num As Integer = 0
                ' IsNumeric accepts text such as "2.5" that Integer.TryParse rejects. In that case
                ' TryParse leaves num at 0, flg stays True and an error is added.
                If IsNumeric(strValue) Then
                    If Integer.TryParse(strValue, num) Then
                        ' If HyoteiDankai is outside 1 to 5, no case matches here or in the error
                        ' Select below, so no error is added and the parsed number is kept.
                        Select Case Header.HyoteiDankai
                            Case 1, 2, 3
                                If 1 <= num AndAlso num <= 3 Then
                                    flg = False
                                End If
                            Case 4
                                If 1 <= num AndAlso num <= 4 Then
                                    flg = False
                                End If
                            Case 5
                                If 1 <= num AndAlso num <= 5 Then
                                    flg = False
                                End If
                        End Select
                    End If
                    ' Hyotei is assigned whenever the text is numeric, even out of range or
                    ' unparsable. For example "7" with HyoteiDankai 5 stores 7 and adds an error,
                    ' and "2.5" stores 0. Non-numeric text such as "A" leaves Hyotei at -1.
                    Me.Hyotei = num
                End If
                If flg Then
                    ' The message lists the same range that the check above applied for this
                    ' HyoteiDankai.
                    Select Case Header.HyoteiDankai
                        Case 1, 2, 3
                            lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "1、2、3のいずれかを入力してください。"})
                        Case 4
                            lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "1、2、3、4のいずれかを入力してください。"})
                        Case 5
                            lstError.Add(New Object() {code.SheetName, Jido.Row, clsUtil.ExlC1toA(code.Col), "1、2、3、4、5のいずれかを入力してください。"})
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 生活所見の各内容をインスタンスを生成します。
    ''' </summary>
    ''' <param name="prmJido"></param>
    Public Sub New(ByVal prmJido As JidoInfo, ByVal Header As SeikatuHeaderInfo _
          , ByVal strSheetName As String, ByVal intRenNo As Integer, ByVal intCol As Integer, ByVal strValue As String _
          , ByVal lstError As List(Of Object()))

        ' A life-conduct entry is identified by term and RenNo rather than by subject, so
        ' SubjectCd is not set.
        Me.DataType = Enumデータ種別.生活
        Me.Jido = prmJido
        Me.Gaki = Header.Gaki
        Me.RenNo = intRenNo

        ' The allowed symbols are gathered in the order 3, 2, 1, so the error message lists them
        ' that way. A blank header symbol is left out, so it is neither accepted nor shown.
        Dim lstKigo As New List(Of String)()

        If Not String.IsNullOrEmpty(Header.HyokaKigo3) Then
            lstKigo.Add(Header.HyokaKigo3)
        End If

        If Not String.IsNullOrEmpty(Header.HyokaKigo2) Then
            lstKigo.Add(Header.HyokaKigo2)
        End If

        If Not String.IsNullOrEmpty(Header.HyokaKigo1) Then
            lstKigo.Add(Header.HyokaKigo1)
        End If

        ' An empty cell is not an error; it simply maps to an empty Hyoka below.
        If Not String.IsNullOrEmpty(strValue) Then
            If lstKigo.Contains(strValue) = False Then
                ' The message is built from the header's own symbols, e.g. symbols X, Y, Z give
                ' "X、Y、Zのいずれかを入力してください。".
                lstError.Add(New Object() {strSheetName, Jido.Row, clsUtil.ExlC1toA(intCol), String.Join("、", lstKigo.ToArray) + "のいずれかを入力してください。"})
            End If
        End If
        ' Maps the header symbols to stored letters: HyokaKigo3 to "A", HyokaKigo2 to "B" and
        ' HyokaKigo1 to "C". Case "" comes first, so an empty or Nothing value (VB compares
        ' Nothing equal to "") yields empty even when a header symbol is blank. If two symbols are
        ' equal, the earlier case wins. Unknown text is reported above and stored as empty.
        Select Case strValue
            Case ""
                Me.Hyoka = String.Empty
            Case Header.HyokaKigo3
                Me.Hyoka = "A"
            Case Header.HyokaKigo2
                Me.Hyoka = "B"
            Case Header.HyokaKigo1
                Me.Hyoka = "C"
            Case Else
                Me.Hyoka = String.Empty
        End Select
    End Sub


    ''' <summary>
    ''' Excel読込による教科別所見の各内容をインスタンスを生成します。
    ''' </summary>
    ''' <param name="xls">Excel</param>
    ''' <param name="prmJido">児童生徒情報</param>
    ''' <param name="Header">ヘッダー情報</param>
    ''' <param name="intCol">列インデックス</param>
    Public Sub New(ByVal xls As 通知表読込Excel, ByVal prmJido As JidoInfo, ByVal Header As TokugakuHeaderInfo _
         , ByVal intCol As Integer)

        Me.DataType = Enumデータ種別.教科別所見
        Me.Jido = prmJido
        Me.Gaki = Header.Gaki
        Me.TokugakuKobetu = Header.KobetuOption
        ' Row 1 of the column holds the subject code; CInt throws when that cell cannot be
        ' converted to a number.
        Me.SubjectCd = CInt(xls.CellEx(1, intCol))

        ' With KobetuOption 1 the subject uses two columns, item at intCol and evaluation at
        ' intCol + 1. Otherwise only intCol + 1 is read and TokugakuKomoku stays Nothing.
        If Me.TokugakuKobetu = 1 Then
            Me.TokugakuKomoku = xls.GetCellValue(prmJido.Row, intCol)
            If Not String.IsNullOrEmpty(Me.TokugakuKomoku) Then Me.DataExist = True
        End If
        Me.TokugakuHyoka = xls.GetCellValue(prmJido.Row, intCol + 1)
        ' DataExist becomes True if either the item or the evaluation cell holds text.
        If Not String.IsNullOrEmpty(Me.TokugakuHyoka) Then Me.DataExist = True

    End Sub


    ''' <summary>
    ''' Excel読込による各内容をインスタンスを生成します。
    ''' </summary>
    ''' <param name="xls">Excel</param>
    ''' <param name="prmType">データ種別</param>
    ''' <param name="Header">ヘッダー情報</param>
    ''' <param name="prmJido">児童生徒情報</param>
    ''' <param name="lstError">エラー一覧</param>
    Public Sub New(ByVal xls As 通知表読込Excel, ByVal prmType As Enumデータ種別, ByVal Header As GaikokugoHeaderInfo, ByVal prmJido As JidoInfo _
         , ByVal lstError As List(Of Object()))

        ' prmType alone chooses the sheet layout below; Header supplies only the term and the
        ' column range.
        Me.DataType = prmType
        Me.Jido = prmJido
        Me.Gaki = Header.Gaki


        Select Case prmType
            Case Enumデータ種別.総合的な学習の時間の記録
                ' Every cell from DataCol to LastCol is read, so any non-empty cell in that range
                ' sets DataExist, even one not mapped to a property.
                For i As Integer = Header.DataCol To Header.LastCol
                    Dim strValue As String = xls.GetCellValue(Jido.Row, i)
                    If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                    ' The properties sit at fixed offsets from DataCol: 0 for Sougou, 1 for
                    ' SKanten and 2 for SHyouka.
                    Select Case i
                        Case Header.DataCol
                            Me.Sougou = strValue
                        Case Header.DataCol + 1
                            Me.SKanten = strValue
                        Case Header.DataCol + 2
                            Me.SHyouka = strValue
                    End Select
                Next
            Case Enumデータ種別.外国語活動の記録
                ' Only offsets 1, 3, 5 and 6 are stored. Cells at offsets 0, 2 and 4 still set
                ' DataExist when they are non-empty.
                For i As Integer = Header.DataCol To Header.LastCol
                    Dim strValue As String = xls.GetCellValue(Jido.Row, i)
                    If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                    Select Case i
                        Case Header.DataCol + 1
                            Me.Language = strValue
                        Case Header.DataCol + 3
                            Me.LKanten = strValue
                        Case Header.DataCol + 5
                            Me.LHyouka = strValue
                        Case Header.DataCol + 6
                            Me.LSyoken = strValue
                    End Select
                Next
            Case Enumデータ種別.道徳
                ' Moral education, overall remarks, exchange-class remarks and learning remarks
                ' each read a single cell at DataCol.
                Dim strValue As String = xls.GetCellValue(Jido.Row, Header.DataCol)
                If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                Me.DotokuSyoken = strValue
            Case Enumデータ種別.総合所見
                Dim strValue As String = xls.GetCellValue(Jido.Row, Header.DataCol)
                If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                Me.Syoken = strValue

            Case Enumデータ種別.交流学級担任からの所見
                Dim strValue As String = xls.GetCellValue(Jido.Row, Header.DataCol)
                If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                Me.KoryuSyoken = strValue

            Case Enumデータ種別.学習所見
                Dim strValue As String = xls.GetCellValue(Jido.Row, Header.DataCol)
                If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                Me.GSyoken = strValue

            Case Enumデータ種別.予備項目小
                For i As Integer = Header.DataCol To Header.LastCol
                    ' Row 1 of each column gives the spare-item number, which becomes the YobiS
                    ' key and later the YobiValue index.
                    Dim iYb As Integer = xls.CellEx(1, i)
                    Dim strValue As String = xls.CellEx(Jido.Row, i)
                    ' A value longer than 10 characters is reported but still stored.
                    If strValue.Length > 10 Then
                        lstError.Add(New Object() {xls.SheetName, Jido.Row, clsUtil.ExlC1toA(i), "10文字以下で入力してください。"})
                    End If
                    If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                    ' If two columns share an item number in row 1, the later column overwrites
                    ' the earlier value.
                    If Not Me.YobiS.ContainsKey(iYb) Then
                        Me.YobiS.Add(iYb, strValue)
                    Else
                        Me.YobiS.Item(iYb) = strValue
                    End If
                Next

            Case Enumデータ種別.予備項目記
                For i As Integer = Header.DataCol To Header.LastCol
                    Dim iYk As Integer = xls.CellEx(1, i)
                    Dim strValue As String = xls.GetCellValue(Jido.Row, i)
                    If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                    ' Item numbers 11 to 20 map to YobiK indexes 0 to 9, e.g. 11 to 0 and 20 to 9.
                    ' Any other number is out of range for the 10-element array and throws.
                    Me.YobiK(iYk - 11) = strValue
                Next

            Case Enumデータ種別.特別活動の記録
                ' intRow holds a column number; this record uses the fixed columns 4 to 12
                ' whatever the header says.
                Dim intRow As Integer = 5
                ' Checks columns 5, 7, 9 and 11 (intRow steps by 2 and stops after 11). Each must
                ' be empty or "○"; anything else is reported, but the value is still stored by the
                ' next loop.
                Do
                    Dim strValue As String = xls.CellEx(Jido.Row, intRow)
                    If Not String.IsNullOrEmpty(strValue) Then
                        If strValue <> "○" Then
                            lstError.Add(New Object() {xls.SheetName, Jido.Row, clsUtil.ExlC1toA(intRow), "○を入力してください。"})
                        End If
                    End If
                    intRow += 2
                Loop While intRow <= 11
                ' Columns come in pairs of item and mark: 4 and 5, 6 and 7, 8 and 9, 10 and 11.
                ' Column 12 holds the remarks and is read again with GetCellValue instead of
                ' CellEx.
                For intRow = 4 To 12
                    Dim strValue As String = xls.CellEx(Jido.Row, intRow)
                    If intRow = 12 Then
                        strValue = xls.GetCellValue(Jido.Row, intRow)
                    End If
                    If Not String.IsNullOrEmpty(strValue) Then Me.DataExist = True
                    Select Case intRow
                        Case 4
                            Me.Gkatsu = strValue
                        Case 5
                            Me.GkatsuM = strValue
                        Case 6
                            Me.Jkatsu = strValue
                        Case 7
                            Me.JkatsuM = strValue
                        Case 8
                            Me.Ckatsu = strValue
                        Case 9
                            Me.CkatsuM = strValue
                        Case 10
                            Me.Gyoji = strValue
                        Case 11
                            Me.GyojiM = strValue
                        Case 12 '所見
                            Me.TSyoken = strValue
                    End Select
                Next
        End Select
    End Sub
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' データ種別を取得または設定します。
    ''' </summary>
    Public Property DataType() As Enumデータ種別
    ''' <summary>
    ''' 児童生徒情報を取得または設定します。
    ''' </summary>
    Public Property Jido() As JidoInfo
    ''' <summary>
    ''' 学期を取得または設定します。
    ''' </summary>
    Public Property Gaki As Integer = 0
    ''' <summary>
    ''' 科目コードを取得または設定します。
    ''' </summary>
    Public Property SubjectCd As Integer
    ''' <summary>
    ''' 観点コードを取得または設定します。
    ''' </summary>
    Public Property KantenCd As Integer
    ''' <summary>
    ''' 評価を取得または設定します。
    ''' </summary>
    Public Property Hyoka As String
    ''' <summary>
    ''' 評定を取得または設定します。
    ''' </summary>
    Public Property Hyotei As Integer = -1
    ''' <summary>
    ''' 連番号を取得または設定します。
    ''' </summary>
    Public Property RenNo As Integer
    ''' <summary>
    ''' 総合的な学習の時間の記録を取得または設定します。
    ''' </summary>
    Public Property Sougou As String
    ''' <summary>
    ''' 総合的な学習の観点を取得または設定します。
    ''' </summary>
    Public Property SKanten As String
    ''' <summary>
    ''' 総合的な学習の評価を取得または設定します。
    ''' </summary>
    Public Property SHyouka As String

    ''' <summary>
    ''' 外国語活動の記録を取得または設定します。
    ''' </summary>
    Public Property Language As String
    ''' <summary>
    ''' 外国語活動の観点を取得または設定します。
    ''' </summary>
    Public Property LKanten As String
    ''' <summary>
    ''' 外国語活動の評価を取得または設定します。
    ''' </summary>
    Public Property LHyouka As String
    ''' <summary>
    ''' 外国語活動の所見を取得または設定します。
    ''' </summary>
    Public Property LSyoken As String
    ''' <summary>
    ''' 道徳の所見を取得または設定します。
    ''' </summary>
    Public Property DotokuSyoken As String
    ''' <summary>
    ''' 総合所見を取得または設定します。
    ''' </summary>
    Public Property Syoken As String
    ''' <summary>
    ''' 交流学級担任の所見を取得または設定します。
    ''' </summary>
    Public Property KoryuSyoken As String
    ''' <summary>
    ''' 学習所見を取得または設定します。
    ''' </summary>
    Public Property GSyoken As String

    ''' <summary>
    ''' 特別活動の記録の項目を取得または設定します。
    ''' </summary>
    Public Property Gkatsu As String
    ''' <summary>
    ''' 特別活動の記録の項目の数字を取得または設定します。
    ''' </summary>
    Public Property GkatsuM As String
    ''' <summary>
    ''' 特別活動の記録の項目を取得または設定します。
    ''' </summary>
    Public Property Jkatsu As String
    ''' <summary>
    ''' 特別活動の記録の項目の数字を取得または設定します。
    ''' </summary>
    Public Property JkatsuM As String
    ''' <summary>
    ''' 特別活動の記録の項目を取得または設定します。
    ''' </summary>
    Public Property Ckatsu As String
    ''' <summary>
    ''' 特別活動の記録の項目の数字を取得または設定します。
    ''' </summary>
    Public Property CkatsuM As String
    ''' <summary>
    ''' 特別活動の行事を取得または設定します。
    ''' </summary>
    Public Property Gyoji As String
    ''' <summary>
    ''' 特別活動の行事数字を取得または設定します。
    ''' </summary>
    Public Property GyojiM As String
    ''' <summary>
    ''' 特別活動の所見を取得または設定します。
    ''' </summary>
    Public Property TSyoken As String

    ''' <summary>
    ''' 教科別所見の個別オプションを取得または設定します。
    ''' </summary>
    Public Property TokugakuKobetu As Integer = 0
    ''' <summary>
    ''' 教科別所見の項目を取得または設定します。
    ''' </summary>
    Public Property TokugakuKomoku As String
    ''' <summary>
    ''' 教科別所見の評価を取得または設定します。
    ''' </summary>
    Public Property TokugakuHyoka As String
    ''' <summary>
    ''' データの存在を取得または設定します。
    ''' </summary>
    Public Property DataExist As Boolean = False
    ''' <summary>
    ''' 予備項目小を取得または設定します。
    ''' </summary>
    Public Property YobiS As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' 予備項目記を取得または設定します。
    ''' </summary>
    Public Property YobiK As String() = New String(9) {"", "", "", "", "", "", "", "", "", ""}

    ''' <summary>
    ''' データの種別を定義します。
    ''' </summary>
    Public Enum Enumデータ種別
        ''' <summary>
        ''' 観点
        ''' </summary>
        評価
        ''' <summary>
        ''' 評定
        ''' </summary>
        評定
        ''' <summary>
        ''' 生活所見
        ''' </summary>
        生活
        ''' <summary>
        ''' 総合的な学習の時間の記録
        ''' </summary>
        総合的な学習の時間の記録
        ''' <summary>
        ''' 外国語活動の記録
        ''' </summary>
        外国語活動の記録
        ''' <summary>
        ''' 道徳
        ''' </summary>
        道徳
        ''' <summary>
        ''' 総合所見
        ''' </summary>
        総合所見
        ''' <summary>
        ''' 教科別所見
        ''' </summary>
        教科別所見
        ''' <summary>
        ''' 交流学級担任からの所見
        ''' </summary>
        交流学級担任からの所見
        ''' <summary>
        ''' 予備項目小
        ''' </summary>
        予備項目小
        ''' <summary>
        ''' 予備項目記
        ''' </summary>
        予備項目記
        ''' <summary>
        ''' 学習所見
        ''' </summary>
        学習所見
        ''' <summary>
        ''' 特別活動の記録
        ''' </summary>
        特別活動の記録
    End Enum
#End Region

#Region "メソッド"
    ''' <summary>
    ''' CLのデータを設定します。
    ''' </summary>
    ''' <param name="CL">通知表クラス</param>
    Public Sub データ設定(ByVal CL As ComClass.CL)

        ' The constructor sets DataType, which selects the record list and the fields copied.
        ' Every branch treats a record whose JidoId is "" as not yet stored.
        Select Case Me.DataType
            Case Enumデータ種別.評価

                ' Evaluations are keyed by child, term, subject and viewpoint.
                Dim Ayumi01 As ComClass.JD_AYUMI_HYOKA = CL.L_JD_AYUMI_HYOKA.FindData(Me.Jido.DAT.JidoId, Me.Gaki, Me.SubjectCd, Me.KantenCd)
                If Ayumi01.JidoId = "" Then
                    ' No new record is created for an empty evaluation. An existing record is
                    ' still overwritten below, so an empty cell clears its stored grade.
                    If Me.Hyoka = "" Then Exit Sub
                    Ayumi01.JidoId = Me.Jido.DAT.JidoId
                    Ayumi01.Gaki = Me.Gaki
                    Ayumi01.SubjectCd = Me.SubjectCd
                    Ayumi01.KantenCd = Me.KantenCd
                    ' AddFlg is set to 1 only on records built here, never on ones FindData
                    ' already holds.
                    Ayumi01.AddFlg = 1
                Else
                    ' A record with KakuteiFlg 1 keeps its value; only the 評価 and 評定 branches
                    ' check this flag.
                    If Ayumi01.KakuteiFlg = 1 Then Exit Sub
                End If
                Ayumi01.Hyoka = Me.Hyoka
                CL.L_JD_AYUMI_HYOKA.SetData(Ayumi01)

            Case Enumデータ種別.評定
                Dim Ayumi01 As ComClass.JD_AYUMI_HYOTEI = CL.L_JD_AYUMI_HYOTEI.FindData(Me.Jido.DAT.JidoId, Me.Gaki, Me.SubjectCd)
                If Ayumi01.JidoId = "" Then
                    ' -1 is the no-input value from the constructor. A numeric but unparsable cell
                    ' gives 0, so it still creates a record.
                    If Me.Hyotei = -1 Then Exit Sub
                    Ayumi01.JidoId = Me.Jido.DAT.JidoId
                    Ayumi01.Gaki = Me.Gaki
                    Ayumi01.SubjectCd = Me.SubjectCd
                    Ayumi01.AddFlg = 1
                Else
                    If Ayumi01.KakuteiFlg = 1 Then Exit Sub
                End If
                Ayumi01.Hyotei = Me.Hyotei
                CL.L_JD_AYUMI_HYOTEI.SetData(Ayumi01)

            Case Enumデータ種別.生活
                ' Life-conduct records are keyed by RenNo. This branch sets no AddFlg and does not
                ' check KakuteiFlg.
                Dim Ayumi12 As ComClass.JD_AYUMI_SEIKATSU = CL.L_JD_AYUMI_SEIKATSU.FindData(Me.Jido.DAT.JidoId, Me.Gaki, Me.RenNo)
                If Ayumi12.JidoId = "" Then
                    If Me.Hyoka = "" Then Exit Sub
                    Ayumi12.JidoId = Me.Jido.DAT.JidoId
                    Ayumi12.Gaki = Me.Gaki
                    Ayumi12.RenNo = Me.RenNo
                End If
                Ayumi12.Hyoka = Me.Hyoka
                CL.L_JD_AYUMI_SEIKATSU.SetData(Ayumi12)


            Case Enumデータ種別.総合的な学習の時間の記録
                ' Several kinds share one JD_AYUMI_JIDO record per child and term. Each branch
                ' assigns only its own fields, so the others are left as FindData returned them.
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    ' With no stored record and all cells empty nothing is written. With a stored
                    ' record, empty cells overwrite its fields with empty values.
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                Ayumi.Sougou = Me.Sougou
                Ayumi.SKanten = Me.SKanten
                Ayumi.SHyouka = Me.SHyouka
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.外国語活動の記録
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                Ayumi.Language = Me.Language
                Ayumi.LKanten = Me.LKanten
                Ayumi.LHyouka = Me.LHyouka
                Ayumi.LSyoken = Me.LSyoken
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.道徳
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                Ayumi.DotokuSyoken = Me.DotokuSyoken
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.総合所見
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                Ayumi.Syoken = Me.Syoken
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.交流学級担任からの所見
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                Ayumi.KoryuSyoken = Me.KoryuSyoken
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.教科別所見
                ' Subject remarks are keyed by subject code in their own list, and this branch
                ' sets no AddFlg.
                Dim Ayumi As ComClass.JD_AYUMI_TOKUGAKU = CL.L_JD_AYUMI_TOKUGAKU.FindData(Me.Jido.DAT.JidoId, Me.Gaki, Me.SubjectCd)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.SubjectCd = Me.SubjectCd
                End If
                ' Without the per-item option the stored item text is left unchanged; only the
                ' evaluation is replaced.
                If Me.TokugakuKobetu = 1 Then Ayumi.Komoku = Me.TokugakuKomoku
                Ayumi.Hyoka = Me.TokugakuHyoka
                CL.L_JD_AYUMI_TOKUGAKU.SetData(Ayumi)

            Case Enumデータ種別.学習所見
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                Ayumi.GSyoken = Me.GSyoken
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.予備項目小
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                ' Only the item numbers found in row 1 of the sheet are written, so other spare
                ' items keep their stored values.
                For Each Key As Integer In Me.YobiS.Keys
                    Ayumi.YobiValue(Key) = Me.YobiS(Key)
                Next
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.予備項目記
                Dim Ayumi As ComClass.JD_AYUMI_JIDO = CL.L_JD_AYUMI_JIDO.FindData(Me.Jido.DAT.JidoId, Me.Gaki)
                If Ayumi.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Ayumi.JidoId = Me.Jido.DAT.JidoId
                    Ayumi.Gaki = Me.Gaki
                    Ayumi.AddFlg = 1
                End If
                ' Writes all ten YobiK slots back to YobiValue 11 to 20, reversing the minus-11
                ' mapping in the constructor. Slots not filled from the sheet stay "".
                For i As Integer = 1 To 10
                    Ayumi.YobiValue(i + 10) = Me.YobiK(i - 1)
                Next
                CL.L_JD_AYUMI_JIDO.SetData(Ayumi)

            Case Enumデータ種別.特別活動の記録
                ' JD_INFO's FindData takes the term first and the child ID second, the reverse of
                ' the other lists.
                Dim Info As ComClass.JD_INFO = CL.L_JD_INFO.FindData(Me.Gaki, Me.Jido.DAT.JidoId)
                If Info.JidoId = "" Then
                    If Not Me.DataExist Then Exit Sub
                    Info.JidoId = Me.Jido.DAT.JidoId
                    Info.Gaki = Me.Gaki
                    Info.AddFlg = 1
                End If
                Info.Gkatsu = Me.Gkatsu
                Info.GkatsuM = Me.GkatsuM
                Info.Jkatsu = Me.Jkatsu
                Info.JkatsuM = Me.JkatsuM
                Info.Ckatsu = Me.Ckatsu
                Info.CkatsuM = Me.CkatsuM
                Info.Gyoji = Me.Gyoji
                Info.GyojiM = Me.GyojiM
                Info.TSyoken = Me.TSyoken
                CL.L_JD_INFO.SetData(Info)

        End Select
    End Sub
#End Region

End Class
