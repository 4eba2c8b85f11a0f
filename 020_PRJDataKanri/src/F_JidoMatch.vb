''' <summary>
''' Lets the user line up two student lists side by side, the left one from C_CL and the right one
''' from E_CL, and turns the result into a map from right-side student IDs to left-side IDs. OnLoad
''' clears the grid and places each JD_BASE in the row given by its MeiboNo minus one, keeping the
''' object in the cell Tag. The up and down buttons then swap entries between adjacent rows in the
''' right name column only. After loading and after every swap, JidoColorSet rebuilds the red names
''' and "？" marks from those Tags. OnOkButton reads the marks to ask for confirmation, then adds
''' matched pairs to P_JidoMap. The caller must set C_TC, E_TC, C_CL, E_CL, P_Nen and P_Kumi before
''' the form loads, and P_JidoMap before OK.
''' </summary>
Public Class F_JidoMatch
    'コンストラクタ
    ' ''' <summary>
    ' ''' 基本コンストラクタ
    ' ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#Region "宣言"
    ''' <summary>教師クラス</summary>
    Public C_TC As ComTeacher.TC = Nothing
    ''' <summary>クラスクラス</summary>
    Public C_CL As ComClass.CL = Nothing
    ''' <summary>クラスクラス（専科）</summary>
    Public E_CL As ComClass.CL = Nothing
    ''' <summary>教師クラス（専科）</summary>
    Public E_TC As ComTeacher.TC = Nothing
    ''' <summary>年</summary>
    Public P_Nen As Integer = 0

    ''' <summary>組</summary>
    Public P_Kumi As String = String.Empty
    ''' <summary>児童アウトプット配列(key:専科側ID val:担任側ID)</summary>
    Public P_JidoMap As Hashtable = Nothing

    ''' <summary>
    ''' Highlight for the single active cell. It is set by hand in OnLoad and the button handlers,
    ''' and moved by LeaveCell, so only one cell carries it at a time.
    ''' </summary>
    Private ReadOnly Color_ActiveCell As Color = Color.LightBlue

    ''' <summary>明細スプレッド用シートオフセット</summary>
    Private Const COL_MeiboNo1 As Integer = 0
    ''' <summary>
    ''' Grid layout is number, left name, arrow, right name, mark. SpreadInitialize uses the literal
    ''' 4 as its last styled column, which matches COL_Question.
    ''' </summary>
    Private Const COL_Name1 As Integer = 1
    Private Const COL_Arrow As Integer = 2
    Private Const COL_Name2 As Integer = 3
    Private Const COL_Question As Integer = 4

