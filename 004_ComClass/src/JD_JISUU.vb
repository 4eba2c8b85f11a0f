Imports Microsoft.VisualBasic
Imports System
Imports ComDB

''' <summary>
''' A subject's planned lesson hours: three term totals (Default1-3) and twelve monthly values.
''' Tuki1 is April and Tuki12 is March, following a school year that starts in April.
''' </summary>
Public Class JD_JISUU

    '<PROPERTY項目> ''***************************************************************************************
    ''' <summary>
    ''' 先生ＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property TeacherId() As String = String.Empty

    ''' <summary>
    ''' 年度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Nendo() As Integer = -1

    ''' <summary>
    ''' 学年
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Nen() As Integer = -1

    ''' <summary>
    ''' クラスＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property ClassId() As String = String.Empty

    ''' <summary>
    ''' 児童ＩＤ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property JidoId() As String = String.Empty

    ''' <summary>
    ''' 教科シーケンス番号
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property SubjectSeqNo() As Integer = -1

    Public Property NewSubjectSeqNo() As Integer = -1

    ''' <summary>
    ''' 初期学期1
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Default1() As Decimal = 0

    ''' <summary>
    ''' 初期学期2
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Default2() As Decimal = 0

    ''' <summary>
    ''' 初期学期3
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Default3() As Decimal = 0

    ''' <summary>
    ''' 月時数4月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki1() As Decimal = 0

    ''' <summary>
    ''' 月時数5月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki2() As Decimal = 0

    ''' <summary>
    ''' 月時数6月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki3() As Decimal = 0

    ''' <summary>
    ''' 月時数7月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki4() As Decimal = 0

    ''' <summary>
    ''' 月時数8月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki5() As Decimal = 0

    ''' <summary>
    ''' 月時数9月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki6() As Decimal = 0

    ''' <summary>
    ''' 月時数10月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki7() As Decimal = 0

    ''' <summary>
    ''' 月時数11月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki8() As Decimal = 0

    ''' <summary>
    ''' 月時数12月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki9() As Decimal = 0

    ''' <summary>
    ''' 月時数1月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki10() As Decimal = 0

    ''' <summary>
    ''' 月時数2月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki11() As Decimal = 0

    ''' <summary>
    ''' 月時数3月
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    Public Property Tuki12() As Decimal = 0

    ''' <summary>
    ''' 各月時数の操作を容易にするプロパティ
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Listを使わないのは、メンバーには0月がないため</remarks>
    Default Public ReadOnly Property TukiJisuu(ByVal intIndex As Integer) As Decimal
        Get

            ' The index is zero-based in school-year order: 0 is April (Tuki1) and 11 is March
            ' (Tuki12). Any other index throws IndexOutOfRangeException. The array is rebuilt on
            ' every read.
            Return New Decimal() {Me.Tuki1, Me.Tuki2, Me.Tuki3, Me.Tuki4, Me.Tuki5, Me.Tuki6, _
                                  Me.Tuki7, Me.Tuki8, Me.Tuki9, Me.Tuki10, Me.Tuki11, Me.Tuki12}(intIndex)
        End Get
    End Property

