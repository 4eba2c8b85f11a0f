''' <summary>
''' 基本観点の設定
''' </summary>
Public Class F_KantenInput
    Inherits ComControl.ComHimaSubFormA

#Region "定数宣言"

    ''' <summary>最大観点数</summary>
    Private Const MAX_KANTEN_CNT As Integer = 5

#End Region

#Region "メンバ変数"

    ''' <summary>TCN</summary>
    Public Property C_TCN As ComTeacher.TCN = Nothing

#End Region

#Region "画面の初期化"

    ''' <summary>
    ''' 画面起動時の処理
    ''' </summary>
    ''' <param name="e">イベントパラメータ</param>
    Protected Overrides Sub OnLoad(e As System.EventArgs)
        ' The base load runs first. All five boxes are then blanked and their Tag cleared, so any
        ' box whose Tag is still Nothing after the loop below has no stored row and is treated as
        ' new when OK is pressed.
        MyBase.OnLoad(e)

        '***********************************
        '画面クリア
        '***********************************
        For i As Integer = 1 To MAX_KANTEN_CNT
            '観点
            Dim ctxtKanten As ComControl.ComEdit = DirectCast(Me.Controls.Find("txtKanten" & i.ToString, True)(0), ComControl.ComEdit)
            ctxtKanten.Text = String.Empty
            ' Tag holds the loaded row object itself, and OnOkButton reads it back to choose
            ' between insert, update and delete.
            ctxtKanten.Tag = Nothing
        Next

        '***********************************
        '観点一覧
        '***********************************
        Dim iRow As Integer = 0
        Dim wTC_DOTOKU_KANTEN As ComTeacher.TC_DOTOKU_KANTEN = Nothing
        ' Each stored row goes into the box whose number equals its RenNo, so RenNo 3 fills
        ' txtKanten3 whatever its position in the list.
        For iRow = 0 To Me.C_TCN.L_TC_DOTOKU_KANTEN.LIST.Count - 1
            wTC_DOTOKU_KANTEN = Me.C_TCN.L_TC_DOTOKU_KANTEN.LIST.Item(iRow)

            '観点
            Dim ctxtKanten As ComControl.ComEdit = DirectCast(Me.Controls.Find("txtKanten" & wTC_DOTOKU_KANTEN.RenNo.ToString, True)(0), ComControl.ComEdit)
            ctxtKanten.Text = wTC_DOTOKU_KANTEN.KantenNm
            ctxtKanten.Tag = wTC_DOTOKU_KANTEN
        Next
    End Sub

#End Region

#Region "画面終了処理"

    ''' <summary>
    ''' OKボタン押下
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean
        ' This stays False unless the commit succeeds, because validation failures return False
        ' directly.
        Dim bRtn As Boolean = False

        '***********************************
        'コントロール設定
        '***********************************
        Dim l_ctxtKanten As New List(Of ComControl.ComEdit)
        For i As Integer = 1 To MAX_KANTEN_CNT
            '観点
            l_ctxtKanten.Add(DirectCast(Me.Controls.Find("txtKanten" & i.ToString, True)(0), ComControl.ComEdit))
        Next

        '***********************************
        '入力チェック
        '***********************************
        Dim bHas As Boolean = False '観点存在チェック用
        ' Each non-blank box is compared only with earlier boxes. If boxes 2 and 4 hold the same
        ' text, the message is shown and focus moves to box 4, the later one. Blank boxes are
        ' skipped, so they never count as duplicates.
        For i As Integer = 0 To 4
            If Not String.IsNullOrEmpty(l_ctxtKanten(i).Text) Then
                '重複チェック
                For j As Integer = 0 To i - 1
                    If l_ctxtKanten(i).Text = l_ctxtKanten(j).Text Then
                        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I0116, "基本観点") '重複
                        l_ctxtKanten(i).Focus()
                        Return False
                    End If
                Next

                bHas = True
            End If
        Next

        ' At least one non-blank box is required, and with all five blank nothing is saved.
        If Not bHas Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.I0053, "基本観点") '未入力
            Return False
        End If
        '***********************************
        'DB更新
        '***********************************
        Dim wTC_DOTOKU_KANTEN As ComTeacher.TC_DOTOKU_KANTEN = Nothing
        Dim wTC_DOTOKU_KANTEN_NERAI As ComTeacher.TC_DOTOKU_KANTEN_NERAI = Nothing
        Dim wTC_DOTOKU_TANGEN As ComTeacher.TC_DOTOKU_TANGEN = Nothing

        ' wSortNo counts only filled boxes, so sort numbers are packed. With boxes 1, 3 and 5
        ' filled, they get SortNo 1, 2 and 3, while RenNo keeps the box position.
        Dim wSortNo As Integer = 1
        ' Each box is handled by its text and Tag. Filled with no Tag inserts a row, filled with a
        ' Tag updates the name if it changed, and blank with a Tag marks the row deleted. Blank
        ' with no Tag does nothing.
        For i As Integer = 0 To 4
            wTC_DOTOKU_KANTEN = DirectCast(l_ctxtKanten(i).Tag, ComTeacher.TC_DOTOKU_KANTEN)
            If Not String.IsNullOrEmpty(l_ctxtKanten(i).Text) Then
                '入力されていた場合
                If wTC_DOTOKU_KANTEN Is Nothing Then
                    '新規
                    wTC_DOTOKU_KANTEN = New ComTeacher.TC_DOTOKU_KANTEN()
                    wTC_DOTOKU_KANTEN.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                    wTC_DOTOKU_KANTEN.Nen = ComShare.GL.clsGlobal.G_Nen
                    ' RenNo is the box position (i + 1), so a new entry in the third box gets
                    ' RenNo 3.
                    wTC_DOTOKU_KANTEN.RenNo = i + 1
                    wTC_DOTOKU_KANTEN.SortNo = wSortNo
                    wTC_DOTOKU_KANTEN.KantenNm = l_ctxtKanten(i).Text
                    Me.C_TCN.L_TC_DOTOKU_KANTEN.SetData(wTC_DOTOKU_KANTEN)

                    ' A new kanten gets one nerai row for each row in L_TC_DOTOKU_TANGEN, carrying
                    ' its DotokuCd and KyozaiCd, with the kanten name as the starting nerai text.
                    For Each wTC_DOTOKU_TANGEN In Me.C_TCN.L_TC_DOTOKU_TANGEN.LIST
                        wTC_DOTOKU_KANTEN_NERAI = New ComTeacher.TC_DOTOKU_KANTEN_NERAI()
                        wTC_DOTOKU_KANTEN_NERAI.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                        wTC_DOTOKU_KANTEN_NERAI.Nen = ComShare.GL.clsGlobal.G_Nen
                        wTC_DOTOKU_KANTEN_NERAI.RenNo = wTC_DOTOKU_KANTEN.RenNo
                        wTC_DOTOKU_KANTEN_NERAI.DotokuCd = wTC_DOTOKU_TANGEN.DotokuCd
                        wTC_DOTOKU_KANTEN_NERAI.KyozaiCd = wTC_DOTOKU_TANGEN.KyozaiCd
                        wTC_DOTOKU_KANTEN_NERAI.Nerai = wTC_DOTOKU_KANTEN.KantenNm '初期の狙い
                        wTC_DOTOKU_KANTEN_NERAI.AddFlg = ComTeacher.TC_DOTOKU_KANTEN_NERAI.追加フラグ.教材単元毎で登録された基本観点 '教材単元毎で登録された基本観点
                        Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.SetData(wTC_DOTOKU_KANTEN_NERAI)
                    Next

                ElseIf wTC_DOTOKU_KANTEN.KantenNm <> l_ctxtKanten(i).Text Then
                    '内容が違う場合は更新

                    '観点内容を変更する場合、狙いに観点名称が存在した場合、観点内容と同じに変更
                    For Each wTC_DOTOKU_TANGEN In Me.C_TCN.L_TC_DOTOKU_TANGEN.LIST
                        ' The nerai row is found by KyozaiCd and RenNo. Its text is replaced only
                        ' if it still equals the old kanten name, so wording the user changed is
                        ' kept. This must run before KantenNm is overwritten below, because the
                        ' comparison needs the old name.
                        wTC_DOTOKU_KANTEN_NERAI = Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.Pickup(wTC_DOTOKU_TANGEN.KyozaiCd, wTC_DOTOKU_KANTEN.RenNo)
                        If wTC_DOTOKU_KANTEN_NERAI.Nerai = wTC_DOTOKU_KANTEN.KantenNm Then
                            wTC_DOTOKU_KANTEN_NERAI.Nerai = l_ctxtKanten(i).Text
                        End If
                    Next

                    wTC_DOTOKU_KANTEN.KantenNm = l_ctxtKanten(i).Text
                End If

                ' This runs for both new and existing rows, so existing rows are renumbered when
                ' an earlier box is cleared.
                wTC_DOTOKU_KANTEN.SortNo = wSortNo
                wSortNo += 1
            Else
                ' The row stays in the list with DelFlg set, to be passed to the update below.
                ' Nerai rows with the same RenNo are not touched here.
                If wTC_DOTOKU_KANTEN IsNot Nothing Then
                    '更新
                    wTC_DOTOKU_KANTEN.DelFlg = ComDB.MasterDBDelFlg.DataDelete
                End If
            End If
        Next

        '一旦決定せっていとして更新を行う
        Try
            ' Both lists are written in one transaction, so the kanten rows and their nerai rows
            ' are committed or rolled back together.
            ComDB.DBGlobal.G_DB.Connect()
            ComDB.DBGlobal.G_DB.BeginTransaction()

            Me.C_TCN.L_TC_DOTOKU_KANTEN.updateM_DOTOKU_KANTEN(ComDB.DBGlobal.G_DB) '基本観点
            Me.C_TCN.L_TC_DOTOKU_KANTEN_NERAI.updateM_DOTOKU_KANTEN_NERAI(ComDB.DBGlobal.G_DB) '基本観点の狙い

            ComDB.DBGlobal.G_DB.Commit()
            bRtn = True

        Catch ex As Exception
            ' Any failure is rolled back and then rethrown, so the caller gets the exception
            ' rather than a False result.
            ComDB.DBGlobal.G_DB.RollBack()
            Throw

        Finally
            ' Disconnect runs whether the commit succeeded or failed.
            ComDB.DBGlobal.G_DB.DisConnect(True)
        End Try

        Return bRtn
    End Function

#End Region

End Class
