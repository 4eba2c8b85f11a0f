' Copies the form's current state into shared in-memory records: teacher flags into DBGlobal.G_TC,
' each filled grid row into the class's child records in DIC_C_CL, and this form's print default,
' keyed by the form's Name. SetJD_BASE reads the visible cells of each row, plus extra child
' details held as a JidoInfo in the Tag of the attendance-number cell. The file also declares a
' row-order comparer for cell ranges, the bulk-import column enum with its matching caption array,
' and the furigana display enum. sCsvHead and CsvHeader must stay in the same order, because each
' enum position selects its caption.
Imports PRJ_ClassSensei
Imports ComClass
Imports ComTeacher
Imports ComDB
Imports ComShare
Imports ComShare.GL

Partial Public Class F_CLASS_JIDO
    Inherits ComControl.ComHimaFormC

    ''' <summary>
    ''' Prefix joined with the zero-padded _TmpJidoId counter to build temporary IDs for rows that
    ''' have no child ID yet.
    ''' </summary>
    Private ReadOnly TMP_ID As String
#Region "定数"

#End Region


#Region "教師情報設定 SetTC_INFO"
    ''' <summary>
    ''' Stores the menu date choice as 1 or 0. The mask flag is written only while its checkbox is
    ''' visible, so a hidden checkbox leaves the earlier Security value as it was.
    ''' </summary>
    Private Sub SetTC_INFO()
        '児童数メニューの日付反映
        Dim NiniHanei As Boolean = Me.GetNiniHanei()
        If NiniHanei = True Then
            DBGlobal.G_TC.D_TC_INFO.NiniHanei = 1
        Else
            DBGlobal.G_TC.D_TC_INFO.NiniHanei = 0
        End If

        '全校集計マスク反映フラグを取得
        If chkMaskFlg.Visible Then
            If chkMaskFlg.Checked Then
                DBGlobal.G_TC.D_TC_INFO.Security = 1
            Else
                DBGlobal.G_TC.D_TC_INFO.Security = 0
            End If
        End If
    End Sub
#End Region

