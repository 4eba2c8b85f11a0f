' A dialog where the user picks, with two radio buttons, whether the child-information choice is
' 選択中 or 全児童. Form_Load checks rdbJido1 by default through ProcInit. The overridden OnOkButton
' calls ProcExecute, which stores the checked option in _Jido for callers to read through Jido.
Imports System.Data.OleDb
Imports ComNum.Z_ZZ
Imports ComNum.Z_Z0

Public Class F_AyumiPaste2

    '児童情報を貼り付けるか否か
    Public Enum 児童
        選択中 = 0
        全児童 = 1
    End Enum
    ''' <summary>
    ''' Only ProcExecute changes this, so Jido reports 選択中 if OK is never pressed.
    ''' </summary>
    Private _Jido As 児童 = 児童.選択中

    Private _LoadFlg As Boolean = False

    ''' --------------------------------------------------
    ''' <summary>
    ''' プロパティ
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------
    Public ReadOnly Property Jido() As 児童
        Get
            Jido = _Jido
        End Get

    End Property

    ''' --------------------------------------------------
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _LoadFlg = True

            ProcInit()

        Finally
            ' The Finally block ensures _LoadFlg is cleared even if ProcInit throws, so it is True
            ' only during initialisation.
            _LoadFlg = False
        End Try

    End Sub

    ''' --------------------------------------------------
    ''' <summary>
    ''' OKボタンClick時処理
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------
    Protected Overrides Function OnOkButton() As Boolean
        ' ProcExecute always returns True here.
        Return ProcExecute()

    End Function
    Private Sub ProcInit()
        rdbJido1.Checked = True

    End Sub

    Private Function ProcExecute() As Boolean

        ' Select Case True takes the first checked button; if neither is checked, _Jido keeps its
        ' previous value.
        Select Case True
            Case rdbJido1.Checked
                _Jido = 児童.選択中
            Case rdbJido2.Checked
                _Jido = 児童.全児童
        End Select

        Return True
    End Function

End Class
