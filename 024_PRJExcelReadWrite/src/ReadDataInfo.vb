''' <summary>
''' Holds the header that ties a worksheet to one class and one kind of data, kept as a single
''' comma-joined line in cell (1,1). Each constructor copies Nen, Kumi and ClassKbn from CL and
''' takes the rest from its own parameters. Write stores all 14 fields in a fixed order. Read splits
''' them back by the same positions, after checking the field count, the data id and that the class
''' matches CL. Fields a constructor does not set keep their default of 0 or empty and are still
''' written, so the count stays 14.
''' </summary>
Public Class ReadDataInfo

    ''' <summary>
    ''' Text fields must not contain a comma, because each comma adds a field when split and Read
    ''' then fails its check for exactly 14 fields.
    ''' </summary>
    Public Property DataId As String = String.Empty
    Public Property Nen As Integer = 0
    Public Property Kumi As String = String.Empty
    Public Property ClassKbn As Integer = 0
    Public Property Gaki As Integer = 0
    Public Property SubjectCd As Integer = 0
    Public Property TestCd As String = String.Empty
    Public Property SyosikiNm As String = String.Empty
    Public Property Nenkan As Integer = 0
    Public Property SheetNo As Integer = 0
    Public Property JidoRow As Integer = 0
    Public Property LastRow As Integer = 0
    Public Property DataCol As Integer = 0
    Public Property LastCol As Integer = 0


    '合計・到達率のコンストラクタ
    Public Sub New(ByVal CL As ComClass.CL, ByVal prmId As String,
                   ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmTestCd As String,
                   ByVal prmJidoRow As Integer, ByVal prmDataCol As Integer,
                   ByVal prmLastRow As Integer, ByVal prmLastCol As Integer)
        ' SheetNo, SyosikiNm and Nenkan are not set here and are written as 0, empty and 0.
        Me.DataId = prmId
        Me.Nen = CL.D_CL_INFO.Nen
        Me.Kumi = CL.D_CL_INFO.Kumi
        Me.ClassKbn = CL.D_CL_INFO.ClassKbn
        Me.Gaki = prmGaki
        Me.SubjectCd = prmSubjectCd
        Me.TestCd = prmTestCd
        Me.JidoRow = prmJidoRow
        Me.LastRow = prmLastRow
        Me.DataCol = prmDataCol
        Me.LastCol = prmLastCol
    End Sub

    '数学検定のコンストラクタ
    Public Sub New(ByVal CL As ComClass.CL, ByVal prmId As String,
                   ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer,
                   ByVal prmJidoRow As Integer, ByVal prmDataCol As Integer,
                   ByVal prmLastRow As Integer, ByVal prmLastCol As Integer)
        Me.DataId = prmId
        Me.Nen = CL.D_CL_INFO.Nen
        Me.Kumi = CL.D_CL_INFO.Kumi
        Me.ClassKbn = CL.D_CL_INFO.ClassKbn
        Me.Gaki = prmGaki
        Me.SubjectCd = prmSubjectCd
        ' SheetNo takes the subject code as well, so both fields carry the same number, while
        ' TestCd stays empty.
        Me.SheetNo = prmSubjectCd
        Me.JidoRow = prmJidoRow
        Me.LastRow = prmLastRow
        Me.DataCol = prmDataCol
        Me.LastCol = prmLastCol
    End Sub


    '評価集計のコンストラクタ
    Public Sub New(ByVal CL As ComClass.CL, ByVal prmId As String,
                   ByVal prmGaki As Integer,
                   ByVal prmJidoRow As Integer, ByVal prmDataCol As Integer,
                   ByVal prmLastRow As Integer, ByVal prmLastCol As Integer)
        ' SubjectCd, TestCd and SheetNo keep their defaults.
        Me.DataId = prmId
        Me.Nen = CL.D_CL_INFO.Nen
        Me.Kumi = CL.D_CL_INFO.Kumi
        Me.ClassKbn = CL.D_CL_INFO.ClassKbn
        Me.Gaki = prmGaki
        Me.JidoRow = prmJidoRow
        Me.LastRow = prmLastRow
        Me.DataCol = prmDataCol
        Me.LastCol = prmLastCol
    End Sub

    '生活技能・特別活動・人権のコンストラクタ
    Public Sub New(ByVal CL As ComClass.CL, ByVal prmId As String,
                   ByVal prmGaki As Integer, ByVal prmSyosikiNm As String, ByVal prmNenkan As Boolean, ByVal prmSheetNo As Integer,
                   ByVal prmJidoRow As Integer, ByVal prmDataCol As Integer,
                   ByVal prmLastRow As Integer, ByVal prmLastCol As Integer)
        Me.DataId = prmId
        Me.Nen = CL.D_CL_INFO.Nen
        Me.Kumi = CL.D_CL_INFO.Kumi
        Me.ClassKbn = CL.D_CL_INFO.ClassKbn
        Me.Gaki = prmGaki
        Me.SyosikiNm = prmSyosikiNm
        ' The flag is stored as 1 or 0 so it fits the integer field that Write emits and Read
        ' parses with Integer.Parse.
        If prmNenkan = True Then
            Me.Nenkan = 1
        Else
            Me.Nenkan = 0
        End If
        Me.SheetNo = prmSheetNo
        Me.JidoRow = prmJidoRow
        Me.LastRow = prmLastRow
        Me.DataCol = prmDataCol
        Me.LastCol = prmLastCol
    End Sub


    'デフォルトコンストラクタ
    Public Sub New()

    End Sub

