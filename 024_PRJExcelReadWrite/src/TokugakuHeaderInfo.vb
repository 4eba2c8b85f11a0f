''' <summary>
''' Header data on HeaderBaseInfo that holds a format name, a yearly count and an individual-input
''' kind. The values are passed to the base as a three-element array and read back from the base's
''' list by index.
''' </summary>
Public Class TokugakuHeaderInfo
    Inherits HeaderBaseInfo

    Public Sub New(CL As ComClass.CL, prmGaki As Integer)
        'Super.New
        MyBase.New("D03", CL, prmGaki)
        '<-- コンスラクタの引数受け渡しに変更 2022.05.30
    End Sub
    Public Sub New()
        'Super.New
    End Sub


    ''' <summary>書式名</summary>
    Public Property SyosikiMei As String
    ''' <summary>年間予定語数</summary>
    Public Property Nenkan As Integer
    ''' <summary>個別入力種別（本列）</summary>
    Public Property KobetuOption As Integer

    ''' <summary>
    ''' 行1～5の書式情報を返す
    ''' </summary>
    ''' <returns>Header情報</returns>
    Public Overloads Function GetHeaderInfo() As List(Of String)
        ' Index 0 is the format name, 1 is Nenkan and 2 is KobetuOption. ReadHeader reads them
        ' back in this order.
        Dim arg As Object() = New Object() {MyClass.SyosikiMei, MyClass.Nenkan, MyClass.KobetuOption}
        Return MyBase.GetHeaderInfo(arg)
    End Function

    ''' <summary>
    ''' ヘッダ部のデータを読込む
    ''' </summary>
    ''' <param name="xls">エクセル操作オブジェクト</param>
    Public Sub ReadHeader(xls As ComControl.ComExcelEx)
        Dim templist As List(Of String) = MyBase.ReadHeader(xls)
        MyClass.SyosikiMei = templist.Item(0)
        ' Both Parse calls throw if the stored text is not numeric, and the list needs at least
        ' three items.
        MyClass.Nenkan = Integer.Parse(templist.Item(1))
        MyClass.KobetuOption = Integer.Parse(templist.Item(2))
    End Sub


End Class
