''' <summary>
'''    画面名：全学期・全観点一括設定
''' </summary>
''' <remarks></remarks>
''' <hisotry>
''' 2011/10/13　開発着手
''' </hisotry>
Public Class ComIchiritsu

    'プロパティの値（呼び出し側でセットするもの）
    '起動モード
    Private _KidoMode As 起動モード = 起動モード.メニュー

    '呼び出し元へデータを返す項目
    '選択した教科
    Private _SelectSubject As Integer = -1
    '設定した値
    Private _RitsuA As Integer = -1
    ''' <summary>
    ''' These three return fields start at -1 and are written only by ProcExecute after every row
    ''' passes the checks, so -1 means no successful setting yet.
    ''' </summary>
    Private _RitsuB As Integer = -1

    '戻り値を返すためのプロパティ
    Public ReadOnly Property SelectSubject() As Integer
        Get
            Return _SelectSubject
        End Get
    End Property
    Public ReadOnly Property RitsuA() As Integer
        Get
            Return _RitsuA
        End Get
    End Property
    Public ReadOnly Property RitsuB() As Integer
        Get
            Return _RitsuB
        End Get
    End Property

    'プロパティ
    '起動モードを返すためのプロパティ(書き込み専用)
    Public WriteOnly Property KidoMode() As 起動モード
        Set(ByVal Value As 起動モード)
            ' ProcInit reads this during Load to choose the initial value of 評価基準B, so the caller
            ' must set it before the form is shown.
            _KidoMode = Value
        End Set
    End Property

    Private Property FX_TEST As Object
    ''' <summary>
    ''' 起動モードの定義
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 起動モード
        メニュー
        テスト
        補助簿
        全校管理
        その他
    End Enum

    ''' <summary>
    ''' It is True only while ProcInit runs from the Load handler, and the Finally block clears it
    ''' even if ProcInit throws.
    ''' </summary>
    Private _LoadFlg As Boolean = False             'ロード中フラグ

    ''' <summary>
    ''' Input rows start at ROW_Title + 1, which is row 1 here; column 0 holds A and column 1 holds
    ''' B.
    ''' </summary>
    Private ROW_Title As Integer = 0                 'タイトルの行数
    Private ReadOnly POS_RitsuA As Integer = 0       '　　評価基準A
    Private ReadOnly POS_RitsuB As Integer = 1       '　　評価基準B

    Private Sub F_Setteiritsu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            _LoadFlg = True                         'ロード中は、True

            ProcInit()                              '初期処理

        Finally
            _LoadFlg = False                        'ロード完了
        End Try

    End Sub

    ''' <summary>
    ''' 設定ボタンが押された時の処理
    ''' </summary>
    ''' <returns>True：チェックＯＫ　False：チェックＮＧ</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean
        ' If this returns False, the input failed a check, a message has been shown and the grid
        ' has focus on the bad cell.
        Return ProcExecute()
    End Function

    ''' <summary>
    ''' 評価基準Ａのチェック
    ''' </summary>
    ''' <param name="intRow">行位置</param>
    ''' <returns>True:    チェックＯＫ
    '''          false:   チェックＮＧ</returns>
    ''' <remarks></remarks>
    Private Function checkRitsuA(ByVal intRow As Integer) As Boolean

        Dim intCol1 As Integer = POS_RitsuA
        Dim intCol2 As Integer = POS_RitsuB
        Dim strVal1 As String
        Dim strVal2 As String

        ' A is checked for emptiness before B is read, so an empty A is always reported first.
        strVal1 = FpSpread1_Sheet1.Cells(intRow, intCol1).Text

        '空ならエラー
        If String.IsNullOrEmpty(strVal1) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.XXXが入力されていません_XXは必ず入力してください, "評価基準Ａ")
            Return False
        End If

        strVal2 = FpSpread1_Sheet1.Cells(intRow, intCol2).Text

        'AがBより小さい場合
        If Not String.IsNullOrEmpty(strVal2) Then
            ' A must be at least B, and equal values pass: A=80, B=60 passes, while A=50, B=60
            ' shows the message and fails.
            If CType(strVal1, Integer) < CType(strVal2, Integer) Then
                ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.XXはYよりも大きい値を入力してください, "評価基準Ａ", "Ｂ")
                Return False
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' 評価基準Ｂのチェック
    ''' </summary>
    ''' <param name="intRow">行位置</param>
    ''' <returns>True:    チェックＯＫ
    '''          false:   チェックＮＧ</returns>
    ''' <remarks></remarks>
    Private Function checkRitsuB(ByVal intRow As Integer) As Boolean

        Dim intCol As Integer = POS_RitsuB
        Dim strVal As String

        strVal = FpSpread1_Sheet1.Cells(intRow, intCol).Text

        '空ならエラー
        If String.IsNullOrEmpty(strVal) Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.XXXが入力されていません_XXは必ず入力してください, "評価基準Ｂ")
            ' An empty B in the same row is not caught by checkRitsuA, because its comparison is
            ' skipped when B is empty; this check reports it instead.
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' 設定時のチェック
    ''' </summary>
    ''' <returns>True:    チェックＯＫ
    '''          false:   チェックＮＧ</returns>
    ''' <remarks></remarks>
    Private Function checkInputExecute() As Boolean

        Dim intRow As Integer
        Dim intCol1 As Integer
        Dim intCol2 As Integer

        ' Rows are checked top to bottom, with A before B in each row, and the first failure ends
        ' the loop; if RowCount is 1 or less, the loop does not run and the result is True.
        For intRow = ROW_Title + 1 To FpSpread1_Sheet1.RowCount - 1


            intCol1 = POS_RitsuA
            intCol2 = POS_RitsuB


            ' On a failure, the failing cell becomes active and the grid takes focus, so the user
            ' lands on the cell the message refers to.
            If Not checkRitsuA(intRow) Then
                FpSpread1_Sheet1.SetActiveCell(intRow, intCol1)
                FpSpread1.Focus()
                Return False
            End If


            If Not checkRitsuB(intRow) Then
                FpSpread1_Sheet1.SetActiveCell(intRow, intCol2)
                FpSpread1.Focus()
                Return False
            End If


        Next

        Return True

    End Function


    ''' <summary>
    ''' 2011/10/13
    ''' 作成開始
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()

        ' The grid's renderers and key handling are reset before the initial values are written.
        Call ResetSpread()

        Dim intCol1 As Integer = POS_RitsuA
        Dim intCol2 As Integer = POS_RitsuB

        '初期値を表示
        FpSpread1_Sheet1.Cells(ROW_Title + 1, intCol1).Value = 80

        ' In 補助簿 mode the defaults are A=80 and B=40; every other mode gets A=80 and B=60.
        If _KidoMode = 起動モード.補助簿 Then
            FpSpread1_Sheet1.Cells(ROW_Title + 1, intCol2).Value = 40
        Else
            FpSpread1_Sheet1.Cells(ROW_Title + 1, intCol2).Value = 60
        End If

        '背景色設定
        FpSpread1.CustomSaveBackColorAll()

        ' The grid's active cell is set to A, but keyboard focus goes to the first subject radio
        ' button.
        FpSpread1_Sheet1.SetActiveCell(ROW_Title + 1, intCol1)
        rdbSelectSubject1.Focus()

    End Sub

    ''' <summary>
    ''' 処理終了時にプロパティに値をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Function ProcExecute() As Boolean

        If Not checkInputExecute() Then
            Return False
        End If

        Dim clmA As Integer = POS_RitsuA
        Dim clmB As Integer = POS_RitsuB

        '選択した教科
        Select Case True

            Case rdbSelectSubject1.Checked
                _SelectSubject = 1

            Case rdbSelectSubject2.Checked
                _SelectSubject = 2

        End Select

        ' Only the first input row is read, while checkInputExecute validates every row after the
        ' title row; the checks have already confirmed both cells are non-empty.
        _RitsuA = CType(FpSpread1_Sheet1.Cells(ROW_Title + 1, clmA).Text, Integer)
        _RitsuB = CType(FpSpread1_Sheet1.Cells(ROW_Title + 1, clmB).Text, Integer)

        Return True

    End Function

    ''' <summary>
    ''' Spreadのフォーカスレンダラーやインターフェースレンダラーの設定をリセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ResetSpread()

        ' Along with permanent edit mode and the custom Enter, Tab and arrow-key handling below,
        ' this sets how the grid behaves while the user types values.
        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.FpSpread1.InterfaceRenderer = Nothing
        Me.FpSpread1.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.FpSpread1.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpread1.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.AsNeeded
        Me.FpSpread1.EditModePermanent = True

        ' Enterキー・オペレーションをカスタマイズする
        Me.FpSpread1.CustomEnterKey()
        ' Tabキー・オペレーションをカスタマイズする
        Me.FpSpread1.CustomTabKey()
        ' 四方向キー・オペレーションをカスタマイズする
        Me.FpSpread1.CustomCursorKey()

    End Sub

End Class
