Imports ComClass
Imports ComTeacher

''' <summary>
''' 通知表作成の窓口
''' </summary>
Public Module mdlInterface

    ''' <summary>
    ''' 評定の欄を使うかどうか（その学年の書式に評定の段階があり、教科に評定を出すとき True）
    ''' </summary>
    Public Function IsHyoteiEnabled(ByVal prmTC As TC, ByVal prmTCN As TCN, ByVal prmTeacherKbn As Integer, _
                                    ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal blnDisp As Boolean) As Boolean

        ' The grade-level check runs first. A grade with no 評定 turns the field off for every
        ' subject.
        If Not IsHyoteiEnabled(prmTC, prmTCN, prmNen, prmGaki, blnDisp) Then Return False
        ' When the teacher's grade data or its 評定 list is absent, the grade-level result alone
        ' decides, so the field is on.
        If prmTCN Is Nothing OrElse prmTCN.L_TC_GAKUSYU_HYOTEI Is Nothing Then Return True

        '学年（9）は最後の学期の書式を見る
        Dim hy As TC_GAKUSYU_HYOTEI = prmTCN.L_TC_GAKUSYU_HYOTEI.LIST.Where(Function(x) x.SubjectCd = prmSubjectCd AndAlso (x.Gaki = prmGaki OrElse prmGaki = 9)) _
                                                                    .OrderByDescending(Function(x) x.Gaki).FirstOrDefault()
        ' Term 9 matches rows of all terms, and the descending sort picks the highest term. With
        ' rows for terms 1, 2 and 3, it picks term 3. A specific term matches only its own row. No
        ' row at all turns the field off.
        Return hy IsNot Nothing AndAlso hy.HyouteiFlg = ComShare.CS.SHIYO_FLG.使用

    End Function

    ''' <summary>
    ''' 評定の欄を使うかどうか（その学年の学習のようすの書式に評定の段階があるとき True）
    ''' </summary>
    Public Function IsHyoteiEnabled(ByVal prmTC As TC, ByVal prmTCN As TCN, _
                                    ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal blnDisp As Boolean) As Boolean

        ' G_Page holds grades 0 to 6, so out-of-range grades return False instead of throwing.
        ' Grade 0 passes this check but has HyoteiDankai 0.
        If prmNen < 0 OrElse prmNen >= G_Page.Count Then Return False

        ' For example, grade 4 gives 3 > 0 and returns True, while grade 2 gives 0 and returns
        ' False.
        Return G_Page(prmNen).GAKUSYU.GakusyuYosu.HeaderKihon.HyoteiDankai > 0

    End Function

    ''' <summary>
    ''' 書式の確認（書式が選ばれていなければ標準の書式にする）
    ''' </summary>
    ''' <param name="prmOwner">呼び出し元の画面</param>
    ''' <param name="prmSyoshikiMei">書式名</param>
    ''' <param name="prmGakisei">先生の学期制</param>
    ''' <returns>書式が使えるとき True</returns>
    Public Function CheckSyoshiki(ByVal prmOwner As Form, ByRef prmSyoshikiMei As String, ByVal prmGakisei As Integer) As Boolean

        ' Because prmSyoshikiMei is ByRef, the caller sees the name replaced with "標準" when it
        ' passed Nothing or an empty string.
        If String.IsNullOrEmpty(prmSyoshikiMei) Then
            prmSyoshikiMei = C_標準書式名
        End If
        ' The function returns True for any input after storing the name and 学期制 globally.
        G_System.SYSTEM.SyoshikiMei = prmSyoshikiMei
        G_System.SYSTEM.Gakisei = prmGakisei
        Return True

    End Function

    ''' <summary>
    ''' 通知表のデータの取得（書式とクラスのデータを持つ）
    ''' </summary>
    Public Function GetTsutiDatas(ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSY As TaldeLix.SY, _
                                  ByVal prmTC As TC, ByVal prmTCN As TCN, ByVal prmCL As CL) As Boolean

        ' Only grades 1 to 6 are accepted; grade 0 is rejected even though G_Page has an entry for
        ' it. On rejection, G_Manager keeps its previous data.
        If prmNen < 1 OrElse prmNen >= G_Page.Count Then Return False

        ' The manager is filled before SetYosuSave runs. SetYosuSave receives the same prmSY,
        ' prmTC and prmTCN objects, and adds any default rows into this prmTCN.
        G_Manager.P_SY = prmSY
        G_Manager.P_TC = prmTC
        G_Manager.P_TCN = prmTCN
        G_Manager.P_Nen = prmNen
        G_Manager.P_Gaki = prmGaki
        ' SetClass replaces the class and its four child lists together.
        G_Manager.SetClass(prmCL)

        '書式の学習・生活の要素
        Call SetYosuSave(prmSY, prmTC, prmTCN, prmNen)

        ' Success means the data was stored; the default elements were added only for empty terms.
        Return True

    End Function

    ''' <summary>
    ''' クラスが変わったとき
    ''' </summary>
    Public Sub SetClassInfo(ByVal prmCL As CL)
        ' Only the class data is replaced. The grade, term, teacher and system data loaded by
        ' GetTsutiDatas stay as they were.
        G_Manager.SetClass(prmCL)
    End Sub

    ''' <summary>
    ''' 学期が変わったとき
    ''' </summary>
    Public Sub ChangeGaki(ByVal prmGaki As Integer, ByVal prmTCN As TCN)
        ' Passing Nothing for prmTCN keeps the previously stored teacher-grade data, and changes
        ' only the term.
        G_Manager.P_Gaki = prmGaki
        If prmTCN IsNot Nothing Then G_Manager.P_TCN = prmTCN
    End Sub

    ''' <summary>
    ''' グループ帳票の中の書式名（標準の書式はグループ帳票でないので、書式名のまま）
    ''' </summary>
    ''' <param name="prmGroupFlg">グループ帳票のとき True</param>
    Public Function GetSyosikiNmInGroup(ByVal prmSyoshikiMei As String, ByVal prmGaki As Integer, ByVal prmNen As Integer, ByRef prmGroupFlg As Boolean) As String
        ' The group flag is always cleared, and the format name is returned unchanged whatever the
        ' term or grade.
        prmGroupFlg = False
        Return prmSyoshikiMei
    End Function

    ''' <summary>
    ''' 通知表を Excel に出せるか
    ''' </summary>
    ''' <remarks>標準の書式は雛形を使わずに書き出すので、どの学年・学期も出せる。</remarks>
    Public Function CheckExcelExist(ByVal prmSyoshikiMei As String, ByVal prmNen As Integer, ByVal prmGaki As Integer) As Boolean
        ' Uses the same grade range as GetTsutiDatas (1 to 6); the format name and term do not
        ' affect the result.
        Return prmNen >= 1 AndAlso prmNen < G_Page.Count
    End Function

    ''' <summary>
    ''' 文字縮小処理（先生の設定で、文字を縮小する欄を決める）
    ''' </summary>
    Public Sub SetAutoFontControl()
        ' Before GetTsutiDatas has run, P_TC is Nothing. The method then returns, and the
        ' dictionary keeps its previous contents.
        If G_Manager.P_TC Is Nothing Then Exit Sub

        ' The lookup uses the global teacher ID with the stored grade, not the ID held in P_TC.
        Dim fnc As TC_FNC = G_Manager.P_TC.L_TC_FNC.FindData(ComShare.GL.clsGlobal.G_TeacherId, G_Manager.P_Nen)
        With G_Manager.P_FontControl
            ' Clear is needed because Dictionary.Add throws on an existing key, so a second call
            ' would fail without it.
            .Clear()
            ' A flag counts only when it equals exactly 1; any other value, such as 0 or 2, stores
            ' False.
            .Add(C_欄_特別活動, fnc.TokFontControl = 1)
            .Add(C_欄_総合, fnc.SouFontControl = 1)
            .Add(C_欄_外国語, fnc.GaiFontControl = 1)
            .Add(C_欄_総合所見, fnc.SknFontControl = 1)
            .Add(C_欄_教科所見, fnc.TksFontControl = 1)
            .Add(C_欄_交流, fnc.KouFontControl = 1)
            .Add(C_欄_学習所見, fnc.GksFontControl = 1)
            .Add(C_欄_出欠, fnc.SyuFontControl = 1)
            .Add(C_欄_道徳, fnc.DtkFontControl = 1)
        End With
    End Sub

    ''' <summary>
    ''' 通知表の印刷（プレビュー）、または Excel 出力
    ''' </summary>
    ''' <param name="prmOwner">呼び出し元の画面</param>
    ''' <param name="prmNen">学年</param>
    ''' <param name="prmGaki">学期</param>
    ''' <param name="prmCL_INFO">クラス</param>
    ''' <param name="prmJD_BASE">クラスの児童</param>
    ''' <param name="prmJidoId">画面で選んでいる児童（Excel のファイル名に使う）</param>
    ''' <param name="prmExcel">True: Excel に出す / False: 印刷する</param>
    Public Sub PrintTsutiHyo(ByVal prmOwner As IWin32Window, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmCL_INFO As CL_INFO, _
                             ByVal prmJD_BASE As LIST_JD_BASE, ByVal prmJidoId As String, ByVal prmExcel As Boolean)

        ' Both Excel output and printing use this MeiboNo order, so sheet order and page order
        ' match the class list.
        Dim lstJido As List(Of JD_BASE) = GetPrintJido(prmCL_INFO, prmJD_BASE)

        If prmExcel Then
            '保存先
            Dim strFile As String = ComShare.clsUtil.ExcelSaveFileDialogEx(TryCast(prmOwner, Form), String.Empty, _
                                                                           "通知表_" & prmNen.ToString & "年" & prmCL_INFO.Kumi & "組.xlsx")
            ' A cancelled dialog gives an empty name. The method then returns without writing a
            ' file or showing the completion message.
            If String.IsNullOrEmpty(strFile) Then Exit Sub
            Call OutputTsutiExcel(strFile, prmNen, prmGaki, prmCL_INFO, lstJido)
            ' The completion message appears only after OutputTsutiExcel has returned without
            ' throwing.
            ComShare.MS.clsMsg.ShowMessage(TryCast(prmOwner, Form), ComShare.MS.clsMsg.メッセージID.Excel出力完了)
        Else
            ' Using disposes both the report and the viewer once the modal ShowDialog returns.
            Using rpt As R_Tsuti = CreateTsutiReport(prmNen, prmGaki, prmCL_INFO, lstJido), frm As New ComReport.ComViewer
                frm.Title = "通知表"
                frm.Report = rpt
                frm.ShowDialog(prmOwner)
            End Using
        End If

    End Sub

End Module
