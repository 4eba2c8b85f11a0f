''' <summary>
''' Groups per-pupil data by TangenCd. AddData creates a HojoboJidoDic seeded with the TC_TANGEN's
''' Gaki and SubjectCd the first time a TangenCd appears, and later records with the same TangenCd
''' reuse it even if their Gaki or SubjectCd differ. 得点設定 runs every contained dictionary's 得点設定, so
''' columns added after that call are not saved.
''' </summary>
Public Class HojoboTangenDic
    Inherits Dictionary(Of String, HojoboJidoDic)

#Region "Method"
    ''' <summary>
    ''' 補助簿データを設定する
    ''' </summary>
    ''' <param name="xls">EXCELインスタンス</param>
    ''' <param name="code">補助簿データ</param>
    ''' <param name="TAN">単元マスタ</param>
    ''' <param name="JidoList">児童一覧</param>
    ''' <remarks></remarks>
    Public Sub AddData(ByVal xls As ComControl.ComExcelEx, ByVal code As HojoboDataInfo, ByVal TAN As ComTeacher.TC_TANGEN, ByVal JidoList As List(Of JidoInfo), ByVal lstError As List(Of Object()))
        Dim dic As HojoboJidoDic = Nothing
        If Not Me.ContainsKey(TAN.TangenCd) Then
            dic = New HojoboJidoDic(TAN.Gaki, TAN.SubjectCd, TAN.TangenCd)
            Add(TAN.TangenCd, dic)
        Else
            dic = Me.Item(TAN.TangenCd)
        End If
        dic.AddData(xls, code, JidoList, lstError)
    End Sub

    ''' <summary>
    ''' 補助簿
    ''' </summary>
    Public Sub 得点設定(ByVal TCN As ComTeacher.TCN, ByVal CL As ComClass.CL)
        Dim dic As HojoboJidoDic

        For Each strKey As String In Keys
            dic = Item(strKey)
            dic.得点設定(TCN, CL)
        Next
    End Sub
#End Region

End Class
