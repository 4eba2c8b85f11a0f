''' <summary>
''' JIKANWARI_ASAのDB操作関連クラスです
''' </summary>
''' <remarks>
''' </remarks>
Public Class LIST_JD_JIKANWARI_ASA
    ''' <summary>
    ''' Each value picks the table, key column and filter used by the load and write methods below.
    ''' クラス単位 and 先生単位 read M_JIKANWARI_ASA keyed by ClassId. 児童単位 and 児童書き出しデータ読込 read
    ''' M_JIKANWARI_ASA_JIDO keyed by JidoId. On read, the two 書き出し types apply no teacher, year or
    ''' key filter at all.
    ''' </summary>
    Public Enum Enum週案種別
        クラス単位
        児童単位
        先生単位
        書き出しデータ読込
        児童書き出しデータ読込
    End Enum

    ''' <summary>
    ''' LIST_JD_JIKANWARI_ASAをList(Of)で保持します。
    ''' </summary>
    ''' <remarks></remarks>
    Property LIST As List(Of JD_JIKANWARI_ASA)
    ''' <summary>
    ''' DBオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Dim _DB As ComLib.DB.clsDB = Nothing
    ''' <summary>
    ''' 検索条件を保持します
    ''' </summary>
    ''' <remarks></remarks>
    Dim _FindStructure As New FindStructure
    ''' <summary>
    ''' Set once by the constructor and never changed afterwards. setDefaultData,
    ''' deleteM_JIKANWARI_ASA, insertM_JIKANWARI_ASA, UpdateM_JIKANWARI_ASA and Reload all choose
    ''' their table and key from it. Delete, insert and update send only 児童単位 to
    ''' M_JIKANWARI_ASA_JIDO, while SelectData reads that table for 児童書き出しデータ読込 as well.
    ''' </summary>
    Dim _SyuuanType As Enum週案種別
    ''' <summary>
    ''' ClassId or JidoId of the loaded set, depending on _SyuuanType; the write methods and Reload
    ''' use it as the key value. SetDefaultJidoSyuuan reloads with a different option without
    ''' updating this field.
    ''' </summary>
    Dim _Option As String = String.Empty
    ''' <summary>
    ''' 検索キーの構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>
        ''' A value of -1 means "any row number"; FindList sets it so that only the range bounds are
        ''' tested.
        ''' </summary>
        Dim RenNo As Integer
        ''' <summary>
        ''' Compared as strings against each row's RangeF; an empty string disables this bound.
        ''' </summary>
        Dim RengeF As String
        ''' <summary>
        ''' Compared as strings against each row's RangeT; an empty string disables this bound.
        ''' </summary>
        Dim RengeT As String
    End Structure
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(
     ByVal prmDB As ComLib.DB.clsDB,
     ByVal prmTeacherId As String,
     ByVal prmType As Enum週案種別,
     ByVal prmOption As String
    )
        ' The list is loaded inside the constructor, so LIST is filled before the instance is
        ' returned. A failing query propagates to the caller through the bare Throw, which keeps
        ' its stack trace.
        Try
            _DB = prmDB
            _SyuuanType = prmType
            _Option = prmOption
            ' The fields are set before the load, though SelectList works from its own parameters
            ' rather than these fields.
            SelectList(prmTeacherId, prmType, prmOption)
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 初期一覧アイテム取得
    ''' </summary>
    ''' <param name="prmTeacherId">先生コード</param>
    ''' <remarks></remarks>
    Private Sub SelectList(
     ByVal prmTeacherId As String,
     ByVal prmType As Enum週案種別,
     ByVal prmOption As String
    )
        Try
            ' A fresh list replaces the old one, so Reload and SetDefaultJidoSyuuan discard any
            ' in-memory edits that were not inserted first.
            Me.LIST = New List(Of JD_JIKANWARI_ASA)

            'DBから初期値すべてのデータを取得
            Using DT As DataTable = SelectData(prmTeacherId, prmType, prmOption)
                ' Every column read below must exist in the result. SelectData guarantees this for
                ' JikanwariNm by selecting NULL under that name when the real column is not
                ' chosen.
                For Each DR As DataRow In DT.Rows
                    Dim DAT As New JD_JIKANWARI_ASA
                    DAT.TeacherId = DR("TeacherId").ToString
                    ' DBNull.ToString gives an empty string, so NULL numeric columns reach
                    ' gfncNullDefInt as "".
                    DAT.Nendo = ComShare.clsUtil.gfncNullDefInt(DR("Nendo").ToString)

                    'クラス単位の場合
                    If (prmType <> Enum週案種別.児童単位 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込) Then
                        'クラス単位は"ClassId"にプロパティを設定する
                        DAT.ClassId = DR("ClassId").ToString
                    Else
                        '児童単位は"JidoId"にプロパティを設定する
                        DAT.ClassId = DR("JidoId").ToString
                    End If

                    ' RenNo is the row number that FindData, SetData and the padding loop below
                    ' use as the identity of a row.
                    DAT.RenNo = ComShare.clsUtil.gfncNullDefInt(DR("RenNo").ToString)
                    DAT.Mon1 = ComShare.clsUtil.gfncNullDefInt(DR("Mon1").ToString)
                    DAT.Mon2 = ComShare.clsUtil.gfncNullDefInt(DR("Mon2").ToString)
                    DAT.Mon3 = ComShare.clsUtil.gfncNullDefInt(DR("Mon3").ToString)
                    DAT.Tue1 = ComShare.clsUtil.gfncNullDefInt(DR("Tue1").ToString)
                    DAT.Tue2 = ComShare.clsUtil.gfncNullDefInt(DR("Tue2").ToString)
                    DAT.Tue3 = ComShare.clsUtil.gfncNullDefInt(DR("Tue3").ToString)
                    DAT.Wed1 = ComShare.clsUtil.gfncNullDefInt(DR("Wed1").ToString)
                    DAT.Wed2 = ComShare.clsUtil.gfncNullDefInt(DR("Wed2").ToString)
                    DAT.Wed3 = ComShare.clsUtil.gfncNullDefInt(DR("Wed3").ToString)
                    DAT.Thurs1 = ComShare.clsUtil.gfncNullDefInt(DR("Thurs1").ToString)
                    DAT.Thurs2 = ComShare.clsUtil.gfncNullDefInt(DR("Thurs2").ToString)
                    DAT.Thurs3 = ComShare.clsUtil.gfncNullDefInt(DR("Thurs3").ToString)
                    DAT.Fri1 = ComShare.clsUtil.gfncNullDefInt(DR("Fri1").ToString)
                    DAT.Fri2 = ComShare.clsUtil.gfncNullDefInt(DR("Fri2").ToString)
                    DAT.Fri3 = ComShare.clsUtil.gfncNullDefInt(DR("Fri3").ToString)
                    ' Text columns are copied as-is; a NULL becomes an empty string.
                    DAT.YobiNm = DR("YobiNm").ToString
                    ' The SELECT has already reduced HyojiFlg and FixFlg to 1, 0 or NULL, so only
                    ' those three cases reach this conversion.
                    DAT.HyojiFlg = ComShare.clsUtil.gfncNullDefInt(DR("HyojiFlg").ToString)
                    DAT.FixFlg = ComShare.clsUtil.gfncNullDefInt(DR("FixFlg").ToString)
                    ' RangeF and RangeT stay strings, and Find compares them as strings. Their
                    ' text form therefore decides how range searches order them.
                    DAT.RangeF = DR("RangeF").ToString
                    DAT.RangeT = DR("RangeT").ToString
                    DAT.JikanwariNm = DR("JikanwariNm").ToString

                    ' Rows are appended in the RenNo order given by the query's ORDER BY.
                    LIST.Add(DAT)
                Next
            End Using
            '2017/02/16　4行から25行への変更に伴い追加処理
            If (prmType <> Enum週案種別.児童単位) Then
                ' For every type except 児童単位, each missing row number from 1 to 25 gets a blank
                ' row. Example: if the query returned rows 1 to 4, rows 5 to 25 are appended after
                ' them. The list then holds at least 25 rows, with database rows first.
                For i = 1 To 25 Step 1

                    ' FindData hands back a new object when no row matches, and this loop treats
                    ' RenNo = -1 on it as the "not found" marker.
                    Dim DAT As JD_JIKANWARI_ASA = FindData(i)

                    If DAT.RenNo = -1 Then

                        ' Padding rows take the teacher from the parameter and the year from the
                        ' global G_Nendo, not from any database row.
                        DAT.TeacherId = prmTeacherId
                        DAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                        ' 児童単位 never reaches here, so only 児童書き出しデータ読込 fills JidoId; the other
                        ' three types put the option into ClassId.
                        If (prmType <> Enum週案種別.児童書き出しデータ読込) Then
                            DAT.ClassId = prmOption
                        Else
                            '児童単位は"JidoId"にプロパティを設定する
                            DAT.JidoId = prmOption
                        End If
                        ' The row number is set last among the keys, which turns the not-found
                        ' object into row i.
                        DAT.RenNo = i

                        DAT.Mon1 = 0
                        DAT.Mon2 = 0
                        DAT.Mon3 = 0
                        DAT.Tue1 = 0
                        DAT.Tue2 = 0
                        DAT.Tue3 = 0
                        DAT.Wed1 = 0
                        DAT.Wed2 = 0
                        DAT.Wed3 = 0
                        DAT.Thurs1 = 0
                        DAT.Thurs2 = 0
                        DAT.Thurs3 = 0
                        DAT.Fri1 = 0
                        DAT.Fri2 = 0
                        DAT.Fri3 = 0
                        DAT.YobiNm = String.Empty
                        ' Padding rows carry HyojiFlg -1, a value the SELECT never produces for
                        ' database rows, which come as 1, 0 or empty.
                        DAT.HyojiFlg = -1
                        DAT.FixFlg = 0
                        DAT.RangeF = String.Empty
                        DAT.RangeT = String.Empty
                        DAT.JikanwariNm = String.Empty

                        ' Appending the row means a later FindData(i) finds it instead of
                        ' returning a new object.
                        LIST.Add(DAT)


                    End If

                Next
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 初期データをすべて取得します。
    ''' </summary>
    ''' <param name="prmTeacherId">担任の先生のID</param>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmTeacherId As String, ByVal prmType As Enum週案種別, ByVal prmOption As String) As DataTable
        Try
            ' The function result stays Nothing unless the second query completes.
            SelectData = Nothing

            Dim StrSql As New System.Text.StringBuilder

            'DBからデータを取得
            StrSql.AppendLine(" SELECT ")
            ' The first query takes the newest year of the whole table, with no teacher or key
            ' filter. Its only use is deciding whether JikanwariNm is selected.
            StrSql.AppendLine("     MAX(Nendo) AS Nendo ")
            StrSql.AppendLine(" FROM ")
            'クラス単位の場合
            If (prmType <> Enum週案種別.児童単位 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込) Then
                'クラス単位は"M_JIKANWARI_ASA"プロパティから取得する
                StrSql.AppendLine("     M_JIKANWARI_ASA ")
            Else
                StrSql.AppendLine("     M_JIKANWARI_ASA_JIDO ")
            End If
            ' The result is kept only until the JikanwariNm decision below, then the variable is
            ' cleared.
            Dim dttemp As DataTable = _DB.Fill(StrSql.ToString)

            ' The builder is replaced so the main query starts empty.
            StrSql = New Text.StringBuilder()
            StrSql.AppendLine(" SELECT ")
            StrSql.AppendLine("     TeacherId ")
            StrSql.AppendLine("     ,Nendo ")
            ' The key column mirrors the table choice, so SelectList can read ClassId or JidoId
            ' under the same type test.
            If (prmType <> Enum週案種別.児童単位 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込) Then
                StrSql.AppendLine("     ,ClassId ")
            Else
                StrSql.AppendLine("     ,JidoId ")
            End If
            StrSql.AppendLine("     ,RenNo ")
            StrSql.AppendLine("     ,Mon1 ")
            StrSql.AppendLine("     ,Mon2 ")
            StrSql.AppendLine("     ,Mon3 ")
            StrSql.AppendLine("     ,Tue1 ")
            StrSql.AppendLine("     ,Tue2 ")
            StrSql.AppendLine("     ,Tue3 ")
            StrSql.AppendLine("     ,Wed1 ")
            StrSql.AppendLine("     ,Wed2 ")
            StrSql.AppendLine("     ,Wed3 ")
            StrSql.AppendLine("     ,Thurs1 ")
            StrSql.AppendLine("     ,Thurs2 ")
            StrSql.AppendLine("     ,Thurs3 ")
            StrSql.AppendLine("     ,Fri1 ")
            StrSql.AppendLine("     ,Fri2 ")
            StrSql.AppendLine("     ,Fri3 ")
            StrSql.AppendLine("     ,YobiNm ")
            ' Only 1 and 0 pass through; any other stored value, such as 2, becomes NULL and
            ' reaches SelectList as an empty string.
            StrSql.AppendLine("     ,CASE HyojiFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE NULL END AS HyojiFlg")
            StrSql.AppendLine("     ,CASE FixFlg WHEN 1 THEN 1 WHEN 0 THEN 0 ELSE NULL END AS FixFlg")
            ' When _DB.IsCE is true, the range columns are converted to NVARCHAR in SQL. Otherwise
            ' they arrive as stored and become text through ToString in SelectList.
            If _DB.IsCE = True Then
                StrSql.AppendLine("     ,CONVERT(NVARCHAR,RangeF,112) AS RangeF ")
                StrSql.AppendLine("     ,CONVERT(NVARCHAR,RangeT,112) AS RangeT ")
            Else
                StrSql.AppendLine("     ,RangeF ")
                StrSql.AppendLine("     ,RangeT ")
            End If
            ' The year check reads the newest year the unfiltered query above returns. If that
            ' table is empty or its newest year is below 2019, JikanwariNm is selected as NULL, so the
            ' DR("JikanwariNm") read in SelectList still finds a column.
            If dttemp.Rows.Count > 0 AndAlso ComShare.clsUtil.gfncNullDefInt(dttemp.Rows(0)("Nendo").ToString) >= 2019 Then
                StrSql.AppendLine("     ,JikanwariNm ")
            Else
                StrSql.AppendLine("     ,NULL AS JikanwariNm ")
            End If
            ' The year lookup table is no longer needed once the column list is decided.
            dttemp = Nothing
            StrSql.AppendLine(" FROM ")
            'クラス単位の場合
            If (prmType <> Enum週案種別.児童単位 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込) Then
                'クラス単位は"M_JIKANWARI_ASA"プロパティから取得する
                StrSql.AppendLine("     M_JIKANWARI_ASA ")
            Else
                StrSql.AppendLine("     M_JIKANWARI_ASA_JIDO ")
            End If
            StrSql.AppendLine(" WHERE ")
            ' 0 = 0 lets every following condition begin with AND, even when none is added.
            StrSql.AppendLine("     0 = 0 ")
            ' The two 書き出し types skip this whole block and load every row of the table, for all
            ' teachers and years.
            If (prmType <> Enum週案種別.書き出しデータ読込 AndAlso prmType <> Enum週案種別.児童書き出しデータ読込) Then
                StrSql.AppendLine(" AND ")
                ' Values are spliced into the SQL text as literals produced by gfncNullCnvStr and
                ' gfncNullCnvInt.
                StrSql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                StrSql.AppendLine(" AND ")
                ' The year filter uses the global G_Nendo, not the newest year found by the first
                ' query.
                StrSql.AppendLine("     Nendo =  " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

                ' 先生単位 rows are stored under a ClassId of a single space; insertM_JIKANWARI_ASA
                ' writes the same " " value for that type.
                Select Case prmType
                    Case Enum週案種別.先生単位
                        StrSql.AppendLine(" AND ")
                        StrSql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(" "))
                    Case Enum週案種別.クラス単位
                        StrSql.AppendLine(" AND ")
                        StrSql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))
                    Case Enum週案種別.児童単位
                        StrSql.AppendLine(" AND ")
                        StrSql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(prmOption))
                End Select
            End If
            ' Sorting by RenNo puts database rows in order ahead of the padding rows that
            ' SelectList appends.
            StrSql.AppendLine(" ORDER BY ")
            StrSql.AppendLine("      RenNo ")

            SelectData = _DB.Fill(StrSql.ToString)
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' ファイルxの条件に一致するデータを返します。
    ''' </summary>
    ''' <param name="prmRengeF">授業数From</param>    
    ''' <param name="prmRengeT">授業数To</param>    
    ''' <remarks></remarks>
    Function FindList(
        Optional ByVal prmRengeF As String = "",
        Optional ByVal prmRengeT As String = ""
    ) As List(Of JD_JIKANWARI_ASA)
        Try
            ' FindList filters on range only; every row number is accepted.
            _FindStructure.RenNo = -1
            _FindStructure.RengeF = prmRengeF
            _FindStructure.RengeT = prmRengeT

            ' Find reads the shared _FindStructure, so the criteria must be set just before
            ' FindAll. Each FindData or SetData call overwrites them.
            Return LIST.FindAll(AddressOf Find)
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' ファイルxの条件に一致するデータを返します。
    ''' </summary>
    ''' <param name="prmRenNo">順番NO.</param>    
    ''' <remarks></remarks>
    Function FindData(ByVal prmRenNo As Integer) As JD_JIKANWARI_ASA
        Try

            ' The bounds are cleared so that only the row number decides the match.
            _FindStructure.RenNo = prmRenNo
            _FindStructure.RengeF = String.Empty
            _FindStructure.RengeT = String.Empty

            '該当するデータを取得する
            Dim FindList As List(Of JD_JIKANWARI_ASA)
            FindList = LIST.FindAll(AddressOf Find)
            ' Duplicate row numbers can exist, for example when a 書き出し load returns rows of
            ' several teachers; only the first match in list order is returned.
            If FindList.Count = 0 Then
                '該当するデータがない場合
                Return New JD_JIKANWARI_ASA
            Else
                '該当するデータがある場合
                Return FindList(0)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' 検索条件をもとに検索を行います
    ''' </summary>
    ''' <param name="x">対象データ</param>    
    ''' <returns>見つかった場合true、見つからなければNothingを返す</returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_JIKANWARI_ASA) As Boolean
        ' A row passes when its RenNo matches (or the criterion is -1) and its range covers the
        ' searched range. The bounds are compared as strings: a row from "10" to "30" matches a
        ' search from "15" to "20", since "10" <= "15" and "30" >= "20". Text order means "9"
        ' sorts after "10".
        Try
            '該当するデータがありますか  
            If ((x.RenNo = _FindStructure.RenNo) OrElse _FindStructure.RenNo = -1) AndAlso _
             ((x.RangeF <= _FindStructure.RengeF) OrElse (_FindStructure.RengeF = String.Empty)) AndAlso _
             ((x.RangeT >= _FindStructure.RengeT) OrElse (_FindStructure.RengeT = String.Empty)) Then
                Return True
            End If
            ' Returning Nothing from a Boolean function yields False, so FindAll drops the row.
            Return Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' データを更新します
    ''' </summary>
    ''' <param name="prmDAT">更新するデータ</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_JIKANWARI_ASA)

        ' Rows are identified only by RenNo; teacher, year and key are not compared.
        _FindStructure.RenNo = prmDAT.RenNo
        _FindStructure.RengeF = String.Empty
        _FindStructure.RengeT = String.Empty

        '該当するデータを取得する
        Dim FindList As List(Of JD_JIKANWARI_ASA)
        ' Uses the same shared criteria as FindData, so this overwrites any range criteria set
        ' earlier.
        FindList = LIST.FindAll(AddressOf Find)
        ' Without a match the row is appended; with one, only the first matching row is replaced
        ' and later duplicates stay.
        If FindList.Count = 0 Then
            '該当するデータがない場合は、データを追加する
            LIST.Add(prmDAT)
        Else
            '該当するデータがある場合は、データを更新する
            LIST(LIST.IndexOf(FindList(0))) = prmDAT
        End If


    End Sub
    ''' <summary>
    ''' データを初期化します
    ''' </summary>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Public Sub setDefaultData()
        ' Mirrors the padding in SelectList, but takes the teacher from G_TeacherId and the type
        ' and key from the stored fields. Unlike that loop, it also runs for 児童単位.
        For i = 1 To 25 Step 1

            Dim DAT As JD_JIKANWARI_ASA = FindData(i)

            If DAT.RenNo = -1 Then

                DAT.TeacherId = ComShare.GL.clsGlobal.G_TeacherId
                DAT.Nendo = ComShare.GL.clsGlobal.G_Nendo
                ' For 児童単位 this branch sets ClassId to the stored option, since only 児童書き出しデータ読込
                ' takes the JidoId path.
                If (_SyuuanType <> Enum週案種別.児童書き出しデータ読込) Then
                    DAT.ClassId = _Option
                Else
                    '児童単位は"JidoId"にプロパティを設定する
                    DAT.JidoId = _Option
                End If
                DAT.RenNo = i

                DAT.Mon1 = 0
                DAT.Mon2 = 0
                DAT.Mon3 = 0
                DAT.Tue1 = 0
                DAT.Tue2 = 0
                DAT.Tue3 = 0
                DAT.Wed1 = 0
                DAT.Wed2 = 0
                DAT.Wed3 = 0
                DAT.Thurs1 = 0
                DAT.Thurs2 = 0
                DAT.Thurs3 = 0
                DAT.Fri1 = 0
                DAT.Fri2 = 0
                DAT.Fri3 = 0
                DAT.YobiNm = String.Empty
                ' Padding rows get HyojiFlg -1 and FixFlg 0, the same as in SelectList.
                DAT.HyojiFlg = -1
                DAT.FixFlg = 0
                DAT.RangeF = String.Empty
                DAT.RangeT = String.Empty
                DAT.JikanwariNm = String.Empty

                LIST.Add(DAT)

            End If

        Next
    End Sub
    ''' <summary>
    ''' データを初期化します
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setDefaultData(ByVal prmRenNo As Integer)

        ' Only the 15 slots and YobiNm are cleared. HyojiFlg, FixFlg, the ranges and JikanwariNm
        ' keep their values. When the row does not exist, the new object gets no TeacherId or
        ' Nendo here before SetData appends it.
        Dim DAT As JD_JIKANWARI_ASA = FindData(prmRenNo)
        DAT.RenNo = prmRenNo

        DAT.Mon1 = 0
        DAT.Mon2 = 0
        DAT.Mon3 = 0
        DAT.Tue1 = 0
        DAT.Tue2 = 0
        DAT.Tue3 = 0
        DAT.Wed1 = 0
        DAT.Wed2 = 0
        DAT.Wed3 = 0
        DAT.Thurs1 = 0
        DAT.Thurs2 = 0
        DAT.Thurs3 = 0
        DAT.Fri1 = 0
        DAT.Fri2 = 0
        DAT.Fri3 = 0
        DAT.YobiNm = String.Empty

        ' SetData replaces the first row with this RenNo, or appends the row when none exists.
        SetData(DAT)

    End Sub
    ''' <summary>
    ''' データをコピーします
    ''' </summary>
    ''' <remarks>
    ''' 
    ''' </remarks>
    Public Sub ListCopy(ByVal prmCopyMotoDAT As JD_JIKANWARI_ASA, ByVal prmCopySakiRenNo As Integer)

        ' The target row is looked up, or created blank when prmCopySakiRenNo is not in the list.
        Dim DAT As JD_JIKANWARI_ASA = FindData(prmCopySakiRenNo)

        ' Needed when FindData returned a new object, so that SetData files the copy under the
        ' target number.
        DAT.RenNo = prmCopySakiRenNo

        ' Slots, YobiNm and both flags are copied. The target keeps its own TeacherId, Nendo, key,
        ' ranges and JikanwariNm.
        DAT.Mon1 = prmCopyMotoDAT.Mon1
        DAT.Mon2 = prmCopyMotoDAT.Mon2
        DAT.Mon3 = prmCopyMotoDAT.Mon3
        DAT.Tue1 = prmCopyMotoDAT.Tue1
        DAT.Tue2 = prmCopyMotoDAT.Tue2
        DAT.Tue3 = prmCopyMotoDAT.Tue3
        DAT.Tue3 = prmCopyMotoDAT.Tue3
        DAT.Wed1 = prmCopyMotoDAT.Wed1
        DAT.Wed2 = prmCopyMotoDAT.Wed2
        DAT.Wed3 = prmCopyMotoDAT.Wed3
        DAT.Thurs1 = prmCopyMotoDAT.Thurs1
        DAT.Thurs2 = prmCopyMotoDAT.Thurs2
        DAT.Thurs3 = prmCopyMotoDAT.Thurs3
        DAT.Fri1 = prmCopyMotoDAT.Fri1
        DAT.Fri2 = prmCopyMotoDAT.Fri2
        DAT.Fri3 = prmCopyMotoDAT.Fri3
        DAT.YobiNm = prmCopyMotoDAT.YobiNm
        DAT.HyojiFlg = prmCopyMotoDAT.HyojiFlg
        DAT.FixFlg = prmCopyMotoDAT.FixFlg

        ' Writes back through SetData, which replaces the first row with this RenNo.
        SetData(DAT)

    End Sub

    ''' <summary>
    ''' データを時間割テーブルに書き込みます
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub deleteM_JIKANWARI_ASA(ByVal prmTeacherId As String)

        ' 既存のデータを削除する
        '===================================
        Dim StrSql As New System.Text.StringBuilder
        '2017/11/09 児童書き出し読込種別追加
        If (_SyuuanType = Enum週案種別.児童単位) Then
            ' Only 児童単位 deletes from M_JIKANWARI_ASA_JIDO; every other type, including
            ' 児童書き出しデータ読込, deletes from M_JIKANWARI_ASA.
            StrSql.AppendLine("DELETE FROM M_JIKANWARI_ASA_JIDO")
        Else
            StrSql.AppendLine("DELETE FROM M_JIKANWARI_ASA")
        End If
        StrSql.AppendLine(" WHERE ")
        StrSql.AppendLine("     0 = 0 ")
        StrSql.AppendLine(" AND ")
        ' The teacher comes from the parameter, while the year is always the global G_Nendo.
        StrSql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
        StrSql.AppendLine(" AND ")
        StrSql.AppendLine("     Nendo =  " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
        ' The export types add no ClassId or JidoId condition. For them this deletes
        ' every row of the teacher and year in the table.
        Select Case _SyuuanType
            Case Enum週案種別.先生単位
                StrSql.AppendLine(" AND ")
                ' Matches the single-space ClassId under which 先生単位 rows are read and inserted.
                StrSql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(" "))
            Case Enum週案種別.クラス単位
                StrSql.AppendLine(" AND ")
                StrSql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))
            Case Enum週案種別.児童単位
                StrSql.AppendLine(" AND ")
                StrSql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))
        End Select

        ' Only the database is touched; LIST keeps its rows, so a following
        ' insertM_JIKANWARI_ASA() can write them back.
        _DB.Execute(StrSql.ToString, False)

    End Sub
    ''' <summary>
    ''' データを時間割テーブルに書き込みます
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub insertM_JIKANWARI_ASA()
        Try
            ' 新しくデータを追加する
            '===================================
            For Each DAT As JD_JIKANWARI_ASA In LIST
                insertM_JIKANWARI_ASA(DAT)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' データを時間割テーブルに書き込みます
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub insertM_JIKANWARI_ASA(ByVal DAT As JD_JIKANWARI_ASA)
        Try
            ' 新しくデータを追加する
            '===================================
            Dim strSql As New System.Text.StringBuilder
            'クラス単位の場合
            If (_SyuuanType <> Enum週案種別.児童単位) Then
                strSql.AppendLine(" INSERT INTO M_JIKANWARI_ASA(")
            Else
                strSql.AppendLine(" INSERT INTO M_JIKANWARI_ASA_JIDO(")
            End If
            strSql.AppendLine("         TeacherId   ")
            strSql.AppendLine("         ,Nendo      ")
            If (_SyuuanType <> Enum週案種別.児童単位) Then
                strSql.AppendLine("         ,ClassId    ")
            Else
                strSql.AppendLine("         ,JidoId    ")
            End If
            strSql.AppendLine("         ,RenNo      ")
            strSql.AppendLine("         ,Mon1       ")
            strSql.AppendLine("         ,Mon2       ")
            strSql.AppendLine("         ,Mon3       ")
            strSql.AppendLine("         ,Tue1       ")
            strSql.AppendLine("         ,Tue2       ")
            strSql.AppendLine("         ,Tue3       ")
            strSql.AppendLine("         ,Wed1       ")
            strSql.AppendLine("         ,Wed2       ")
            strSql.AppendLine("         ,Wed3       ")
            strSql.AppendLine("         ,Thurs1     ")
            strSql.AppendLine("         ,Thurs2     ")
            strSql.AppendLine("         ,Thurs3     ")
            strSql.AppendLine("         ,Fri1       ")
            strSql.AppendLine("         ,Fri2       ")
            strSql.AppendLine("         ,Fri3       ")
            strSql.AppendLine("         ,YobiNm     ")
            strSql.AppendLine("         ,HyojiFlg   ")
            strSql.AppendLine("         ,FixFlg     ")
            strSql.AppendLine("         ,RangeF     ")
            strSql.AppendLine("         ,RangeT     ")
            ' JikanwariNm is included per row, based on that row's own year. SelectData instead
            ' decides by the newest year in the table.
            If DAT.Nendo >= 2019 Then
                strSql.AppendLine("         ,JikanwariNm     ")
            End If
            strSql.AppendLine(")VALUES(")
            strSql.AppendLine("         " & ComShare.clsUtil.gfncNullCnvStr(DAT.TeacherId))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Nendo.ToString))
            Select Case _SyuuanType
                ' For the first three types the key comes from _Option, not from the row's own ClassId or JidoId, so
                ' changing those on a row does not change where it is stored.
                Case Enum週案種別.先生単位
                    strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(" "))
                Case Enum週案種別.クラス単位
                    strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(_Option))
                Case Enum週案種別.児童単位
                    strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(_Option))
                ' For the export types the row's own ClassId is written. For 児童書き出しデータ読込,
                ' SelectList put the JidoId it read into ClassId, so that value goes into this
                ' column.
                Case Enum週案種別.書き出しデータ読込, Enum週案種別.児童書き出しデータ読込
                    strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.ClassId))
            End Select
            ' RenNo and the slot numbers go through gfncNullCnvInt as text, so padding rows store
            ' row numbers 1 to 25 and slot value 0.
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.RenNo.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Mon1.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Mon2.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Mon3.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Tue1.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Tue2.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Tue3.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Wed1.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Wed2.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Wed3.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Thurs1.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Thurs2.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Thurs3.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Fri1.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Fri2.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.Fri3.ToString))
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.YobiNm))
            ' Padding rows write their HyojiFlg of -1 unchanged.
            strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvInt(DAT.HyojiFlg.ToString))
            ' FixFlg is written as 1 for every row, whatever DAT.FixFlg holds.
            strSql.AppendLine("         ,1")
            ' On CE the range text is stored as-is. Otherwise slashes are removed first; for
            ' example "12/34" is stored as "1234".
            If _DB.IsCE = True Then
                strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.RangeF))
                strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.RangeT))
            Else
                strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.RangeF.Replace("/", "")))
                strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.RangeT.Replace("/", "")))
            End If
            ' Must mirror the column list above: both checks use DAT.Nendo, so the value count
            ' matches the column count.
            If DAT.Nendo >= 2019 Then
                strSql.AppendLine("         ," & ComShare.clsUtil.gfncNullCnvStr(DAT.JikanwariNm))
            End If
            strSql.AppendLine(")")

            ' The statement is executed immediately, one INSERT per row.
            _DB.Execute(strSql.ToString, False)
        Catch ex As Exception
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' CへデフォルトでL_JD_JIKANWARI_ASAのリストを生成
    ''' し戻す
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDefaultJidoSyuuan(ByVal prmClassId As String, ByVal prmJidoId As String)

        ' Only an empty list triggers the copy, so existing rows are never overwritten here.
        If Me.LIST.Count > 0 Then
            '何もしない
        Else
            ' A separate class-level instance loads the class timetable for G_TeacherId, already
            ' padded to 25 rows by its own constructor.
            Dim l_JD_JIKANWARI_ASA As New LIST_JD_JIKANWARI_ASA(_DB, ComShare.GL.clsGlobal.G_TeacherId, Enum週案種別.クラス単位, prmClassId)
            For Each l_JD As ComClass.JD_JIKANWARI_ASA In l_JD_JIKANWARI_ASA.LIST
                l_JD.JidoId = prmJidoId
                ' Inserting through Me means table and key value come from this instance's
                ' _SyuuanType and _Option, not from the class instance.
                Me.insertM_JIKANWARI_ASA(l_JD)
            Next
            ' The list is reloaded from the database with prmJidoId as the option. The _Option
            ' field keeps its old value, and Reload later uses that field.
            Me.SelectList(ComShare.GL.clsGlobal.G_TeacherId, _SyuuanType, prmJidoId)
        End If
    End Sub
    ''' <summary>
    ''' クラスコードをもとにそのクラスの時間割を再度読込を行います
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Reload()
        ' Reload uses G_TeacherId rather than the teacher passed to the constructor, and replaces
        ' LIST, dropping unsaved edits.
        SelectList(ComShare.GL.clsGlobal.G_TeacherId, _SyuuanType, _Option)
    End Sub
    ''' <summary>
    '''クラス平均より多少差はあるが、ほぼ同等の関数
    ''' </summary>
    ''' <param name="prmCL">クラスリスト</param>
    ''' <param name="prmTeacherId">先生コード</param>
    ''' <param name="prmFrom">From</param>
    ''' <param name="prmTo">To</param>
    ''' <remarks></remarks>
    Public Sub UpdateM_JIKANWARI_ASA(ByVal prmCL As CL, ByVal prmTeacherId As String, ByVal prmFrom As Integer, ByVal prmTo As Integer)
        '2016/03/13 項目追加
        Dim strSql As New System.Text.StringBuilder
        ' Holds the name of the slot column currently being updated; it is spliced directly into
        ' the SQL text.
        Dim setStr As String
        Dim wkL_JD_BASE As JD_BASE
        Dim wkCnt As Integer
        Dim wkDt As DataTable
        Try
            ' Each of the 15 slot columns gets its own UPDATE, changing every value equal to
            ' prmFrom into prmTo. Example: with prmFrom 3 and prmTo 7, any Mon1 or Fri3 holding 3
            ' becomes 7, and other values stay as they are.
            For Each setStr In {"Mon1", "Mon2", "Mon3", "Tue1", "Tue2", "Tue3", "Wed1", "Wed2", "Wed3", "Thurs1", "Thurs2", "Thurs3", "Fri1", "Fri2", "Fri3"}
                ' Setting Length to 0 empties the builder so each statement starts fresh.
                strSql.Length = 0
                If _SyuuanType = Enum週案種別.児童単位 Then
                    strSql.AppendLine(" UPDATE M_JIKANWARI_ASA_JIDO")
                Else
                    strSql.AppendLine(" UPDATE M_JIKANWARI_ASA")
                End If
                strSql.AppendLine(" SET")
                ' prmTo is written through ToString, while prmFrom below goes through
                ' gfncNullCnvInt.
                strSql.AppendLine("        " & setStr & " = " & prmTo.ToString)
                strSql.AppendLine(" WHERE")
                strSql.AppendLine("     0 = 0 ")
                strSql.AppendLine(" AND ")
                strSql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                strSql.AppendLine(" AND ")
                strSql.AppendLine("     Nendo =  " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                strSql.AppendLine(" AND ")
                strSql.AppendLine("     " & setStr & " =  " & ComShare.clsUtil.gfncNullCnvInt(prmFrom.ToString))
                ' 先生単位 and the two 書き出し types add no key condition, so they update every row of
                ' the teacher and year.
                Select Case _SyuuanType
                    Case Enum週案種別.クラス単位
                        strSql.AppendLine(" AND ")
                        strSql.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))
                    Case Enum週案種別.児童単位
                        strSql.AppendLine(" AND ")
                        strSql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(_Option))
                End Select

                ' The main table is updated before the per-child pass for the same column.
                _DB.Execute(strSql.ToString, False)

                '時間割を全校参照できるように変更 2012/09/21
                '児童単位の場合ここで引き受ける
                '若干フレームワーク的でないが、もともと本クラスが汚いのと、影響範囲が小さそうなのでこちらで明け非推奨
                '2017/12/25 選択した児童の時間割のみの反映であるため時間割が新規作成の場合は追加を行う
                If _SyuuanType <> Enum週案種別.先生単位 Then
                    '通常超重いはずだが、件数が少なければ、ここで報いはない、はず
                    For Each wkL_JD_BASE In prmCL.L_JD_BASE.LIST
                        ' For each child in prmCL.L_JD_BASE.LIST, a count query first checks
                        ' whether that child has rows for this teacher and year; only then is the
                        ' child's table updated.
                        strSql.Length = 0
                        strSql.AppendLine(" SELECT")
                        strSql.AppendLine("     TeacherId")
                        strSql.AppendLine(" FROM")
                        strSql.AppendLine("     M_JIKANWARI_ASA_JIDO")
                        strSql.AppendLine(" WHERE ")
                        strSql.AppendLine("     0 = 0 ")
                        strSql.AppendLine(" AND ")
                        strSql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                        strSql.AppendLine(" AND ")
                        strSql.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                        strSql.AppendLine(" AND ")
                        strSql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(wkL_JD_BASE.JidoId))
                        ' wkCnt is reset for each child, so a child with no rows never reuses the
                        ' previous child's count.
                        wkCnt = 0
                        wkDt = _DB.Fill(strSql.ToString)
                        ' The Finally block disposes the result table even if reading its row
                        ' count fails.
                        Try
                            wkCnt = wkDt.Rows.Count
                        Finally
                            If wkDt IsNot Nothing Then wkDt.Dispose()
                        End Try
                        ' A child without rows is skipped; no rows are created for it here.
                        If wkCnt > 0 Then
                            strSql.Length = 0
                            strSql.AppendLine(" UPDATE M_JIKANWARI_ASA_JIDO")
                            strSql.AppendLine(" SET")
                            strSql.AppendLine("        " & setStr & " = " & prmTo.ToString)
                            strSql.AppendLine(" WHERE")
                            strSql.AppendLine("     0 = 0 ")
                            strSql.AppendLine(" AND ")
                            strSql.AppendLine("     TeacherId = " & ComShare.clsUtil.gfncNullCnvStr(prmTeacherId))
                            strSql.AppendLine(" AND ")
                            strSql.AppendLine("     Nendo =  " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
                            strSql.AppendLine(" AND ")
                            strSql.AppendLine("     " & setStr & " =  " & ComShare.clsUtil.gfncNullCnvInt(prmFrom.ToString))
                            strSql.AppendLine(" AND ")
                            strSql.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(wkL_JD_BASE.JidoId))

                            ' The condition repeats the prmFrom test, so a 児童単位 child already
                            ' updated by the first statement finds no matching rows, unless
                            ' prmFrom equals prmTo.
                            _DB.Execute(strSql.ToString, False)
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            ' Throw ex rethrows the same exception, with its stack trace starting from this line.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' 時間数の詰め処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveSubjectSeqNo(ByVal prmSubjectSeqNo As Integer)

        ' Works only on the in-memory list; nothing is written to the database until the rows are
        ' inserted.
        Dim DAT As JD_JIKANWARI_ASA

        ' Each of the 15 slots holding prmSubjectSeqNo is set to 0, and other slots keep their
        ' values. Example: with 4, a row with Mon1 = 4 and Wed2 = 4 gets both set to 0. Passing 0
        ' leaves every row as it was.
        For Each DAT In LIST

            '月1
            If DAT.Mon1 = prmSubjectSeqNo Then
                DAT.Mon1 = 0
            End If
            '月2
            If DAT.Mon2 = prmSubjectSeqNo Then
                DAT.Mon2 = 0
            End If
            '月3
            If DAT.Mon3 = prmSubjectSeqNo Then
                DAT.Mon3 = 0
            End If
            '火1
            If DAT.Tue1 = prmSubjectSeqNo Then
                DAT.Tue1 = 0
            End If
            '火2
            If DAT.Tue2 = prmSubjectSeqNo Then
                DAT.Tue2 = 0
            End If
            '火3
            If DAT.Tue3 = prmSubjectSeqNo Then
                DAT.Tue3 = 0
            End If
            '水1
            If DAT.Wed1 = prmSubjectSeqNo Then
                DAT.Wed1 = 0
            End If
            '水2
            If DAT.Wed2 = prmSubjectSeqNo Then
                DAT.Wed2 = 0
            End If
            '水3
            If DAT.Wed3 = prmSubjectSeqNo Then
                DAT.Wed3 = 0
            End If
            '木1
            If DAT.Thurs1 = prmSubjectSeqNo Then
                DAT.Thurs1 = 0
            End If
            '木2
            If DAT.Thurs2 = prmSubjectSeqNo Then
                DAT.Thurs2 = 0
            End If
            '木3
            If DAT.Thurs3 = prmSubjectSeqNo Then
                DAT.Thurs3 = 0
            End If
            '金1
            If DAT.Fri1 = prmSubjectSeqNo Then
                DAT.Fri1 = 0
            End If
            '金2
            If DAT.Fri2 = prmSubjectSeqNo Then
                DAT.Fri2 = 0
            End If
            '金3
            If DAT.Fri3 = prmSubjectSeqNo Then
                DAT.Fri3 = 0
            End If


        Next

    End Sub

End Class
