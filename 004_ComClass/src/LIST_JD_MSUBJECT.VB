Imports ComLib
Imports ComLib.Entity
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports ComDB
Imports ComDB.DBGlobal
Imports TaldeLix

Public Class LIST_JD_MSUBJECT
    Public Property LIST As List(Of JD_MSUBJECT) = Nothing
    Public _DB As DB.clsDB = Nothing
    Private Structure FindStructure
        Public SubjectSeqNo As Integer
        Public SubjectNm As String
        Public SubjectCd As Integer
    End Structure
    Private _FindStructure As New FindStructure
    Public Enum Enum週案種別
        クラス単位
        先生単位
        書き出しデータ読込
        年間指導計画
        全校

        '呼び出し側が使う名前（同じ値）
        クラス = クラス単位
        クラス指定 = クラス単位
        個人週案 = クラス単位
        担任 = クラス単位
        標準 = クラス単位
        個人 = 先生単位
        学年指定 = 先生単位
        専科 = 先生単位
        職員 = 先生単位
        自動 = 先生単位
        全校週案 = 全校
    End Enum
    Public _SyuuanType As Enum週案種別 = Enum週案種別.クラス単位
    Private _TeacherId As String
    Private _Nen As Integer
    Public _ClassId As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        LIST = New List(Of JD_MSUBJECT)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As DB.clsDB, _
                   ByVal prmTeacherId As String,
                   ByVal prmType As Enum週案種別, _
                   ByVal prmNen As Integer, _
                   ByVal prmClassId As String)
        Try
            _DB = prmDB
            _SyuuanType = prmType
            _TeacherId = prmTeacherId
            _Nen = prmNen
            _ClassId = prmClassId
            Call SelectList(prmTeacherId, prmType, prmNen, prmClassId)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 科目リストを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmTeacherId As String, _
                           ByVal prmType As Enum週案種別, _
                           ByVal prmNen As Integer, _
                           ByVal prmClassId As String)
        Try
            LIST = New List(Of JD_MSUBJECT)
            Using DT As DataTable = SelectData(prmTeacherId, prmType, prmNen, prmClassId)
                For Each DR As DataRow In DT.Rows
                    Dim DAT As New JD_MSUBJECT

                    DAT.TeacherId = DR("TeacherId").ToString
                    DAT.Nendo = clsUtil.gfncNullDefInt(DR("Nendo").ToString)
                    DAT.ClassId = DR("ClassId").ToString
                    DAT.SubjectSeqNo = clsUtil.gfncNullDefInt(DR("SubjectSeqNo").ToString)
                    DAT.Nen = clsUtil.gfncNullDefInt(DR("Nen").ToString)
                    DAT.SubjectCd = clsUtil.gfncNullDefInt(DR("SubjectCd").ToString)
                    DAT.SubjectNm = DR("SubjectNm").ToString
                    DAT.PrintSubNm = DR("PrintSubNm").ToString
                    DAT.ChangeFlg = clsUtil.gfncNullDefInt(DR("ChangeFlg").ToString)
                    DAT.Sort = clsUtil.gfncNullDefInt(DR("Sort").ToString)
                    DAT.KeiHyojiFlg = clsUtil.gfncNullDefInt(DR("KeiHyojiFlg").ToString)
                    DAT.KeiKbn = DR("KeiKbn").ToString
                    DAT.SenkaNen = clsUtil.gfncNullDefInt(DR("SenkaNen").ToString)
                    DAT.Kumi = DR("Kumi").ToString
                    DAT.SyosyaFlg = clsUtil.gfncNullDefInt(DR("SyosyaFlg").ToString)
                    DAT.ParentSeqNo = clsUtil.gfncNullDefInt(DR("ParentSeqNo").ToString)
                    DAT.BaseFlg = clsUtil.gfncNullDefInt(DR("BaseFlg").ToString)

                    If _SyuuanType = Enum週案種別.先生単位 Then DAT.Nen = DAT.SenkaNen

                    If _SyuuanType = Enum週案種別.書き出しデータ読込 Then DAT.ClassId = String.Empty

                    If DAT.ParentSeqNo > 0 Then
                        Dim ParentDAT As JD_MSUBJECT
                        ParentDAT = FindParent(DAT)
                        If ParentDAT IsNot Nothing Then
                            ParentDAT.SubKamoku.Add(DAT)
                        End If
                    Else
                        LIST.Add(DAT)
                    End If
                Next
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 科目リストを取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmTeacherId As String, _
                                ByVal prmType As Enum週案種別, _
                                ByVal prmNen As Integer, _
                                ByVal prmClassId As String) As DataTable
        Try
            Dim DT As DataTable = Nothing

            Dim SQL As New System.Text.StringBuilder

            SQL.AppendLine(" SELECT ")
            SQL.AppendLine("      TeacherId ")
            If prmType = Enum週案種別.全校 Then
                SQL.AppendLine("     ,Nendo ")
                SQL.AppendLine("     ,'' AS ClassId ")
            Else
                SQL.AppendLine("     ,Nendo ")
                SQL.AppendLine("     ,ClassId ")
            End If
            SQL.AppendLine("     ,SubjectSeqNo ")
            SQL.AppendLine("     ,Nen ")
            SQL.AppendLine("     ,SubjectCd ")
            SQL.AppendLine("     ,SubjectNm ")
            SQL.AppendLine("     ,PrintSubNm ")
            SQL.AppendLine("     ,CASE ChangeFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE 0 END AS ChangeFlg ")
            SQL.AppendLine("     ,Sort ")
            SQL.AppendLine("     ,BaseFlg ")        ' マスタ上、新規追加された科目が必ず基本の上に表示されてしまう為取得条件に戻す

            If prmType <> Enum週案種別.年間指導計画 Then

                SQL.AppendLine("     ,CASE KeiHyojiFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE 0 END AS KeiHyojiFlg")
                SQL.AppendLine("     ,KeiKbn ")
                SQL.AppendLine("     ,SenkaNen ")
                SQL.AppendLine("     ,Kumi ")

                If _DB.IsExistColumn("M_SUBJECT", "SyosyaFlg") Then
                    SQL.AppendLine("     ,SyosyaFlg")
                Else
                    SQL.AppendLine("     ,0 AS SyosyaFlg")
                End If

                If _DB.IsExistColumn("M_SUBJECT", "ParentSeqNo") Then
                    SQL.AppendLine("     ,ParentSeqNo")
                Else
                    SQL.AppendLine("     ,0 AS ParentSeqNo")
                End If
            Else
                SQL.AppendLine("     ,0 AS KeiHyojiFlg")
                SQL.AppendLine("     ,0 AS SyosyaFlg")
                SQL.AppendLine("     ,0 AS KeiKbn")
                SQL.AppendLine("     ,0 AS SenkaNen")
                SQL.AppendLine("     ,'' AS Kumi")
                SQL.AppendLine("     ,ParentSeqNo")
            End If

            SQL.AppendLine(" FROM ")

            If prmType <> Enum週案種別.年間指導計画 Then
                SQL.AppendLine("     M_SUBJECT ")
            Else
                SQL.AppendLine("     M_NENKANSHIDOU_SUBJECT ")

            End If


            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")

            If (prmType = Enum週案種別.書き出しデータ読込 OrElse prmType = Enum週案種別.年間指導計画) = False Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))

                SQL.AppendLine(" AND ")
                SQL.AppendLine("     Nendo =  " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
                If prmType = Enum週案種別.クラス単位 Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Nen =  " & clsUtil.gfncNullCnvInt(prmNen.ToString))
                    If String.IsNullOrEmpty(prmClassId) = False Then
                        SQL.AppendLine(" AND ")
                        SQL.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
                    End If
                End If

                SQL.AppendLine(" AND ")
                SQL.AppendLine("     SubjectNm <> '' ")

            Else
                If prmType = Enum週案種別.年間指導計画 Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Nendo =  " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
                End If
                If prmNen <> -1 Then
                    SQL.AppendLine(" AND ")
                    SQL.AppendLine("     Nen =  " & clsUtil.gfncNullCnvInt(prmNen.ToString))
                End If
            End If

            If prmType <> Enum週案種別.年間指導計画 Then
                SQL.AppendLine(" ORDER BY ")

                If _DB.IsExistColumn("M_SUBJECT", "ParentSeqNo") Then
                    SQL.AppendLine("      ParentSeqNo ")
                    SQL.AppendLine("     ,Sort ")
                Else
                    SQL.AppendLine("      Sort ")
                End If
            Else
                SQL.AppendLine(" ORDER BY ")
                SQL.AppendLine("      ifnull(ParentSeqNo,0) ")
                SQL.AppendLine("     ,Sort ")
            End If

            DT = _DB.Fill(SQL.ToString)

            Return DT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 科目リストを取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmSubjectCd As Integer, Optional ByVal prmSubjectNm As String = "") As List(Of JD_MSUBJECT)
        Try
            _FindStructure.SubjectSeqNo = -1
            _FindStructure.SubjectNm = prmSubjectNm
            _FindStructure.SubjectCd = prmSubjectCd
            Return LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function FindListByNen(prmNen As Integer) As List(Of JD_MSUBJECT)
        Dim retList As New List(Of JD_MSUBJECT)
        For Each itm As JD_MSUBJECT In LIST
            If _SyuuanType = Enum週案種別.全校 Then
                If itm.Nen <> prmNen Then Continue For
            End If
            retList.Add(itm)
        Next
        Return retList
    End Function

    Public Function FindListBySubjectNen(prmSubjectCd As Integer, prmNen As Integer) As List(Of JD_MSUBJECT)
        Dim retList As New List(Of JD_MSUBJECT)
        For Each itm As JD_MSUBJECT In LIST
            If _SyuuanType = Enum週案種別.全校 Then
                If itm.Nen <> prmNen Then Continue For
            End If
            If itm.SubjectCd = prmSubjectCd Then
                retList.Add(itm)
            End If
        Next
        Return retList
    End Function

    Public Function FindDataBySubjectNen(prmSubjectCd As Integer, prmNen As Integer) As JD_MSUBJECT
        For Each itm As JD_MSUBJECT In LIST
            If itm.GetSubKamokuCount = 0 Then
                If itm.SubjectCd = prmSubjectCd AndAlso itm.Nen = prmNen Then
                    Return itm
                End If
            Else
                For Each SUB_ITM As JD_MSUBJECT In itm.SubKamoku
                    If SUB_ITM.SubjectCd = prmSubjectCd AndAlso SUB_ITM.Nen = prmNen Then
                        Return SUB_ITM
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 科目を取得
    ''' </summary>
    ''' <param name="prmSubjectSeqNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmSubjectSeqNo As Integer) As JD_MSUBJECT
        Try
            For Each DAT As JD_MSUBJECT In LIST
                If DAT.DelFlg <> 1 Then
                    If DAT.SubjectSeqNo = prmSubjectSeqNo Then
                        Return DAT
                    End If
                    For Each subDAT As JD_MSUBJECT In DAT.SubKamoku
                        If subDAT.SubjectSeqNo = prmSubjectSeqNo Then
                            Return subDAT
                        End If
                    Next
                End If
            Next
            Return New JD_MSUBJECT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 科目を取得
    ''' </summary>
    ''' <param name="prmSubjectSeqNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindDataEx(prmNen As Integer, prmSubjectSeqNo As Integer) As JD_MSUBJECT
        Try
            For Each DAT As JD_MSUBJECT In LIST
                If _SyuuanType = Enum週案種別.全校 Then
                    If DAT.Nen <> prmNen AndAlso prmNen <> -1 Then
                        Continue For
                    End If
                End If
                If DAT.DelFlg <> 1 Then
                    Dim intSubjectSeqNo As Integer = clsUtil.科目連番変換(DAT.SubjectCd, DAT.SubjectSeqNo, DAT.BaseFlg)
                    If intSubjectSeqNo = prmSubjectSeqNo Then
                        Return DAT
                    End If
                    For Each subDAT As JD_MSUBJECT In DAT.SubKamoku
                        intSubjectSeqNo = clsUtil.科目連番変換(subDAT.SubjectCd, subDAT.SubjectSeqNo, subDAT.BaseFlg)
                        If intSubjectSeqNo = prmSubjectSeqNo Then
                            Return subDAT
                        End If
                    Next
                End If
            Next
            Return New JD_MSUBJECT
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function FindDataEx(prmNen As Integer, strSubjectNm As String, prmSubjectCd As Integer) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.Nen = prmNen AndAlso DAT.SubjectNm = strSubjectNm AndAlso DAT.SubjectCd = prmSubjectCd Then
                Return DAT
            End If
            For Each subDAT As JD_MSUBJECT In DAT.SubKamoku
                If subDAT.Nen = prmNen AndAlso subDAT.SubjectNm = strSubjectNm AndAlso subDAT.SubjectCd = prmSubjectCd Then
                    Return subDAT
                End If
            Next
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' 科目を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData2(ByVal prmSubjectNm As String) As JD_MSUBJECT
        Try
            For Each DAT As JD_MSUBJECT In LIST
                If DAT.SubKamoku.Count = 0 Then
                    If DAT.SubjectNm = prmSubjectNm Then
                        Return DAT
                    End If
                Else
                    Dim pData As JD_MSUBJECT = FindData2(DAT, prmSubjectNm)
                    If pData IsNot Nothing Then
                        For Each SYSBJ_DAT As SY_SUBJECT In G_SY.L_SY_SUBJECT.LIST
                            If SYSBJ_DAT.SubjectNm = pData.SubjectNm Then
                                pData.SubjectCd = SYSBJ_DAT.SubjectCd
                                Exit For
                            End If
                        Next
                        Return pData
                    End If
                End If
            Next
            Return New JD_MSUBJECT
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 科目をを取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData2(ByVal prmDAT As JD_MSUBJECT, _
                              ByVal prmSubjectNm As String) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In prmDAT.SubKamoku
            If DAT.SubjectNm = prmSubjectNm Then
                Return DAT
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 検索条件をもとに検索するか判断する。
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_MSUBJECT) As Boolean
        Try
            If ((x.SubjectSeqNo = _FindStructure.SubjectSeqNo OrElse _FindStructure.SubjectSeqNo = -1) AndAlso _
                (x.SubjectNm = _FindStructure.SubjectNm OrElse _FindStructure.SubjectNm = String.Empty) AndAlso _
                 (x.SubjectCd = _FindStructure.SubjectCd OrElse _FindStructure.SubjectCd = -1)) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw
        End Try
    End Function

    Public Function Pickup(ByVal intNen As Integer, ByVal intSubjectSeqNo As Integer) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.Nen = intNen AndAlso DAT.SubjectSeqNo = intSubjectSeqNo Then Return DAT
            Else
                For Each SUB_DAT As JD_MSUBJECT In DAT.SubKamoku
                    If SUB_DAT.Nen = intNen AndAlso SUB_DAT.SubjectSeqNo = intSubjectSeqNo Then Return SUB_DAT
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Function Pickup(ByVal intSubjectSeqNo As Integer) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.SubjectSeqNo = intSubjectSeqNo Then Return DAT
            Else
                For Each SUB_DAT As JD_MSUBJECT In DAT.SubKamoku
                    If SUB_DAT.SubjectSeqNo = intSubjectSeqNo Then Return SUB_DAT
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Function Pickup(ByVal intSubjectCd As Integer, ByVal strSubjectNm As String) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.SubjectCd = intSubjectCd AndAlso DAT.SubjectNm = strSubjectNm Then Return DAT
            Else
                For Each SUB_DAT As JD_MSUBJECT In DAT.SubKamoku
                    If SUB_DAT.SubjectCd = intSubjectCd AndAlso SUB_DAT.SubjectNm = strSubjectNm Then Return SUB_DAT
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Function PickupEx(ByVal intNen As Integer, ByVal intSubjectCd As Integer, ByVal strSubjectNm As String) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.Nen <> intNen Then
                Continue For
            End If
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.SubjectCd = intSubjectCd AndAlso DAT.SubjectNm = strSubjectNm AndAlso (DAT.SubjectCd = 99 OrElse DAT.BaseFlg <> 1) Then
                    Return DAT
                End If
            Else
                For Each SUB_DAT As JD_MSUBJECT In DAT.SubKamoku
                    If SUB_DAT.SubjectCd = intSubjectCd AndAlso SUB_DAT.SubjectNm = strSubjectNm AndAlso (SUB_DAT.SubjectCd = 99 OrElse SUB_DAT.BaseFlg <> 1) Then
                        Return SUB_DAT
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Function PickupEx(ByVal intSubjectCd As Integer, ByVal strSubjectNm As String) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.SubjectCd = intSubjectCd AndAlso DAT.SubjectNm = strSubjectNm AndAlso DAT.BaseFlg <> 1 Then
                    Return DAT
                End If
            Else
                For Each SUB_DAT As JD_MSUBJECT In DAT.SubKamoku
                    If SUB_DAT.SubjectCd = intSubjectCd AndAlso SUB_DAT.SubjectNm = strSubjectNm AndAlso SUB_DAT.BaseFlg <> 1 Then
                        Return SUB_DAT
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Function Pickup(KMK As JD_MSUBJECT) As JD_MSUBJECT
        If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.共通) OrElse _
           G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.通常) Then
            If KMK.SubjectCd <> 99 AndAlso KMK.BaseFlg = 1 Then
                Dim intSubjectSeq As Integer = clsUtil.科目連番変換(KMK.SubjectCd, KMK.SubjectSeqNo, KMK.BaseFlg)
                Dim JD_MSJ As JD_MSUBJECT = FindDataEx(KMK.Nen, intSubjectSeq)
                If JD_MSJ.SubjectSeqNo <> -1 Then Return JD_MSJ
            Else
                Return PickupEx(KMK.Nen, KMK.SubjectCd, KMK.SubjectNm)
            End If
        Else
            Dim intSubjectSeq As Integer = clsUtil.科目連番変換(KMK.SubjectCd, KMK.SubjectSeqNo, 1)
            Dim JD_MSJ As JD_MSUBJECT = FindDataEx(KMK.Nen, intSubjectSeq)
            If JD_MSJ.SubjectSeqNo <> -1 Then Return JD_MSJ
        End If
        Return Nothing
    End Function

    Public Function PickupSenka(ByVal intNen As Integer, ByVal intSubjectCd As Integer, ByVal blnZenko As Boolean) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.Nen = intNen AndAlso DAT.SubjectCd = intSubjectCd Then
                    If blnZenko = True AndAlso DAT.BaseFlg = 0 Then Continue For
                    Return DAT
                End If
            Else
                For Each SUB_DAT As JD_MSUBJECT In DAT.SubKamoku
                    If SUB_DAT.Nen = intNen AndAlso SUB_DAT.SubjectCd = intSubjectCd Then
                        If blnZenko = True AndAlso SUB_DAT.BaseFlg = 0 Then Continue For
                        Return SUB_DAT
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function

    Public Function GetTableName() As String
        Return "M_SUBJECT"
    End Function

    Public Function GetWhere() As String
        Dim SB As New StringBuilderEx
        SB.AppendLine("    0 = 0")
        SB.AppendLine(" AND ")
        SB.AppendLine("     TeacherId = " & clsUtil.gfncNullCnvStr(_TeacherId))
        SB.AppendLine(" AND ")
        SB.AppendLine("     Nendo =  " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))
        If _SyuuanType = Enum週案種別.クラス単位 Then
            SB.AppendLine(" AND ")
            SB.AppendLine("     Nen =  " & clsUtil.gfncNullCnvInt(_Nen.ToString))
            SB.AppendLine(" AND ")
            SB.AppendLine("     ClassId = " & clsUtil.gfncNullCnvStr(_ClassId))
        End If
        Return SB.ToString
    End Function

    Public Function UseSubject(prmSubjectCd As Integer) As Boolean
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount > 0 Then
                For Each DATX As JD_MSUBJECT In DAT.SubKamoku
                    If DATX.SubjectCd = prmSubjectCd Then
                        Return True
                    End If
                Next
            Else
                If DAT.SubjectCd = prmSubjectCd Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    Public Function FindDataParent(prmLIST As LIST_JD_MSUBJECT, prmSRC As JD_MSUBJECT) As JD_MSUBJECT
        For Each itm As JD_MSUBJECT In prmLIST.LIST
            If itm.GetSubKamokuCount > 0 Then Continue For 'SubKamokuがある場合そのオブジェクトは本当報とする
            If itm.MatchFlag = True Then Continue For '一つの集約科目は一度だけマッチする
            If prmSRC.SubjectCd <> 99 Then
                If itm.SubjectCd = prmSRC.SubjectCd Then
                    ' 科目連番の取得
                End If
            End If
        Next
        Return Nothing
    End Function

    Private Sub SetSameSubject(prmCL As CL, DAT As JD_MSUBJECT)
        Dim CNT As Integer = 0
        For Each Ditm As JD_MSUBJECT In DAT.SubKamoku
            If Ditm.MatchFlag = True AndAlso Ditm.SubjectCd = DAT.SubjectCd Then CNT = CNT + 1
        Next
        If CNT = 0 Then
            DAT.SetSubKamokuDefaultJisuu(prmCL.L_JD_JISUU)
        End If
    End Sub

    Public Function FindSameSubjectCdAndName(prmSRC As JD_MSUBJECT) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In FindListByNen(prmSRC.Nen)
            For Each DITM As JD_MSUBJECT In DAT.SubKamoku
                If DITM.SubjectCd = prmSRC.SubjectCd AndAlso DITM.SubjectNm = prmSRC.SubjectNm Then Return DITM
            Next
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.SubjectCd = prmSRC.SubjectCd AndAlso DAT.SubjectNm = prmSRC.SubjectNm Then Return DAT
            End If
            If DAT.SubjectCd = prmSRC.SubjectCd AndAlso DAT.SubjectNm = prmSRC.SubjectNm Then Return DAT.SubKamoku(0)
        Next
        Return Nothing
    End Function


    Public Function FindSameSubjectCdAndNameParent(prmSRC As JD_MSUBJECT) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In FindListByNen(prmSRC.Nen)
            If DAT.SubjectCd <> 99 Then
                If DAT.SubjectCd = prmSRC.SubjectCd Then Return DAT
            Else
                If DAT.SubjectCd = prmSRC.SubjectCd AndAlso DAT.SubjectNm = prmSRC.SubjectNm Then Return DAT
            End If
        Next
        Return Nothing
    End Function

    Public Function DeletedKamoku(prmORG As LIST_JD_MSUBJECT, prmNen As Integer) As List(Of Integer)
        Dim retLIST As New List(Of Integer)

        For Each itm As JD_MSUBJECT In prmORG.FindListByNen(prmNen)
            'マスタから消えている場合
            Dim MKM As JD_MSUBJECT = FindSameSubjectCdAndName(itm)
            If MKM IsNot Nothing Then
                If MKM.GetSubKamokuCount > 0 Then
                    retLIST.Add(itm.SubjectSeqNo)
                End If
            Else
                retLIST.Add(itm.SubjectSeqNo)
            End If
        Next

        Return retLIST
    End Function

    Public Function FindParent(prmDAT As JD_MSUBJECT) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If String.IsNullOrEmpty(prmDAT.ClassId) = False AndAlso DAT.ClassId <> prmDAT.ClassId Then Continue For
            If DAT.Nen = prmDAT.Nen AndAlso DAT.SubjectSeqNo = prmDAT.ParentSeqNo Then
                Return DAT
            End If
        Next
        Return Nothing
    End Function

    Public Sub Reload()
        Call SelectList(_TeacherId, _SyuuanType, _Nen, _ClassId)
    End Sub

    Public Sub SetData(prmDAT As JD_MSUBJECT)
        _FindStructure.SubjectSeqNo = prmDAT.SubjectSeqNo
        _FindStructure.SubjectNm = String.Empty
        _FindStructure.SubjectCd = -1
        Dim dat As List(Of JD_MSUBJECT) = LIST.FindAll(AddressOf Find)
        If dat.Count = 0 Then
            LIST.Add(prmDAT)
        Else
            LIST(LIST.IndexOf(dat(0))) = prmDAT
        End If
    End Sub

    Public Sub Remove(prmDAT As JD_MSUBJECT)
        Try
            LIST.Remove(prmDAT)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub SortList()

        For intRow1 As Integer = 0 To LIST.Count - 1
            For intRow2 As Integer = intRow1 + 1 To LIST.Count - 1

                Dim DAT1 As JD_MSUBJECT = LIST.Item(intRow1)
                Dim DAT2 As JD_MSUBJECT = LIST.Item(intRow2)

                If DAT1.DelFlg = 1 AndAlso DAT2.DelFlg <> 1 Then
                    LIST(intRow1) = DAT2
                    LIST(intRow2) = DAT1
                ElseIf DAT1.DelFlg <> 1 AndAlso DAT2.DelFlg <> 1 AndAlso DAT1.Sort > DAT2.Sort Then
                    LIST(intRow1) = DAT2
                    LIST(intRow2) = DAT1
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' 初期表示時の科目を設定する
    ''' </summary>
    ''' <param name="prmTC"></param>
    ''' <remarks></remarks>
    Public Sub DefaultSetting(ByVal prmTC As ComTeacher.TC)
        If _SyuuanType = Enum週案種別.全校 Then
            For intNen As Integer = 1 To 6
                DefaultSettingEx("ZENKO", intNen, String.Empty)
            Next
        Else

        End If
    End Sub

    Public Sub DefaultSettingEx(ByVal prmTeacherId As String, ByVal prmNen As Integer, ByVal prmClassId As String)
        '*******************************************************************************
        '　機能：　初期表示時の科目を設定する
        '*******************************************************************************

        For Each SY_DAT As SY_DEFAULT_SUBJECT In G_SY.L_SY_DEFAULT_SUBJECT.LIST
            If SY_DAT.Nen <> prmNen Then Continue For
            Dim DAT As New JD_MSUBJECT
            DAT.TeacherId = prmTeacherId
            DAT.Nendo = G_Nendo
            DAT.ClassId = prmClassId
            DAT.SubjectSeqNo = SY_DAT.SubjectSeqNo
            DAT.Nen = prmNen
            DAT.SubjectCd = SY_DAT.SubjectCd
            DAT.SubjectNm = SY_DAT.SubjectNm
            DAT.PrintSubNm = SY_DAT.PrintSubNm
            DAT.ChangeFlg = SY_DAT.ChangeFlg
            DAT.Sort = SY_DAT.Sort
            DAT.KeiHyojiFlg = SY_DAT.KeiHyojiFlg
            DAT.KeiKbn = String.Empty
            DAT.SenkaNen = prmNen
            DAT.SyosyaFlg = 0
            DAT.ParentSeqNo = SY_DAT.ParentSeqNo
            If DAT.SubjectCd <> 99 Then
                DAT.BaseFlg = 1
            Else
                DAT.BaseFlg = 0
            End If

            If DAT.ParentSeqNo > 0 Then
                '親データがある場合
                Dim ParentDAT As JD_MSUBJECT
                ParentDAT = FindParent(DAT)
                If ParentDAT IsNot Nothing Then
                    ParentDAT.SubKamoku.Add(DAT)
                    ParentDAT.BaseFlg = 0
                End If
            Else
                LIST.Add(DAT)
            End If
        Next
    End Sub

    Public Shared Function DefaultSettingGakutan(ByVal DB As DB.clsDB, _
                                                 ByVal prmTeacherId As String, _
                                                 ByVal prmNen As Integer, _
                                                 ByVal prmClassId As String) As LIST_JD_MSUBJECT
        '*******************************************************************************
        '　機能：　初期表示時の科目を設定する
        '*******************************************************************************
        Dim SQL As New StringBuilderEx

        With SQL
            .AppendLine("DELETE FROM M_SUBJECT")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", G_TeacherId)
            .AppendLine("AND Nen = {0}", prmNen)
            .AppendLine("AND ClassId = {0}", prmClassId)
        End With

        DB.Execute(SQL.ToString)
        Dim LJM As New LIST_JD_MSUBJECT
        For Each SY_DAT As SY_DEFAULT_SUBJECT In G_SY.L_SY_DEFAULT_SUBJECT.LIST
            If SY_DAT.Nen <> prmNen Then Continue For
            Dim DAT As New JD_MSUBJECT
            DAT.TeacherId = prmTeacherId
            DAT.Nendo = G_Nendo
            DAT.ClassId = prmClassId
            DAT.SubjectSeqNo = SY_DAT.SubjectSeqNo
            DAT.Nen = prmNen
            DAT.SubjectCd = SY_DAT.SubjectCd
            DAT.SubjectNm = SY_DAT.SubjectNm
            DAT.PrintSubNm = SY_DAT.PrintSubNm
            DAT.ChangeFlg = SY_DAT.ChangeFlg
            DAT.Sort = SY_DAT.Sort
            DAT.KeiHyojiFlg = SY_DAT.KeiHyojiFlg
            DAT.KeiKbn = String.Empty
            DAT.SenkaNen = prmNen
            DAT.SyosyaFlg = 0
            DAT.ParentSeqNo = SY_DAT.ParentSeqNo
            If DAT.SubjectCd <> 99 Then
                DAT.BaseFlg = 1
            Else
                DAT.BaseFlg = 0
            End If

            If DAT.ParentSeqNo > 0 Then
                '親データがある場合
                Dim ParentDAT As JD_MSUBJECT
                ParentDAT = LJM.FindParent(DAT)
                If ParentDAT IsNot Nothing Then
                    ParentDAT.SubKamoku.Add(DAT)
                    ParentDAT.BaseFlg = 0
                End If
            Else
                LJM.LIST.Add(DAT)
            End If
        Next
        For Each DAT As JD_MSUBJECT In LJM.LIST
            Dim SQ As New ComLib.SqlSupporter
            SQ.AddEx(DAT, "SyosyaFlg", "SubKamoku", "DelFlg", "MatchFlag", "SaveFlag", "Row", "JD_JISUU", "OldSubjectSeqNo")
            DB.Execute(SQ.InsertSql("M_SUBJECT"))

            For Each SubDAT As JD_MSUBJECT In DAT.SubKamoku
                Dim SSQ As New ComLib.SqlSupporter
                SSQ.AddEx(SubDAT, "SyosyaFlg", "SubKamoku", "DelFlg", "MatchFlag", "SaveFlag", "Row", "JD_JISUU", "OldSubjectSeqNo")
                DB.Execute(SSQ.InsertSql("M_SUBJECT"))
            Next
        Next

        Return LJM

    End Function
    Public Shared Function DefaultSettingSenka(ByVal DB As DB.clsDB, _
                                               ByVal prmTC As ComTeacher.TC, _
                                               ByVal prmTeacherId As String) As LIST_JD_MSUBJECT

        '*******************************************************************************
        '　機能：　前年度データより科目の作成
        '*******************************************************************************
        Dim SQL As New StringBuilderEx
        With SQL
            .AppendLine("DELETE FROM M_SUBJECT")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", G_TeacherId)
        End With

        DB.Execute(SQL.ToString)
        Dim LJM As New LIST_JD_MSUBJECT
        Dim intSeqNo As Integer = 1
        Dim cSaveData As New List(Of String)

        For Each intSenkaSubject As Integer In prmTC.L_TC_SENKA.TantoSubject(-1)

            For intNen As Integer = 1 To 6
                Dim SENKA_LIST As List(Of ComTeacher.TC_SENKA) = prmTC.L_TC_SENKA.FindList(intNen, intSenkaSubject)
                If SENKA_LIST.Count = 0 Then Continue For

                Dim CLASS_DAT As List(Of ComTeacher.TC_CLASS) = prmTC.L_TC_CLASS.FindList(CInt(InputCharTypeExtend.ToID(clsCst.先生区分.専科)), CInt(InputCharTypeExtend.ToID(clsCst.クラス区分.ホームルーム)), intNen)
                For Each total_DAT As ComTeacher.TC_SENKA In SENKA_LIST

                    Dim SBJ As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(total_DAT.SubjectCd)


                    For Each itm As ComTeacher.TC_CLASS In CLASS_DAT
                        Dim KEY As String = intSenkaSubject.ToString & "_" & intNen.ToString & "_" & itm.Kumi
                        cSaveData.Add(KEY)
                        Dim DAT As JD_MSUBJECT = CreateSenkaKamoku(DB, itm, SBJ, prmTeacherId, intNen, intSeqNo)
                        LJM.LIST.Add(DAT)
                        intSeqNo = intSeqNo + 1
                        If intSeqNo > 40 Then Return LJM
                    Next
                    If total_DAT.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                        SBJ = G_SY.L_SY_SUBJECT.FindData(13)
                        For Each itm As ComTeacher.TC_CLASS In CLASS_DAT
                            Dim DAT As JD_MSUBJECT = CreateSenkaKamoku(DB, itm, SBJ, prmTeacherId, intNen, intSeqNo)
                            LJM.LIST.Add(DAT)
                            intSeqNo = intSeqNo + 1
                            If intSeqNo > 40 Then Return LJM
                        Next
                    End If
                Next
                CLASS_DAT = prmTC.L_TC_CLASS.FindList(CInt(InputCharTypeExtend.ToID(clsCst.先生区分.専科)), CInt(InputCharTypeExtend.ToID(clsCst.クラス区分.選択授業)), intNen)

                For Each total_DAT As ComTeacher.TC_SENKA In SENKA_LIST
                    Dim SBJ As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(total_DAT.SubjectCd)
                    For Each itm As ComTeacher.TC_CLASS In CLASS_DAT
                        If itm.SubjectCd <> intSenkaSubject Then Continue For
                        Dim KEY As String = intSenkaSubject.ToString & "_" & intNen.ToString & "_" & itm.Kumi
                        If cSaveData.Contains(KEY) = False Then
                            cSaveData.Add(KEY)
                            Dim DAT As JD_MSUBJECT = CreateSenkaKamoku(DB, itm, SBJ, prmTeacherId, intNen, intSeqNo)
                            LJM.LIST.Add(DAT)
                            intSeqNo = intSeqNo + 1
                            If intSeqNo > 40 Then Return LJM
                        End If
                    Next
                    If total_DAT.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                        SBJ = G_SY.L_SY_SUBJECT.FindData(13)
                        For Each itm As ComTeacher.TC_CLASS In CLASS_DAT
                            If itm.SubjectCd <> intSenkaSubject Then Continue For
                            Dim KEY As String = intSenkaSubject.ToString & "_" & intNen.ToString & "_" & itm.Kumi
                            If cSaveData.Contains(KEY) = False Then
                                cSaveData.Add(KEY)
                                Dim DAT As JD_MSUBJECT = CreateSenkaKamoku(DB, itm, SBJ, prmTeacherId, intNen, intSeqNo)
                                LJM.LIST.Add(DAT)
                                intSeqNo = intSeqNo + 1
                                If intSeqNo > 40 Then Return LJM
                            End If
                        Next
                    End If
                Next

            Next
        Next

        Return LJM
    End Function

    Public Shared Function DefaultSettingSenka(ByVal DB As DB.clsDB, _
                                               ByVal prmTC As ComTeacher.TC, _
                                               ByVal prmTeacherId As String, _
                                               JUN As LIST_JD_SYUUAN_JUNKYO) As LIST_JD_MSUBJECT

        '*******************************************************************************
        '　機能：　前年度データより科目の作成
        '*******************************************************************************
        Dim SQL As New StringBuilderEx
        With SQL
            .AppendLine("SELECT")
            .AppendLine("    MAX(SubjectSeqNo)")
            .AppendLine("FROM")
            .AppendLine("    M_SUBJECT")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", G_TeacherId)
        End With
        Dim intSeqNo As Integer = DB.SelectCount(SQL.ToString) + 1

        Dim LJM As New LIST_JD_MSUBJECT
        Dim cSaveData As New List(Of String)
        For Each JUN_DAT As JD_SYUUAN_JUNKYO In JUN
            Dim SENKA_LIST As List(Of ComTeacher.TC_SENKA) = prmTC.L_TC_SENKA.FindList(JUN_DAT.Nen, JUN_DAT.SubjectCd)
            If SENKA_LIST.Count = 0 Then Continue For

            Dim CLASS_DAT As List(Of ComTeacher.TC_CLASS) = prmTC.L_TC_CLASS.FindList(CInt(InputCharTypeExtend.ToID(clsCst.先生区分.専科)), CInt(InputCharTypeExtend.ToID(clsCst.クラス区分.ホームルーム)), JUN_DAT.Nen)
            For Each total_DAT As ComTeacher.TC_SENKA In SENKA_LIST

                Dim SBJ As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(total_DAT.SubjectCd)


                For Each itm As ComTeacher.TC_CLASS In CLASS_DAT
                    Dim KEY As String = JUN_DAT.SubjectCd.ToString & "_" & JUN_DAT.Nen.ToString & "_" & itm.Kumi
                    cSaveData.Add(KEY)
                    Dim DAT As JD_MSUBJECT = CreateSenkaKamoku(DB, itm, SBJ, prmTeacherId, JUN_DAT.Nen, intSeqNo)
                    LJM.LIST.Add(DAT)
                    intSeqNo = intSeqNo + 1
                    If intSeqNo > 40 Then Return LJM
                Next
            Next

            CLASS_DAT = prmTC.L_TC_CLASS.FindList(CInt(InputCharTypeExtend.ToID(clsCst.先生区分.専科)), CInt(InputCharTypeExtend.ToID(clsCst.クラス区分.選択授業)), JUN_DAT.Nen)
            For Each total_DAT As ComTeacher.TC_SENKA In SENKA_LIST
                Dim SBJ As SY_SUBJECT = G_SY.L_SY_SUBJECT.FindData(total_DAT.SubjectCd)
                For Each itm As ComTeacher.TC_CLASS In CLASS_DAT
                    Dim KEY As String = JUN_DAT.SubjectCd.ToString & "_" & JUN_DAT.Nen.ToString & "_" & itm.Kumi
                    If cSaveData.Contains(KEY) = False Then
                        cSaveData.Add(KEY)
                        Dim DAT As JD_MSUBJECT = CreateSenkaKamoku(DB, itm, SBJ, prmTeacherId, JUN_DAT.Nen, intSeqNo)
                        LJM.LIST.Add(DAT)
                        intSeqNo = intSeqNo + 1
                        If intSeqNo > 40 Then Return LJM
                    End If
                Next
            Next

        Next

        Return LJM
    End Function

    Private Shared Function CreateSenkaKamoku(ByVal DB As DB.clsDB, ByVal DAT As ComTeacher.TC_CLASS, SBJ As SY_SUBJECT, ByVal prmTeacherId As String, ByVal intNen As Integer, ByVal intSort As Integer) As JD_MSUBJECT

        Dim itmDAT As New JD_MSUBJECT
        itmDAT.TeacherId = prmTeacherId
        itmDAT.Nendo = G_Nendo
        itmDAT.ClassId = " "
        itmDAT.SubjectSeqNo = intSort
        itmDAT.Nen = intNen
        itmDAT.SubjectCd = SBJ.SubjectCd
        If SBJ.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.英語会話) AndAlso intNen < 5 Then
            itmDAT.SubjectCd = 14
        End If
        If DAT.Kumi.Length > 2 Then
            itmDAT.SubjectNm = intNen.ToString & "-" & DAT.Kumi.Substring(0, 2) & SBJ.SubjectNm.Substring(0, 1)
        Else
            itmDAT.SubjectNm = intNen.ToString & "-" & DAT.Kumi & SBJ.SubjectNm.Substring(0, 1)
        End If
        itmDAT.PrintSubNm = itmDAT.SubjectNm
        itmDAT.ChangeFlg = 0
        itmDAT.Sort = intSort
        itmDAT.KeiHyojiFlg = 0
        itmDAT.KeiKbn = String.Empty
        itmDAT.SenkaNen = intNen
        itmDAT.Kumi = DAT.Kumi
        itmDAT.SyosyaFlg = 0
        itmDAT.ParentSeqNo = 0

        Dim SQL As New SqlSupporter
        SQL.AddEx(itmDAT, "SyosyaFlg", "SubKamoku", "DelFlg", "MatchFlag", "SaveFlag", "Row", "JD_JISUU", "OldSubjectSeqNo")
        DB.Execute(SQL.InsertSql("M_SUBJECT"))

        Return itmDAT

    End Function

    ''' <summary>
    ''' DBから全校の科目リストを設定する。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DefaultSetting(ByVal prmTeacherId As String, ByVal prmNen As Integer)
        '*******************************************************************************
        '　機能：　初期表示時の科目を設定する
        '*******************************************************************************
        Dim SQL As New StringBuilderEx
        Dim DT As DataTable = Nothing

        Try

            SQL.AppendLine(" SELECT DISTINCT")
            SQL.AppendLine("       TeacherId")
            SQL.AppendLine("      ,Nendo")

            If _SyuuanType = Enum週案種別.先生単位 OrElse _SyuuanType = Enum週案種別.全校 Then
                SQL.AppendLine("   ,{0} AS ClassId", " ")
            Else
                SQL.AppendLine("   ,{0} AS ClassId", G_ClassId)
            End If

            SQL.AppendLine("      ,Nen")
            SQL.AppendLine("      ,SubjectCd")
            SQL.AppendLine("      ,SubjectNm")
            SQL.AppendLine("      ,PrintSubNm")
            SQL.AppendLine("      ,ChangeFlg")
            SQL.AppendLine("      ,Sort")
            SQL.AppendLine("      ,KeiHyojiFlg")
            SQL.AppendLine("      ,SenkaNen")
            SQL.AppendLine("      ,SenkaSort")

            SQL.AppendLine(" FROM ")
            SQL.AppendLine("     (")

            SQL.AppendLine("         SELECT ")
            SQL.AppendLine("              {0} AS TeacherId", prmTeacherId)
            SQL.AppendLine("             ,Nendo")

            If _SyuuanType = Enum週案種別.先生単位 Then
                SQL.AppendLine("             ,0 AS Nen")
            Else
                SQL.AppendLine("             ,Nen")
            End If

            SQL.AppendLine("             ,SubjectCd")
            SQL.AppendLine("             ,SubjectNm")
            SQL.AppendLine("             ,PrintSubNm")
            SQL.AppendLine("             ,CASE ChangeFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE 0 END AS ChangeFlg ")
            SQL.AppendLine("             ,Sort")
            SQL.AppendLine("             ,CASE KeiHyojiFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE 0 END AS KeiHyojiFlg")

            If _SyuuanType = Enum週案種別.先生単位 Then
                SQL.AppendLine("             ,0 AS SenkaNen")
            Else
                SQL.AppendLine("             ,Nen AS SenkaNen")
            End If

            SQL.AppendLine("             ,'' AS SenkaSort")
            SQL.AppendLine("         FROM    ")
            SQL.AppendLine("             S_DEFAULT_SUBJECT")

            SQL.AppendLine("         WHERE ")
            SQL.AppendLine("             0 = 0 ")

            SQL.AppendLine("         AND ")

            SQL.AppendLine("             Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))

            If _SyuuanType = Enum週案種別.先生単位 Then
                SQL.AppendLine("         AND ")
                SQL.AppendLine("             Nen = 0")
            Else
                SQL.AppendLine("         AND ")
                SQL.AppendLine("             Nen = {0}", prmNen)
            End If

            '●==========================================================================================●
            '① 先生単位の週案簿においては、選択科目を先任で設定されている科目から取得する。
            '選択科目 = 先任科目マスタの科目コードをもとに存在する科目コードより該当するクラスを取得する。
            '●==========================================================================================●
            If _SyuuanType = Enum週案種別.先生単位 Then
                SQL.AppendLine("     UNION ALL")
                SQL.AppendLine("     SELECT ")
                SQL.AppendLine("         A.TeacherId")
                SQL.AppendLine("         ,A.Nendo")
                SQL.AppendLine("         ,0 AS Nen")
                SQL.AppendLine("         ,A.SubjectCd")

                If _DB.IsCE Then
                    SQL.AppendLine("         ,SUBSTRING(CONVERT(NVARCHAR,B.Nen) +  N'-' + CONVERT(NVARCHAR,B.Kumi),1,4) + SUBSTRING(C.SubjectNm,1,1) AS SubjectNm ")
                    SQL.AppendLine("         ,SUBSTRING(CONVERT(NVARCHAR,B.Nen) +  N'-' + CONVERT(NVARCHAR,B.Kumi),1,4) + SUBSTRING(C.SubjectNm,1,1) AS PrintSubNm ")
                Else
                    SQL.AppendLine("         ,SUBSTR(CAST(B.Nen as String) ||  '-' || B.Kumi,1,4) || SUBSTR(C.SubjectNm,1,1) AS SubjectNm ")
                    SQL.AppendLine("         ,SUBSTR(CAST(B.Nen as String) ||  '-' || B.Kumi,1,4) || SUBSTR(C.SubjectNm,1,1) AS PrintSubNm ")
                End If

                SQL.AppendLine("         ,0  AS ChangeFlg")
                SQL.AppendLine("         ,0  AS Sort")
                SQL.AppendLine("         ,0  AS KeiHyojiFlg")
                SQL.AppendLine("         ,A.Nen AS SenkaNen")
                SQL.AppendLine("         ,B.Kumi AS SenkaSort")

                SQL.AppendLine("     FROM    ")
                SQL.AppendLine("         M_SENKA_TANTO A")

                SQL.AppendLine("     INNER JOIN ")
                SQL.AppendLine("         M_CLASS B")

                SQL.AppendLine("     ON ")
                SQL.AppendLine("         A.TeacherId = B.TeacherId")
                SQL.AppendLine("     AND ")
                SQL.AppendLine("         A.Nendo = B.Nendo")
                SQL.AppendLine("     AND ")
                SQL.AppendLine("         A.Nen = B.Nen")

                SQL.AppendLine("     INNER JOIN ")
                SQL.AppendLine("         S_SUBJECT C")
                SQL.AppendLine("     ON")
                SQL.AppendLine("         A.SubjectCd = C.SubjectCd")

                'WHERE
                SQL.AppendLine("     WHERE ")
                SQL.AppendLine("         0 = 0 ")

                SQL.AppendLine("     AND ")
                SQL.AppendLine("         A.TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
                SQL.AppendLine("     AND ")
                SQL.AppendLine("         A.Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))

                'クラス区分がホームルームのクラスのみの科目を表示
                SQL.AppendLine("     AND ")
                SQL.AppendLine("         B.ClassKbn = 1")

                '●==========================================================================================●
                '② 先生単位の週案簿においては、先生クラスマスタに存在する科目も選択科目に表示する。
                '●==========================================================================================●
                SQL.AppendLine("     UNION ALL")
                '先任科目にないB

                SQL.AppendLine("     SELECT ")
                SQL.AppendLine("         B.TeacherId")
                SQL.AppendLine("         ,B.Nendo")
                SQL.AppendLine("         ,0 AS Nen")
                SQL.AppendLine("         ,B.SubjectCd")

                If _DB.IsCE Then
                    SQL.AppendLine("         ,SUBSTRING(CONVERT(NVARCHAR,B.Nen) +  N'-' + CONVERT(NVARCHAR,B.Kumi),1,4) + SUBSTRING(C.SubjectNm,1,1) AS SubjectNm ")
                    SQL.AppendLine("         ,SUBSTRING(CONVERT(NVARCHAR,B.Nen) +  N'-' + CONVERT(NVARCHAR,B.Kumi),1,4) + SUBSTRING(C.SubjectNm,1,1) AS PrintSubNm ")
                Else
                    SQL.AppendLine("         ,SUBSTR(CAST(B.Nen as String) ||  '-' || B.Kumi,1,4) || SUBSTR(C.SubjectNm,1,1) AS SubjectNm ")
                    SQL.AppendLine("         ,SUBSTR(CAST(B.Nen as String) ||  '-' || B.Kumi,1,4) || SUBSTR(C.SubjectNm,1,1) AS PrintSubNm ")
                End If

                SQL.AppendLine("         ,0  AS ChangeFlg")
                SQL.AppendLine("         ,0  AS Sort")
                SQL.AppendLine("         ,0  AS KeiHyojiFlg")
                SQL.AppendLine("         ,B.Nen AS SenkaNen")
                SQL.AppendLine("         ,B.Kumi AS SenkaSort")

                SQL.AppendLine("     FROM    ")
                SQL.AppendLine("         M_CLASS B")

                SQL.AppendLine("     INNER JOIN ")
                SQL.AppendLine("         S_SUBJECT C")
                SQL.AppendLine("     ON")
                SQL.AppendLine("         B.SubjectCd = C.SubjectCd")

                'WHERE
                SQL.AppendLine("     WHERE ")
                SQL.AppendLine("         0 = 0 ")

                SQL.AppendLine("     AND ")
                SQL.AppendLine("         B.TeacherId = " & clsUtil.gfncNullCnvStr(prmTeacherId))
                SQL.AppendLine("     AND ")
                SQL.AppendLine("         B.Nendo = " & clsUtil.gfncNullCnvInt(G_Nendo.ToString))

                'クラス区分が選択授業のクラスのみの科目を表示
                SQL.AppendLine("     AND ")
                SQL.AppendLine("         B.ClassKbn = 2")
            End If

            SQL.AppendLine("     ) MAIN")

            SQL.AppendLine(" ORDER BY Sort,SubjectCd,SenkaNen,SenkaSort")

            DT = _DB.Fill(SQL.ToString)
            Dim intCnt As Integer = 0

            If DT.Rows.Count > 0 Then
                For Each DR As DataRow In DT.Rows
                    intCnt = intCnt + 1
                    SQL.Clear()
                    SQL.AppendLine(" INSERT INTO M_SUBJECT(")
                    SQL.AppendLine("         TeacherId ")
                    SQL.AppendLine("         ,Nendo ")
                    SQL.AppendLine("         ,ClassId ")
                    SQL.AppendLine("         ,SubjectSeqNo ")
                    SQL.AppendLine("         ,Nen ")
                    SQL.AppendLine("         ,SubjectCd ")
                    SQL.AppendLine("         ,SubjectNm ")
                    SQL.AppendLine("         ,PrintSubNm ")
                    SQL.AppendLine("         ,ChangeFlg")
                    SQL.AppendLine("         ,Sort ")
                    SQL.AppendLine("         ,KeiHyojiFlg ")
                    SQL.AppendLine("         ,SenkaNen ")
                    SQL.AppendLine(")VALUES(")
                    SQL.AppendLine("         " & clsUtil.gfncNullCnvStr(DR("TeacherId").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvInt(DR("Nendo").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvStr(DR("ClassId").ToString))
                    SQL.AppendLine("         ," & intCnt)
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvInt(DR("Nen").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvInt(DR("SubjectCd").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvStr(DR("SubjectNm").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvStr(DR("PrintSubNm").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvInt(DR("ChangeFlg").ToString))
                    SQL.AppendLine("         ," & intCnt)
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvInt(DR("KeiHyojiFlg").ToString))
                    SQL.AppendLine("         ," & clsUtil.gfncNullCnvInt(DR("SenkaNen").ToString))
                    SQL.AppendLine(")")

                    _DB.Execute(SQL.ToString)

                    If intCnt = 30 Then Exit For
                Next
            End If

        Catch ex As Exception
            Throw
        End Try

        '科目を表示する
        SelectList(prmTeacherId, _SyuuanType, prmNen, _ClassId)
    End Sub

    Public Function SubjectDictionary(ByVal intNen As Integer) As Dictionary(Of Integer, Integer)
        Dim retDic As New Dictionary(Of Integer, Integer)
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.Nen <> intNen Then Continue For
            If DAT.DelFlg = 1 Then Continue For
            If DAT.SubjectCd = 99 Then Continue For
            If DAT.GetSubKamokuCount = 0 Then
                retDic.Add(DAT.SubjectCd, DAT.SubjectSeqNo)
            Else
                Dim IsDone As Boolean = False
                For Each SubKmk As JD_MSUBJECT In DAT.SubKamoku
                    If SubKmk.SubjectCd = 13 AndAlso SubKmk.BaseFlg = 1 Then
                        retDic.Add(SubKmk.SubjectCd, SubKmk.SubjectSeqNo)
                    Else
                        If IsDone = False Then
                            If SubKmk.SubjectCd = DAT.SubjectCd AndAlso SubKmk.BaseFlg = 1 Then
                                retDic.Add(SubKmk.SubjectCd, SubKmk.SubjectSeqNo)
                                IsDone = True
                            End If
                        End If
                    End If
                Next
            End If
        Next
        Return retDic
    End Function

    Public Function SubjectDictionaryEx(ByVal intNen As Integer) As Dictionary(Of Integer, Integer)
        Dim retDic As New Dictionary(Of Integer, Integer)
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.Nen <> intNen Then Continue For
            If DAT.DelFlg = 1 Then Continue For
            If DAT.SubjectCd = 99 Then Continue For
            If DAT.GetSubKamokuCount = 0 Then
                Dim intSubjectSeqNo As Integer = clsUtil.科目連番変換(DAT.SubjectCd, DAT.SubjectSeqNo, DAT.BaseFlg)
                retDic.Add(DAT.SubjectCd, intSubjectSeqNo)
            Else
                Dim IsDone As Boolean = False
                For Each SubKmk As JD_MSUBJECT In DAT.SubKamoku
                    If SubKmk.SubjectCd = 13 AndAlso SubKmk.BaseFlg = 1 Then
                        Dim intSubjectSeqNo As Integer = clsUtil.科目連番変換(SubKmk.SubjectCd, SubKmk.SubjectSeqNo, SubKmk.BaseFlg)
                        retDic.Add(SubKmk.SubjectCd, intSubjectSeqNo)
                    Else
                        If IsDone = False Then
                            If SubKmk.SubjectCd = DAT.SubjectCd AndAlso SubKmk.BaseFlg = 1 Then
                                Dim intSubjectSeqNo As Integer = clsUtil.科目連番変換(SubKmk.SubjectCd, SubKmk.SubjectSeqNo, SubKmk.BaseFlg)
                                retDic.Add(SubKmk.SubjectCd, intSubjectSeqNo)
                                IsDone = True
                            End If
                        End If
                    End If
                Next
            End If
        Next
        Return retDic
    End Function

    Public Sub CopyZenkoToGakutan(ByVal DB As DB.clsDB, Z_JD_MSUBJECT As LIST_JD_MSUBJECT, ByVal intNen As Integer, ByVal prmClassId As String)
        Dim SQL As New StringBuilderEx

        With SQL
            .AppendLine("DELETE FROM M_SUBJECT")
            .AppendLine("WHERE")
            .AppendLine("    TeacherId = {0}", G_TeacherId)
            .AppendLine("AND Nen = {0}", intNen)
            .AppendLine("AND ClassId = {0}", prmClassId)
        End With

        DB.Execute(SQL.ToString)

        '全校の科目情報を学年担当の科目にコピーする
        For Each DAT As JD_MSUBJECT In Z_JD_MSUBJECT.LIST

            If DAT.Nen <> intNen Then Continue For
            Dim JD_DAT As New JD_MSUBJECT
            JD_DAT.TeacherId = G_TeacherId
            JD_DAT.Nendo = G_Nendo
            JD_DAT.ClassId = prmClassId
            JD_DAT.SubjectSeqNo = DAT.SubjectSeqNo
            JD_DAT.Nen = DAT.Nen
            JD_DAT.SubjectCd = DAT.SubjectCd
            JD_DAT.SubjectNm = DAT.SubjectNm
            JD_DAT.PrintSubNm = DAT.PrintSubNm
            JD_DAT.ChangeFlg = DAT.ChangeFlg
            JD_DAT.Sort = DAT.Sort
            JD_DAT.KeiHyojiFlg = DAT.KeiHyojiFlg
            JD_DAT.KeiKbn = DAT.KeiKbn
            JD_DAT.SenkaNen = DAT.SenkaNen
            JD_DAT.SyosyaFlg = DAT.SyosyaFlg
            JD_DAT.ParentSeqNo = DAT.ParentSeqNo
            JD_DAT.BaseFlg = DAT.BaseFlg
            Dim SQ As New ComLib.SqlSupporter
            SQ.AddEx(JD_DAT, "SyosyaFlg", "SubKamoku", "DelFlg", "MatchFlag", "SaveFlag", "Row", "JD_JISUU", "OldSubjectSeqNo")
            DB.Execute(SQ.InsertSql("M_SUBJECT"))


            For Each subDAT As JD_MSUBJECT In DAT.SubKamoku
                Dim subJD_DAT As New JD_MSUBJECT
                subJD_DAT.TeacherId = G_TeacherId
                subJD_DAT.Nendo = G_Nendo
                subJD_DAT.ClassId = prmClassId
                subJD_DAT.SubjectSeqNo = subDAT.SubjectSeqNo
                subJD_DAT.Nen = subDAT.Nen
                subJD_DAT.SubjectCd = subDAT.SubjectCd
                subJD_DAT.SubjectNm = subDAT.SubjectNm
                subJD_DAT.PrintSubNm = subDAT.PrintSubNm
                subJD_DAT.ChangeFlg = subDAT.ChangeFlg
                subJD_DAT.Sort = subDAT.Sort
                subJD_DAT.KeiHyojiFlg = subDAT.KeiHyojiFlg
                subJD_DAT.KeiKbn = subDAT.KeiKbn
                subJD_DAT.SenkaNen = subDAT.SenkaNen
                subJD_DAT.SyosyaFlg = subDAT.SyosyaFlg
                subJD_DAT.ParentSeqNo = subDAT.ParentSeqNo
                subJD_DAT.BaseFlg = subDAT.BaseFlg

                Dim SSQ As New ComLib.SqlSupporter
                SSQ.AddEx(subJD_DAT, "SyosyaFlg", "SubKamoku", "DelFlg", "MatchFlag", "SaveFlag", "Row", "JD_JISUU", "OldSubjectSeqNo")
                DB.Execute(SSQ.InsertSql("M_SUBJECT"))
            Next
        Next

    End Sub
    ''' <summary>
    ''' 科目をDBに保存
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Save()
        '科目をDBに保存

        If _SyuuanType = Enum週案種別.全校 Then
            DeleteAll("ZENKO")
            InserAll("ZENKO")
        Else
            DeleteAll(G_TeacherId)
            InserAll(G_TeacherId)
        End If
    End Sub
    ''' <summary>
    ''' 科目をDBに保存
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SaveNen(intNen As Integer)
        '科目をDBに保存
        DeleteAllNen(G_TeacherId, intNen)
        InserAllNen(G_TeacherId, intNen)
    End Sub

    ''' <summary>
    ''' 科目をDBに保存
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Save(ByVal prmTeacherId As String)
        '科目をDBに保存
        Try
            Dim SQL As StringBuilderEx
            SQL = New StringBuilderEx
            SQL.AppendLine("DELETE FROM M_SUBJECT ")
            SQL.AppendLine("WHERE ")
            SQL.AppendLine("    TeacherId = {0}", prmTeacherId)
            SQL.AppendLine("AND Nendo = {0}", G_Nendo)
            _DB.Execute(SQL.ToString)
            Call InserAll(prmTeacherId)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub DeleteAll(ByVal prmTeacherId As String, Optional ByVal prmSubjectSeqNo As Integer = -1)


        Try
            Dim SQL As New StringBuilderEx
            SQL.AppendLine(" DELETE FROM M_SUBJECT ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     TeacherId = {0}", prmTeacherId)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = {0}", G_Nendo)
            If _SyuuanType = Enum週案種別.クラス単位 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     ClassId = {0}", _ClassId)
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     Nen = {0}", G_Nen)
            End If

            If prmSubjectSeqNo <> -1 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     SubjectSeqNo = {0}", prmSubjectSeqNo)
            End If

            _DB.Execute(SQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub DeleteAllNen(ByVal prmTeacherId As String, intNen As Integer)

        Try
            Dim SQL As New StringBuilderEx
            SQL.AppendLine(" DELETE FROM M_SUBJECT ")
            SQL.AppendLine(" WHERE ")
            SQL.AppendLine("     0 = 0 ")
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     TeacherId = {0}", prmTeacherId)
            SQL.AppendLine(" AND ")
            SQL.AppendLine("     Nendo = {0}", G_Nendo)
            If _SyuuanType = Enum週案種別.クラス単位 Then
                SQL.AppendLine(" AND ")
                SQL.AppendLine("     Nen = {0}", intNen)
            End If
            _DB.Execute(SQL.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Public Sub InserAll(ByVal prmTeacherId As String)
        '科目をDBに保存する
        Try
            For Each DAT As JD_MSUBJECT In LIST

                '削除ステータスの場合、次の科目へいく
                If DAT.DelFlg = 1 Then Continue For
                '副科目の場合、次の科目へいく
                If DAT.ParentSeqNo > 0 Then Continue For

                If clsUtil.InArray(DAT.SubjectCd, New Integer() {12, 16, 18, 19}) Then
                    DAT.SubjectCd = 99
                End If

                DAT.ParentSeqNo = 0

                If String.IsNullOrEmpty(DAT.ClassId) Then
                    If _SyuuanType = Enum週案種別.先生単位 Then
                        DAT.Nen = 0
                        DAT.ClassId = " "
                    ElseIf _SyuuanType = Enum週案種別.クラス単位 Then
                        DAT.ClassId = _ClassId
                    ElseIf _SyuuanType = Enum週案種別.全校 Then
                        DAT.ClassId = " "
                    End If
                End If
                Call Insert(DAT, prmTeacherId)

            Next
        Catch ex As Exception
            Throw
        End Try
        'データの再表示（並び順を正しくするために必要）
        Call SelectList(prmTeacherId, _SyuuanType, G_Nen, _ClassId)
    End Sub
    Public Sub InserAllNen(ByVal prmTeacherId As String, intNen As Integer)
        '科目をDBに保存する
        Try
            For Each DAT As JD_MSUBJECT In LIST
                '学年が指定学年と違う場合、次の科目へいく
                If DAT.Nen <> intNen Then Continue For
                '削除ステータスの場合、次の科目へいく
                If DAT.DelFlg = 1 Then Continue For
                '副科目の場合、次の科目へいく
                If DAT.ParentSeqNo > 0 Then Continue For

                If clsUtil.InArray(DAT.SubjectCd, New Integer() {12, 16, 18, 19}) Then
                    DAT.SubjectCd = 99
                End If

                DAT.ParentSeqNo = 0

                If _SyuuanType = Enum週案種別.先生単位 Then
                    DAT.Nen = 0
                    DAT.ClassId = " "
                ElseIf _SyuuanType = Enum週案種別.クラス単位 Then
                    DAT.ClassId = _ClassId
                ElseIf _SyuuanType = Enum週案種別.全校 Then
                    DAT.ClassId = " "
                End If
                Call Insert(DAT, prmTeacherId)

            Next
        Catch ex As Exception
            Throw
        End Try
        'データの再表示（並び順を正しくするために必要）
        Call SelectList(prmTeacherId, _SyuuanType, G_Nen, _ClassId)
    End Sub

    Public Sub Insert(ByVal DAT As JD_MSUBJECT, ByVal prmTeacherId As String)
        Try
            Dim SQL As New SqlSupporter
            SQL.Add("TeacherId", prmTeacherId)
            SQL.Add("Nendo", G_Nendo)
            SQL.Add("ClassId", DAT.ClassId)
            SQL.Add("SubjectSeqNo", DAT.SubjectSeqNo)
            SQL.Add("Nen", DAT.Nen)
            SQL.Add("SubjectCd", DAT.SubjectCd)
            SQL.Add("SubjectNm", DAT.SubjectNm)
            SQL.Add("PrintSubNm", DAT.PrintSubNm)
            SQL.Add("ChangeFlg", DAT.ChangeFlg)
            SQL.Add("Sort", DAT.Sort)
            SQL.Add("KeiHyojiFlg", DAT.KeiHyojiFlg)
            SQL.Add("KeiKbn", DAT.KeiKbn)
            SQL.Add("SenkaNen", DAT.SenkaNen)
            SQL.Add("Kumi", DAT.Kumi)
            SQL.Add("ParentSeqNo", DAT.ParentSeqNo)
            SQL.Add("BaseFlg", DAT.BaseFlg)
            _DB.Execute(SQL.InsertSql("M_SUBJECT"))

            For Each DAT_SUB As JD_MSUBJECT In DAT.SubKamoku
                If DAT_SUB.DelFlg = 1 Then Continue For

                DAT_SUB.ClassId = DAT.ClassId
                DAT_SUB.Nen = DAT.Nen

                If clsUtil.InArray(DAT_SUB.SubjectCd, New Integer() {12, 16, 18, 19}) Then
                    DAT_SUB.SubjectCd = 99
                End If

                Insert(DAT_SUB, prmTeacherId)
            Next
        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 科目を取得
    ''' </summary>
    ''' <param name="prmSubjectCd">検索する科目コード</param>
    ''' <param name="prmNen">検索する学年</param>
    ''' <returns>科目オブジェクト 内部にある副科目の中からも検索する</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmSubjectCd As Integer, ByVal prmNen As Integer) As JD_MSUBJECT
        Return FindData(LIST, prmSubjectCd, prmNen)
    End Function

    ''' <summary>
    ''' 科目を取得する再利用用(FindDATAオーバーロード)
    ''' </summary>
    ''' <param name="prmLIST">検索を行うリスト</param>
    ''' <param name="prmSubjectCd">検索する科目コード</param>
    ''' <param name="prmNen">検索する学年</param>
    ''' <returns>科目オブジェクト 内部にある副科目の中からも検索する</returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmLIST As List(Of JD_MSUBJECT), ByVal prmSubjectCd As Integer, ByVal prmNen As Integer) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In prmLIST
            If DAT.SubKamoku.Count > 0 Then
                '副科目データが存在している場合
                Dim retDAT As JD_MSUBJECT
                retDAT = FindData(DAT.SubKamoku, prmSubjectCd, prmNen)
                If retDAT IsNot Nothing Then
                    Return retDAT
                End If
            Else
                '副科目が存在しない場合
                If DAT.SubjectCd = prmSubjectCd AndAlso DAT.Nen = prmNen Then
                    Return DAT
                End If
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 科目を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindDataByClass(ByVal prmSubjectCd As Integer, ByVal prmNen As Integer, ByVal prmKumi As String) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.SubjectCd = prmSubjectCd AndAlso DAT.Nen = prmNen AndAlso DAT.Kumi = prmKumi Then
                Return DAT
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 科目を取得する
    ''' </summary>
    ''' <param name="KMK">検索対象の科目オブジェクトを作成するデータ（科目コード、科目名称の照合を行う）</param>
    ''' <returns>科目オブジェクト 内部にある副科目の中からも検索する</returns>
    ''' <remarks></remarks>
    Public Function FindBySubjectCdAndNm(KMK As JD_MSUBJECT) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount = 0 Then
                If DAT.Nen = KMK.Nen AndAlso DAT.SubjectCd = KMK.SubjectCd AndAlso DAT.SubjectNm = KMK.SubjectNm Then
                    Return DAT
                End If
            Else
                For Each subDAT As JD_MSUBJECT In DAT.SubKamoku
                    If subDAT.Nen = KMK.Nen AndAlso subDAT.SubjectCd = KMK.SubjectCd AndAlso subDAT.SubjectNm = KMK.SubjectNm Then
                        Return subDAT
                    End If
                Next
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' 科目リストをコピーする
    ''' </summary>
    ''' <param name="prmDAT">コピー元のオブジェクト</param>
    ''' <remarks></remarks>
    Public Sub Copy(ByVal prmDAT As LIST_JD_MSUBJECT)

        '科目をクリア
        LIST.Clear()

        '科目をコピー
        For Each DAT As JD_MSUBJECT In prmDAT.LIST
            Dim itmDAT As New JD_MSUBJECT
            itmDAT.CopyProperty(DAT)
            LIST.Add(itmDAT)
        Next
    End Sub

    ''' <summary>
    ''' 科目名重複チェック
    ''' </summary>
    ''' <remarks></remarks>
    Public Function CheckDuplicateName(ByVal prmNen As Integer) As JD_MSUBJECT()

        Dim MSJ1 As JD_MSUBJECT
        Dim MSJ2 As JD_MSUBJECT
        Dim MSJ3 As JD_MSUBJECT
        For i As Integer = 0 To LIST.Count - 1
            MSJ1 = LIST(i)
            If _SyuuanType = Enum週案種別.全校 AndAlso MSJ1.Nen <> prmNen Then Continue For
            '削除ステータスの場合、次の科目へいく
            If MSJ1.DelFlg = 1 Then Continue For

            For i2 As Integer = 0 To i - 1
                MSJ2 = LIST(i2)
                If _SyuuanType = Enum週案種別.全校 AndAlso MSJ2.Nen <> prmNen Then Continue For
                '削除ステータスの場合、次の科目へいく
                If MSJ2.DelFlg = 1 Then Continue For
                '科目名が一致する場合、重複している科目を返す
                If MSJ1.SubjectNm = MSJ2.SubjectNm Then
                    Return {MSJ1, MSJ2}
                End If
                For Each ditm As JD_MSUBJECT In MSJ2.SubKamoku
                    '削除ステータスの場合、次の科目へいく
                    If ditm.DelFlg = 1 Then Continue For
                    '科目名が一致する場合、重複している科目を返す
                    If MSJ1.SubjectNm = ditm.SubjectNm Then
                        Return {MSJ1, ditm}
                    End If
                Next
            Next
            For Each itm As JD_MSUBJECT In MSJ1.SubKamoku
                '削除ステータスの場合、次の科目へいく
                If itm.DelFlg = 1 Then Continue For
                For i2 As Integer = 0 To i - 1
                    MSJ3 = LIST(i2)
                    If _SyuuanType = Enum週案種別.全校 AndAlso MSJ3.Nen <> prmNen Then Continue For
                    '削除ステータスの場合、次の科目へいく
                    If MSJ3.DelFlg = 1 Then Continue For
                    '科目名が一致する場合、重複している科目を返す
                    If itm.SubjectNm = MSJ3.SubjectNm Then
                        Return {itm, MSJ3}
                    End If
                    For Each ditm As JD_MSUBJECT In MSJ3.SubKamoku
                        '削除ステータスの場合、次の科目へいく
                        If ditm.DelFlg = 1 Then Continue For
                        '科目名が一致する場合、重複している科目を返す
                        If itm.SubjectNm = ditm.SubjectNm Then
                            Return {itm, ditm}
                        End If
                    Next
                Next
            Next
        Next
        Return {Nothing, Nothing}
    End Function

    ''' <summary>
    ''' 科目の数を数える
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKamokuCount() As Integer
        Dim retCount As Integer = 0
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount > 0 Then
                retCount += DAT.GetSubKamokuCount + 1
            Else
                retCount += 1
            End If
        Next
        Return retCount
    End Function
    ''' <summary>
    ''' 科目の数を数える
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKamokuCount(prmNen As Integer) As Integer
        Dim retCount As Integer = 0
        For Each DAT As JD_MSUBJECT In FindListByNen(prmNen)
            If DAT.GetSubKamokuCount > 0 Then
                retCount += DAT.GetSubKamokuCount + 1
            Else
                retCount += 1
            End If
        Next
        Return retCount
    End Function
    Public Function GetKamokuCountEx(prmNen As Integer) As Integer
        Dim retCount As Integer = 0
        For Each DAT As JD_MSUBJECT In FindListByNen(prmNen)
            If DAT.GetSubKamokuCount > 0 Then
                retCount += DAT.GetSubKamokuCount
            Else
                retCount += 1
            End If
        Next
        Return retCount
    End Function
    Public Class 時数表印刷情報
        Property intLines As Integer
        Property MSJ As New List(Of JD_MSUBJECT)
    End Class
    ''' <summary>
    ''' 科目を印刷ページごとに分割する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DivideKamoku() As List(Of 時数表印刷情報)
        Dim intLines As Integer = 0
        Dim intKamokuCount As Integer = 0
        Dim retDAT As New List(Of 時数表印刷情報)
        Dim KMK As New 時数表印刷情報
        retDAT.Add(KMK)
        For Each DAT As JD_MSUBJECT In LIST
            If DAT.GetSubKamokuCount > 0 Then
                intKamokuCount = DAT.GetSubKamokuCount + 1
            Else
                intKamokuCount = 1
            End If
            If intLines + intKamokuCount > 30 Then
                KMK.intLines = intLines
                KMK = New 時数表印刷情報
                retDAT.Add(KMK)
                intLines = 0
            End If
            KMK.MSJ.Add(DAT)
            intLines += intKamokuCount
        Next
        KMK.intLines = intLines
        Return retDAT
    End Function
    ''' <summary>
    ''' 科目の最大連番を取得
    ''' </summary>
    ''' <param name="intMaxSeqNo">最大連番</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMaxSeqNo(ByVal intMaxSeqNo As Integer) As Integer
        For Each DAT As JD_MSUBJECT In LIST
            If intMaxSeqNo < DAT.SubjectSeqNo Then intMaxSeqNo = DAT.SubjectSeqNo
            For Each DSAT As JD_MSUBJECT In DAT.SubKamoku
                If intMaxSeqNo < DSAT.SubjectSeqNo Then intMaxSeqNo = DSAT.SubjectSeqNo
            Next
        Next
        Return intMaxSeqNo
    End Function
    ''' <summary>
    ''' 科目の最大連番を取得
    ''' </summary>
    ''' <param name="intMaxSeqNo">最大連番</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMaxSeqNo(ByVal intNen As Integer, ByVal intMaxSeqNo As Integer) As Integer
        For Each DAT As JD_MSUBJECT In FindListByNen(intNen)
            If intMaxSeqNo < DAT.SubjectSeqNo Then intMaxSeqNo = DAT.SubjectSeqNo
            For Each DSAT As JD_MSUBJECT In DAT.SubKamoku
                If intMaxSeqNo < DSAT.SubjectSeqNo Then intMaxSeqNo = DSAT.SubjectSeqNo
            Next
        Next
        Return intMaxSeqNo
    End Function

    ''' <summary>
    ''' マージデータの作成
    ''' </summary>
    ''' <param name="prmL_JD_MSUBJECT">マージ元のオブジェクト</param>
    ''' <param name="prmL_JD_JISUU">時数オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Matching(ByVal prmL_JD_MSUBJECT As LIST_JD_MSUBJECT, ByVal prmL_JD_JISUU As LIST_JD_JISUU, ByVal prmNen As Integer) As Boolean
        Dim Ret As Boolean = True

        '時数情報を格納
        For Each DAT As JD_MSUBJECT In prmL_JD_MSUBJECT.LIST

            If DAT.Nen <> prmNen Then Continue For
            Dim intSubjectSeqNo As Integer = clsUtil.科目連番変換(DAT.SubjectCd, DAT.SubjectSeqNo, DAT.BaseFlg)
            '科目情報を取得する
            DAT.JD_JISUU = prmL_JD_JISUU.FindData(prmNen, intSubjectSeqNo)

            '科目にMatchFlgをFALSEにする
            DAT.MatchFlag = False
            DAT.SaveFlag = False
            For Each subDAT As JD_MSUBJECT In DAT.SubKamoku
                Dim intSeqNo As Integer = clsUtil.科目連番変換(subDAT.SubjectCd, subDAT.SubjectSeqNo, subDAT.BaseFlg)
                '副科目情報を取得する
                subDAT.JD_JISUU = prmL_JD_JISUU.FindData(prmNen, intSeqNo)
            Next
        Next

        If LIST.Count = 0 Then
            '先任が科目を設定していない場合
            Return True
        Else
            '選択科目にMatchFlgをFALSEにする
            For Each DAT As JD_MSUBJECT In LIST
                DAT.MatchFlag = False
                DAT.SaveFlag = False
            Next

            '先任の独自科目があるかチェックする
            For Each DAT As JD_MSUBJECT In prmL_JD_MSUBJECT.FindListByNen(prmNen)

                For Each DSAT As JD_MSUBJECT In LIST

                    Dim blnKamokuMatch As Boolean = False

                    If DAT.SubjectCd <> 99 Then
                        '科目コードが一致
                        If DAT.SubjectCd = DSAT.SubjectCd Then

                            blnKamokuMatch = True
                        End If
                    Else
                        '科目コードと科目名が一致
                        If DAT.SubjectCd = DSAT.SubjectCd AndAlso _
                            DAT.SubjectNm = DSAT.SubjectNm Then

                            blnKamokuMatch = True
                        End If
                    End If

                    If blnKamokuMatch = True Then
                        '科目を発見
                        If DAT.GetSubKamokuCount = 0 AndAlso DSAT.GetSubKamokuCount = 0 Then

                            'MatchFlgをTrueにする
                            DAT.MatchFlag = True
                            DSAT.MatchFlag = True

                            'メインの時数を設定
                            DSAT.JD_JISUU = DAT.JD_JISUU

                        Else
                            If DAT.GetSubKamokuCount <> DSAT.GetSubKamokuCount Then
                                'マッチしない
                                DAT.MatchFlag = False
                                DSAT.MatchFlag = False
                                Ret = False
                                Continue For
                            Else
                                Dim blnSubCheck As Boolean = True
                                '副科目がある場合、副科目を確認する
                                For Each subDAT As JD_MSUBJECT In DAT.SubKamoku

                                    Dim blnSubjectMatch As Boolean = False
                                    For Each subDSAT As JD_MSUBJECT In DSAT.SubKamoku

                                        If subDAT.SubjectCd = subDSAT.SubjectCd AndAlso _
                                            subDAT.SubjectNm = subDSAT.SubjectNm Then

                                            '副科目の時数を設定
                                            subDSAT.JD_JISUU = subDAT.JD_JISUU
                                            blnSubjectMatch = True
                                            Exit For
                                        End If
                                    Next

                                    '副科目を発見できなかった場合
                                    If blnSubjectMatch = False Then

                                        'MatchFlgをFalseにする
                                        DAT.MatchFlag = False
                                        DSAT.MatchFlag = False
                                        blnSubCheck = False
                                        Ret = False
                                        Exit For
                                    End If
                                Next

                                If blnSubCheck = True Then
                                    '副科目の時数をすべて設定

                                    'MatchFlgをTrueにする
                                    DAT.MatchFlag = True
                                    DSAT.MatchFlag = True

                                    'メインの時数を設定
                                    DSAT.JD_JISUU = DAT.JD_JISUU
                                End If
                            End If
                        End If
                    End If
                Next

            Next

            '選択科目すべてを発見しているか？
            For Each DSAT As JD_MSUBJECT In LIST

                If DSAT.MatchFlag = False Then
                    'マッチしない
                    Ret = False
                    Exit For
                End If
            Next

            '先任科目すべてを発見しているか？
            For Each itm As JD_MSUBJECT In prmL_JD_MSUBJECT.LIST
                If itm.Nen <> prmNen Then Continue For
                If itm.MatchFlag = False Then
                    'マッチしない
                    Ret = False
                    Exit For
                End If
            Next

            '基本必要科目を発見しているか？
            For Each DAT As JD_MSUBJECT In prmL_JD_MSUBJECT.LIST
                If DAT.Nen <> prmNen Then Continue For
                If clsUtil.CheckUseSubject(prmNen, DAT.SubjectCd.ToString) AndAlso DAT.SubjectCd = 13 Then
                    If DAT.MatchFlag = False Then
                        Ret = False
                        Exit For
                    End If
                End If
            Next

        End If
        Matching = Ret

    End Function

    ''' <summary>
    ''' 集約科目を削除
    ''' </summary>
    ''' <param name="prmSubjectCd">科目CD</param>
    ''' <remarks></remarks>
    Public Sub RemoveBySubjectCd(ByVal prmSubjectCd As Integer)
        For i As Integer = LIST.Count - 1 To 0 Step -1
            If LIST.Item(i).SubjectCd = prmSubjectCd Then
                LIST.RemoveAt(i)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 科目便利機能の使用チェック（個別チェック）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Check書写(ByVal prmNen As Integer) As JD_MSUBJECT()
        For Each DAT As JD_MSUBJECT In FindListByNen(prmNen)
            If DAT.SubjectCd = 13 Then
                Dim ChildDAT As JD_MSUBJECT = CheckChild書写(prmNen)
                If ChildDAT Is Nothing = False Then
                    Return {DAT, ChildDAT}
                Else
                    Exit For
                End If
            End If
        Next
        Return {Nothing, Nothing}
    End Function

    ''' <summary>
    ''' 科目便利機能の使用チェック（個別チェック）
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CheckChild書写(ByVal prmNen As Integer) As JD_MSUBJECT
        For Each DAT As JD_MSUBJECT In FindListByNen(prmNen)
            If DAT.SubjectCd.ToString = InputCharTypeExtend.ToID(clsCst.教科コード.国語) Then
                For Each CDAT As JD_MSUBJECT In DAT.SubKamoku
                    If CDAT.SubjectCd = 13 Then Return CDAT
                Next
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 標準時数を設定する
    ''' </summary>
    ''' <param name="L_JD_JISUU">先任データ</param>
    ''' <remarks></remarks>
    Public Sub SetHyojunJisuu(ByVal L_JD_JISUU As LIST_JD_JISUU)
        For Each DAT As JD_MSUBJECT In LIST

            If DAT.GetSubKamokuCount = 0 Then
                Continue For
            End If

            DAT.JD_JISUU = Nothing
            For Each SubDAT As JD_MSUBJECT In DAT.SubKamoku

            Next
        Next
    End Sub

    ''' <summary>
    ''' 集約科目 取得
    ''' </summary>
    ''' <param name="Z_JD_MSUBJECT">集約キー取得用オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CommonKamoku(ByVal Z_JD_MSUBJECT As LIST_JD_MSUBJECT) As List(Of JD_MSUBJECT())
        Dim RET As New List(Of JD_MSUBJECT())
        For Each itm As JD_MSUBJECT In LIST

            '科目表記が行わない場合、この科目を非表示にする
            If itm.KeiHyojiFlg = 1 Then Continue For

            If itm.GetSubKamokuCount = 0 Then
                If itm.SubjectCd <> 99 Then
                    If itm.BaseFlg = 1 Then
                        Dim intSubjectSeq As Integer = clsUtil.科目連番変換(itm.SubjectCd, itm.SubjectSeqNo, itm.BaseFlg)
                        If G_TeacherKbn.ToString = InputCharTypeExtend.ToID(clsCst.先生区分.専科) Then
                            intSubjectSeq = clsUtil.科目連番変換(itm.SubjectCd, itm.SubjectSeqNo, 1)
                        End If
                        Dim itmX As JD_MSUBJECT = Z_JD_MSUBJECT.FindDataEx(itm.Nen, intSubjectSeq)
                        If itmX IsNot Nothing Then
                            RET.Add({itm, itmX})
                        End If
                    Else
                        Dim itmX As JD_MSUBJECT = Z_JD_MSUBJECT.Pickup(itm.SubjectCd, itm.SubjectNm)
                        If itmX IsNot Nothing Then
                            RET.Add({itm, itmX})
                        End If
                    End If

                Else
                    Dim itmX As JD_MSUBJECT = Z_JD_MSUBJECT.Pickup(itm.SubjectCd, itm.SubjectNm)
                    If itmX IsNot Nothing Then
                        RET.Add({itm, itmX})
                    End If
                End If
            Else
                For Each subitm As JD_MSUBJECT In itm.SubKamoku
                    If subitm.SubjectCd <> 99 Then
                        If subitm.BaseFlg = 1 Then
                            Dim intSubjectSeq As Integer = clsUtil.科目連番変換(subitm.SubjectCd, subitm.SubjectSeqNo, subitm.BaseFlg)
                            Dim itmX As JD_MSUBJECT = Z_JD_MSUBJECT.FindDataEx(itm.Nen, intSubjectSeq)
                            If itmX IsNot Nothing Then
                                RET.Add({subitm, itmX})
                            End If
                        Else
                            Dim itmX As JD_MSUBJECT = Z_JD_MSUBJECT.Pickup(subitm.SubjectCd, subitm.SubjectNm)
                            If itmX IsNot Nothing Then
                                RET.Add({subitm, itmX})
                            End If
                        End If
                    Else
                        Dim itmX As JD_MSUBJECT = Z_JD_MSUBJECT.Pickup(subitm.SubjectCd, subitm.SubjectNm)
                        If itmX IsNot Nothing Then
                            RET.Add({subitm, itmX})
                        End If
                    End If
                Next
            End If
        Next
        Return RET
    End Function

    ''' <summary>
    ''' 科目一覧を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKamokuList() As List(Of JD_MSUBJECT)
        Dim retLIST As New List(Of JD_MSUBJECT)
        For Each itm As JD_MSUBJECT In LIST

            '科目表記が行わない場合、この科目を非表示にする
            If itm.KeiHyojiFlg = 1 Then Continue For

            If itm.GetSubKamokuCount = 0 Then
                retLIST.Add(itm)
            Else
                For Each subitm As JD_MSUBJECT In itm.SubKamoku
                    retLIST.Add(subitm)
                Next
            End If
        Next
        Return retLIST
    End Function

End Class