#End Region
   
    '------------------------------------------------------------------------------
    '   追加処理          :  
    '   機能              :   明細表示行の追加処理を行う。
    '   返り値            : なし
    '   機能説明          : なし
    '   備考              : なし
    '------------------------------------------------------------------------------
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The order below matters: SpreadInitialize clears every Value and Tag before the two
        ' JidoSet calls fill them, and JidoColorSet must run last because it reads the Tags those
        ' calls leave.
        MyBase.OnLoad(e)

        '==================================================
        '   初期情報を表示する
        '==================================================
        '学級情報
        lblClassL.Text = Me.P_Nen.ToString() & "年" & P_Kumi & "組-" & Me.C_TC.D_TC_INFO.TeacherNm & "先生"
        ' E_TC is dereferenced just like C_TC, so both must be assigned before the form is shown.
        lblClassR.Text = Me.P_Nen.ToString() & "年" & P_Kumi & "組-" & Me.E_TC.D_TC_INFO.TeacherNm & "先生（専科）"


        '背景色のコントロール
        lblNo.BackColor = ComShare.CS.clsCst.Color_ヘッダ
        lblClassL.BackColor = ComShare.CS.clsCst.Color_ヘッダ
        lblClassR.BackColor = ComShare.CS.clsCst.Color_ヘッダ
        lblNameL.BackColor = ComShare.CS.clsCst.Color_ヘッダ
        lblNameR.BackColor = ComShare.CS.clsCst.Color_ヘッダ

        'スプレッド用コントロールデータセット
        SpreadInitialize()
        '児童クラスを明細に表示する(左)
        JidoSetL()
        '児童クラスを明細に表示する(右)
        JidoSetR()
        '出席番号を振る
        MeiboNoSet()
        'ダブリ照合
        JidoColorSet()
        'アクティブセルセット

        FpSpread1_Sheet1.SetActiveCell(0, COL_Name2)
        ' Setting the active cell does not raise LeaveCell, so the first highlight is applied here
        ' directly.
        FpSpread1_Sheet1.ActiveCell.BackColor = Me.Color_ActiveCell


    End Sub

    'セットイベント
    ''' <summary>
    ''' [↑]クリック時処理
    ''' </summary>
    Private Sub btnUp_Click(sender As System.Object, e As System.EventArgs) Handles btnUp.Click

        ' The top row has no row above it to swap with.
        If FpSpread1_Sheet1.ActiveRowIndex = 0 Then
            Exit Sub
        End If
        '背景色リセット
        Me.FpSpread1_Sheet1.ActiveCell.ResetBackColor()
        '現在行
        Dim iNowRowIndex As Integer = FpSpread1_Sheet1.ActiveRowIndex
        '上にセットする行
        Dim iUpRowIndex As Integer = FpSpread1_Sheet1.ActiveRowIndex - 1


        ' Only the right name column is swapped; the left column stays fixed. For example, with
        ' row 3 active, row 3's student moves to row 2 and row 2's student moves to row 3. An
        ' empty slot (Nothing Tag) travels as a blank name.
        Dim objBase As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Tag(), ComClass.JD_BASE)
        Dim objBaseUp As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iUpRowIndex, COL_Name2).Tag(), ComClass.JD_BASE)

        FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Tag = objBaseUp

        If IsNothing(objBaseUp) = False Then
            FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Value = objBaseUp.Name
        Else
            FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Value = String.Empty
        End If
        FpSpread1_Sheet1.Cells(iUpRowIndex, COL_Name2).Tag = objBase

        If IsNothing(objBase) = False Then
            FpSpread1_Sheet1.Cells(iUpRowIndex, COL_Name2).Value = objBase.Name
        Else
            FpSpread1_Sheet1.Cells(iUpRowIndex, COL_Name2).Value = String.Empty
        End If


        '一致確認
        JidoColorSet()

        'アクティブセルセット

        FpSpread1_Sheet1.SetActiveCell(iUpRowIndex, COL_Name2)
        ' The active cell follows the moved student, so repeated clicks keep moving the same
        ' student upward.
        FpSpread1_Sheet1.ActiveCell.BackColor = Me.Color_ActiveCell
      
        ' Scrolls the grid if the moved row has gone out of view.
        FpSpread1.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

    End Sub
    ''' <summary>
    ''' [↓]クリック時処理
    ''' </summary>
    Private Sub btnDown_Click(sender As System.Object, e As System.EventArgs) Handles btnDown.Click

        ' The last row has no row below it to swap with.
        If FpSpread1_Sheet1.ActiveRowIndex = FpSpread1_Sheet1.RowCount - 1 Then
            Exit Sub
        End If
        '背景色リセット
        Me.FpSpread1_Sheet1.ActiveCell.ResetBackColor()

        '現在行
        Dim iNowRowIndex As Integer = FpSpread1_Sheet1.ActiveRowIndex
        '下にセットする行
        Dim iDownRowIndex As Integer = FpSpread1_Sheet1.ActiveRowIndex + 1

        ' Mirror of btnUp_Click: swaps the Tag and name with the row below in the right column
        ' only.
        Dim objBase As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Tag(), ComClass.JD_BASE)
        Dim objBaseDown As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iDownRowIndex, COL_Name2).Tag(), ComClass.JD_BASE)


        FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Tag = objBaseDown

        If IsNothing(objBaseDown) = False Then
            FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Value = objBaseDown.Name
        Else
            FpSpread1_Sheet1.Cells(iNowRowIndex, COL_Name2).Value = String.Empty
        End If
        FpSpread1_Sheet1.Cells(iDownRowIndex, COL_Name2).Tag = objBase

        If IsNothing(objBase) = False Then
            FpSpread1_Sheet1.Cells(iDownRowIndex, COL_Name2).Value = objBase.Name
        Else
            FpSpread1_Sheet1.Cells(iDownRowIndex, COL_Name2).Value = String.Empty
        End If

        '一致確認
        JidoColorSet()

        'アクティブセルセット
        FpSpread1_Sheet1.SetActiveCell(iDownRowIndex, COL_Name2)
        ' The highlight moves with the student to the lower row.
        FpSpread1_Sheet1.ActiveCell.BackColor = Me.Color_ActiveCell
       
        FpSpread1.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

    End Sub
    ''' <summary>
    ''' OKボタンを押した時の一連処理
    ''' </summary>
    ''' <returns>True、False</returns>
    Protected Overrides Function OnOkButton() As Boolean
        '？が残っていればメッセージを表示
        Dim bQ_flg As Boolean = False
        ' First check: any "？" left by JidoColorSet means a row has a student on only one side.
        For iLP As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            If FpSpread1_Sheet1.Cells(iLP, COL_Question).Value = "？" Then
                bQ_flg = True
                Exit For
            End If
        Next
        If bQ_flg = True Then
            ' Answering No returns False before P_JidoMap is touched, so the user can keep
            ' editing.
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.専科照合で不明のまま終了時サイン) = DialogResult.No Then
                Return False
            End If
        End If

        '色が違っていたらワーニングを表示
        bQ_flg = False
        For iLP As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            ' Second check: red text means both sides are filled but the names differ.
            If FpSpread1_Sheet1.Cells(iLP, COL_Name2).ForeColor = Color.Red Then
                bQ_flg = True
                Exit For
            End If
        Next

        If bQ_flg = True Then
            ' Rows the user confirms here are still mapped below, even though their names differ.
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.都度照合で担任と専科の関連がないのサイン) = DialogResult.No Then
                Return False
            End If
        End If
        
        'データの取得
        For iLP As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            ' Parsed as (Value = "？") = False, so rows still marked "？" are skipped.
            If FpSpread1_Sheet1.Cells(iLP, COL_Question).Value = "？" = False Then
                Dim ObjBaseL As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iLP, COL_Name1).Tag(), ComClass.JD_BASE)
                Dim ObjBaseR As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iLP, COL_Name2).Tag(), ComClass.JD_BASE)
                If IsNothing(ObjBaseL) = False AndAlso IsNothing(ObjBaseR) = False Then
                    ' The key is the right-side JidoId and the value is the left-side one.
                    ' P_JidoMap starts as Nothing and must be created by the caller. Hashtable.Add
                    ' throws if the same key is already present.
                    Me.P_JidoMap.Add(ObjBaseR.JidoId, ObjBaseL.JidoId)
                End If

            End If
        Next

        '終了
        Return True
    End Function

