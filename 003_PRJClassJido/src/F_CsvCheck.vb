' Shows either an error list or the rows to be imported in a read-only spreadsheet grid and, for
' import rows, asks for confirmation on OK. The caller must set P_DT1 (import rows) and P_DT2
' (errors) before the form loads, because OnLoad and SpreadSet both read them. When P_DT2 has any
' row, it takes precedence: it becomes the grid source and the form is limited to a close button.
' SpreadSet then formats the bound sheet by fixed column positions.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports ComControl.ComHimaSubFormA
Imports ComShare.MS.clsMsg


Public Class F_CsvCheck

#Region "メンバ"
    ''' <summary>
    ''' データテーブル(１)
    ''' </summary>
    Public Property P_DT1 As DataTable
    ''' <summary>
    ''' データテーブル(２)
    ''' </summary>
    Public Property P_DT2 As DataTable
#End Region

#Region "フォームイベント"
    ''' <summary>
    ''' The base load runs first. After that, the button mode and the panel title are chosen from
    ''' which table has rows.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As System.EventArgs)

        MyBase.OnLoad(e)

        'エラーメッセージが存在する場合
        If P_DT2.Rows.Count > 0 Then

            '格下げ
            Me.ボタン = ボタン種類.閉じるのみ
            Me.pnlCsv.Title = "エラー一覧"
            Me.pnlCsv.TitleColor = ComControl.ComHimaSubPanel.タイトルカラー.茶

            '取込データが存在しない場合
        ElseIf P_DT1.Rows.Count = 0 Then

            Me.ボタン = ボタン種類.閉じるのみ

        End If

        'スプレッドセット
        Call SpreadSet()

    End Sub

    ''' <summary>
    ''' Returning False when the user answers No to message M00231 tells the caller not to complete
    ''' the OK action.
    ''' </summary>
    Protected Overrides Function OnOkButton() As Boolean

        'OKボタン押下時メッセージ
        If ShowMessage(Me, メッセージID.M00231) = DialogResult.No Then Return False

        Return True

    End Function
#End Region


#Region "スプレッドセット"
    ''' <summary>
    ''' スプレッドセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SpreadSet()

        'ヘッダー用のセルタイプ
        Dim spdRHeader As New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer() : spdRHeader.WordWrap = False

        With Me.sprList

            .BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse

            'カラム、ロウの区切りを作成しないモードに設定
            .ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            .RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Never
            .InterfaceRenderer = Nothing
            .FocusRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer(0)

            '行列初期化
            'こいつのプロパティ構成が先に分からないとこの設定が終わったタイミングで例外を吐く事があるので要注意
            'さらにカラムヘッダも一緒に作っちまうなら先にデータソースぶち込みましょう
            Me.sprList_Sheet1.RowCount = 0
            ' Both counts are cleared before the DataSource is assigned, so that binding builds
            ' the rows and columns from the chosen table.
            Me.sprList_Sheet1.ColumnCount = 0

            ' This uses the same precedence as OnLoad, so the grid shows the table that matches
            ' the button mode chosen there.
            If P_DT2.Rows.Count > 0 Then
                'データ設定
                .DataSource = P_DT2
            Else
                'データ設定
                .DataSource = P_DT1
            End If

            With .ActiveSheet

                .AlternatingRows(1).BackColor = ComShare.CS.clsCst.Color_通常ベース_2

                .ColumnHeader.DefaultStyle.Renderer = spdRHeader

                'データが１行以上
                If .RowCount > 0 Then

                    'データを全て固定
                    .Cells(0, 0, .RowCount - 1, .ColumnCount - 1).Locked = True
                    .Cells(0, 0, .RowCount - 1, .ColumnCount - 1).Locked = True

                    .Cells(0, 0, .Rows.Count - 1, .Columns.Count - 1).VerticalAlignment = CellVerticalAlignment.Center

                    ' Alignment depends only on column position, so the tables must keep a fixed
                    ' column order. For example, column 3 is right-aligned in both modes, while
                    ' columns 0 and 1 are left-aligned only when errors are shown.
                    For i As Integer = 0 To .ColumnCount - 1
                        Select Case i
                            Case 2, 4, 5, 13 To 32
                                .Columns(i).HorizontalAlignment = CellHorizontalAlignment.Left
                            Case 6
                                .Columns(i).HorizontalAlignment = CellHorizontalAlignment.Center
                            Case Else
                                If P_DT2.Rows.Count > 0 Then
                                    If i = 0 OrElse i = 1 Then
                                        .Columns(i).HorizontalAlignment = CellHorizontalAlignment.Left
                                    Else
                                        .Columns(i).HorizontalAlignment = CellHorizontalAlignment.Right
                                    End If
                                Else
                                    .Columns(i).HorizontalAlignment = CellHorizontalAlignment.Right
                                End If
                        End Select

                        ' Each column is sized to its preferred width from the bound content. In
                        ' import mode, columns 4 and 5 keep their default width.
                        Dim sw As Single = CType(.GetPreferredColumnWidth(i), Single)
                        If P_DT2.Rows.Count = 0 Then
                            If i <> 4 AndAlso i <> 5 Then
                                .SetColumnWidth(i, CInt(sw))
                            End If
                        Else
                            .SetColumnWidth(i, CInt(sw))
                        End If
                    Next

                    ' Rows with index 4, 9, 14 and so on, plus the last row, get a bottom line,
                    ' which groups the rows in fives. The last column, and column 4 in import
                    ' mode, always get a right line.
                    For j As Integer = 0 To .RowCount - 1

                        If j Mod 5 = 4 OrElse j = .RowCount - 1 Then
                            .Cells(j, 0, j, .ColumnCount - 1).Border =
                                    New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)

                            If P_DT2.Rows.Count = 0 Then

                                .Cells(j, 4, j, 4).Border =
                                        New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)

                            End If
                            .Cells(j, .ColumnCount - 1, j, .ColumnCount - 1).Border =
                                    New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        Else

                            If P_DT2.Rows.Count = 0 Then
                                .Cells(j, 4, j, 4).Border =
                                        New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, False)
                            End If

                            .Cells(j, .ColumnCount - 1, j, .ColumnCount - 1).Border =
                                    New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, False)

                        End If

                    Next

                End If

                ' The first five columns stay frozen in both modes, whatever the column count.
                .FrozenColumnCount = 5

            End With

        End With

    End Sub

#End Region


End Class
