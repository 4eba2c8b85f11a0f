''' <summary>
''' 授業時数
''' </summary>
Public Class SY_JISUU

    ''' <summary>
    ''' Nen, Gakisei and SubjectCd identify the record; -1 marks an unset key, and Add leaves all
    ''' three untouched.
    ''' </summary>
    Public Property Nen As Integer = -1               '【KEY】年度
    Public Property Gakisei As Integer = -1           '【KEY】学期制
    Public Property SubjectCd As Integer = -1         '【KEY】科目コード

    ''' <summary>
    ''' The three Default values are summed by GetNenkanJisuu into the yearly total.
    ''' </summary>
    Public Property Default1 As Integer = 0           '基本時数1
    Public Property Default2 As Integer = 0           '基本時数2
    Public Property Default3 As Integer = 0           '基本時数3
    ''' <summary>
    ''' Tuki1 through Tuki12 run April to March, so Tuki1 is April and Tuki10 is January, as mapped
    ''' in GetTukiJisuu.
    ''' </summary>
    Public Property Tuki1 As Integer = 0              '月時数1
    Public Property Tuki2 As Integer = 0              '月時数2
    Public Property Tuki3 As Integer = 0              '月時数3
    Public Property Tuki4 As Integer = 0              '月時数4
    Public Property Tuki5 As Integer = 0              '月時数5
    Public Property Tuki6 As Integer = 0              '月時数6
    Public Property Tuki7 As Integer = 0              '月時数7
    Public Property Tuki8 As Integer = 0              '月時数8
    Public Property Tuki9 As Integer = 0              '月時数9
    Public Property Tuki10 As Integer = 0             '月時数10
    Public Property Tuki11 As Integer = 0             '月時数11
    Public Property Tuki12 As Integer = 0             '月時数12

    ''' <summary>
    ''' 月時数の取得
    ''' </summary>
    ''' <param name="intTuki">取得する月時数の月を設定する</param>
    Public Function GetTukiJisuu(ByVal intTuki As Integer) As Decimal

        ' Setting the result to Nothing means any month outside 1 to 12 falls through the Select
        ' and returns 0.
        GetTukiJisuu = Nothing
        Select Case intTuki
            Case 4
                Return Tuki1
            Case 5
                Return Tuki2
            Case 6
                Return Tuki3
            Case 7
                Return Tuki4
            Case 8
                Return Tuki5
            Case 9
                Return Tuki6
            Case 10
                Return Tuki7
            Case 11
                Return Tuki8
            Case 12
                Return Tuki9
            Case 1
                Return Tuki10
            Case 2
                Return Tuki11
            Case 3
                Return Tuki12
        End Select
    End Function

    ''' <summary>
    ''' 年間時数の取得
    ''' </summary>
    Public Function GetNenkanJisuu() As Decimal
        ' The Integer sum is widened to Decimal; Default values of 35, 35 and 35 give 105.
        Return (Default1 + Default2 + Default3)
    End Function

    ''' <summary>
    ''' 差分(残時数)の取得
    ''' </summary>
    Public Function GetSabun() As Decimal

        Dim subJisu As Decimal = 0
        ' Listing April first matches Tuki1 to Tuki12; the order does not change the sum.
        For Each tuki As Integer In {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
            subJisu += Me.GetTukiJisuu(tuki)
        Next

        ' A positive result means the months hold more hours than planned: months summing to 110
        ' against a yearly total of 105 give 5.
        Return subJisu - GetNenkanJisuu()
    End Function

    ''' <summary>
    ''' JissiJisuControlで使用するデータリストを取得する
    ''' </summary>
    Public Function GetJisuuList() As List(Of Decimal)

        ' Positions are fixed: 0 to 2 hold the Default values, 3 to 14 April through March, 15 the
        ' yearly total and 16 the difference, 17 entries in all.
        Dim lstJisuu As New List(Of Decimal)
        lstJisuu.Add(Default1)
        lstJisuu.Add(Default2)
        lstJisuu.Add(Default3)

        For Each tuki As Integer In {4, 5, 6, 7, 8, 9, 10, 11, 12, 1, 2, 3}
            lstJisuu.Add(GetTukiJisuu(tuki))
        Next

        lstJisuu.Add(GetNenkanJisuu())
        lstJisuu.Add(GetSabun())

        Return lstJisuu

    End Function

    ''' <summary>
    ''' プロパティのすべてにprmJISUUのプロパティの値を加算する
    ''' </summary>
    Public Sub Add(ByVal prmJISUU As SY_JISUU)

        ' Adds another record's hours field by field, for example to build a total row; prmJISUU
        ' must not be Nothing.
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

End Class
