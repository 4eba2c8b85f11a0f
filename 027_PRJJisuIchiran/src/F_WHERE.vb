' Dialog that lets the user choose a print or Excel-output range over the rows of dt1. The caller
' sets dt1 and PrintMode before showing it. Load fills both combo boxes from each row's HyoujiNM2
' and defaults the range to the whole list. OK validates the range, then stores the choice in
' SelectRptKbn, FromID and ToID for the caller to read.
Option Explicit On

Imports ComShare.MS
Imports ComShare.MS.clsMsg
Partial Public Class F_WHERE
    Inherits ComControl.ComHimaSubFormA

    Enum SelectRpt
        Genzai
        Hani
    End Enum

    Private mintSelectRpt As SelectRpt
    Public Property SelectRptKbn() As SelectRpt
        Set(ByVal Value As SelectRpt)
            mintSelectRpt = Value
        End Set
        Get
            Return mintSelectRpt
        End Get
    End Property

    Private mintFromID As Integer
    Public Property FromID() As Integer
        Set(ByVal Value As Integer)
            mintFromID = Value
        End Set
        Get
            Return mintFromID
        End Get
    End Property

    Private mintToID As Integer
    Public Property ToID() As Integer
        Set(ByVal Value As Integer)
            mintToID = Value
        End Set
        Get
            Return mintToID
        End Get
    End Property

    ''' <summary>
    ''' Only chooses the icon and titles in Form_Load. The default True gives the print wording.
    ''' </summary>
    Public Property PrintMode As Boolean = True

    Private _dt1 As DataTable
    Public Property dt1() As DataTable
        Get
            Return _dt1
        End Get
        Set(ByVal Value As DataTable)
            _dt1 = Value
        End Set
    End Property


#Region "--- イベント ---"


#Region "-- Form系 --"


    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Me.PrintMode = True Then
            IconImage = "アイコン_印刷"
            TitleString = "印刷の設定"
            ComHimaSubPanel1.Title = "印刷範囲の指定"
        Else
            IconImage = "アイコン_Excel出力"
            TitleString = "出力の設定"
            ComHimaSubPanel1.Title = "出力範囲の指定"
        End If

        ' Both combos receive the same rows in the same order, so an index in either one refers to
        ' the same dt1 row.
        For Each dtrowDr As DataRow In dt1.Rows
            cmbFrom.Items.Add(dtrowDr.Item("HyoujiNM2"))
            cmbTo.Items.Add(dtrowDr.Item("HyoujiNM2"))
        Next

        ' With 5 rows, From starts at 0 and To at 4, covering everything. dt1 needs at least one
        ' row for index 0 to be selectable.
        cmbFrom.SelectedIndex = 0
        cmbTo.SelectedIndex = cmbTo.Items.Count - 1

        'Enable設定
        setEnable()

        '各フォームでプレビューキーをtrueに
        KeyPreview = True

    End Sub

    Private Sub setEnable()
        ' The first radio button stands for the current-item choice (Genzai), so the range combos
        ' are locked.
        If rdoList1.Checked = True Then
            cmbFrom.Enabled = False
            cmbTo.Enabled = False
        Else
            cmbFrom.Enabled = True
            cmbTo.Enabled = True
        End If
    End Sub
    '別フォームでのキー入力
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            'エンター押下でタブ
            If e.KeyCode = Keys.Enter Then
                SendKeys.Send("{tab}")
                e.Handled = True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub


    Protected Overrides Function OnOkButton() As Boolean

        ' Compares positions rather than text. From at 3 and To at 1 is rejected and the dialog
        ' stays open.
        If cmbFrom.SelectedIndex > cmbTo.SelectedIndex Then
            ShowMessage(Me, clsMsg.メッセージID.Err0075, "クラスの範囲")
            Return False
        End If

        If rdoList2.Checked = True Then
            mintSelectRpt = SelectRpt.Hani
        Else
            mintSelectRpt = SelectRpt.Genzai
        End If

        ' These are row indexes into dt1, not key values, and they are stored even when Genzai is
        ' chosen.
        mintFromID = cmbFrom.SelectedIndex
        mintToID = cmbTo.SelectedIndex

        Return True

    End Function

    ''' <summary>
    ''' Toggling between the two radio buttons changes rdoList1's state either way, so this handler
    ''' alone keeps the combos in step.
    ''' </summary>
    Private Sub rdoList1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoList1.CheckedChanged
        setEnable()
    End Sub

#End Region

#End Region

End Class
