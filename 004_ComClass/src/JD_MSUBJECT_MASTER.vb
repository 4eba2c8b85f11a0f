''' <summary>
''' Plain data holder for one subject master row: teacher, subject code and name, year, class, Kumi,
''' sequence number, and ChildFlg, ModFlg and DelFlg flags. The nested 科目区分 enum names the ChildFlg
''' values 0, 1 and 2. ChildFlg itself is stored as Integer, so any use of the enum with it needs a
''' conversion. The constructor sets every string to empty and every number to 0, rather than the -1
''' that JD_MSUBJECT uses. A fresh instance therefore reads as ChildFlg 0 (親科目), with DelFlg and
''' ModFlg at 0.
''' </summary>
Public Class JD_MSUBJECT_MASTER

    ''' <summary>ChildFlg の値</summary>
    Public Enum 科目区分
        親科目 = 0
        子科目 = 1
        系見出し科目 = 2
    End Enum

#Region "Constructor"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        Me.TeacherId = String.Empty
        Me.SubjectCd = 0
        Me.SubjectNm = String.Empty
        Me.Nen = 0
        Me.ClassId = String.Empty
        Me.Kumi = String.Empty
        Me.SubjectSeqNo = 0
        Me.ChildFlg = 0
        Me.ModFlg = 0
        Me.DelFlg = 0
    End Sub

#End Region

#Region "Porperty"

    ''' <summary>TeacherId</summary>
    ''' <remarks></remarks>
    Public Property TeacherId() As String

    ''' <summary>SubjectCd</summary>
    ''' <remarks></remarks>
    Public Property SubjectCd() As Integer

    ''' <summary>科目名</summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property SubjectNm() As String

    ''' <summary>Nen</summary>
    ''' <remarks></remarks>
    Public Property Nen() As Integer

    ''' <summary>ClassId</summary>
    ''' <remarks></remarks>
    Public Property ClassId() As String

    ''' <summary>Kumi</summary>
    ''' <remarks></remarks>
    Public Property Kumi() As String

    ''' <summary>SubjectSeqNo</summary>
    ''' <remarks></remarks>
    Public Property SubjectSeqNo() As Integer

    ''' <summary>子フラグ</summary>
    ''' <value>1=子フラグ, 1以外=子でない</value>
    ''' <returns>整数値</returns>
    ''' <remarks></remarks>
    Public Property ChildFlg() As Integer

    ''' <summary>Mod登録による変更を示すフラグ</summary>
    ''' <remarks></remarks>
    Public Property ModFlg() As Integer

    ''' <summary>DelFlg</summary>
    ''' <remarks></remarks>
    Public Property DelFlg() As Integer

#End Region

End Class
