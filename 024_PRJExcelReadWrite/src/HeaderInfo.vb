' Builds, parses and validates the comma-separated header that a sheet keeps in cell (1,1). Field
' 0 is the data ID, field 1 the total field count, fields 2–5 grade, class, class kind and period,
' fields 6–9 the layout numbers, and fields 10 onward any extras. GetHeaderInfo produces the
' fields and ReadHeader reads them back in the same order. CheckDataHeader and CheckGaki test a
' sheet's header against the current class and period. JidoInfo pairs a JD_BASE record with its
' row.
Imports ComLib

Public Class HeaderBaseInfo
    Public Property DataId As String
    Public Property Nen As Integer
    Public Property Kumi As String
    Public Property ClassKbn As Integer
    Public Property Gaki As Integer
    Public Property DataCol As Integer
    Public Property JidoRow As Integer
    Public Property LastRow As Integer
    Public Property LastCol As Integer

    ''' <summary>
    ''' Only the ID, class data and period are filled here; the four layout properties stay 0 until
    ''' set.
    ''' </summary>
    Public Sub New(ByVal prmDataId As String, ByVal CL As ComClass.CL, ByVal prmGaki As Integer)
        DataId = prmDataId
        Nen = CL.D_CL_INFO.Nen
        Kumi = CL.D_CL_INFO.Kumi
        ClassKbn = CL.D_CL_INFO.ClassKbn
        Gaki = prmGaki
    End Sub

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Extras are appended after the ten fixed fields. Index 1 holds a placeholder that is later
    ''' replaced by the final count: with two extras, 12 entries are returned and lst(1) is "12".
    ''' </summary>
    Public Overridable Function GetHeaderInfo(ByVal ParamArray p() As Object) As List(Of String)
        Dim lst As New List(Of String)

        lst.Add(DataId)

        lst.Add("0")
        lst.Add(Nen.ToString)
        lst.Add(Kumi)
        lst.Add(ClassKbn.ToString)
        lst.Add(Gaki.ToString)
        lst.Add(DataCol.ToString)
        lst.Add(JidoRow.ToString)
        lst.Add(LastRow.ToString)
        lst.Add(LastCol.ToString)

        For i As Integer = 0 To p.Length - 1
            lst.Add(p(i).ToString)
        Next

        lst(1) = lst.Count.ToString

        Return lst
    End Function


    ''' <summary>
    ''' Checks run in order, and the first one that fails shows its message and returns False.
    ''' </summary>
    Public Shared Function CheckDataHeader(ByVal frm As Form, ByVal xls As ComControl.ComExcelEx, ByVal CL As ComClass.CL, ByVal prmGaki As Integer, ByVal strDataId As String, ByVal strDataName As String) As Boolean

        Dim s As String = Trim(xls.CellEx(1, 1).ToString)
        Dim strArray() As String = s.Split(","c)

        '---------------------------
        'ヘッダー行の列数をチェック
        '---------------------------
        If strArray.Length < 2 Then
            ComShare.MS.clsMsg.ShowMessageEx(frm, ComShare.MS.clsMsg.メッセージID.シートの内容が不正です, strDataName)
            Return False
        End If

        Dim ocol As Integer
        ' The count check passes only when the number of comma-separated parts equals field 1, so
        ' a value that contains a comma fails it.
        If Not Integer.TryParse(strArray(1), ocol) OrElse strArray.Length <> ocol Then
            ComShare.MS.clsMsg.ShowMessageEx(frm, ComShare.MS.clsMsg.メッセージID.シートの内容が不正です, strDataName)
            Return False
        End If

        '----------------------------------
        'データIDのチェック
        '----------------------------------
        If strArray(0) <> strDataId Then
            ComShare.MS.clsMsg.ShowMessageEx(frm, ComShare.MS.clsMsg.メッセージID.シートの内容が不正です, strDataName)
            Return False
        End If

        Dim iCL_Nen As Integer = Integer.Parse(strArray(2))
        Dim sCL_Kumi As String = strArray(3)
        Dim iCL_ClassKbn As Integer = Integer.Parse(strArray(4))

        ' Grade, class and class kind must all match the current CL.
        If iCL_Nen <> CL.D_CL_INFO.Nen OrElse sCL_Kumi <> CL.D_CL_INFO.Kumi OrElse iCL_ClassKbn <> CL.D_CL_INFO.ClassKbn Then
            ComShare.MS.clsMsg.ShowMessageEx(frm, ComShare.MS.clsMsg.メッセージID.指定されたシートはクラス情報が異なっています, "")
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Reads field 5 of the header and compares it with the period chosen on screen.
    ''' </summary>
    Public Shared Function CheckGaki(ByVal frm As Form, ByVal xls As ComControl.ComExcelEx, ByVal prmGaki As Integer) As Boolean
        '-------------------------------------
        '計数対象月の比較（ヘッダー部の期間と画面で指定した期間をチェック）
        '-------------------------------------
        Dim s As String = Trim(xls.CellEx(1, 1).ToString)

        Dim strArray() As String = s.Split(","c)
        Dim gaki As Integer = Integer.Parse(strArray(5))

        If gaki <> prmGaki Then
            ComShare.MS.clsMsg.ShowMessageEx(frm, ComShare.MS.clsMsg.メッセージID.指定された期間と一致しません, "")
            Return False
        End If

        Return True

    End Function


    ''' <summary>
    ''' Fills properties from fields 2–9 but not DataId, and returns fields 10 onward, the extras
    ''' written by GetHeaderInfo, in the order they were written.
    ''' </summary>
    Public Function ReadHeader(ByVal xls As ComControl.ComExcelEx) As List(Of String)
        Dim s As String = Trim(xls.CellEx(1, 1).ToString)
        Dim strArray() As String = s.Split(","c)

        Me.Nen = Integer.Parse(strArray(2))
        Me.Kumi = strArray(3)
        Me.ClassKbn = Integer.Parse(strArray(4))
        Me.Gaki = Integer.Parse(strArray(5))
        Me.DataCol = Integer.Parse(strArray(6))
        Me.JidoRow = Integer.Parse(strArray(7))
        Me.LastRow = Integer.Parse(strArray(8))
        Me.LastCol = Integer.Parse(strArray(9))

        Dim lstRet As New List(Of String)
        For i As Integer = 10 To strArray.Length - 1
            lstRet.Add(strArray(i))
        Next

        Return lstRet
    End Function

End Class

''' <summary>
''' A new instance has no record and row 0.
''' </summary>
Public Class JidoInfo
    Public Property DAT As ComClass.JD_BASE
    Public Property Row As Integer

    Public Sub New()
        Me.DAT = Nothing
        Me.Row = 0
    End Sub

End Class
