' Holds the layout enumerations for a grid of per-student text records and their Excel export,
' plus a paste action that copies term text into the full-year record. The paste button opens a
' dialog that picks the students and fields. Undo/redo history is then cleared and the info table
' refreshed. For each chosen student, the text from terms 1 to 3 is appended to the full-year
' record. The grid is then reloaded from the data set.
Option Strict On
Option Explicit On

Imports ComClass
Imports ComShare
Imports ComControl
Imports ComDB
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.Input

Partial Public Class F_SougouL
    Inherits ComHimaFormC

    Public Structure KeninInfo
        Public KeninSu As Integer
        Public Kenin1 As String
        Public Kenin2 As String
        Public Kenin3 As String
        Public Kenin4 As String
        Public Kenin5 As String
    End Structure

#Region " 列環境設定クラス"
    ''' <summary>
    ''' MENU and AYUMI take the implicit values 0 and 1, and SIDO and OTHER are set to 2 and 9. 通知表
    ''' aliases AYUMI, so both compare as 1.
    ''' </summary>
    Public Enum KidoMode
        MENU
        AYUMI
        OTHER = 9
        SIDO = 2
        ''' <summary>通知表の画面から開くとき（AYUMI と同じ）</summary>
        通知表 = AYUMI
    End Enum
#End Region

#Region " 列環境設定クラス"
    ''' <summary>
    ''' Zero-based grid column indexes, from MEIBO_NO = 0 to JIDO_ID = 8. The paste handler reads
    ''' the student id from the JIDO_ID column, so inserting a column shifts every later index.
    ''' </summary>
    Private Enum SpreadCol
        MEIBO_NO
        JIDO_NM

        KATSUDO
        KANTEN
        HYOKA1
        HYOKA2
        HYOKA3
        HYOKA4
        JIDO_ID
    End Enum

    Private Enum SpreadSize
        WIDTH_MEIBO_NO = 25
        WIDTH_JIDO_NM = 135
        WIDTH_KATSUDO = 150
        WIDTH_KANTEN = 150
        WIDTH_HYOKA = 385
        HEIGHT_COL_HEADER = 20
        WIDTH_HYOKA_ALL3 = 228
        WIDTH_HYOKA_ALL2 = 342
        HEIGHT_DATA = 60
    End Enum

    ''' <summary>
    ''' FROZEN_COL = 2 spans the first two SpreadCol entries, the number and the name.
    ''' </summary>
    Private Enum SpreadCount
        FROZEN_COL = 2
        PRINT_FROZEN_COL = 0
        FROZEN_ROW = 1
    End Enum

    ''' <summary>
    ''' JIDO_NM_START follows COL_HEADER and so equals 1, so student rows begin right below the
    ''' single header row.
    ''' </summary>
    Private Enum SpreadRow
        COL_HEADER = 0
        JIDO_NM_START
    End Enum


#End Region

#Region " Excelファイル環境設定クラス"
    Private Enum ExcelRow
        TITLE = 1
        TITLE2 = 2
    End Enum

    ''' <summary>
    ''' One-based Excel columns. HYOKA1 to HYOKA3 alias KATSUDO, KANTEN and HYOKA (3, 4 and 5), so
    ''' they address the same cells.
    ''' </summary>
    Private Enum ExcelCol
        MEIBO_NO = 1
        JIDO_NM
        KATSUDO
        KANTEN
        HYOKA
        HYOKA1 = KATSUDO
        HYOKA2 = KANTEN
        HYOKA3 = HYOKA
    End Enum

    Private Enum ExcelSize
        KENIN_MARGIN = 65
        KENIN_TOP = 0
        KENIN_WIDTH = 48
        KENIN_HEIGHT_JODAN = 16
        KENIN_HEIGHT_GEDAN = 48
    End Enum
