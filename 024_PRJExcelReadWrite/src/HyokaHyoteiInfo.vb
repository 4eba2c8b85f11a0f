''' <summary>
''' Marks what a sheet column holds, either an overall grade for a subject or one viewpoint of a
''' subject, by storing a comma-joined marker in that column's first row. Write builds the marker
''' from the properties and Read parses it back and also records the column. The one-argument
''' constructor selects grade mode, the two-argument one selects viewpoint mode, and the empty one
''' leaves defaults for Read to fill.
''' </summary>
Public Class HyokaHyoteiInfo

    ''' <summary>シート名</summary>
    Public Property SheetName As String
    ''' <summary>評定有り時真</summary>
    Public Property Hyotei As Boolean = False
    ''' <summary>教科コード</summary>
    Public Property SubjectCd As Integer = 0
    ''' <summary>観点コード</summary>
    Public Property KantenCd As Integer = 0
    ''' <summary>観点データの出現列番号</summary>
    Public Property Col As Integer = 0

    ''' <summary>
    ''' コンストラクタ（観点有り）
    ''' </summary>
    ''' <param name="prmSubjectCd">教科コード</param>
    ''' <param name="prmKantenCd">観点コード</param>
    Sub New(ByVal prmSubjectCd As Integer, prmKantenCd As Integer)
        MyClass.SubjectCd = prmSubjectCd
        MyClass.KantenCd = prmKantenCd
    End Sub
    ''' <summary>
    ''' コンストラクタ（観点無し）
    ''' </summary>
    ''' <param name="prmSubjectCd">教科コード</param>
    Sub New(ByVal prmSubjectCd As Integer)
        ' In grade mode KantenCd keeps its default 0 and is never written.
        MyClass.Hyotei = True
        MyClass.SubjectCd = prmSubjectCd
    End Sub
    Sub New()

    End Sub


    ''' <summary>
    ''' The target column comes from intCol, not from Col. For example, subject 3 with viewpoint 2
    ''' writes "0,3,2", and a grade for subject 3 writes "1,3".
    ''' </summary>
    Public Sub Write(xls As ComControl.ComExcel, intCol As Integer)
        If Me.Hyotei = False Then
            xls.SetValue(1, intCol, String.Join(",", New String() _
                                            {"0",
                                             Me.SubjectCd.ToString,
                                             Me.KantenCd.ToString
            }))
        Else
            '1行目に、評定有りフラグ＆教科コードを設定
            xls.SetValue(1, intCol, String.Join(",", New String() _
                                            {"1",
                                             Me.SubjectCd.ToString
            }))
        End If
    End Sub

    Public Function Read(xls As ComControl.ComExcelEx, intCol As Integer) As Boolean
        'セルの値取得
        Dim strBuf As String = xls.CellEx(1, intCol)
        '空ならエラー
        If String.IsNullOrEmpty(strBuf) Then
            ' An empty cell returns False and leaves every property unchanged, so a column without
            ' a marker can be told apart from one that has a marker.
            Return False
        Else
            '書き込み列番号
            Me.Col = intCol
            '評定
            Dim strList As String() = strBuf.Split(",")
            '観点有り評定ならば
            If strList(0) = "0" Then
                ' Only a leading "0" selects viewpoint mode. Any other first field, not just "1",
                ' falls to the grade branch. Non-numeric fields make Integer.Parse throw, and
                ' missing fields raise an index error instead of returning False.
                Me.Hyotei = False
                Me.SubjectCd = Integer.Parse(strList(1))
                Me.KantenCd = Integer.Parse(strList(2))
            Else
                Me.Hyotei = True
                ' The grade branch reads only the subject, so KantenCd keeps whatever value it
                ' held before.
                Me.SubjectCd = Integer.Parse(strList(1))
            End If
            Return True
        End If
    End Function


End Class
