Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' 画面どうしに共通のこと: 画面が使う移動方向の名前（下など）がグリッドの動きになること、
''' 画面の背景とタイトルバーの画像が ComControl のリソースから読めて画面が開くこと。
''' </summary>
Public Class SharedScreenTests

    <Fact>
    Public Sub Enterの方向を下にした得点グリッドではテンキーのEnterで下の行へ進む()
        ' The grid sits on a shown form, and messages are pumped once, so the control exists on
        ' screen before the cell move is asked for.
        Using frm As New Form()
            Dim spread As New ComSpread.ComSpread()
            spread.Dock = DockStyle.Fill
            frm.Controls.Add(spread)
            spread.ActiveSheet.RowCount = 3
            spread.ActiveSheet.ColumnCount = 2
            spread.CustomCellSetTokuten(0, 0, 2, 1, "ＭＳ ゴシック", 11.0!, Drawing.FontStyle.Regular, False, True, 50)
            ' 得点入力の画面がカーソル移動「下」を選んだときと同じ設定
            spread.EnterKeyAction = ComSpread.ComSpread.移動方向.下
            frm.Show()
            Application.DoEvents()

            ' マウス用テンキーの Enter（ComTenkey）と同じ呼び出し
            spread.CustomSetNextCell(spread.EnterKeyAction, 0, 0, False, True)

            ' The move starts at row 0, column 0 of the 3-by-2 sheet with the direction set to
            ' down, so it should land on row 1 and stay in column 0.
            Assert.Equal(1, spread.ActiveSheet.ActiveRowIndex)
            Assert.Equal(0, spread.ActiveSheet.ActiveColumnIndex)
        End Using
    End Sub

    <Fact>
    Public Sub 画面は背景とタイトルバーの画像を読んで開く()
        ' Record.Exception catches anything thrown while the images load or the form opens, so a
        ' failure shows up in Assert.Null below.
        Dim ex As Exception = Record.Exception(
            Sub()
                Using frm As New ComControl.ComHimaForm()
                    frm.ImageName = "メインメニュー背景"
                    frm.Title = "得点入力"
                    frm.Show()
                    Application.DoEvents()
                End Using
            End Sub)

        Assert.Null(ex)
    End Sub
End Class