#End Region


    Private Sub btnGakiPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGakiPaste.Click
        Dim asRet As DialogResult = Windows.Forms.DialogResult.Cancel
        Dim aJido As F_Paste1.児童 = F_Paste1.児童.選択中
        Dim ayumiPasteFlg As Boolean = False
        Dim sougouPasteFlg As Boolean = False
        Dim sHyoukaPasteFlg As Boolean = False

        ' All dialog results are copied out inside the Using block, before the form is disposed.
        Using aForm As New F_Paste1
            aForm.ExecMode = F_Paste1.起動モード.総合的な学習の時間一覧表
            aForm.Text = Me.btnGakiPaste.Caption
            aForm.TitleString = Me.btnGakiPaste.Caption
            asRet = aForm.ShowDialog(Me)
            aJido = aForm.Jido
            ayumiPasteFlg = aForm.Sougou
            sougouPasteFlg = aForm.SKanten
            sHyoukaPasteFlg = aForm.SHyouka

        End Using
        ' Any result other than OK returns here, before any record is touched.
        If asRet <> DialogResult.OK Then
            Exit Sub
        End If

        Call AllClearUndoRedo()

        'アップロード前にＪＤＩＮＦＯテーブルを更新し直す
        SetJD_INFO()

        Dim asJidoBase As String = CStr(sprBody_Sheet1.Cells(sprBody_Sheet1.ActiveRowIndex, SpreadCol.JIDO_ID).Value)

        For Each JDBASE As JD_BASE In C_CL.L_JD_BASE.FindList(ComShare.GL.clsGlobal.G_ClassId)
            ' Unless all students were chosen, only the student on the active grid row is
            ' processed.
            If aJido <> F_Paste1.児童.全児童 Then
                If JDBASE.JidoId <> asJidoBase Then
                    Continue For
                End If
            End If
            ' The terms are appended in order, so term 1 text comes before terms 2 and 3. The
            ' dialog's Sougou choice drives SGnaiyo, SKanten drives SKanten and SHyouka drives
            ' SHyouka.
            For Gaki As Integer = 1 To 3
                Dim aJD_INFOS = C_CL.L_JD_INFO.FindData(Gaki, JDBASE.JidoId)
                Dim aJD_INFOT = C_CL.L_JD_INFO.FindData(CS.clsCst.C_GakiNen, JDBASE.JidoId)
                ' The full-year record gets its key fields set on every pass before SetData stores
                ' it.
                aJD_INFOT.JidoId = JDBASE.JidoId
                aJD_INFOT.Gaki = CS.clsCst.C_GakiNen

                If ayumiPasteFlg Then
                    aJD_INFOT.SGnaiyo = PasteJidoInfo(aJD_INFOT.SGnaiyo, aJD_INFOS.SGnaiyo, String.Empty, String.Empty)
                End If
                If sougouPasteFlg Then
                    aJD_INFOT.SKanten = PasteJidoInfo(aJD_INFOT.SKanten, aJD_INFOS.SKanten, String.Empty, String.Empty)
                End If
                If sHyoukaPasteFlg Then
                    aJD_INFOT.SHyouka = PasteJidoInfo(aJD_INFOT.SHyouka, aJD_INFOS.SHyouka, String.Empty, String.Empty)
                End If

                C_CL.L_JD_INFO.SetData(aJD_INFOT)
            Next
        Next
        '再表示
        Call ProcSearch(ComHimaFormB.画面表示理由.データセット取得, Nothing)

    End Sub

    ''' <summary>
    ''' Appends each non-empty value on its own line. A newline is added only if text already
    ''' exists. For example, "A" plus "B" gives "A", newline, "B", and empty plus "B" gives "B". If
    ''' all added values are empty, AyumiValue is returned unchanged.
    ''' </summary>
    Private Function PasteJidoInfo(ByVal AyumiValue As String, ByVal JidoValue1 As String, ByVal JidoValue2 As String, ByVal JidoValue3 As String) As String
        Dim JidoInfo As String = AyumiValue
        If Not String.IsNullOrEmpty(JidoValue1) Then
            If Not String.IsNullOrEmpty(JidoInfo) Then
                JidoInfo += vbNewLine
            End If
            JidoInfo += JidoValue1
        End If
        If Not String.IsNullOrEmpty(JidoValue2) Then
            If Not String.IsNullOrEmpty(JidoInfo) Then
                JidoInfo += vbNewLine
            End If
            JidoInfo += JidoValue2
        End If
        If Not String.IsNullOrEmpty(JidoValue3) Then
            If Not String.IsNullOrEmpty(JidoInfo) Then
                JidoInfo += vbNewLine
            End If
            JidoInfo += JidoValue3
        End If
        Return JidoInfo
    End Function
End Class
