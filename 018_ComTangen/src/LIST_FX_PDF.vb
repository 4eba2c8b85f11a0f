' Loads every S_PDF row into LIST as FX_PDF objects when the object is built and serves lookups
' from that list. The FindList overloads and FindData share their criteria with the Find predicate
' through the _FindStructure field. Pickup builds on FindList: it takes the current Nendo's rows
' for one TangenCd and checks the referenced PDF files under a given folder. It returns the items
' that still qualify, with the file paths that exist placed in List1 and List2. A missing Pdf1
' file drops the item, while a missing Pdf2 file only leaves List2 empty.
Imports System.IO
Imports System.Text
Imports ComLib.DB

''' <summary>
''' FX_PDFクラスを扱うクラスです
''' </summary>
''' <remarks></remarks>
Public Class LIST_FX_PDF

    ''' <summary>リスト構造</summary>
    Public Property LIST() As List(Of FX_PDF)

    ''' <summary>DBオブジェクト</summary>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' The criteria read by Find: -1 in Nendo or MondaiKbn, or an empty string member, matches any
    ''' value.
    ''' </summary>
    Private _FindStructure As FindStructure = Nothing

    Private Structure FindStructure
        Dim Nendo As Integer
        Dim TangenCd As String
        Dim MondaiKbn As Integer
        Dim Pdf1 As String
        Dim Pdf2 As String
    End Structure

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB">専用のDBオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub New(prmDB As clsDB)
        MyBase.New()

        Try
            _DB = prmDB
            ' No filter is applied, so LIST holds rows of every Nendo; Nendo is chosen later, in
            ' FindList or Pickup.
            SelectList()

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SQL文に問合せをして、結果を取得する
    ''' </summary>
    '''  <remarks></remarks>
    Private Sub SelectList()
        Try

            LIST = New List(Of FX_PDF)

            Using _Tbl As DataTable = SelectData()
                For Each r As DataRow In _Tbl.Rows
                    Dim _Work As New FX_PDF
                    _Work.Nendo = ComShare.clsUtil.gfncNullDefInt(r("Nendo").ToString)
                    _Work.TangenCd = r("TangenCd").ToString
                    _Work.MondaiKbn = ComShare.clsUtil.gfncNullDefInt(r("MondaiKbn").ToString)
                    _Work.Pdf1 = r("Pdf1").ToString
                    _Work.Pdf2 = r("Pdf2").ToString
                    LIST.Add(_Work)
                Next
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' SQL文に問合せをして、DataTableに結果を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData() As DataTable
        Try
            Dim _Tbl As DataTable = Nothing
            Dim _StrSQL As New StringBuilder

            _StrSQL.AppendLine(" SELECT ")
            _StrSQL.AppendLine("      Nendo")
            _StrSQL.AppendLine("     ,TangenCd")
            _StrSQL.AppendLine("     ,MondaiKbn")
            _StrSQL.AppendLine("     ,Pdf1")
            _StrSQL.AppendLine("     ,Pdf2")
            _StrSQL.AppendLine(" FROM ")
            _StrSQL.AppendLine("     S_PDF ")
            _StrSQL.AppendLine(" WHERE ")
            _StrSQL.AppendLine("     0 = 0 ")
            ' Sorting by all five columns gives LIST a fixed order, which FindData relies on when
            ' it takes the first match.
            _StrSQL.AppendLine(" ORDER BY ")
            _StrSQL.AppendLine("      Nendo ")
            _StrSQL.AppendLine("     ,TangenCd ")
            _StrSQL.AppendLine("     ,MondaiKbn ")
            _StrSQL.AppendLine("     ,Pdf1 ")
            _StrSQL.AppendLine("     ,Pdf2 ")

            _Tbl = _DB.Fill(_StrSQL.ToString)

            Return _Tbl

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_PDF)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer) As List(Of FX_PDF)
        Try
            ' The trailing criteria default to -1 and String.Empty, which Find treats as any
            ' value.
            Return FindList(prmNendo, String.Empty, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_PDF)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmTangenCd As String) As List(Of FX_PDF)
        Try
            Return FindList(prmNendo, prmTangenCd, -1, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_PDF)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmTangenCd As String, prmMondaiKbn As Integer) As List(Of FX_PDF)
        Try
            Return FindList(prmNendo, prmTangenCd, prmMondaiKbn, String.Empty)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>List(Of FX_PDF)</returns>
    ''' <remarks></remarks>
    Public Function FindList(prmNendo As Integer, prmTangenCd As String, prmMondaiKbn As Integer, prmPdf1 As String) As List(Of FX_PDF)
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.MondaiKbn = prmMondaiKbn
            _FindStructure.Pdf1 = prmPdf1
            ' Pdf2 is always reset to the wildcard here, so FindList never filters on Pdf2; only
            ' FindData does.
            _FindStructure.Pdf2 = String.Empty

            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 検索条件に主キーを利用してデータを取得する
    ''' </summary>
    ''' <returns>FX_PDF</returns>
    ''' <remarks></remarks>
    Public Function FindData(prmNendo As Integer, prmTangenCd As String,
                             prmMondaiKbn As Integer, prmPdf1 As String, prmPdf2 As String) As FX_PDF
        Try
            _FindStructure.Nendo = prmNendo
            _FindStructure.TangenCd = prmTangenCd
            _FindStructure.MondaiKbn = prmMondaiKbn
            _FindStructure.Pdf1 = prmPdf1
            _FindStructure.Pdf2 = prmPdf2

            Dim _List As List(Of FX_PDF) = LIST.FindAll(AddressOf Find)
            ' When nothing matches, a new FX_PDF is returned rather than Nothing. Otherwise the
            ' first match in LIST order is returned.
            If (_List.Count = 0) Then
                Return New FX_PDF
            Else
                Return _List(0)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 主キーで指定した値でフィルタをする
    ''' </summary>
    ''' <param name="x">FX_PDFクラス</param>
    ''' <returns>True:一致 False:不一致</returns>
    ''' <remarks></remarks>
    Private Function Find(x As FX_PDF) As Boolean
        Try
            ' All five tests must pass. For example, criteria of Nendo n, TangenCd t and wildcards
            ' elsewhere accept every MondaiKbn and PDF name under t for n.
            If (x.Nendo = _FindStructure.Nendo OrElse _FindStructure.Nendo = -1) Then
                If (x.TangenCd = _FindStructure.TangenCd OrElse String.IsNullOrEmpty(_FindStructure.TangenCd)) Then
                    If (x.MondaiKbn = _FindStructure.MondaiKbn OrElse _FindStructure.MondaiKbn = -1) Then
                        If (x.Pdf1 = _FindStructure.Pdf1 OrElse String.IsNullOrEmpty(_FindStructure.Pdf1)) Then
                            If (x.Pdf2 = _FindStructure.Pdf2 OrElse String.IsNullOrEmpty(_FindStructure.Pdf2)) Then
                                Return True
                            End If
                        End If
                    End If
                End If
            End If

            Return False

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' リストを返す
    ''' </summary>
    ''' <param name="prmTangenCd">単元コード</param>
    ''' <param name="prmFolder">PDFフォルダ</param>
    ''' <returns></returns>
    Public Function Pickup(prmTangenCd As String, prmFolder As String) As List(Of FX_PDF)
        ' Nendo comes from the global rather than a parameter. An empty prmTangenCd makes FindList
        ' return every TangenCd of that Nendo.
        Dim _List As List(Of FX_PDF) = FindList(ComShare.GL.clsGlobal.G_Nendo, prmTangenCd)
        Dim _RtnList As New List(Of FX_PDF)

        For i = 0 To _List.Count - 1
            Dim _Item As FX_PDF = _List(i)
            Dim _Path1 As String = String.Empty
            Dim _Path2 As String = String.Empty

            ' An empty Pdf1 leaves _Path1 empty and the item is still kept. A Pdf1 whose combined
            ' path has no file drops the item from the result.
            If (Not String.IsNullOrEmpty(_Item.Pdf1)) Then
                ' Path.Combine returns Pdf1 unchanged when Pdf1 is already a rooted path, and
                ' prmFolder is then not used.
                _Path1 = IO.Path.Combine(prmFolder, _Item.Pdf1)
                If (Not IO.File.Exists(_Path1)) Then
                    'PDF１は存在しないファイルパスの場合、採用しない
                    Continue For
                End If
            End If

            ' Unlike Pdf1, a missing Pdf2 file only clears its path, and the item stays in the
            ' result.
            If (Not String.IsNullOrEmpty(_Item.Pdf2)) Then
                _Path2 = IO.Path.Combine(prmFolder, _Item.Pdf2)
                If (Not IO.File.Exists(_Path2)) Then
                    'PDF２は存在しないファイルパスの場合、空にする
                    _Path2 = String.Empty
                End If
            End If

            Dim _Cancel As Boolean = False

            ' _Cancel was set to False just above, so this block runs for every item that passed
            ' the Pdf1 check.
            If (Not _Cancel) Then
                ' New lists are assigned each time, so paths from an earlier Pickup call are
                ' replaced, not appended to.
                _Item.List1 = New List(Of String)
                _Item.List2 = New List(Of String)
                If (Not String.IsNullOrEmpty(_Path1)) Then
                    _Item.List1.Add(_Path1)
                End If
                If (Not String.IsNullOrEmpty(_Path2)) Then
                    _Item.List2.Add(_Path2)
                End If
                ' For example, with Pdf1 "a.pdf" present and Pdf2 "b.pdf" missing, List1 holds
                ' prmFolder combined with a.pdf, List2 is empty, and the item is kept. With Pdf1
                ' "c.pdf" missing, the item is not returned at all.
                _RtnList.Add(_Item)
            End If
        Next

        Return _RtnList
    End Function
End Class
