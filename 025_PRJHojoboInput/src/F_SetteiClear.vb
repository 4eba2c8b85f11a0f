' Lets the user choose whether to clear the currently shown unit (単元) or the subject (教科) for
' chosen terms, and reports the choice back to the caller. On display, the term checkboxes take
' their captions from the term master for the current term system, and the third one is hidden
' unless the three-term system is in use. The unit radio button enables and disables the term
' checkboxes. Pressing OK validates the input, asks for confirmation, then sets DialogResult,
' ClearMode and Gaki, which the caller reads afterwards.
Imports ComDB
Imports TaldeLix
Imports ComShare
Imports ComShare.CS
Imports ComDB.clsDBCommon
Imports ComDB.DBCommon_TableAdapters
Imports ComDB.clsDBCommon_PK
Imports ComDB.DBCommon_PKTableAdapters

Public Class F_SetteiClear
    Inherits ComControl.ComHimaSubFormA

#Region "列挙体　クリアモード"
    Enum クリアモード
        単元
        教科
    End Enum
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' The caller sets this before showing the form. False disables the unit option and starts in
    ''' subject mode; True starts with the term checkboxes disabled.
    ''' </summary>
    Public Property TangenSelected As Boolean = True
    ''' <summary>
    ''' Holds the checked term numbers (1 to 3). It is rebuilt on each confirmed-or-declined OK in
    ''' subject mode and left as it was in unit mode.
    ''' </summary>
    Public Property Gaki As New List(Of Integer)

    ''' <summary>
    ''' Defaults to 教科 and changes only when the user answers Yes, so read it together with
    ''' DialogResult.
    ''' </summary>
    Private _ClearMode As クリアモード = クリアモード.教科
    Public ReadOnly Property ClearMode As クリアモード
        Get
            Return _ClearMode
        End Get
    End Property
#End Region

#Region "イベント"
    Private Sub F_SetteiClear_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Dim data1 As SY_GAKI
        Dim data2 As SY_GAKI
        Dim data3 As SY_GAKI

        data1 = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 1)
        data2 = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 2)
        chkGaki1.Text = data1.NmGaki
        chkGaki2.Text = data2.NmGaki
        ' The term system value and the three-term ID are compared as strings.
        If DBGlobal.G_TC.D_TC_INFO.Gakisei.ToString <> clsCst.学期制.三学期制.ToID Then
            chkGaki3.Visible = False
        Else
            data3 = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, 3)
            chkGaki3.Text = data3.NmGaki
        End If

        If TangenSelected = False Then
            rdbClear1.Enabled = False
            rdbClear2.Checked = True
        Else
            chkGaki1.Enabled = False
            chkGaki2.Enabled = False
            chkGaki3.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The term checkboxes can be used only while the unit option is not selected.
    ''' </summary>
    Private Sub rdbClear1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbClear1.CheckedChanged
        If rdbClear1.Checked = False Then
            chkGaki1.Enabled = True
            chkGaki2.Enabled = True
            chkGaki3.Enabled = True
        Else
            chkGaki1.Enabled = False
            chkGaki2.Enabled = False
            chkGaki3.Enabled = False
        End If
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        Dim GakiName As String
        Dim chk As CheckBox
        Dim dataG As SY_GAKI

        '教科の場合は、学期が選択されているか？
        If rdbClear2.Checked = True AndAlso _
           chkGaki1.Checked = False AndAlso chkGaki2.Checked = False AndAlso chkGaki3.Checked = False Then
            ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.入力されていません, "学期")
            chkGaki1.Focus()
            Return False
        End If

        ' If the user answers anything but Yes, DialogResult is set to Cancel, yet the method
        ' still returns True; it returns False only when subject mode has no term checked.
        If rdbClear1.Checked = True Then
            '単元の場合は、そのままの流れで通過させてしまう
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.処理実行の確認, "現在表示中の単元") = DialogResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                _ClearMode = F_SetteiClear.クリアモード.単元
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        Else
            '教科の場合は選択された学期を表示し、はい/いいえ/キャンセルで指定する
            GakiName = String.Empty
            Gaki.Clear()
            ' For example, with terms 1 and 3 checked, GakiName becomes "name1,name3" and Gaki
            ' becomes {1,3}.
            For ii As Integer = 1 To 3
                ' The search includes nested containers and takes the first control whose name
                ' matches.
                chk = Me.Controls.Find("chkGaki" & ii.ToString, True)(0)
                If chk.Checked = True Then
                    dataG = DBGlobal.G_SY.L_SY_GAKI.FindData(DBGlobal.G_TC.D_TC_INFO.Gakisei, ii)
                    If String.IsNullOrEmpty(GakiName) = False Then
                        GakiName &= ","
                    End If
                    GakiName &= dataG.NmGaki
                    Gaki.Add(ii)
                End If
            Next
            If ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.処理実行の確認, GakiName) = DialogResult.Yes Then
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                _ClearMode = F_SetteiClear.クリアモード.教科
            Else
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            End If
        End If

        Return True
    End Function

#End Region

End Class