#Region "専科照合処理"
    ''' <summary>
    ''' LeaveCell処理：アクティブセルの背景色切替用
    ''' </summary>
    Private Sub FpSpread1_LeaveCell(sender As System.Object, e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles FpSpread1.LeaveCell
        ' Moves the highlight by clearing the cell being left and painting the cell being entered.
        Me.FpSpread1_Sheet1.Cells(e.Row, e.Column).ResetBackColor()
        Me.FpSpread1_Sheet1.Cells(e.NewRow, e.NewColumn).BackColor = Me.Color_ActiveCell
    End Sub
    ''' <summary>
    ''' 児童クラスを表示する(左)
    ''' </summary>
    ''' <remarks>各児童クラスをスプレッドセットする</remarks>
    Private Sub JidoSetL()

        For Each Jidoup As ComClass.JD_BASE In Me.C_CL.L_JD_BASE.LIST
            ' Row index is MeiboNo minus 1, so MeiboNo 1 goes to row 0. A MeiboNo must lie between
            ' 1 and RowCount. If two students share a number, the later one overwrites the earlier
            ' one.
            Me.FpSpread1_Sheet1.Cells(Jidoup.MeiboNo - 1, COL_Name1).Value = Jidoup.Name
            Me.FpSpread1_Sheet1.Cells(Jidoup.MeiboNo - 1, COL_Name1).Tag = Jidoup
        Next Jidoup

    End Sub
 
    ''' <summary>
    ''' 児童クラスを表示する(右)
    ''' </summary>
    ''' <remarks>各児童クラスをスプレッドセットする</remarks>
    Private Sub JidoSetR()

        For Each Jidoup As ComClass.JD_BASE In Me.E_CL.L_JD_BASE.LIST
            ' Placed by the right-side student's own MeiboNo, so at first equal numbers sit on the
            ' same row as their left-side counterparts.
            Me.FpSpread1_Sheet1.Cells(Jidoup.MeiboNo - 1, COL_Name2).Value = Jidoup.Name
            Me.FpSpread1_Sheet1.Cells(Jidoup.MeiboNo - 1, COL_Name2).Tag = Jidoup
        Next Jidoup

    End Sub
    ''' <summary>
    ''' 児童色ダブリチェック処理
    ''' </summary>
    Private Sub JidoColorSet()

        '色の設定

        For iLp As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            ' Both sides are read from the Tags rather than the displayed text, since the button
            ' handlers keep Tag and Value in step.
            Dim objJdupBase As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iLp, COL_Name1).Tag(), ComClass.JD_BASE)
            Dim objChekJidoup As ComClass.JD_BASE = DirectCast(FpSpread1_Sheet1.Cells(iLp, COL_Name2).Tag(), ComClass.JD_BASE)

            ' 専科クラス側がある場合
            If IsNothing(objChekJidoup) = False Then

                ' Red only when both sides are present and the names differ. For example, if the
                ' left is "A" and the right is "B", the text turns red; if the left is empty, the
                ' text stays black.
                If IsNothing(objJdupBase) = False AndAlso objJdupBase.Name <> objChekJidoup.Name Then
                    FpSpread1_Sheet1.Cells(iLp, COL_Name2).ForeColor = Color.Red
                Else
                    FpSpread1_Sheet1.Cells(iLp, COL_Name2).ForeColor = Color.Black
                End If
                If IsNothing(objJdupBase) = True Then
                    ' A right-side student with no left-side student in the same row is marked
                    ' "？".
                    FpSpread1_Sheet1.Cells(iLp, COL_Question).Value = "？"
                Else
                    FpSpread1_Sheet1.Cells(iLp, COL_Question).Value = ""
                End If

            Else
                ' 専科クラス側がない場合
                FpSpread1_Sheet1.Cells(iLp, COL_Name2).ForeColor = Color.Black
                If IsNothing(objJdupBase) = True Then
                    ' A fully empty row needs no mark; a left-side student with no right-side
                    ' partner gets "？".
                    FpSpread1_Sheet1.Cells(iLp, COL_Question).Value = ""
                Else
                    FpSpread1_Sheet1.Cells(iLp, COL_Question).Value = "？"
                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' 児童出席番号振り処理
    ''' </summary>
    Private Sub MeiboNoSet()

        For iLP As Integer = 0 To FpSpread1_Sheet1.RowCount - 1
            ' Numbers every row from 1 to RowCount, whether or not it holds a student. This
            ' matches the MeiboNo minus 1 placement used by both JidoSet methods.
            FpSpread1_Sheet1.Cells(iLP, COL_MeiboNo1).Value = (iLP + 1).ToString()
            FpSpread1_Sheet1.Cells(iLP, COL_Arrow).Value = "←"
        Next

    End Sub
    ''' <summary>
    ''' スプレッド(FpSpread1)に初期データを表示する
    ''' </summary>
    Private Sub SpreadInitialize()

        '項目情報文フォント設定用(ドリルの最大項目数分のグリッドをフォント設定
        'プロパティ用に用意しておく）
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, 4).Font = New Font("ＭＳ ゴシック", 11.25F)
        ' All cells are locked against typing; the user changes rows only through the buttons.
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, 4).Locked = True
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, 4).TabStop = False
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, 4).ImeMode = Windows.Forms.ImeMode.Disable
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        FpSpread1_Sheet1.Cells(0, COL_MeiboNo1, FpSpread1_Sheet1.RowCount - 1, COL_MeiboNo1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        FpSpread1_Sheet1.Cells(0, COL_MeiboNo1, FpSpread1_Sheet1.RowCount - 1, COL_MeiboNo1).CanFocus = False

        FpSpread1_Sheet1.Cells(0, COL_Name1, FpSpread1_Sheet1.RowCount - 1, COL_Name1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        FpSpread1_Sheet1.Cells(0, COL_Name1, FpSpread1_Sheet1.RowCount - 1, COL_Name1).CanFocus = False
        FpSpread1_Sheet1.Cells(0, COL_Arrow, FpSpread1_Sheet1.RowCount - 1, COL_Arrow).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread1_Sheet1.Cells(0, COL_Arrow, FpSpread1_Sheet1.RowCount - 1, COL_Arrow).CanFocus = False
        FpSpread1_Sheet1.Cells(0, COL_Name2, FpSpread1_Sheet1.RowCount - 1, COL_Name2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        ' The right name column is the only focusable column, so the active cell and the buttons
        ' always work on it.
        FpSpread1_Sheet1.Cells(0, COL_Name2, FpSpread1_Sheet1.RowCount - 1, COL_Name2).CanFocus = True
        FpSpread1_Sheet1.Cells(0, COL_Question, FpSpread1_Sheet1.RowCount - 1, COL_Question).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        FpSpread1_Sheet1.Cells(0, COL_Question, FpSpread1_Sheet1.RowCount - 1, COL_Question).CanFocus = False

        ' Clearing the Tags matters because JidoColorSet and OnOkButton treat a Nothing Tag as an
        ' empty slot.
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).Value = String.Empty
        FpSpread1_Sheet1.Cells(0, 0, FpSpread1_Sheet1.RowCount - 1, FpSpread1_Sheet1.ColumnCount - 1).Tag = Nothing

        Me.FpSpread1.FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)
        Me.FpSpread1.InterfaceRenderer = Nothing
     
    End Sub
#End Region

End Class
