''' <summary>
''' JD_MODULEクラス
''' </summary>
''' <remarks></remarks>
Public Class JD_MODULE

#Region "Constructor"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        Me.SubjectCd = -1
        Me.SubjectSeqNo = -1
        ' Assigning Nothing to a Decimal sets it to 0.
        Me.Minutes = Nothing
        Me.Kaisuu = 0
        Me.Comment = String.Empty
        Me.Jisu = 0
        Me.BunkatuNo = 0
    End Sub

#End Region

#Region "Property"

    ''' <summary>SubjectCd</summary>
    ''' <remarks></remarks>
    Public Property SubjectCd() As Integer
    ''' <summary>SubjectSeqNo</summary>
    ''' <remarks></remarks>
    Public Property SubjectSeqNo() As Integer
    ''' <summary>Minutes</summary>
    ''' <remarks></remarks>
    Public Property Minutes() As Decimal
    ''' <summary>TangenCd</summary>
    ''' <remarks></remarks>
    Public Property TangenCd() As String
    ''' <summary>TangenNm</summary>
    ''' <remarks></remarks>
    Public Property TangenNm() As String
    ''' <summary>Kaisuu</summary>
    ''' <remarks></remarks>
    Public Property Kaisuu() As Integer
    ''' <summary>Comment</summary>
    ''' <remarks></remarks>
    Public Property Comment() As String
    ''' <summary>Jisu</summary>
    ''' <remarks></remarks>
    Public Property Jisu() As Integer
    ''' <summary>BunkatuNo</summary>
    ''' <remarks></remarks>
    Public Property BunkatuNo() As Integer
    ''' <summary>True for a module read from a shared "ZENKO" row. LIST_JD_JIKANWARI.Save leaves it out.</summary>
    ''' <remarks></remarks>
    Public Property ZenkoFlg() As Boolean

#End Region

#Region "Public Function"

    ''' <summary>
    ''' 授業回数とコマ数を返す
    ''' </summary>
    ''' <returns>～ (単元名(3/2)) の形式で必要なプロパティを繋げたString</returns>
    ''' <remarks></remarks>
    Public Function GetTangenName() As String
        ' Only the code "MI" shows the bare name. Every other code, including an unset one, gets
        ' the count suffix.
        If Me.TangenCd = "MI" Then
            Return Me.TangenNm
        Else
            ' Example: TangenNm "Add", Kaisuu 3 and Jisu 2 give "Add(3/2)". A fresh instance with
            ' no name gives "(0/0)".
            Return Me.TangenNm & "(" & _
                   Me.Kaisuu.ToString() & "/" & _
                   Me.Jisu.ToString() & ")"
        End If
    End Function

#End Region

End Class