#Region "データ書込処理"
    ''' <summary>
    ''' Only cell (1,1) is written. The field order here must match the indexes in Read, for example
    ''' Nenkan at 8, SheetNo at 9 and DataCol at 11.
    ''' </summary>
    Public Sub Write(ByVal xls As ComControl.ComExcel)
        With xls
            .SetValue(1, 1, String.Join(",",
                                    Me.DataId,
                                    Me.Nen.ToString,
                                    Me.Kumi,
                                    Me.ClassKbn,
                                    Me.Gaki.ToString,
                                    Me.SubjectCd.ToString,
                                    Me.TestCd,
                                    Me.SyosikiNm,
                                    Me.Nenkan.ToString,
                                    Me.SheetNo.ToString,
                                    Me.JidoRow.ToString,
                                    Me.DataCol.ToString,
                                    Me.LastRow.ToString,
                                    Me.LastCol.ToString
                                    ))
        End With
    End Sub
#End Region

#Region "データ読込処理"
    ''' <summary>
    ''' Returns False after showing a message when the header is missing, malformed or for another
    ''' class. On success it fills every field except DataId, Nen, Kumi and ClassKbn, which are only
    ''' compared and never assigned.
    ''' </summary>
    Public Function Read(ByVal f As System.Windows.Forms.Form, ByVal xls As ComControl.ComExcelEx,
                         ByVal CL As ComClass.CL, ByVal strDataId As String, ByVal strDataName As String) As Boolean
        Dim strBuf As String = CStr(xls.CellEx(1, 1))
        ' An empty or missing cell shows message 638 with strDataName as its parameter.
        If String.IsNullOrEmpty(strBuf) = True Then
            ComShare.MS.clsMsg.ShowMessageEx(f, ComShare.MS.clsMsg.メッセージID._638, New String() {strDataName})
            Return False
        End If
        Dim strHeader As String() = strBuf.Split(","c)
        ' The id comparison is exact and case-sensitive. For example, with strDataId "A1", a
        ' header starting "a1," is rejected just like one with 13 fields.
        If strHeader.Length <> 14 OrElse String.Equals(strHeader(0), strDataId) = False Then
            ComShare.MS.clsMsg.ShowMessageEx(f, ComShare.MS.clsMsg.メッセージID._638, New String() {strDataName})
            Return False
        End If
        ' Integer.Parse throws on a non-numeric field, and nothing here catches it, so the
        ' exception reaches the caller.
        Dim intNen As Integer = Integer.Parse(strHeader(1))
        Dim strKumi As String = strHeader(2)
        Dim intClassKbn As Integer = Integer.Parse(strHeader(3))
        ' Year, Kumi and ClassKbn must all equal CL's. Any mismatch shows message 639, which takes
        ' no parameters.
        If intNen <> CL.D_CL_INFO.Nen OrElse String.Equals(strKumi, CL.D_CL_INFO.Kumi) = False OrElse intClassKbn <> CL.D_CL_INFO.ClassKbn Then
            ComShare.MS.clsMsg.ShowMessageEx(f, ComShare.MS.clsMsg.メッセージID._639)
            Return False
        End If
        ' Fields are assigned only after every check has passed, so a rejected header leaves the
        ' instance unchanged. A parse failure partway through, however, leaves the earlier fields
        ' already set.
        Me.Gaki = Integer.Parse(strHeader(4))
        Me.SubjectCd = Integer.Parse(strHeader(5))
        Me.TestCd = strHeader(6)
        Me.SyosikiNm = strHeader(7)
        Me.Nenkan = Integer.Parse(strHeader(8))
        Me.SheetNo = Integer.Parse(strHeader(9))
        Me.JidoRow = Integer.Parse(strHeader(10))
        Me.DataCol = Integer.Parse(strHeader(11))
        Me.LastRow = Integer.Parse(strHeader(12))
        Me.LastCol = Integer.Parse(strHeader(13))

        Return True
    End Function
#End Region

End Class