#Region "月時数操作メソッド"

    ''' <summary>
    ''' 月時数取得メソッド
    ''' </summary>
    ''' <param name="intTuki"></param>
    ''' <returns></returns>
    Public Function GetTukiJisuu(ByVal intTuki As Integer) As Decimal
        Dim decJISUU As Decimal = 0
        ' Takes a calendar month (1-12) and maps it onto the April-first fields. Any other value
        ' returns 0 instead of failing.
        Select Case intTuki
            Case 4
                decJISUU = Me.Tuki1
            Case 5
                decJISUU = Me.Tuki2
            Case 6
                decJISUU = Me.Tuki3
            Case 7
                decJISUU = Me.Tuki4
            Case 8
                decJISUU = Me.Tuki5
            Case 9
                decJISUU = Me.Tuki6
            Case 10
                decJISUU = Me.Tuki7
            Case 11
                decJISUU = Me.Tuki8
            Case 12
                decJISUU = Me.Tuki9
            Case 1
                decJISUU = Me.Tuki10
            Case 2
                decJISUU = Me.Tuki11
            Case 3
                decJISUU = Me.Tuki12
        End Select

        Return decJISUU
    End Function

    ''' <summary>
    ''' 学期時数取得メソッド
    ''' </summary>
    ''' <param name="intGaki"></param>
    ''' <returns></returns>
    Public Function GetGakiJisuu(ByVal intGaki As Integer) As Decimal
        Dim decJISUU As Decimal = 0

        ' Only terms 1 to 3 exist. Any other number returns 0.
        Select Case intGaki
            Case 1
                decJISUU = Me.Default1
            Case 2
                decJISUU = Me.Default2
            Case 3
                decJISUU = Me.Default3
        End Select

        Return decJISUU
    End Function

    ''' <summary>
    ''' 年間時数取得メソッド
    ''' </summary>
    ''' <returns></returns>
    Public Function GetNenkanJisuu() As Decimal
        ' The yearly total comes from the term values only. The monthly values take no part in it.
        Return Me.Default1 + Me.Default2 + Me.Default3
    End Function

    ''' <summary>
    ''' 差分を取得するメソッド
    ''' </summary>
    ''' <returns></returns>
    Public Function GetSabun() As Decimal
        Dim decTukiJisuu As Decimal = 0
        For Each tuki As Integer In New Integer() {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
            decTukiJisuu += GetTukiJisuu(tuki)
        Next

        ' Positive means the months add up to more than the terms. For example, terms of 35+35+35
        ' = 105 against months totalling 100 give -5.
        Return decTukiJisuu - GetNenkanJisuu()
    End Function

    ''' <summary>
    ''' 学期時数、年間時数、月時数、(差分)をListでまとめて返す
    ''' </summary>
    ''' <returns></returns>
    Public Function GetJisuuList() As List(Of Decimal)

        ' Fixed layout of 17 items that callers read by position: 0-2 are the terms, 3-14 are
        ' April through March, 15 is the yearly total and 16 is the difference.
        Dim lstJISUU As New List(Of Decimal)

        lstJISUU.Add(Me.Default1)
        lstJISUU.Add(Me.Default2)
        lstJISUU.Add(Me.Default3)

        For Each tuki As Integer In New Integer() {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
            lstJISUU.Add(GetTukiJisuu(tuki))
        Next

        lstJISUU.Add(GetNenkanJisuu())
        lstJISUU.Add(GetSabun())

        Return lstJISUU

    End Function

    ''' <summary>
    ''' パラメータの値を現在が保持している値に加算して返します。
    ''' </summary>
    ''' <param name="prmJISUU">加算したい値を保持したJD_JISUUクラス</param>
    Public Sub Add(ByVal prmJISUU As JD_JISUU)
        ' Adds into this instance in place and returns nothing. Identifier fields such as
        ' TeacherId and SubjectSeqNo are left as they are. A Nothing argument throws
        ' NullReferenceException.
        Me.Default1 += prmJISUU.Default1
        Me.Default2 += prmJISUU.Default2
        Me.Default3 += prmJISUU.Default3
        Me.Tuki1 += prmJISUU.Tuki1
        Me.Tuki2 += prmJISUU.Tuki2
        Me.Tuki3 += prmJISUU.Tuki3
        Me.Tuki4 += prmJISUU.Tuki4
        Me.Tuki5 += prmJISUU.Tuki5
        Me.Tuki6 += prmJISUU.Tuki6
        Me.Tuki7 += prmJISUU.Tuki7
        Me.Tuki8 += prmJISUU.Tuki8
        Me.Tuki9 += prmJISUU.Tuki9
        Me.Tuki10 += prmJISUU.Tuki10
        Me.Tuki11 += prmJISUU.Tuki11
        Me.Tuki12 += prmJISUU.Tuki12
    End Sub

#End Region

End Class
