' Event handlers for a form that edits the TC_TANGEN_FUKU and TC_FUKUNAME lists held in C_TCN,
' shown across eleven spread controls. A subject or term change first pushes on-screen edits into
' both lists through the UpdateL_ methods. Closing does the same push, then writes both lists to
' the database in one transaction. Cancel resets both lists and restores the subject code saved as
' _InitSubjectCd. Clear empties the lstSyukei sheets, flags unit records, then calls
' TangenNameSet.
Imports ComShare
Imports ComTeacher
Imports ComTangen
Imports ComShare.MS
Imports ComShare.GL
Imports ComShare.DB
Imports FarPoint.Win.Spread

Partial Public Class F_SETTEIFUKU
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Starts at -1, which is outside any valid row index.
    ''' </summary>
    Private _DragOverRow As Integer = -1
    Private _DragX As Single
    Private _DragY As Single

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。


    End Sub

    ''' <summary>
    ''' 教科列が変更された場合に呼ばれます.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreSubjectChanged() As Boolean

        '教科が変わった事をセットさせる

        ' TC_TANGEN_FUKU更新
        UpdateL_TC_TANGEN_FUKU()

        ' TC_FUKUNAME更新
        UpdateL_TC_FUKUNAME()

        Return True

    End Function

    ''' <summary>
    ''' ??列が変更された場合に呼ばれます.
    ''' </summary>
    ''' <remarks></remarks>
    Protected Overrides Function OnPreGakiChanged() As Boolean

        '学期が変わった事をセットさせる

        ' TC_TANGEN_FUKU更新
        UpdateL_TC_TANGEN_FUKU()

        ' TC_FUKUNAME更新
        UpdateL_TC_FUKUNAME()

        Return True

    End Function

    ''' <summary>
    ''' [閉じる]ボタン押下時オーバーライド処理
    ''' </summary>
    ''' <returns>True:正常 False:異常</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnCloseButton() As Boolean

        ' Stays False unless the commit succeeds.
        Dim bRet As Boolean = False

        Try

            ' The Finally block disconnects whether the save succeeds or fails.
            ComDB.DBGlobal.G_DB.Connect()

            '登録処理
            Try
                ' Both lists are written inside one transaction, so a failure in either update
                ' rolls back the whole save.
                ComDB.DBGlobal.G_DB.BeginTransaction()

                ' TC_TANGEN_FUKU更新
                UpdateL_TC_TANGEN_FUKU()

                ' TC_FUKUNAME更新
                UpdateL_TC_FUKUNAME()

                ' TC_TANGEN_FUKU登録処理(単元数分)
                C_TCN.L_TC_TANGEN_FUKU.updateM_TANGEN_FUKU()

                ' TC_FUKUNAME登録処理(単元数分)
                C_TCN.L_TC_FUKUNAME.updateM_FUKUNAME()

                ComDB.DBGlobal.G_DB.Commit()
                bRet = True
            Catch ex As Exception
                ' The rollback runs before the exception is rethrown, so the caller still sees the
                ' error.
                ComDB.DBGlobal.G_DB.RollBack()
                Throw
            End Try
        Finally
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        ' Reached only when no exception escaped, since Throw leaves the method before this point.
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Return bRet

    End Function

    ''' <summary>
    ''' クリアボタンクリック時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click

        ' Answering No leaves the sheets and the lists untouched.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.クリア処理2) = DialogResult.No Then
            Return
        End If

        '文字列クリア
        For i As Integer = 0 To Me.lstSyukei.Count - 1
            ' Setting RowCount to 0 removes every row from each sheet in lstSyukei.
            Me.lstSyukei(i).ActiveSheet.RowCount = 0
        Next


        ' TC_FUKUNAME内の単元情報を取得
        Dim ListL_TC_TANGEN As List(Of ComTeacher.TC_TANGEN) = C_TCN.L_TC_TANGEN.PickupTangen(Me.C_TCN, clsGlobal.G_Gaki, clsGlobal.G_SubjectCd)

        ' Units come from PickupTangen for the current G_Gaki and G_SubjectCd.
        For Each item As ComTeacher.TC_TANGEN In ListL_TC_TANGEN

            'TC_TANGEN_FUKUに同一単元の同一Gaki, 同一単元コードが示す行が存在するならば
            Dim tangenFuku As ComTeacher.TC_TANGEN_FUKU = Me.C_TCN.L_TC_TANGEN_FUKU.FindData(item.Gaki, item.TangenCd)
            ' Records with an empty TeacherId are left as they are; the others get SyukeiCd -1 and
            ' DelFlg 1.
            If Not String.IsNullOrEmpty(tangenFuku.TeacherId) Then
                ' SyukeiCdを-1に、DelFlgを1に変更する
                tangenFuku.SyukeiCd = -1
                tangenFuku.DelFlg = 1
            End If

        Next

        ' Redraws unit names after the sheets were emptied and the records flagged.
        Me.TangenNameSet()

    End Sub

    ''' <summary>
    ''' キャンセルボタン押下時オーバーライド処理
    ''' </summary>
    ''' <returns>True:正常 False:異常</returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnCancelButton() As Boolean

        ' Answering No returns False and leaves both lists and the subject code unchanged.
        If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.キャンセル処理) = Windows.Forms.DialogResult.No Then

            Return False
        End If

        '更新した情報をリセット
        C_TCN.L_TC_TANGEN_FUKU.Reset()

        '更新した情報をリセット
        C_TCN.L_TC_FUKUNAME.Reset()

        ' Puts back the subject code the form opened with, undoing subject switches made while it
        ' was open.
        clsGlobal.G_SubjectCd = _InitSubjectCd

        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Function


    Private Sub FpSpread_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FpSpread10.SelectionChanged, _
            FpSpread9.SelectionChanged, _
            FpSpread8.SelectionChanged, _
            FpSpread7.SelectionChanged, _
            FpSpread6.SelectionChanged, _
            FpSpread5.SelectionChanged, _
            FpSpread4.SelectionChanged, _
            FpSpread3.SelectionChanged, _
            FpSpread2.SelectionChanged, _
            FpSpread1.SelectionChanged, _
            FpSpread0.SelectionChanged

        ' The upper bound 10 gives eleven slots, indices 0 through 10, one per spread.
        Dim arrSpread(10) As ComSpread.ComSpread

        arrSpread(0) = Me.FpSpread0
        arrSpread(1) = Me.FpSpread1
        arrSpread(2) = Me.FpSpread2
        arrSpread(3) = Me.FpSpread3
        arrSpread(4) = Me.FpSpread4
        arrSpread(5) = Me.FpSpread5
        arrSpread(6) = Me.FpSpread6
        arrSpread(7) = Me.FpSpread7
        arrSpread(8) = Me.FpSpread8
        arrSpread(9) = Me.FpSpread9
        arrSpread(10) = Me.FpSpread10

        For Each _spread As ComSpread.ComSpread In arrSpread

            'アクティブなスプレッド以外の選択を解除
            If Not sender Is _spread Then
                _spread.ActiveSheet.ClearSelection()
            End If

        Next

    End Sub

    ''' <summary>
    ''' Always allows a move drop, whatever data is being dragged.
    ''' </summary>
    Private Sub FpSpread_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        'マウスカーソルのタイプの設定
        e.Effect = DragDropEffects.Move

    End Sub

End Class
