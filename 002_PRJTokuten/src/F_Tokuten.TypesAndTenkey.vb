' Holds a score record type, two enums, and the methods that drive a ten-key entry form kept in
' _ComTenkey. SetTenkeyKantenInfo fills that form's six header slots from the viewpoints of the
' unit in _TangenCd and _TC_TANGEN, plus an attitude slot taken from _TC_HOJOBO. It does nothing
' until _ComTenkey has been created. CloseTenkey disposes of the form and clears the field, and
' GetTenkey hands the same field to the base form. SetTC_PRINT_DEFAULT builds the saved print
' defaults for this form from the state of its cursor radio buttons.
Partial Public Class F_Tokuten
    Inherits ComControl.ComHimaFormC

#Region "Event"

#Region "ｺｰﾄﾞ(E)"

#Region "学年(H)" '2014/02/21

#End Region
#End Region

#Region "レコードをクリック(~c)"

#End Region

#Region "レコードをクリック"

#End Region

#Region "　　"

#End Region

#Region "単元(E)"

#End Region

#End Region

#Region "EDLOGDATA"

    ''' <summary>
    ''' EDLOGDATAクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class EDLOGDATA
        ''' <summary>児童ID</summary>
        Public Property JidoId As String
        ''' <summary>学年</summary>
        Public Property Nen As Integer
        ''' <summary>組</summary>
        Public Property Kumi As String
        Public Property SimenCd As String
        ''' <summary>得点リスト</summary>
        Public Property Tokuten As New List(Of Integer)
        Public Property Value As New List(Of String)
    End Class

#End Region

#Region "列挙型"
    ''' <summary>
    ''' 列挙体（全てクリア）
    ''' </summary>
    Public Enum 全得点 As Integer
        ''' <summary>満点</summary>
        満点 = 0
        ''' <summary>クリア</summary>
        クリア = 1
    End Enum

    ''' <summary>
    ''' 列挙体（言語クリア）
    ''' </summary>
    Public Enum 言語クリア As Integer
        ''' <summary>言語</summary>
        言語 = 0
        ''' <summary>漢字言葉</summary>
        漢字言葉 = 1
    End Enum
#End Region

#Region "Method"

#Region "カーソル"

    ''' <summary>
    ''' カーソルにて呼び出すインスタンス定義
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT

        ' Finds the stored print-default record keyed by this form's Name, then stamps it with the
        ' current teacher and uses the form name as the title.
        Dim data = ComDB.DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        data.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
        data.Title = Me.Name

        ' Select Case True takes the first radio button that is checked. If neither is checked,
        ' S01 keeps the value the found record already had.
        Select Case True
            Case Me.rdbCursor1.Checked
                data.S01 = "1"
            Case Me.rdbCursor2.Checked
                data.S01 = "2"
        End Select

        Return data
    End Function

#End Region

#Region "テンキー用ヘッダー情報設定"

    ''' <summary>
    ''' テンキー用ヘッダー情報設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTenkeyKantenInfo()

        If _ComTenkey Is Nothing Then Exit Sub

        ' The list is reset to exactly six empty slots so that later code can assign by index.
        ' Slots that get no viewpoint stay Nothing, and slot 5 is where the attitude column goes.
        _ComTenkey.KantenInfo.Clear()
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)
        _ComTenkey.KantenInfo.Add(Nothing)

        ' With no unit selected, the keypad keeps six empty headers.
        If String.IsNullOrEmpty(_TangenCd) Then Exit Sub

        Dim kantenList = C_TCN.L_TC_KANTEN.FindList(ComShare.GL.clsGlobal.G_Gaki, ComShare.GL.clsGlobal.G_SubjectCd, _TangenCd)

        ' The column and slot numbers advance only for viewpoints that are kept, so a skipped
        ' viewpoint leaves no gap. For example, if the second of three viewpoints is skipped, the
        ' other two get columns COL_JidoNm+1 and COL_JidoNm+2 in slots 0 and 1.
        Dim col = COL_JidoNm + 1
        Dim i = 0

        For Each data As ComTeacher.TC_KANTEN In kantenList

            ' Only for the kanji subject, chkGengo chooses which viewpoints to show. Checked hides
            ' C_知技知技, and unchecked hides C_知技漢字 and C_知技言葉.
            If ComShare.GL.clsGlobal.G_SubjectCd.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.漢字) Then
                If chkGengo.Checked Then
                    If data.KantenCd = ComShare.CS.clsCst.C_知技知技 Then Continue For
                Else
                    If data.KantenCd = ComShare.CS.clsCst.C_知技漢字 OrElse data.KantenCd = ComShare.CS.clsCst.C_知技言葉 Then Continue For
                End If
            End If

            Dim kanten As New ComDialog.TenkeyKanten
            kanten.Tangen = _TC_TANGEN
            kanten.KantenCd = data.KantenCd
            kanten.Col = col
            ' The display name comes from the system viewpoint table, looked up by the current
            ' subject and the viewpoint code.
            kanten.KantenNm = ComDB.DBGlobal.G_SY.L_SY_KANTEN.FindData(ComShare.GL.clsGlobal.G_SubjectCd, data.KantenCd).KantenNm
            kanten.Visible = True

            _ComTenkey.KantenInfo(i) = kanten

            col += 1
            i += 1
        Next

        ' The attitude column is added only when a supplementary record exists. It always goes in
        ' slot 5 at COL_Taido, whatever the number of viewpoints.
        If _TC_HOJOBO IsNot Nothing Then
            Dim taidoKanten As New ComDialog.TenkeyKanten
            taidoKanten.Tangen = _TC_TANGEN
            taidoKanten.KantenCd = _TC_HOJOBO.KantenCd
            taidoKanten.Col = COL_Taido
            taidoKanten.KantenNm = "態度"
            taidoKanten.Visible = True

            _ComTenkey.KantenInfo(5) = taidoKanten

        End If

    End Sub

    ''' <summary>
    ''' テンキーを閉じます。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CloseTenkey()
        If _ComTenkey Is Nothing Then Exit Sub
        _ComTenkey.Close()
        ' Clearing the field makes the later Nothing checks here and in SetTenkeyKantenInfo treat
        ' the keypad as gone.
        _ComTenkey = Nothing
    End Sub

#End Region

#Region "テンキー保持"

    ''' <summary>
    ''' テンキー保持の記述
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Overrides Function GetTenkey() As System.Windows.Forms.Form
        ' This is Nothing whenever no keypad is open.
        Return _ComTenkey
    End Function

#End Region

#End Region

#Region "Field"

    '---------------------------------------------------------------------------------------------------
#End Region

End Class
