' Holds the designer half of the ComTenkey form, which inherits ComHimaSubForm. It declares the
' child controls and the components container, and releases that container when the form is
' disposed. It also keeps private entry state: a Decimal saved value, flags for decimal-point
' input, number entered, operation mode and keypad display, plus two label lists.
Imports ComControl
Imports ComTeacher

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ComTenkey
    Inherits ComHimaSubForm

    ' Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Try/Finally makes the base class Dispose run even when releasing the components
        ' container throws, so the form's own handle and resources are still freed.
        Try
            ' Components are released only on an explicit Dispose call (disposing is True), not
            ' from a finalizer. The Nothing check covers forms where the designer never created
            ' the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' lblKantenNm1, 5 and 6 share the ComHimaLabel type held by _L_KantenNm, and lblTokuten5 and 6
    ''' share the Label type of _L_Tokuten. Because they are WithEvents, any Handles-clause handlers
    ''' move with whatever control is assigned to the field.
    ''' </summary>
    Friend WithEvents lblKantenNm1 As ComControl.ComHimaLabel
    Friend WithEvents cmbJidoId As ComControl.ComClassicComboBox
    Friend WithEvents lblMeiboNo As System.Windows.Forms.Label
    Friend WithEvents btnClose As ComControl.ComHimaButton
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlKanten As System.Windows.Forms.Panel
    Friend WithEvents lblTokuten6 As System.Windows.Forms.Label
    Friend WithEvents lblTokuten5 As System.Windows.Forms.Label
    Friend WithEvents lblKantenNm6 As ComControl.ComHimaLabel
    Friend WithEvents lblKantenNm5 As ComControl.ComHimaLabel
    Friend WithEvents pnlHyoka As System.Windows.Forms.Panel
    Friend WithEvents pnlTensu As System.Windows.Forms.Panel
    ''' <summary>
    ''' btnSpace2 is a ComButton, unlike btnClose, which is a ComHimaButton.
    ''' </summary>
    Friend WithEvents btnSpace2 As ComControl.ComButton

#Region "Propety1"

    ''' <summary>
    ''' 全Max設定のイベント
    ''' </summary>
    ''' <remarks></remarks>
    Public Event OnSetAllMax As OnSetAllMaxEventHandler

#End Region

#Region "Propety2"

#End Region

#Region "Method1"

#Region "コントロール作成"

#Region "児童並改順フラグ"
    ''' <summary></summary>
    ''' <remarks>児童Listを児童番号順か名前順か</remarks>
    Private _JidoOrder As ComClass.CL.児童並び順
#End Region

#Region "方向配列"
#End Region

#Region "TC_TANGEN_HOJO"
#End Region

#Region "和暦フラグ"
#End Region

#Region "児童ID保持列"
#End Region

#Region "全Maxモードフラグ"
#End Region

#End Region

#Region "本番鍵かどうか"
#End Region

#Region "補完簿鍵かどうかの判定"
#End Region

#End Region

#Region "Method2"

#Region "イニシャライズ処理"

    ''' <summary>方向の名称格納用</summary>
    ''' <remarks>方向の名称保持するList</remarks>
    Private _L_KantenNm As List(Of ComControl.ComHimaLabel)

    ''' <summary>方向のLabel格納用</summary>
    ''' <remarks>方向labelを保持するList</remarks>
    Private _L_Tokuten As List(Of Label)

#End Region

#End Region

#Region "Method3"

#Region "TC_TANGEN取得"
    ''' <summary></summary>
    ''' <remarks></remarks>
    Private _TC_TANGEN As TC_TANGEN


#End Region

#End Region

#Region "Propety3"

    ''' <summary>児童情報格納用</summary>
    ''' <remarks></remarks>
    Private _JidoData As ComClass.JD_BASE

    ''' <summary>値保存用</summary>
    ''' <remarks></remarks>
    Private _SaveValue As Decimal

    ''' <summary>小数点入力フラグ</summary>
    ''' <remarks></remarks>
    Private _Decimal As Boolean

    ''' <summary>数値入力済み</summary>
    ''' <remarks></remarks>
    Private _Number As Boolean

    ''' <summary>オペレーションモード指定(true:全選択,false:NM連選択)</summary>
    ''' <remarks></remarks>
    Private _OperationKey As Boolean

#End Region

#Region "Field1"

#End Region

#Region "Field2"

    ''' <summary>テンキー表示フラグ</summary>
    ''' <remarks></remarks>
    Private _TenkeyDisp As Boolean
#End Region


End Class
