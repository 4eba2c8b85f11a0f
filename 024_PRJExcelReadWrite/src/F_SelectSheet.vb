' A dialog that lets the user pick which sheets of a workbook to read. On load it opens the book
' named by P_FileName, adds one checkbox per sheet to pnlSheet, then closes the book. On OK it
' gathers the checked sheets' indexes into P_SelectedSheet. P_FileName must therefore be set
' before the form is shown.
Imports ComLib

Public Class F_SelectSheet

#Region "public var"
    Public P_FileName As String = String.Empty
    ''' <summary>
    ''' Set only when OK passes validation; holds zero-based sheet indexes in panel order.
    ''' </summary>
    Public P_SelectedSheet As List(Of Integer)
#End Region

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)
        '------------------------------------
        'コントロールの配置
        '------------------------------------
        Dim iTop As Integer = 6
        '------------------------------------
        'シート名を読み込ませる
        '------------------------------------
        Dim xls As ComControl.ComExcelEx = New ComControl.ComExcelEx
        xls.OpenBook(Me.P_FileName, String.Empty)
        ' Each sheet gets a checkbox that starts checked, stacked 5 pixels below the previous one;
        ' Tag keeps the zero-based index that OnOkButton reads back.
        For i As Integer = 0 To xls.SheetCount - 1
            Dim cmb As New ComControl.ComCheckBox
            cmb.AutoSize = True
            cmb.Left = 10
            cmb.Top = iTop
            cmb.Checked = True
            cmb.Visible = True
            cmb.Text = xls.SheetName2(i)
            cmb.Font = New Font("メイリオ", 11.25)
            cmb.TabIndex = i
            cmb.Tag = i

            Me.pnlSheet.Controls.Add(cmb)
            iTop += cmb.Height + 5
        Next
        xls.CloseBook(False)
        xls = Nothing

        ' For example, three boxes 24 pixels high give iTop = 6 + 3 × 29 = 93, so the height is
        ' 103; it is capped at 400.
        Dim hi As Integer = iTop + 10
        If hi > 400 Then
            hi = 400
        End If

        Me.pnlSheet.Height = hi

        Me.ArrangeControlEx(Me.TitleHeight + 20, Label1, 5, Me.pnlSheet, 15, Me.pnlButton, 10, Me.pnlBottom, 0)
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        Dim lst As New List(Of Integer)
        ' Every panel control is cast to ComCheckBox, so pnlSheet must hold only these checkboxes.
        For Each chk As ComControl.ComCheckBox In Me.pnlSheet.Controls
            If chk.Visible = True AndAlso chk.Checked = True Then
                lst.Add(CInt(chk.Tag))
            End If
        Next

        ' With nothing checked, a message is shown, False is returned and P_SelectedSheet is left
        ' unchanged.
        If lst.Count = 0 Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.未入力チェック, "読み込むシート")
            Return False
        End If

        Me.P_SelectedSheet = lst
        Return True

    End Function

    Private Sub btnAllSet_Click() Handles btnAllSet.Click
        For Each chk As ComControl.ComCheckBox In Me.pnlSheet.Controls
            chk.Checked = True
        Next
    End Sub

    Private Sub btnAllUnset_Click() Handles btnAllUnset.Click
        For Each chk As ComControl.ComCheckBox In Me.pnlSheet.Controls
            chk.Checked = False
        Next
    End Sub

End Class
