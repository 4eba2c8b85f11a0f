''' <summary>
''' Header data built on HeaderBaseInfo that carries a format name, a yearly count and three
''' evaluation symbols. GetHeaderInfo passes these to the base as an ordered array, and ReadHeader
''' takes them back from the base's list by position, so both methods must keep the same order.
''' KigoList joins whichever symbols are set.
''' </summary>
Public Class SeikatuHeaderInfo
    Inherits HeaderBaseInfo

    ''' <summary>
    ''' Passes the fixed code "D03", which TokugakuHeaderInfo also uses, together with CL and
    ''' prmGaki to the base constructor.
    ''' </summary>
    Public Sub New(CL As ComClass.CL, prmGaki As Integer)
        'Super.New
        MyBase.New("D03", CL, prmGaki)
        '<-- コンスラクタの引数受け渡しに変更 2022.05.30
    End Sub
    ''' <summary>
    ''' The base's parameterless constructor runs implicitly here.
    ''' </summary>
    Public Sub New()
        'Super.New
    End Sub


    ''' <summary>書式名</summary>
    Public Property SyosikiMei As String
    ''' <summary>年間予定語数</summary>
    Public Property Nenkan As Integer
    ''' <summary>評価記号１</summary>
    Public Property HyokaKigo1 As String
    ''' <summary>評価記号２</summary>
    Public Property HyokaKigo2 As String
    ''' <summary>評価記号３</summary>
    Public Property HyokaKigo3 As String
    ''' <summary>観点の最後の列番号</summary>
    Public Property LastKomoku As Integer
    ''' <summary>観点最終行</summary>
    Public Property LastSumRow As Integer

    ''' <summary>
    ''' 行1～5の書式情報を返す
    ''' </summary>
    ''' <returns>Header情報</returns>
    Public Overloads Function GetHeaderInfo() As List(Of String)
        ' The array order fixes the header positions: 0 is the format name, 1 is Nenkan and 2 to 4
        ' are symbols 1 to 3. ReadHeader relies on these same indexes.
        Dim arg As Object() = New Object() {MyClass.SyosikiMei, MyClass.Nenkan, MyClass.HyokaKigo1, MyClass.HyokaKigo2, MyClass.HyokaKigo3}
        Return MyBase.GetHeaderInfo(arg)
    End Function

    ''' <summary>
    ''' ヘッダ部のデータを読込む
    ''' </summary>
    ''' <param name="xls">エクセル操作オブジェクト</param>
    Public Sub ReadHeader(xls As ComControl.ComExcelEx)
        Dim templist As List(Of String) = MyBase.ReadHeader(xls)
        MyClass.SyosikiMei = templist.Item(0)
        ' The list must hold at least five items, and Integer.Parse throws if the stored count is
        ' not numeric.
        MyClass.Nenkan = Integer.Parse(templist.Item(1))
        MyClass.HyokaKigo1 = templist.Item(2)
        MyClass.HyokaKigo2 = templist.Item(3)
        MyClass.HyokaKigo3 = templist.Item(4)
    End Sub


    ''' <summary>
    ''' 評価記号取得
    ''' </summary>
    ''' <param name="strSeparator">区切り文字</param>
    ''' <returns>評価記号</returns>
    Public Function KigoList(strSeparator As String) As String
        ' Symbols are added in reverse order, 3 then 2 then 1, and null or empty ones are skipped.
        ' For example, symbol 1 "A", symbol 2 "" and symbol 3 "C" with separator "/" give "C/A".
        Dim col As New List(Of String)
        If Not String.IsNullOrEmpty(Me.HyokaKigo3) Then col.Add(Me.HyokaKigo3)
        If Not String.IsNullOrEmpty(Me.HyokaKigo2) Then col.Add(Me.HyokaKigo2)
        If Not String.IsNullOrEmpty(Me.HyokaKigo1) Then col.Add(Me.HyokaKigo1)
        Return String.Join(strSeparator, col.ToArray)
    End Function

End Class
