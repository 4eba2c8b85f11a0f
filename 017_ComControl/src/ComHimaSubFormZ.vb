' Backs a dialog for choosing which children to print or export: either the option tied to
' rdbDisp1 or an inclusive range of roster numbers. The caller sets L_ZN_JIDO and PrintMode before
' the form loads, then reads SelectedJidoOnly, MinMeiboNo and MaxMeiboNo afterwards. On load,
' ProcInit sets the range boxes' bounds and defaults from the list. When OK is pressed, OnOkButton
' checks that the range is ordered, then calls CheckPrintJido to confirm it holds at least one
' child.
Imports ComUndoRedo
Imports ComUndoRedo.clsUndoRedoChanged
Imports ComUndoRedo.clsUndoRedoAll
Imports ComUndoRedo.clsUndoRedoWrite
Imports ComUndoRedo.clsUndoRedoRowCol
Imports ComShare.MP
Imports ComShare.MS
Imports System.Linq

Imports ComZenkou

Public Class ComHimaSubFormZ
    Inherits ComHimaSubFormA

#Region "変数定義"
    ''' <summary>
    ''' Must be set to a non-empty list before Load, because ProcInit indexes its first and last
    ''' entries.
    ''' </summary>
    Public Property L_ZN_JIDO As List(Of ZN_JIDO) = Nothing

    ''' <summary>
    ''' When False, ProcInit switches the icon, title and panel caption to the Excel-output wording;
    ''' the default True keeps the print wording.
    ''' </summary>
    Public Property PrintMode As Boolean = True

#Region "Property"
    ''' <summary>
    '''表示している児童のみのチェックボックス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property SelectedJidoOnly As Boolean
        Get
            Return rdbDisp1.Checked
        End Get
    End Property


    ''' <summary>
    ''' 出力開始番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MinMeiboNo As Integer
        Get
            Return txtSyusekiF.Value
        End Get
    End Property


    ''' <summary>
    ''' 出力終了番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property MaxMeiboNo As Integer
        Get
            Return txtSyusekiT.Value
        End Get
    End Property
#End Region

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Form Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipping ProcInit in the designer matters because L_ZN_JIDO is unset there.
        If Me.DesignMode Then
        Else
            ProcInit()
        End If
    End Sub

    ''' <summary>
    ''' OKボタン押下時処理
    ''' </summary>
    ''' <returns>
    ''' True:OK処理へ進む
    ''' False:フォームへ戻る
    ''' </returns>
    ''' <remarks></remarks>
    Protected Overrides Function OnOkButton() As Boolean

        If rdbDisp2.Checked Then
            ' Val compares the texts as numbers, so a From of 12 and a To of 5 shows the message
            ' and keeps the dialog open.
            If Val(Me.txtSyusekiF.Text) > Val(Me.txtSyusekiT.Text) Then
                clsMsg.ShowMessage(Me, clsMsg.メッセージID.M0031, "出席番号")
                Me.txtSyusekiF.Focus()
                Return False
            End If
        End If

        If Not Me.CheckPrintJido() Then
            Me.txtSyusekiF.Focus()
            Return False
        End If

        Return True

    End Function
#End Region

#Region "ユーザー定義関数"
    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ProcInit()
        ' The range bounds come from the first and last list entries, so the list's order decides
        ' the allowed range.
        Dim jidp1 = L_ZN_JIDO(0)
        Dim jidp2 = L_ZN_JIDO(L_ZN_JIDO.Count - 1)

        Me.txtSyusekiF.MinValue = jidp1.MeiboNo
        Me.txtSyusekiF.MaxValue = jidp2.MeiboNo
        Me.txtSyusekiF.Value = jidp1.MeiboNo.ToString

        Me.txtSyusekiT.MinValue = jidp1.MeiboNo
        Me.txtSyusekiT.MaxValue = jidp2.MeiboNo
        Me.txtSyusekiT.Value = jidp2.MeiboNo.ToString

        ' The dialog opens on the first option with both number boxes disabled;
        ' rdbDisp1_CheckedChanged re-enables them when the range option is chosen.
        Me.rdbDisp1.Checked = True
        Me.rdbDisp2.Checked = False
        Me.txtSyusekiF.Enabled = False
        Me.txtSyusekiT.Enabled = False
        If PrintMode = False Then
            Me.IconImage = "アイコン_Excel出力"
            Me.TitleString = "出力の設定"
            Me.pnlJido.Title = "出力範囲の指定"
        Else
            Me.IconImage = "アイコン_印刷"
            Me.TitleString = "印刷の設定"
            Me.pnlJido.Title = "印刷範囲の指定"
        End If

    End Sub

    ''' <summary>
    ''' 画面表示チェックボックスチェック状態反映処理　実行する時、チェックボックス状態を変化する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdbDisp1_CheckedChanged(sender As Object, e As EventArgs) Handles rdbDisp1.CheckedChanged
        Me.txtSyusekiF.Enabled = Not Me.rdbDisp1.Checked
        Me.txtSyusekiT.Enabled = Not Me.rdbDisp1.Checked

    End Sub

    ''' <summary>
    ''' 印刷する児童のがあるどうかをチェック
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckPrintJido() As Boolean

        ' The first option needs no range check, so it always passes.
        If rdbDisp1.Checked Then
            Return True
        End If

        Dim nPrint = 0
        For Each jid In L_ZN_JIDO

            ' Bounds are inclusive. With From 3, To 5 and roster numbers 1, 2 and 4, only 4
            ' counts, giving nPrint = 1.
            If jid.MeiboNo < CInt(txtSyusekiF.Value) _
                OrElse jid.MeiboNo > CInt(txtSyusekiT.Value) Then
                Continue For
            End If

            nPrint = nPrint + 1

        Next

        ' An empty range shows the message and returns False, and OnOkButton then puts focus back
        ' on the From box.
        If nPrint = 0 Then
            clsMsg.ShowMessage(Me, clsMsg.メッセージID.M0028, "児童")
            Return False
        End If

        Return True
    End Function

#End Region

   
End Class
