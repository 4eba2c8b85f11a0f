' Holds one subject row for a teacher, year and class, plus its sub-subjects in SubKamoku as a
' tree of the same type. A child whose DelFlg is 1 counts as removed: GetSubKamokuCount skips it,
' SortSubKamoku moves it behind live children, and SetSubKamokuDefaultJisuu passes over it.
' SetSubKamokuDefaultJisuu gives a live child a JD_JISUU record in a LIST_JD_JISUU, copied from
' the parent's record. HandoverKyokasho sets BaseFlg on children by comparing their SubjectCd with
' the parent's. ToString and ToStringEx choose their text from the global teacher-kind setting and
' the global SY_KAMOKU list.
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComDB
Imports TaldeLix

Public Class JD_MSUBJECT

#Region "Constructor"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Numeric fields start at -1 to mean "not set", except ChangeFlg and BaseFlg, which start
        ' at 0.
        Me.TeacherId = String.Empty
        Me.Nendo = -1
        Me.ClassId = String.Empty
        Me.SubjectSeqNo = -1
        Me.Nen = -1
        Me.SubjectCd = -1
        Me.SubjectNm = String.Empty
        Me.PrintSubNm = String.Empty
        Me.ChangeFlg = 0
        Me.Sort = -1
        Me.KeiHyojiFlg = -1
        Me.KeiKbn = String.Empty
        Me.SenkaNen = -1
        Me.Kumi = String.Empty
        Me.SyosyaFlg = -1
        ' SubKamoku starts as an empty list, so CopyProperty and the counting and sorting loops
        ' can walk it with no null check.
        Me.SubKamoku = New List(Of JD_MSUBJECT)
        Me.ParentSeqNo = -1
        Me.BaseFlg = 0
        Me.DelFlg = -1
        Me.MatchFlag = False
        Me.SaveFlag = False
        Me.Row = -1
        Me.JD_JISUU = Nothing
        ' None = -1 と設定
        Me.OldSubjectSeqNo = -1
    End Sub

#End Region

#Region "Const"

    ''' <summary>
    ''' 講座コンボボックス選択時の"合計"のkeyString
    ''' </summary>
    ''' <remarks></remarks>
    Public Const 教科合計 As String = "合計"

#End Region

#Region "Property"

    ''' <summary>TeacherId</summary>
    ''' <remarks></remarks>
    Public Property TeacherId() As String
    ''' <summary>Nendo</summary>
    ''' <remarks></remarks>
    Public Property Nendo() As Integer
    ''' <summary>ClassId</summary>
    ''' <remarks></remarks>
    Public Property ClassId() As String
    ''' <summary>SubjectSeqNo</summary>
    ''' <remarks></remarks>
    Public Property SubjectSeqNo() As Integer
    ''' <summary>Nen</summary>
    ''' <remarks></remarks>
    Public Property Nen() As Integer
    ''' <summary>SubjectCd</summary>
    ''' <remarks></remarks>
    Public Property SubjectCd() As Integer
    ''' <summary>SubjectNm</summary>
    ''' <remarks></remarks>
    Public Property SubjectNm() As String
    ''' <summary>PrintSubNm</summary>
    ''' <remarks></remarks>
    Public Property PrintSubNm() As String
    ''' <summary>ChangeFlg</summary>
    ''' <remarks></remarks>
    Public Property ChangeFlg() As Decimal
    ''' <summary>Sort</summary>
    ''' <remarks></remarks>
    Public Property Sort() As Integer
    ''' <summary>科目集計表示フラグ</summary>
    ''' <value>整数型の値</value>
    ''' <returns>整数型の値を返す</returns>
    ''' <remarks> ・ TBL MBSUBJECT.KEI_HYOJI_FLG にマップする
    ''' <br/> ・ TaldeLix.SY_KAMOKU.KeiHyojiFlgと競合しない様、型も一致させる
    ''' </remarks>
    Public Property KeiHyojiFlg() As Decimal
    ''' <summary>年区分</summary>
    ''' <value>文字列</value>
    ''' <returns>文字列を返す</returns>
    ''' <remarks></remarks>
    Public Property KeiKbn() As String
    ''' <summary>SenkaNen</summary>
    ''' <remarks></remarks>
    Public Property SenkaNen() As Integer
    ''' <summary>Kumi</summary>
    ''' <remarks></remarks>
    Public Property Kumi() As String
    ''' <summary>SyosyaFlg</summary>
    ''' <remarks></remarks>
    Public Property SyosyaFlg() As Integer
    ''' <summary>サブカリキュラムの配列</summary>
    ''' <remarks></remarks>
    Public Property SubKamoku() As List(Of JD_MSUBJECT)
    ''' <summary>呼び出し元の科目が更新されたとき更新する</summary>
    ''' <remarks>呼び出し元科目の更新を行うたび、カリキュラムの更新を行うように実装する</remarks>
    Public Property ParentSeqNo() As Integer
    ''' <summary>補助科目か主科目か
    ''' </summary>
    ''' <value>1 =補助。1以外は主。</value>
    ''' <returns></returns>
    ''' <remarks>1のときは補助科目フラグが立つ。0のときは主科目。</remarks>
    Public Property BaseFlg() As Integer
    ''' <summary>削除フラグ</summary>
    ''' <value>値が1のとき、表示しない。</value>
    ''' <returns></returns>
    ''' <remarks>1=削除, 1以外=非削除</remarks>
    Public Property DelFlg() As Integer
    ''' <summary>一致するか否かの判別用
    ''' </summary>
    ''' <value>一致してないor判別できない=False 一致する=True</value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MatchFlag() As Boolean
    ''' <summary>使いません。</summary>
    ''' <remarks>未使用</remarks>
    Public Property SaveFlag() As Boolean
    ''' <summary>使いません。</summary>
    ''' <remarks>未使用</remarks>
    Public Property Row() As Integer
    ''' <summary>この科目に紐づく授業数のクラス
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Nothing のとき、新規追加 </remarks>
    Public Property JD_JISUU() As JD_JISUU
    ''' <summary>旧SubjectSeqNo
    ''' </summary>
    ''' <remarks>科目構成が変更された時、
    ''' <br/>元の科目クラスに紐すける為に追加。
    ''' <br/>通常は -1 or -99</remarks>
    Public Property OldSubjectSeqNo() As Integer