#Region "児童データをクラスに保持 SetJD_BASE"
    ''' <summary>
    ''' 児童データをクラスに保持
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJD_BASE()

        ' Nothing is copied unless the class is present in DIC_C_CL and its DelFlg is not 1.
        If DIC_C_CL.ContainsKey(_ClassId) = True AndAlso DIC_C_CL(_ClassId).DelFlg <> 1 Then
            ' Data rows start just below the title row.
            For i As Integer = ROW_Title + 1 To FpSpread1_Sheet1.RowCount - 1
                ' A row is taken if it has an ID or a name. Rows with both blank are skipped.
                If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(i, COL_JidoId).Text) = False OrElse _
                    String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(i, COL_Name).Text) = False Then


                    ' The lookup runs before a temporary ID is given, so a row without an ID is
                    ' looked up with its empty ID text.
                    Dim a_JD_BASE As ComClass.JD_BASE = DIC_C_CL(_ClassId).L_JD_BASE.FindData(FpSpread1_Sheet1.Cells(i, COL_JidoId).Text)
                    a_JD_BASE.ClassId = _ClassId

                    Dim a_CL_INFO As ComClass.CL_INFO = DIC_C_CL(_ClassId).L_CL_INFO.FindData(_ClassId)

                    If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(i, COL_JidoId).Text) = True Then
                        ' Example: with the counter at 7, the ID becomes TMP_ID followed by
                        ' "00007", and the next new row gets "00008". The new ID is also written
                        ' back into the grid.
                        FpSpread1_Sheet1.Cells(i, COL_JidoId).Text = Me.TMP_ID & _TmpJidoId.ToString.PadLeft(5, "0"c)
                        _TmpJidoId += 1
                    End If
                    a_JD_BASE.JidoId = FpSpread1_Sheet1.Cells(i, COL_JidoId).Text
                    a_JD_BASE.ClassIdJido = _ClassId
                    a_JD_BASE.Nen = a_CL_INFO.Nen
                    a_JD_BASE.MeiboNo = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(i, COL_MeiboNo).Text)
                    ' When the attendance-number cell yields -1, the roll number is saved in its
                    ' place.
                    If clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Text) = -1 Then
                        a_JD_BASE.SyusekiNoSave = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(i, COL_MeiboNo).Text)
                    Else
                        a_JD_BASE.SyusekiNoSave = clsUtil.gfncNullDefInt(FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Text)
                    End If
                    a_JD_BASE.Name = FpSpread1_Sheet1.Cells(i, COL_Name).Text
                    a_JD_BASE.FName = FpSpread1_Sheet1.Cells(i, COL_FName).Text
                    a_JD_BASE.Sex = clsUtil.GetSex(FpSpread1_Sheet1.Cells(i, COL_Sex).Text)
                    a_JD_BASE.TenFlg = clsUtil.GetCheckBoxValue(FpSpread1_Sheet1.Cells(i, COL_TenFlg).Value)

                    ' A row that has an ID but no name is kept and flagged deleted, so clearing a
                    ' name marks that child as deleted.
                    If String.IsNullOrEmpty(FpSpread1_Sheet1.Cells(i, COL_Name).Text) = True Then
                        a_JD_BASE.DelFlg = 1
                    Else
                        a_JD_BASE.DelFlg = 0
                    End If

                    ' Without this Tag, the birth, guardian, contact and family fields keep
                    ' whatever the found record already held.
                    Dim a_JidoInfo As JidoInfo = FpSpread1_Sheet1.Cells(i, COL_SyusekiNo).Tag

                    If Not a_JidoInfo Is Nothing Then

                        a_JD_BASE.NewManagementNo = a_JidoInfo.ManagementNo
                        a_JD_BASE.Seinen = a_JidoInfo.Seinen
                        a_JD_BASE.Seituki = a_JidoInfo.Seituki
                        a_JD_BASE.Seihi = a_JidoInfo.Seihi

                        ' The transfer date is copied only for whole-school data. Other load types
                        ' leave the existing transfer date unchanged.
                        If a_JidoInfo.LoadDataType = MeiboCreatror.LoadDataType.全校管理 Then
                            a_JD_BASE.Tennen = a_JidoInfo.Tennen
                            a_JD_BASE.Tentuki = a_JidoInfo.Tentuki
                            a_JD_BASE.Tenhi = a_JidoInfo.Tenhi
                        End If

                        a_JD_BASE.Hogo = a_JidoInfo.Hogo
                        a_JD_BASE.Kankei = a_JidoInfo.Kankei
                        a_JD_BASE.Yubin = a_JidoInfo.Yubin
                        a_JD_BASE.Adre = a_JidoInfo.Adre
                        a_JD_BASE.Tel = a_JidoInfo.Tel
                        a_JD_BASE.Fax = a_JidoInfo.Fax
                        a_JD_BASE.Telkin1 = a_JidoInfo.Telkin1
                        a_JD_BASE.Telkin2 = a_JidoInfo.Telkin2
                        a_JD_BASE.Renraku = a_JidoInfo.Renraku
                        a_JD_BASE.Family1 = a_JidoInfo.Family1
                        a_JD_BASE.FKankei1 = a_JidoInfo.FKankei1
                        a_JD_BASE.Family2 = a_JidoInfo.Family2
                        a_JD_BASE.FKankei2 = a_JidoInfo.FKankei2
                        a_JD_BASE.Family3 = a_JidoInfo.Family3
                        a_JD_BASE.FKankei3 = a_JidoInfo.FKankei3
                        a_JD_BASE.Family4 = a_JidoInfo.Family4
                        a_JD_BASE.FKankei4 = a_JidoInfo.FKankei4
                        a_JD_BASE.Family5 = a_JidoInfo.Family5
                        a_JD_BASE.FKankei5 = a_JidoInfo.FKankei5
                        a_JD_BASE.FMemo = a_JidoInfo.FMemo
                        a_JD_BASE.RenkeiNo = a_JidoInfo.RenkeiNo

                    End If
                    ' Writes the filled record back into the class's child list.
                    DIC_C_CL(_ClassId).L_JD_BASE.SetData(a_JD_BASE)
                End If

            Next
        End If

    End Sub
#End Region

