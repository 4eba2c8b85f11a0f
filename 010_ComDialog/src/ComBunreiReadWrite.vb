Imports ComTeacher
Imports ComTangen

''' <summary>
''' 文例集の読込
''' </summary>
''' <remarks>
''' 文例集（ComJidoBunrei）の Excel 出力と同じ形のブック（1枚目のシート、2行目から 学年・ポイント・文例）を、
''' 選んだ項目の文例として登録する。同じ文例が既にある行、学年・ポイントが項目にない行は読まない。
''' </remarks>
Public Class ComBunreiReadWrite
    Inherits ComControl.ComHimaSubFormA

    Private Enum ExcelCol
        KATSUDO = 1
        KANTEN = 2
        HYOKA = 3
    End Enum

    ''' <summary>
    ''' 文例集項目マスタリスト
    ''' </summary>
    Public Property P_FX_DBUNREI_KOMOKU As LIST_FX_DBUNREI_KOMOKU
    ''' <summary>
    ''' 文例を読み込んだかどうか
    ''' </summary>
    Public Property P_READ As Boolean = False

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'コンボ初期化
        cmbKomoku.Initialize(P_FX_DBUNREI_KOMOKU, False)
        cmbKomoku.SelectedIndex = 0
    End Sub

    Protected Overrides Function OnOkButton() As Boolean
        Dim strFile As String
        Using dlg As New OpenFileDialog
            dlg.Filter = "Excel ブック (*.xlsx)|*.xlsx"
            dlg.InitialDirectory = ComShare.clsUtil.GetDesktopDir()
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            strFile = dlg.FileName
        End Using

        Dim komokuId As Integer = cmbKomoku.SelectedKomoku.KomokuId
        Dim L_FX_DBUNREI_NEN As LIST_FX_DBUNREI_NEN
        Dim L_FX_DBUNREI_POINT As LIST_FX_DBUNREI_POINT
        Dim fix As New ComLib.DB.clsDB
        fix.Connect(ComShare.GL.Path.P_FixPass, False)
        Try
            L_FX_DBUNREI_NEN = New LIST_FX_DBUNREI_NEN(fix)
            L_FX_DBUNREI_POINT = New LIST_FX_DBUNREI_POINT(fix)
        Finally
            fix.DisConnect(True)
        End Try

        Dim db As New ComLib.DB.clsDB
        Try
            db.Connect()
            db.BeginTransaction()
            With XlsCreator1
                .OpenBookSyoshiki(strFile, String.Empty)
                .SheetNo = 0
                ' 学年・ポイント・文例がすべて空の行で終わる
                Dim i As Integer = 2
                Do While Not (String.IsNullOrEmpty(CellText(i, ExcelCol.KATSUDO)) AndAlso String.IsNullOrEmpty(CellText(i, ExcelCol.KANTEN)) AndAlso String.IsNullOrEmpty(CellText(i, ExcelCol.HYOKA)))
                    Dim fxNen As FX_DBUNREI_NEN = L_FX_DBUNREI_NEN.FindList(komokuId).Find(Function(x) x.HyoujiNm = CellText(i, ExcelCol.KATSUDO))
                    If fxNen IsNot Nothing Then
                        Dim fxPoint As FX_DBUNREI_POINT = L_FX_DBUNREI_POINT.FindList(komokuId, fxNen.NEN).Find(Function(x) x.HyoujiNm = CellText(i, ExcelCol.KANTEN))
                        Dim strBunrei As String = CellText(i, ExcelCol.HYOKA)
                        If fxPoint IsNot Nothing AndAlso Not String.IsNullOrEmpty(strBunrei) AndAlso _
                           Not LIST_TC_BUNREI.DuplicateCheck(db, komokuId, fxNen.NEN, fxPoint.Point, strBunrei) Then
                            Dim mem As New TC_BUNREI
                            mem.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                            mem.Id = LIST_TC_BUNREI.GetNextId(db)
                            mem.KomokuId = komokuId
                            mem.NEN = fxNen.NEN
                            mem.Point = fxPoint.Point
                            mem.Bunrei = strBunrei
                            mem.InsertData(db)
                            P_READ = True
                        End If
                    End If
                    i += 1
                Loop
                .CloseBookSyoshiki(False)
            End With
            db.Commit()
        Catch ex As Exception
            db.RollBack()
            Throw
        Finally
            db.DisConnect(True)
        End Try

        ComShare.MS.clsMsg.ShowMessage(Me, ComShare.MS.clsMsg.メッセージID.Msg0126, "文例集")
        Return True
    End Function

    ''' <summary>
    ''' セルの文字（空のセルは空文字）
    ''' </summary>
    Private Function CellText(ByVal intRow As Integer, ByVal intCol As Integer) As String
        Dim value As Object = XlsCreator1.CellEx(intRow, intCol)
        If value Is Nothing Then Return String.Empty
        Return value.ToString()
    End Function

End Class
