' Options dialog for a paste: on load it presets radio buttons and a hint label from P_通知表３観点,
' which the caller sets before loading. On OK, the child scope goes into Jido and the format
' choice into P_３観点形式 for the caller to read.
Option Explicit On

Public Class F_AyumiPaste4
    Inherits ComControl.ComHimaSubFormA

    Private _Jido As F_AyumiPaste2.児童 = F_AyumiPaste2.児童.選択中
    Public ReadOnly Property Jido As F_AyumiPaste2.児童
        Get
            Return _Jido
        End Get
    End Property
    Public Property P_通知表３観点 As Boolean = False
    Public Property P_３観点形式 As Boolean = False

    Public Enum 起動モード
        通知表評価の貼り付け
        学期評価の貼り付け
    End Enum
    Public Enum 児童
        選択中
        全児童
    End Enum
    Public Enum 所見
        総合所見
        活動のようす
        学習所見
    End Enum

    Private _LoadFlg As Boolean = False
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            _LoadFlg = True
            ProcInit()
        Finally
            _LoadFlg = False
        End Try
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        Return ProcExecute()
    End Function

    '処理初期値設定
    Private Sub ProcInit()
        ''ラジオボタン初期設定
        Me.rdbJido1.Checked = True
        ' When false, the second format option is preselected; when true, the format radios are
        ' left as they are.
        If P_通知表３観点 = False Then
            Me.rdbGaiInput2.Checked = True
            Me.lblAllKanten.Text = "（3観点形式の場合は，各観点の所見がまとめて貼り付きます。）"
        Else
            Me.lblAllKanten.Text = "（所見形式の場合は，主体的に学習に取り組む態度に貼り付きます。）"
        End If
        Me.pnlFnc4.Visible = True
    End Sub

    Private Function ProcExecute() As Boolean
        ' Select Case True takes the first checked button; if neither is checked, _Jido keeps its
        ' previous value.
        Select Case True
            Case Me.rdbJido1.Checked
                _Jido = F_AyumiPaste2.児童.選択中
            Case Me.rdbJido2.Checked
                _Jido = F_AyumiPaste2.児童.全児童
        End Select
        ' False unless the first format option is checked.
        P_３観点形式 = Me.rdbGaiInput1.Checked

        ' Returns True in every case, so no input is rejected here.
        Return True

    End Function

End Class