#Region "印刷ID設定SetTC_PRINT_DEFAULT"
    ''' <summary>
    ''' 印刷ID設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SetTC_PRINT_DEFAULT() As ComTeacher.TC_PRINT_DEFAULT
        Dim a_TC_PRINT_DEFAULT As ComTeacher.TC_PRINT_DEFAULT
        ' The print default is keyed by the form's Name, and S01 holds the current _FNameMode.
        a_TC_PRINT_DEFAULT = DBGlobal.G_TC.L_TC_PRINT_DEFAULT.FindData(Me.Name)
        a_TC_PRINT_DEFAULT.TeacherId = clsGlobal.G_TeacherId
        a_TC_PRINT_DEFAULT.Title = Me.Name
        a_TC_PRINT_DEFAULT.S01 = _FNameMode
        DBGlobal.G_TC.L_TC_PRINT_DEFAULT.SetData(a_TC_PRINT_DEFAULT)
        Return a_TC_PRINT_DEFAULT
    End Function

#End Region

#Region "透写"

    ''' <summary>
    ''' Pairs a class ID with its grade and class name.
    ''' </summary>
    Private Structure ClassSort
        Public ClassId As String
        Public Nen As Integer
        Public Kumi As String
    End Structure

    Public Class CrComparerL
        Implements IComparer
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements _
            System.Collections.IComparer.Compare
            Dim a As FarPoint.Win.Spread.Model.CellRange = CType(x, FarPoint.Win.Spread.Model.CellRange)
            Dim b As FarPoint.Win.Spread.Model.CellRange = CType(y, FarPoint.Win.Spread.Model.CellRange)
            ' Ranges are ordered by top row only. For example, rows 5 and 2 give 3, so row 2 sorts
            ' first. Column and size are ignored, so ranges that start on the same row compare
            ' equal.
            Return a.Row - b.Row
        End Function
    End Class

#End Region

#Region "エクセル関連"

#Region "一括インポート定義"
    ''' <summary>一括インポート列</summary>
    Public Enum sCsvHead
        ''' <summary>
        ''' Each value's position is the index of its caption in CsvHeader. Both hold 34 entries, so
        ''' adding, removing or reordering one means changing the other the same way.
        ''' </summary>
        Nendo
        Nen
        Kumi
        Syuseki         '出席番号
        Name            '生徒名
        Fname           '氏名表示
        Sex             '性別
        Seinen          '生年
        Seituki         '生月
        Seihi           '生日
        TenSNen         '転入学年
        TenSTuki        '転入時の誕生月
        TenSHi          '転入時の誕生日
        Hogo            '保護者
        Kankei          '関係
        Yubin           '郵便番号
        Adre            '住所
        Tel             '電話番号
        Fax             'ファックス
        Telkin          '緊急時電話番号1
        Telkin2         '緊急時電話番号2
        Renraku1        '連絡欄
        Family1         '家族名1
        FKankei1        '関係1
        Family2         '家族名2
        FKankei2        '関係2
        Family3         '家族名3
        FKankei3        '関係3
        Family4         '家族名4
        FKankei4        '関係4
        Family5         '家族名5
        FKankei5        '関係5
        Memo            'メモ欄
        Idjido          '児童ＩＤ
    End Enum

    ''' <summary>一括インポート列の項目名（CSVのタイトル行、sCsvHeadの順）</summary>
    Private ReadOnly CsvHeader As String() = {"年度", "年", "組", "番号", "氏名", "ふりがな", "性別", _
                                              "生年", "生月", "生日", "転入年", "転入月", "転入日", _
                                              "保護者", "児童との関係", "郵便番号", "住所", "電話番号", "携帯番号", _
                                              "緊急連絡先１", "緊急連絡先２", "緊急連絡先との関係", _
                                              "家族氏名１", "家族続柄１", "家族氏名２", "家族続柄２", "家族氏名３", "家族続柄３", _
                                              "家族氏名４", "家族続柄４", "家族氏名５", "家族続柄５", "メモ", "児童ID"}
#End Region

#End Region

#Region "氏名表示区分"

    '氏名表示区分
    Public Enum 自動ふりがな
        あり
        なし
    End Enum
#End Region

End Class