#End Region

#Region "Public Function"

    ''' <summary>
    ''' 自身のプロパティをコピーする
    ''' </summary>
    ''' <param name="prmDAT">コピー元</param>
    ''' <remarks>自身のプロパティが変更されるので、返り値で帰さず自身にコピーする</remarks>
    Public Sub CopyProperty(ByVal prmDAT As JD_MSUBJECT)
        ' Row and OldSubjectSeqNo are not copied, so they keep this instance's values.
        Me.TeacherId = prmDAT.TeacherId
        Me.Nendo = prmDAT.Nendo
        Me.ClassId = prmDAT.ClassId
        Me.SubjectSeqNo = prmDAT.SubjectSeqNo
        Me.Nen = prmDAT.Nen
        Me.SubjectCd = prmDAT.SubjectCd
        Me.SubjectNm = prmDAT.SubjectNm
        Me.PrintSubNm = prmDAT.PrintSubNm
        Me.Kumi = prmDAT.Kumi
        Me.ChangeFlg = prmDAT.ChangeFlg
        Me.Sort = prmDAT.Sort
        Me.KeiHyojiFlg = prmDAT.KeiHyojiFlg
        Me.KeiKbn = prmDAT.KeiKbn
        Me.SenkaNen = prmDAT.SenkaNen
        Me.SyosyaFlg = prmDAT.SyosyaFlg
        Me.ParentSeqNo = prmDAT.ParentSeqNo
        Me.BaseFlg = prmDAT.BaseFlg
        Me.DelFlg = prmDAT.DelFlg
        Me.MatchFlag = prmDAT.MatchFlag
        Me.SaveFlag = prmDAT.SaveFlag
        Me.JD_JISUU = prmDAT.JD_JISUU

        ' Copied children are appended to this instance's existing SubKamoku rather than replacing
        ' it. Calling this on an instance that already has children therefore leaves the old
        ' children in place alongside the copies.
        Dim OldD As JD_MSUBJECT
        Dim NewD As JD_MSUBJECT
        ' Each child, deleted ones included, is copied into a new instance by a recursive
        ' CopyProperty call, so grandchildren are copied into new instances the same way.
        For Each OldD In prmDAT.SubKamoku
            NewD = New JD_MSUBJECT
            NewD.CopyProperty(OldD)
            Me.SubKamoku.Add(NewD)
        Next

    End Sub

    ''' <summary>
    ''' 有効である補助科目の数を返す
    ''' </summary>
    ''' <returns>整数値</returns>
    ''' <remarks></remarks>
    Public Function GetSubKamokuCount() As Integer
        ' Only direct children are counted, not grandchildren. For example, children with DelFlg
        ' 0, 1 and -1 give 2.
        Dim intCount As Integer = 0
        Dim d As JD_MSUBJECT
        For Each d In Me.SubKamoku
            If d.DelFlg <> 1 Then
                intCount += 1
            End If
        Next
        Return intCount
    End Function

    ''' <summary>
    ''' 有効な補助科目プロパティSortで並び変える
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SortSubKamoku()
        ' Sorts in place by exchange: for each pair with i < j, the two are swapped when j should
        ' come first. Live children end up first, in ascending Sort order. Deleted children are
        ' never compared with each other, so their relative order depends on the swaps made
        ' against live items.
        Dim flag As Boolean
        For i As Integer = 0 To Me.SubKamoku.Count - 1
            For j As Integer = i + 1 To Me.SubKamoku.Count - 1
                ' x and y are re-read from the list on every j, so after a swap the new occupant
                ' of slot i is what gets compared next. For example, live Sort values 3,1,2 become
                ' 1,3,2 when i=0, then 1,2,3 when i=1.
                Dim x As JD_MSUBJECT = Me.SubKamoku(i)
                Dim y As JD_MSUBJECT = Me.SubKamoku(j)
                ' 削除フラグが一方のみ立っているとき
                If x.DelFlg = 1 AndAlso y.DelFlg <> 1 Then
                    ' A deleted x ahead of a live y is always swapped, whatever their Sort values.
                    flag = True
                ElseIf x.DelFlg = 1 OrElse y.DelFlg = 1 OrElse x.Sort <= y.Sort Then
                    ' 削除フラグが両方立っていないとき && 交換の必要なし
                    flag = False
                Else
                    ' Reached only when both are live and x.Sort > y.Sort. Equal Sort values are
                    ' left in place.
                    flag = True
                End If

                If flag Then
                    Me.SubKamoku(i) = y
                    Me.SubKamoku(j) = x
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' 補助科目の授業数を主科目に合わせて初期化する
    ''' </summary>
    ''' <remarks>追加された補助科目が授業数のデフォルト値を持たないのでセットする
    ''' <br/>この関数では追加の後の初期化方法を実行する場合のみ実装されていることに気を付ける
    ''' </remarks>
    Public Sub SetSubKamokuDefaultJisuu(ByVal L_JD_JISUU As LIST_JD_JISUU)
        '補助科目がないとき実行しない
        If Me.GetSubKamokuCount = 0 Then Exit Sub
        '科目展開した補助科目を見つける
        Dim flgFindDefaultData As Boolean = False
        ' A live child whose record in the list has a non-empty TeacherId is taken to already have
        ' hours data, and in that case nothing is added.
        For Each d In Me.SubKamoku
            If d.DelFlg = 1 Then Continue For
            ' Records are looked up by the parent's Nen with the child's SubjectSeqNo, and
            ' TeacherId is read from the result directly.
            Dim subJisuu As JD_JISUU = L_JD_JISUU.FindData(Me.Nen, d.SubjectSeqNo)
            If Not String.IsNullOrEmpty(subJisuu.TeacherId) Then
                flgFindDefaultData = True
                Exit For
            End If
        Next
        '科目展開したデータがないとき、デフォルト値があればそれを登録する
        If Not flgFindDefaultData Then
            '登録するデータを見つける
            Dim mainJisuu As JD_JISUU = L_JD_JISUU.FindData(Me.Nen, Me.SubjectSeqNo)
            For Each d In Me.SubKamoku
                If d.DelFlg = 1 Then Continue For
                '■主科目に設定されている授業数と同じデータを登録する
                Dim newJisuu As New JD_JISUU
                newJisuu.TeacherId = mainJisuu.TeacherId
                newJisuu.ClassId = mainJisuu.ClassId
                newJisuu.Nen = mainJisuu.Nen
                newJisuu.Nendo = mainJisuu.Nendo
                newJisuu.JidoId = mainJisuu.JidoId
                newJisuu.SubjectSeqNo = d.SubjectSeqNo
                newJisuu.Default1 = mainJisuu.Default1
                newJisuu.Default2 = mainJisuu.Default2
                newJisuu.Default3 = mainJisuu.Default3
                newJisuu.Tuki1 = mainJisuu.Tuki1
                newJisuu.Tuki2 = mainJisuu.Tuki2
                newJisuu.Tuki3 = mainJisuu.Tuki3
                newJisuu.Tuki4 = mainJisuu.Tuki4
                newJisuu.Tuki5 = mainJisuu.Tuki5
                newJisuu.Tuki6 = mainJisuu.Tuki6
                newJisuu.Tuki7 = mainJisuu.Tuki7
                newJisuu.Tuki8 = mainJisuu.Tuki8
                newJisuu.Tuki9 = mainJisuu.Tuki9
                newJisuu.Tuki10 = mainJisuu.Tuki10
                newJisuu.Tuki11 = mainJisuu.Tuki11
                newJisuu.Tuki12 = mainJisuu.Tuki12
                L_JD_JISUU.SetData(newJisuu)
                ' Exit For ends the loop after the first live child, so only that one child
                ' receives a record per call.
                Exit For
            Next
        End If
    End Sub

    ''' <summary>
    ''' 教科書引継ぎ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub HandoverKyokasho()
        ' blnKyokasho records whether some child with the parent's SubjectCd already has BaseFlg
        ' 1. blnSetUp records that the first child with code 13 has been marked.
        Dim blnKyokasho As Boolean = False      '作文が選択されているか否か
        Dim blnSetUp As Boolean = False         '教科書をセットアップ済み

        '作文が選択されているか調べる（後続の処理で必要なので）
        For Each d In Me.SubKamoku
            '先頭の作文の場合
            If d.SubjectCd = 13 AndAlso blnSetUp = False Then
                ' Only the first child with SubjectCd 13 is marked, and because of the ElseIf it
                ' is not counted toward blnKyokasho. If the parent's code is also 13, the second
                ' loop marks that same child again.
                d.BaseFlg = 1
                blnSetUp = True
            ElseIf Me.SubjectCd = d.SubjectCd AndAlso d.BaseFlg = 1 Then
                blnKyokasho = True
            End If
        Next

        '作文が未選択ならば -> 先頭の一つを教科書として追加する
        If blnKyokasho = False Then
            ' Only the first child with the parent's SubjectCd gets BaseFlg 1, and DelFlg is not
            ' checked. For example, with parent code 5 and children 13,5,13,5 all at BaseFlg 0,
            ' child 0 is marked by the first loop and child 1 by this one.
            For Each d In Me.SubKamoku
                If Me.SubjectCd = d.SubjectCd Then
                    d.BaseFlg = 1
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 文字列を返す
    ''' </summary>
    ''' <returns> ・共通設定＞年度設定にて「教科名」を選択時　→　SubjectNm
    ''' <br/> ・共通設定＞年度設定にて「年名」を選択時　→　学年と科目名をブランク区切りで表示
    ''' </returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        '先生区分が先生の場合
        If clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(clsCst.先生区分.先生) Then
            ' The test compares G_TeacherKbn as text with the ID string of 先生区分.先生. When they
            ' match, only the subject's own name is returned.
            Return Me.SubjectNm
        End If
        ' The name comes from the global SY_KAMOKU list by SubjectCd, not from this instance's
        ' SubjectNm. The result of FindData is used without a check.
        Dim j As SY_KAMOKU = DBGlobal.G_SY.L_SY_KAMOKU.FindData(Me.SubjectCd)
        Return StrConv(Me.SenkaNen.ToString, VbStrConv.Wide) & "年　" & j.SubjectNm
    End Function

    ''' <summary>
    ''' 文字列を返す
    ''' </summary>
    ''' <param name="strDelimiter">文字列を分断する文字列</param>
    ''' <returns>・共通設定＞年度設定にて「教科名」を選択時　→　SubjectNm
    ''' <br/> ・共通設定＞年度設定にて「年名」を選択時　→　学年と科目名をstrDelimierで接続して返す
    ''' </returns>
    ''' <remarks></remarks>
    Public Function ToStringEx(ByVal strDelimiter As String) As String
        '先生区分が先生の場合
        If clsGlobal.G_TeacherKbn.ToString = CS.InputCharTypeExtend.ToID(clsCst.先生区分.先生) Then
            ' Same teacher-kind test as ToString, with the same short result.
            Return Me.SubjectNm
        End If

        Dim j As SY_KAMOKU = DBGlobal.G_SY.L_SY_KAMOKU.FindData(Me.SubjectCd)
        ' Same as ToString, except the caller's strDelimiter replaces the full-width space after
        ' "年".
        Return StrConv(Me.SenkaNen.ToString, VbStrConv.Wide) & "年" & strDelimiter & j.SubjectNm
    End Function
#End Region
End Class
