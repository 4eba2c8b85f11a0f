Namespace Global.ComTeacher

    ''' <summary>
    ''' 先生・学年ごとの機能設定（M_SENSEI_FNC の1行）。
    ''' RaderDisp1〜5 / RaderSort1〜5 はレーダーチャートに出す観点と並び順（"1,2,3" の形）。
    ''' 1 は国語(言語あり)、2 は算数、3 は理科、4 は社会、5 は国語(漢字・言葉)。
    ''' </summary>
    Public Class TC_FNC
        '先生ID
        Public Property TeacherId As String = String.Empty
        '学年
        Public Property Nen As Integer = -1
        '出欠の記録の入力方法
        Public Property Syuseki As Integer = 0
        '専科モード（1 単式、2 単複式）
        Public Property SenkaMode As Integer = 1
        '補助簿の評価
        Public Property HojoHyokaFlg As Integer = -1
        '評価の表示名
        Public Property AHyoji As String = String.Empty
        ''' <summary>
        ''' These are the display names for the B and C grades, matching AHyoji, and they are empty
        ''' until set.
        ''' </summary>
        Public Property BHyoji As String = String.Empty
        Public Property CHyoji As String = String.Empty
        'レーダーチャート
        Public Property RaderDisp1 As String = String.Empty
        ''' <summary>
        ''' Slots 1 to 5 are read only through GetRaderList, which builds the property name from the
        ''' slot number, so renaming any of these breaks that lookup without a compile error.
        ''' </summary>
        Public Property RaderSort1 As String = String.Empty
        Public Property RaderDisp2 As String = String.Empty
        Public Property RaderSort2 As String = String.Empty
        Public Property RaderDisp3 As String = String.Empty
        Public Property RaderSort3 As String = String.Empty
        Public Property RaderDisp4 As String = String.Empty
        Public Property RaderSort4 As String = String.Empty
        Public Property RaderDisp5 As String = String.Empty
        Public Property RaderSort5 As String = String.Empty
        '文字の大きさの自動調整
        Public Property TokFontControl As Integer = 0
        ''' <summary>
        ''' These are per-sheet font auto-adjust settings and start at 0; each one is in 列, so
        ''' CopyProperty copies it.
        ''' </summary>
        Public Property SouFontControl As Integer = 0
        Public Property GaiFontControl As Integer = 0
        Public Property SknFontControl As Integer = 0
        Public Property TksFontControl As Integer = 0
        Public Property KouFontControl As Integer = 0
        Public Property GksFontControl As Integer = 0
        Public Property SyuFontControl As Integer = 0
        Public Property DtkFontControl As Integer = 0
        Public Property TkhFontControl As Integer = 0
        ''' <summary>
        ''' These are spare font settings; they are listed in 列, so they are copied and saved like
        ''' the named ones.
        ''' </summary>
        Public Property YobFontControl11 As Integer = 0
        Public Property YobFontControl12 As Integer = 0
        Public Property YobFontControl13 As Integer = 0
        Public Property YobFontControl14 As Integer = 0
        Public Property YobFontControl15 As Integer = 0
        Public Property YobFontControl16 As Integer = 0
        Public Property YobFontControl17 As Integer = 0
        Public Property YobFontControl18 As Integer = 0
        Public Property YobFontControl19 As Integer = 0
        Public Property YobFontControl20 As Integer = 0
        '年間の貼り付け
        Public Property NenkanGakusyuFlg As Integer = -1
        Public Property NenkanSeikatsuFlg As Integer = -1
        Public Property NenkanCheckFlg As Integer = -1
        '追加フラグ
        Public Property AddFlg As Integer = 1
        '変更フラグ
        Public Property ModFlg As Integer = -1
        '削除フラグ
        Public Property DelFlg As Integer = -1

        ''' <summary>M_SENSEI_FNC の列</summary>
        Friend Shared ReadOnly 列 As String() = {"TeacherId", "Nen", "Syuseki", "SenkaMode", "HojoHyokaFlg", "AHyoji", "BHyoji", "CHyoji", _
                                                 "RaderDisp1", "RaderSort1", "RaderDisp2", "RaderSort2", "RaderDisp3", "RaderSort3", _
                                                 "RaderDisp4", "RaderSort4", "RaderDisp5", "RaderSort5", _
                                                 "TokFontControl", "SouFontControl", "GaiFontControl", "SknFontControl", "TksFontControl", _
                                                 "KouFontControl", "GksFontControl", "SyuFontControl", "DtkFontControl", "TkhFontControl", _
                                                 "YobFontControl11", "YobFontControl12", "YobFontControl13", "YobFontControl14", "YobFontControl15", _
                                                 "YobFontControl16", "YobFontControl17", "YobFontControl18", "YobFontControl19", "YobFontControl20", _
                                                 "NenkanGakusyuFlg", "NenkanSeikatsuFlg", "NenkanCheckFlg"}

        ''' <summary>
        ''' 列の値を写す（フラグは写さない）
        ''' </summary>
        Public Sub CopyProperty(ByVal prmDAT As TC_FNC)
            ' Each column name is used to read the property from prmDAT and write it onto Me by
            ' late binding, so any name in 列 without a matching property fails at run time.
            ' AddFlg, ModFlg and DelFlg are not in 列 and keep their own values.
            For Each col As String In 列
                ' The inner CallByName reads the value from prmDAT before the outer call assigns
                ' it to the same-named property of Me.
                CallByName(Me, col, CallType.Let, CallByName(prmDAT, col, CallType.Get))
            Next
        End Sub

        ''' <summary>
        ''' レーダーチャートに出す観点（並び順のうち表示するもの）
        ''' </summary>
        ''' <param name="blnGengo">国語で言語の観点を使うとき True</param>
        Public Function GetRaderChartDisplay(ByVal prmSubjectCd As Integer, ByVal blnGengo As Boolean) As Integer()
            ' The result follows the sort order and keeps only the kanten that also appear in the
            ' display list.
            Dim ret As New List(Of Integer)
            ' The display list is built once here so that it is not parsed again for every kanten
            ' in the loop.
            Dim Disp As List(Of Integer) = GetRaderList(prmSubjectCd, blnGengo, True)
            ' Example: if RaderSort2 is "3,1,2" and RaderDisp2 is "1,3", the result for 算数 is
            ' {3,1}. A kanten in the display list that is missing from the sort list is dropped.
            For Each Kanten As Integer In GetRaderList(prmSubjectCd, blnGengo, False)
                If Disp.Contains(Kanten) Then ret.Add(Kanten)
            Next
            Return ret.ToArray
        End Function

        ''' <summary>
        ''' レーダーチャートの観点の並び順
        ''' </summary>
        Public Function GetRaderChartSort(ByVal prmSubjectCd As Integer, ByVal blnGengo As Boolean) As Integer()
            ' The sort list is returned even for kanten that are not displayed; if RaderSort is
            ' empty, the subject default is used.
            Return GetRaderList(prmSubjectCd, blnGengo, False).ToArray
        End Function

        ''' <summary>
        ''' 観点をレーダーチャートに出すか
        ''' </summary>
        Public Function CheckRaderChartDisp(ByVal prmSubjectCd As Integer, ByVal blnGengo As Boolean, ByVal prmKantenCd As Integer) As Boolean
            ' When the display string is empty the default list applies, so for 算数 kanten 1 to 3
            ' give True and 4 gives False.
            Return GetRaderList(prmSubjectCd, blnGengo, True).Contains(prmKantenCd)
        End Function

        ''' <summary>
        ''' レーダーチャートに出す観点の数
        ''' </summary>
        Public Function GetDisplayKantemCount(ByVal prmSubjectCd As Integer, ByVal blnGengo As Boolean) As Integer
            ' Example: with RaderDisp2 empty, 算数 falls back to "1,2,3" and the count is 3. A
            ' string holding only commas gives 0.
            Return GetRaderList(prmSubjectCd, blnGengo, True).Count
        End Function

        ''' <summary>
        ''' 教科の RaderDisp / RaderSort を数の並びにする。未設定なら既定（国語は 1,2,3,4 か 1,2,3,5,6、ほかは 1,2,3）。
        ''' </summary>
        Private Function GetRaderList(ByVal prmSubjectCd As Integer, ByVal blnGengo As Boolean, ByVal blnDisp As Boolean) As List(Of Integer)
            ' No selects slot 1 to 5 of the RaderDisp/RaderSort properties; 0 means no slot is
            ' read.
            Dim No As Integer
            Dim Default値 As String = "1,2,3"
            ' The Integer subject code is compared as text with ToID results, so a match depends
            ' on both sides using the same string form.
            Select Case prmSubjectCd.ToString
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.国語)
                    ' 国語 uses two separate slots: slot 1 with the language kanten (default
                    ' 1,2,3,4) and slot 5 without it (default 1,2,3,5,6).
                    If blnGengo Then
                        No = 1
                        Default値 = "1,2,3,4"
                    Else
                        No = 5
                        Default値 = "1,2,3,5,6"
                    End If
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.算数)
                    No = 2
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.理科)
                    No = 3
                Case ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.教科コード.社会)
                    No = 4
                ' Any other subject reads no property and always gets "1,2,3".
                Case Else
                    No = 0
            End Select

            Dim Value As String = String.Empty
            If No > 0 Then
                ' Example: blnDisp False and No 3 read the property "RaderSort3".
                Value = CStr(CallByName(Me, If(blnDisp, "RaderDisp", "RaderSort") & No.ToString, CallType.Get))
            End If
            ' Each list falls back on its own, so a set RaderDisp with an empty RaderSort gives a
            ' custom display list sorted by the default order.
            If String.IsNullOrEmpty(Value) Then
                Value = Default値
            End If

            Dim ret As New List(Of Integer)
            ' Entries are trimmed and blanks are skipped, so "1, 2,,3" gives {1,2,3}. A
            ' non-numeric entry makes CInt throw.
            For Each s As String In Value.Split(","c)
                If Not String.IsNullOrEmpty(s.Trim) Then ret.Add(CInt(s.Trim))
            Next
            Return ret
        End Function

    End Class

End Namespace
