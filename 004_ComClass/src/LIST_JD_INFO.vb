' Loads one school year's per-child, per-term records (D_JIDO_INFO rows) for one class or for all
' regular classes of the current grade, keeps them in LIST, and writes them back through each
' record's own update call. The constructor runs SelectList, which maps the SelectData result row
' by row. FindList, FindData and SetData all search LIST through the shared Find predicate, which
' reads its criteria from the _FindStructure field, so each of them overwrites that field right
' before it searches. CalcTaiVal derives fitness-test scores, totals, ratings and term averages,
' and CalcSyusekiVal rolls attendance up from daily, monthly or detailed records into the same
' entries. GetNenkan then sums the stored attendance fields over chosen terms.
Imports System.Text
Imports ComLib
Imports ComLib.DB
Imports ComShare
Imports ComShare.CS
Imports ComShare.GL
Imports TaldeLix
Imports ComTeacher
Imports System.Data.SqlClient
Imports ComTangen

''' <summary>
''' JD_INFOリストクラス
''' </summary>
''' <remarks></remarks>
Public Class LIST_JD_INFO

    ''' <summary>
    ''' JD_INFO
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property LIST As List(Of JD_INFO) = Nothing

    ''' <summary>
    ''' DBユーティリティクラス
    ''' </summary>
    ''' <remarks></remarks>
    Private _DB As clsDB = Nothing

    ''' <summary>
    ''' キー項目
    ''' </summary>
    ''' <remarks></remarks>
    Private _FindStructure As New FindStructure

    ''' <summary>
    ''' FindStructure
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure FindStructure
        ''' <summary>
        ''' Term to match in Find; the value -1 acts as a wildcard that matches every term, which is
        ''' how FindList(-1) returns the whole list.
        ''' </summary>
        Dim Gaki As Integer               ' 学期
        ''' <summary>
        ''' Child ID to match in Find; an empty or Nothing value matches every child, so FindList
        ''' clears it to select a whole term.
        ''' </summary>
        Dim JidoId As String              ' 児童ID
    End Structure

#Region "Public Enum"

    ''' <summary>
    ''' 体力テスト項目
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum 体力テスト項目
        握力 = 1
        上体起こし
        長座体前屈
        反復横とび
        二十メートルシャトルラン
        五十メートル走
        立ち幅とび
        ソフトボール投げ
    End Enum

#End Region

#Region "New"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' Leaves _DB as Nothing, so an instance built this way can be searched and filled through
        ' SetData, but updateD_JIDO_INFO passes Nothing to each record's update call.
        Me.LIST = New List(Of JD_INFO)

    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmClassId As String)

        ' Builds the list straight away, so a failing query makes the constructor itself throw and
        ' no half-loaded instance is returned.
        Try

            ' Must come before SelectList, because SelectData runs its query through _DB.
            _DB = prmDB

            SelectList(prmClassId)

        Catch ex As Exception
            ' Rethrows the same exception with its stack intact; the Try block adds no handling of
            ' its own, and the same pattern repeats in the other methods.
            Throw
        End Try

    End Sub

#End Region

#Region "Select"

    ''' <summary>
    ''' リスト取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectList(ByVal prmClassId As String)

        Try

            ' Starts from a fresh list, so any entries added earlier by SetData are dropped when
            ' the list is reloaded.
            Me.LIST = New List(Of JD_INFO)

            '===========================================================================
            ' Select発行
            '===========================================================================

            Using DT As DataTable = SelectData(prmClassId)
                ' Creates one JD_INFO per result row, so LIST keeps the ORDER BY order that
                ' SelectData chose; an empty result leaves LIST empty rather than Nothing.
                For Each DR As DataRow In DT.Rows

                    Dim dat As New JD_INFO
                    '-----
                    dat.JidoId = DR("JidoId").ToString                      '  1:JidoId                 [nvarchar]   
                    ' Integer columns go through their string form into clsUtil.gfncNullDefInt,
                    ' while text columns use ToString directly, which turns a database NULL
                    ' (DBNull) into an empty string; the String.IsNullOrEmpty checks in the Calc
                    ' methods rely on that empty string.
                    dat.Gaki = clsUtil.gfncNullDefInt(DR("Gaki").ToString)  '  2:Gaki                   [int]        
                    dat.Sinnen = clsUtil.gfncNullDefInt(DR("Sinnen").ToString)    '  3:Sinnen                 [int]        
                    dat.Sintuki = clsUtil.gfncNullDefInt(DR("Sintuki").ToString)  '  4:Sintuki                [int]        
                    dat.Sinhi = clsUtil.gfncNullDefInt(DR("Sinhi").ToString) '  5:Sinhi                  [int]        
                    dat.SGnaiyo = DR("SGnaiyo").ToString                    '  6:SGnaiyo                [nvarchar]   
                    dat.SKanten = DR("SKanten").ToString                    '  7:SKanten                [nvarchar]   
                    dat.SHyouka = DR("SHyouka").ToString                    '  8:SHyouka                [nvarchar]   
                    dat.ChartMemo = DR("ChartMemo").ToString                '  9:ChartMemo              [nvarchar]   
                    dat.Study = DR("Study").ToString                        ' 10:Study                [nvarchar]   
                    dat.Life = DR("Life").ToString                          ' 11:Life                 [nvarchar]   
                    dat.GKatsudo = DR("GKatsudo").ToString                  ' 12:GKatsudo             [nvarchar]   
                    dat.GKanten = DR("GKanten").ToString                    ' 13:GKanten              [nvarchar]   
                    dat.GHyouka = DR("GHyouka").ToString                    ' 14:GHyouka              [nvarchar]   
                    dat.GSyoken = DR("GSyoken").ToString                    ' 15:GSyoken              [nvarchar]   
                    dat.Hight = DR("Hight").ToString                        ' 16:Hight                [nvarchar]   
                    dat.Weight = DR("Weight").ToString                      ' 17:Weight               [nvarchar]   
                    dat.Zako = DR("Zako").ToString                          ' 18:Zako                 [nvarchar]   
                    dat.EyeR = DR("EyeR").ToString                          ' 19:EyeR                 [nvarchar]   
                    dat.EyeL = DR("EyeL").ToString                          ' 20:EyeL                 [nvarchar]   
                    dat.EyeB = DR("EyeB").ToString                          ' 21:EyeB                 [nvarchar]   
                    dat.EarR = DR("EarR").ToString                          ' 22:EarR                 [nvarchar]   
                    dat.EarL = DR("EarL").ToString                          ' 23:EarL                 [nvarchar]   
                    dat.EarB = DR("EarB").ToString                          ' 24:EarB                 [nvarchar]   
                    dat.SMemo = DR("SMemo").ToString                        ' 25:SMemo                [nvarchar]   
                    dat.Tainen = clsUtil.gfncNullDefInt(DR("Tainen").ToString)    ' 26:Tainen                 [int]        
                    dat.Taituki = clsUtil.gfncNullDefInt(DR("Taituki").ToString)  ' 27:Taituki                [int]        
                    dat.Taihi = clsUtil.gfncNullDefInt(DR("Taihi").ToString) ' 28:Taihi                  [int]        
                    ' Two trials per hand for grip strength (Tai11R/Tai12R right, Tai11L/Tai12L
                    ' left); CalcTaiVal keeps the larger trial of each hand, so both trial columns
                    ' must hold whole numbers or stay empty, because CInt there throws on any
                    ' other text.
                    dat.Tai11R = DR("Tai11R").ToString                      ' 29:Tai11R               [nvarchar]   
                    dat.Tai11L = DR("Tai11L").ToString                      ' 30:Tai11L               [nvarchar]   
                    dat.Tai12R = DR("Tai12R").ToString                      ' 31:Tai12R               [nvarchar]   
                    dat.Tai12L = DR("Tai12L").ToString                      ' 32:Tai12L               [nvarchar]   
                    dat.Tai2 = DR("Tai2").ToString                          ' 33:Tai2                 [nvarchar]   
                    dat.Tai31 = DR("Tai31").ToString                        ' 34:Tai31                [nvarchar]   
                    dat.Tai32 = DR("Tai32").ToString                        ' 35:Tai32                [nvarchar]   
                    dat.Tai41 = DR("Tai41").ToString                        ' 36:Tai41                [nvarchar]   
                    dat.Tai42 = DR("Tai42").ToString                        ' 37:Tai42                [nvarchar]   
                    dat.Tai5 = DR("Tai5").ToString                          ' 38:Tai5                 [nvarchar]   
                    dat.Tai6 = DR("Tai6").ToString                          ' 39:Tai6                 [nvarchar]   
                    dat.Tai71 = DR("Tai71").ToString                        ' 40:Tai71                [nvarchar]   
                    dat.Tai72 = DR("Tai72").ToString                        ' 41:Tai72                [nvarchar]   
                    dat.Tai81 = DR("Tai81").ToString                        ' 42:Tai81                [nvarchar]   
                    dat.Tai82 = DR("Tai82").ToString                        ' 43:Tai82                [nvarchar]   
                    dat.Taisou = clsUtil.gfncNullDefInt(DR("Taisou").ToString)    ' 44:Taisou                 [int]        
                    dat.TMemo = DR("TMemo").ToString                        ' 45:TMemo                [nvarchar]   
                    dat.Gkatsu = DR("Gkatsu").ToString                      ' 46:Gkatsu               [nvarchar]   
                    dat.Jkatsu = DR("Jkatsu").ToString                      ' 47:Jkatsu               [nvarchar]   
                    dat.Ckatsu = DR("Ckatsu").ToString                      ' 48:Ckatsu               [nvarchar]   
                    dat.Gyoji = DR("Gyoji").ToString                        ' 49:Gyoji                [nvarchar]   
                    dat.GkatsuM = DR("GkatsuM").ToString                    ' 50:GkatsuM              [nvarchar]   
                    dat.JkatsuM = DR("JkatsuM").ToString                    ' 51:JkatsuM              [nvarchar]   
                    dat.CkatsuM = DR("CkatsuM").ToString                    ' 52:CkatsuM              [nvarchar]   
                    dat.GyojiM = DR("GyojiM").ToString                      ' 53:GyojiM               [nvarchar]   
                    dat.TSyoken = DR("TSyoken").ToString                    ' 54:TSyoken              [nvarchar]   
                    ' Attendance counts as stored; CalcSyusekiVal recomputes and overwrites these
                    ' for the chosen term, and GetNenkan sums them across terms.
                    dat.Jnichi = clsUtil.gfncNullDefInt(DR("Jnichi").ToString)        ' 55:Jnichi                 [int]        
                    dat.Teishi = clsUtil.gfncNullDefInt(DR("Teishi").ToString)        ' 56:Teishi                 [int]        
                    dat.Kibiki = clsUtil.gfncNullDefInt(DR("Kibiki").ToString)        ' 57:Kibiki                 [int]        
                    dat.Byouki = clsUtil.gfncNullDefInt(DR("Byouki").ToString)        ' 58:Byouki                 [int]        
                    dat.Jiko = clsUtil.gfncNullDefInt(DR("Jiko").ToString) ' 59:Jiko                   [int]        
                    dat.Biko = DR("Biko").ToString                          ' 60:Biko                 [nvarchar]   
                    dat.Koudou1 = DR("Koudou1").ToString                    ' 61:Koudou1              [nvarchar]   
                    dat.Koudou2 = DR("Koudou2").ToString                    ' 62:Koudou2              [nvarchar]   
                    dat.Koudou3 = DR("Koudou3").ToString                    ' 63:Koudou3              [nvarchar]   
                    dat.Koudou4 = DR("Koudou4").ToString                    ' 64:Koudou4              [nvarchar]   
                    dat.Koudou5 = DR("Koudou5").ToString                    ' 65:Koudou5              [nvarchar]   
                    dat.Koudou6 = DR("Koudou6").ToString                    ' 66:Koudou6              [nvarchar]   
                    dat.Koudou7 = DR("Koudou7").ToString                    ' 67:Koudou7              [nvarchar]   
                    dat.Koudou8 = DR("Koudou8").ToString                    ' 68:Koudou8              [nvarchar]   
                    dat.Koudou9 = DR("Koudou9").ToString                    ' 69:Koudou9              [nvarchar]   
                    dat.Koudou10 = DR("Koudou10").ToString                  ' 70:Koudou10             [nvarchar]   
                    dat.Koudoubiko = DR("Koudoubiko").ToString              ' 71:Koudoubiko           [nvarchar]   
                    dat.Syoken = DR("Syoken").ToString                      ' 72:Syoken               [nvarchar]   
                    dat.DotokuSyoken = DR("DotokuSyoken").ToString          ' 73:DotokuSyoken         [nvarchar]   
                    ' Every row loaded from the database starts with both flags at 0, while
                    ' SetData sets AddFlg to 1 on entries it appends; the per-record update call
                    ' can read these flags.
                    dat.AddFlg = 0
                    dat.ModFlg = 0
                    Me.LIST.Add(dat)

                Next
            End Using

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Selectメソッド
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SelectData(ByVal prmClassId As String) As DataTable

        Try

            Dim ret As DataTable = Nothing

            '===========================================================================
            ' Select発行
            '===========================================================================
            Dim strSQL As New StringBuilder

            ' Each selected column name must match a DR("...") key in SelectList, so adding or
            ' renaming a column means changing both lists together.
            strSQL.AppendLine(" SELECT ")
            strSQL.AppendLine("      C.JidoId ")                '  1:JidoId                 [nvarchar]   
            strSQL.AppendLine("     ,C.Gaki ")                  '  2:Gaki                   [int]        
            strSQL.AppendLine("     ,C.Sinnen ")                '  3:Sinnen                 [int]        
            strSQL.AppendLine("     ,C.Sintuki ")               '  4:Sintuki                [int]        
            strSQL.AppendLine("     ,C.Sinhi ")                 '  5:Sinhi                  [int]        
            strSQL.AppendLine("     ,C.SGnaiyo ")               '  6:SGnaiyo                [nvarchar]   
            strSQL.AppendLine("     ,C.SKanten ")               '  7:SKanten                [nvarchar]   
            strSQL.AppendLine("     ,C.SHyouka ")               '  8:SHyouka                [nvarchar]   
            strSQL.AppendLine("     ,C.ChartMemo ")             '  9:ChartMemo              [nvarchar]   
            strSQL.AppendLine("     ,C.Study ")                 ' 10:Study                [nvarchar]   
            strSQL.AppendLine("     ,C.Life ")                  ' 11:Life                 [nvarchar]   
            strSQL.AppendLine("     ,C.GKatsudo ")              ' 12:GKatsudo             [nvarchar]   
            strSQL.AppendLine("     ,C.GKanten ")               ' 13:GKanten              [nvarchar]   
            strSQL.AppendLine("     ,C.GHyouka ")               ' 14:GHyouka              [nvarchar]   
            strSQL.AppendLine("     ,C.GSyoken")                ' 15:GSyoken              [nvarchar]   
            strSQL.AppendLine("     ,C.Hight ")                 ' 16:Hight                [nvarchar]   
            strSQL.AppendLine("     ,C.Weight ")                ' 17:Weight               [nvarchar]   
            strSQL.AppendLine("     ,C.Zako ")                  ' 18:Zako                 [nvarchar]   
            strSQL.AppendLine("     ,C.EyeR ")                  ' 19:EyeR                 [nvarchar]   
            strSQL.AppendLine("     ,C.EyeL ")                  ' 20:EyeL                 [nvarchar]   
            strSQL.AppendLine("     ,C.EyeB ")                  ' 21:EyeB                 [nvarchar]   
            strSQL.AppendLine("     ,C.EarR ")                  ' 22:EarR                 [nvarchar]   
            strSQL.AppendLine("     ,C.EarL ")                  ' 23:EarL                 [nvarchar]   
            strSQL.AppendLine("     ,C.EarB ")                  ' 24:EarB                 [nvarchar]   
            strSQL.AppendLine("     ,C.SMemo ")                 ' 25:SMemo                [nvarchar]   
            strSQL.AppendLine("     ,C.Tainen ")                ' 26:Tainen                 [int]        
            strSQL.AppendLine("     ,C.Taituki ")               ' 27:Taituki                [int]        
            strSQL.AppendLine("     ,C.Taihi ")                 ' 28:Taihi                  [int]        
            strSQL.AppendLine("     ,C.Tai11R ")                ' 29:Tai11R               [nvarchar]   
            strSQL.AppendLine("     ,C.Tai11L ")                ' 30:Tai11L               [nvarchar]   
            strSQL.AppendLine("     ,C.Tai12R ")                ' 31:Tai12R               [nvarchar]   
            strSQL.AppendLine("     ,C.Tai12L ")                ' 32:Tai12L               [nvarchar]   
            strSQL.AppendLine("     ,C.Tai2 ")                  ' 33:Tai2                 [nvarchar]   
            strSQL.AppendLine("     ,C.Tai31 ")                 ' 34:Tai31                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai32 ")                 ' 35:Tai32                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai41 ")                 ' 36:Tai41                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai42 ")                 ' 37:Tai42                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai5 ")                  ' 38:Tai5                 [nvarchar]   
            strSQL.AppendLine("     ,C.Tai6 ")                  ' 39:Tai6                 [nvarchar]   
            strSQL.AppendLine("     ,C.Tai71 ")                 ' 40:Tai71                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai72 ")                 ' 41:Tai72                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai81 ")                 ' 42:Tai81                [nvarchar]   
            strSQL.AppendLine("     ,C.Tai82 ")                 ' 43:Tai82                [nvarchar]   
            strSQL.AppendLine("     ,C.Taisou ")                ' 44:Taisou                 [int]        
            strSQL.AppendLine("     ,C.TMemo ")                 ' 45:TMemo                [nvarchar]   
            strSQL.AppendLine("     ,C.Gkatsu ")                ' 46:Gkatsu               [nvarchar]   
            strSQL.AppendLine("     ,C.Jkatsu ")                ' 47:Jkatsu               [nvarchar]   
            strSQL.AppendLine("     ,C.Ckatsu ")                ' 48:Ckatsu               [nvarchar]   
            strSQL.AppendLine("     ,C.Gyoji ")                 ' 49:Gyoji                [nvarchar]   
            strSQL.AppendLine("     ,C.GkatsuM ")               ' 50:GkatsuM              [nvarchar]   
            strSQL.AppendLine("     ,C.JkatsuM ")               ' 51:JkatsuM              [nvarchar]   
            strSQL.AppendLine("     ,C.CkatsuM ")               ' 52:CkatsuM              [nvarchar]   
            strSQL.AppendLine("     ,C.GyojiM ")                ' 53:GyojiM               [nvarchar]   
            strSQL.AppendLine("     ,C.TSyoken ")               ' 54:TSyoken              [nvarchar]   
            strSQL.AppendLine("     ,C.Jnichi ")                ' 55:Jnichi                 [int]        
            strSQL.AppendLine("     ,C.Teishi ")                ' 56:Teishi                 [int]        
            strSQL.AppendLine("     ,C.Kibiki ")                ' 57:Kibiki                 [int]        
            strSQL.AppendLine("     ,C.Byouki ")                ' 58:Byouki                 [int]        
            strSQL.AppendLine("     ,C.Jiko ")                  ' 59:Jiko                   [int]        
            strSQL.AppendLine("     ,C.Biko ")                  ' 60:Biko                 [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou1 ")               ' 61:Koudou1              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou2 ")               ' 62:Koudou2              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou3 ")               ' 63:Koudou3              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou4 ")               ' 64:Koudou4              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou5 ")               ' 65:Koudou5              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou6 ")               ' 66:Koudou6              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou7 ")               ' 67:Koudou7              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou8 ")               ' 68:Koudou8              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou9 ")               ' 69:Koudou9              [nvarchar]   
            strSQL.AppendLine("     ,C.Koudou10 ")              ' 70:Koudou10             [nvarchar]   
            strSQL.AppendLine("     ,C.Koudoubiko ")            ' 71:Koudoubiko           [nvarchar]   
            strSQL.AppendLine("     ,C.Syoken ")                ' 72:Syoken               [nvarchar]   
            strSQL.AppendLine("     ,C.DotokuSyoken ")          ' 73:DotokuSyoken         [nvarchar]   

            strSQL.AppendLine(" FROM ")
            ' Links each class roster entry (A) to the child (B) by class and child ID, and then
            ' to that child's info rows (C); children without an info row for the year are left
            ' out.
            strSQL.AppendLine("     D_JIDO_CLASS A ")
            strSQL.AppendLine(" INNER JOIN ")
            strSQL.AppendLine("     D_JIDO B ")
            strSQL.AppendLine(" ON ")
            strSQL.AppendLine("     A.ClassIdJido = B.ClassId ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     A.JidoId = B.JidoId ")
            strSQL.AppendLine(" INNER JOIN ")
            strSQL.AppendLine("     D_JIDO_INFO C ")
            strSQL.AppendLine(" ON ")
            strSQL.AppendLine("     B.JidoId = C.JidoId ")
            strSQL.AppendLine(" AND ")
            ' Restricts the info rows to the school year held in clsGlobal.G_Nendo, so one child
            ' yields one row per term stored for that year.
            strSQL.AppendLine("     C.Nendo = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nendo.ToString))

            ' クラス指定がない場合、マスタ出力順に並び変える
            If String.IsNullOrEmpty(prmClassId) Then
                ' The class master is joined only when no class is given, because only then does
                ' the WHERE clause filter on the class kind and grade, and the sort order needs
                ' the class's Kumi.
                strSQL.AppendLine(" INNER JOIN ")
                strSQL.AppendLine("     M_CLASS D ")
                strSQL.AppendLine(" ON ")
                strSQL.AppendLine("     A.ClassId = D.ClassId ")
            End If

            strSQL.AppendLine(" WHERE ")
            ' A condition that is always true, so that every following filter can begin with AND
            ' whichever branch is taken.
            strSQL.AppendLine("     0 = 0 ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                strSQL.AppendLine(" AND ")
                ' With a class ID, only that class's roster is read, using the ID as converted by
                ' gfncNullCnvStr.
                strSQL.AppendLine("     A.ClassId = " & clsUtil.gfncNullCnvStr(prmClassId))
            Else
                strSQL.AppendLine(" AND ")
                ' Without a class ID, every class of the normal class kind in grade
                ' clsGlobal.G_Nen is read at once.
                strSQL.AppendLine("     D.ClassKbn = " & clsUtil.gfncNullCnvInt(InputCharTypeExtend.ToID(clsCst.クラス区分.クラス区分_通常)))
                strSQL.AppendLine(" AND ")
                strSQL.AppendLine("     D.Nen = " & clsUtil.gfncNullCnvInt(clsGlobal.G_Nen.ToString))
            End If

            ' ソート
            strSQL.AppendLine(" ORDER BY ")
            If Not String.IsNullOrEmpty(prmClassId) Then
                ' For one class the rows come out by term and then by roster number.
                strSQL.AppendLine("      C.Gaki ")
                strSQL.AppendLine("     ,A.MeiboNo ")
            Else
                ' For all classes the rows are grouped by class first (Kumi, then ClassId) and
                ' only then ordered by term and roster number.
                strSQL.AppendLine("      D.Kumi ")
                strSQL.AppendLine("     ,D.ClassId ")
                strSQL.AppendLine("     ,C.Gaki ")
                strSQL.AppendLine("     ,A.MeiboNo ")
            End If

            'Select発行データ取得
            ret = _DB.Fill(strSQL.ToString)

            ' Returns the filled table; SelectList disposes of it through its Using block.
            Return ret

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "Find"

    ''' <summary>
    ''' 子画面にわたすリストを持つ関数（多重キー用）
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindList(ByVal prmGaki As Integer) As List(Of JD_INFO)

        Try

            ' Clears the child criterion so that every entry of the given term matches; passing -1
            ' matches every entry in the list.
            _FindStructure.Gaki = prmGaki
            _FindStructure.JidoId = String.Empty

            ' FindAll builds a new list holding the same JD_INFO objects, so callers such as
            ' CalcTaiVal change the entries in LIST through it.
            Return Me.LIST.FindAll(AddressOf Find)

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 抽出（実体）
    ''' </summary>
    ''' <param name="prmGaki"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindData(ByVal prmGaki As Integer, ByVal prmJidoId As String) As JD_INFO

        Try

            _FindStructure.Gaki = prmGaki
            ' Both keys are set; an empty prmJidoId would act as a wildcard and return the first
            ' entry of the term.
            _FindStructure.JidoId = prmJidoId

            Dim rets As List(Of JD_INFO) = Me.LIST.FindAll(AddressOf Find)

            If rets.Count = 0 Then
                ' On a miss the caller gets a new, detached JD_INFO that is not in LIST;
                ' CalcSyusekiVal fills it and adds it through SetData.
                Return New JD_INFO
            Else
                ' Only the first match is returned; if the term and child pair appears more than
                ' once, the later entries are ignored here.
                Return rets(0)
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' 抽出条件(FindFirst)
    ''' </summary>
    ''' <param name="x"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function Find(ByVal x As JD_INFO) As Boolean

        Try

            ' An entry matches when its term equals the criterion or the criterion is -1, and its
            ' child ID equals the criterion or the criterion is empty; for example, Gaki -1 with
            ' JidoId empty matches every entry.
            If (x.Gaki = _FindStructure.Gaki OrElse _FindStructure.Gaki = -1) _
                AndAlso (x.JidoId = _FindStructure.JidoId OrElse String.IsNullOrEmpty(_FindStructure.JidoId)) Then

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw
        End Try

    End Function

#End Region

#Region "SetData"

    ''' <summary>
    ''' リストセット
    ''' </summary>
    ''' <param name="prmDAT"></param>
    ''' <remarks></remarks>
    Public Sub SetData(ByVal prmDAT As JD_INFO)

        ' Searches by the record's own term and child ID, which makes that pair the key that
        ' decides between adding and merging.
        _FindStructure.JidoId = prmDAT.JidoId
        _FindStructure.Gaki = prmDAT.Gaki
        Dim rets As List(Of JD_INFO) = Me.LIST.FindAll(AddressOf Find)
        If rets.Count = 0 Then
            ' No existing entry, so the record object itself is appended and marked as added;
            ' later changes to prmDAT therefore show up in LIST.
            Me.LIST.Add(prmDAT)
            prmDAT.AddFlg = 1
        Else
            ' An entry already exists, so CopyProperty is called on the first match with prmDAT;
            ' when prmDAT came from FindData on a hit, both are the same object.
            rets(0).CopyProperty(prmDAT)
        End If

    End Sub

#End Region

#Region "Update"

    ''' <summary>
    ''' レコードをデータベースに書き込む
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub updateD_JIDO_INFO()

        Try

            '===========================================================================
            ' INSERT/UPDATE/DELETE発行
            '===========================================================================
            For ix As Integer = Me.LIST.Count - 1 To 0 Step -1
                ' Walks backwards so that RemoveAt on a deleted entry does not shift the indexes
                ' of entries not yet visited.
                Me.LIST(ix).updateD_JIDO_INFO(_DB)
                If Me.LIST(ix).DelFlg = 1 Then
                    ' Entries whose DelFlg is 1 after their update call are dropped from LIST, so
                    ' they are not written again on the next call.
                    Me.LIST.RemoveAt(ix)
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

    End Sub

#End Region

#Region "Calc"

    ''' <summary>
    ''' 体力
    ''' </summary>
    ''' <param name="prmSY"></param>
    ''' <param name="prmCL"></param>
    ''' <param name="Gaki"></param>
    ''' <param name="JidoId"></param>
    ''' <remarks></remarks>
    Public Sub CalcTaiVal(ByVal prmSY As SY, ByVal prmCL As CL, ByVal Gaki As Integer, ByVal JidoId As String)

        '=======================================================================================
        ' ①体力得点
        '=======================================================================================
        For Each info As JD_INFO In FindList(Gaki)

            '1件のみ更新
            If Not String.IsNullOrEmpty(JidoId) AndAlso Not JidoId = info.JidoId Then
                ' A non-empty JidoId limits only this scoring loop to one child; the term averages
                ' below are always recomputed over every child of the term.
                Continue For
            End If

            ' 握力（右）、握力（左）から平均値、得点、総合評価の順序で更新
            Dim strRightMax As String = GetMaxValue(info.Tai11R, info.Tai12R)
            ' Grip strength uses the better of the two trials for each hand and then the rounded
            ' mean of both hands, e.g. right 20/22 and left 24/18 give 22 and 24, whose mean is
            ' 23.
            Dim strLeftMax As String = GetMaxValue(info.Tai11L, info.Tai12L)
            Dim strAvgValue As String = GetAvgValue(strRightMax, strLeftMax)
            info.Tai1 = strAvgValue
            ' The mean grip value is stored in Tai1 first, so the score is computed from the value
            ' that is saved on the record.
            info.Tai1Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.握力, info.Tai1)

            ' 2,3,4,5,6,7,8
            Dim Value2 As String = info.Tai2
            info.Tai2Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.上体起こし, Value2)
            ' Sit-and-reach, side steps, standing long jump and softball throw score the better of
            ' their two trials, while sit-ups, shuttle run and 50 m dash score their single value.
            Dim Value3 As String = GetMaxValue(info.Tai31, info.Tai32)
            info.Tai3Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.長座体前屈, Value3)
            Dim Value4 As String = GetMaxValue(info.Tai41, info.Tai42)
            info.Tai4Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.反復横とび, Value4)
            Dim Value5 As String = info.Tai5
            info.Tai5Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.二十メートルシャトルラン, Value5)
            Dim Value6 As String = info.Tai6
            ' The 50 m time is passed on as text and compared as a Decimal in GetTaiTokuten, where
            ' a smaller time earns the higher score.
            info.Tai6Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.五十メートル走, Value6)
            Dim Value7 As String = GetMaxValue(info.Tai71, info.Tai72)
            info.Tai7Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.立ち幅とび, Value7)
            Dim Value8 As String = GetMaxValue(info.Tai81, info.Tai82)
            info.Tai8Val = GetTaiTokuten(prmSY, prmCL, info.JidoId, 体力テスト項目.ソフトボール投げ, Value8)

            ' 体力合計
            info.TaiVal = GetSumValue( _
                          info.Tai1Val _
                        , info.Tai2Val _
                        , info.Tai3Val _
                        , info.Tai4Val _
                        , info.Tai5Val _
                        , info.Tai6Val _
                        , info.Tai7Val _
                        , info.Tai8Val)

            '総合評価
            Dim strTaiHyoka As String = "未"
            ' 得点が一つでもない場合は「未」とする
            If String.IsNullOrEmpty(info.Tai1Val) OrElse _
                String.IsNullOrEmpty(info.Tai2Val) OrElse _
                String.IsNullOrEmpty(info.Tai3Val) OrElse _
                String.IsNullOrEmpty(info.Tai4Val) OrElse _
                String.IsNullOrEmpty(info.Tai5Val) OrElse _
                String.IsNullOrEmpty(info.Tai6Val) OrElse _
                String.IsNullOrEmpty(info.Tai7Val) OrElse _
                String.IsNullOrEmpty(info.Tai8Val) Then
            Else
                ' The rating is looked up only when all eight scores exist; since GetTaiTokuten
                ' returns empty only for an empty value, every test needs a result. Otherwise the
                ' rating stays 未.
                strTaiHyoka = GetTaisou(prmSY, info.TaiVal)
            End If
            ' The rating is stored even when it is 未, so a child whose results were removed loses
            ' an earlier rating.
            info.TaisouHyoka = strTaiHyoka

        Next

        '=======================================================================================
        ' ②平均値
        '=======================================================================================
        Dim Tai1R_Gokei As Integer = 0
        ' Term-wide grip averages: each hand's better trial and each child's two-hand mean are
        ' summed together with a count of children that have a value, so children without results
        ' do not lower the average.
        Dim Tai1R_Kensu As Integer = 0

        Dim Tai1L_Gokei As Integer = 0
        Dim Tai1L_Kensu As Integer = 0

        Dim Tai1Avg_Gokei As Integer = 0
        Dim Tai1Avg_Kensu As Integer = 0

        Dim Tai1RAvg As Integer = 0
        Dim Tai1LAvg As Integer = 0
        Dim Tai1Avg As Integer = 0

        For Each info As JD_INFO In FindList(Gaki)

            '平均値（握力）
            Dim strRightMax As String = GetMaxValue(info.Tai11R, info.Tai12R)
            Dim strLeftMax As String = GetMaxValue(info.Tai11L, info.Tai12L)
            Dim strAvgValue As String = GetAvgValue(strRightMax, strLeftMax)

            ' 握力（右）
            If Not String.IsNullOrEmpty(strRightMax) Then
                ' CInt assumes the better trial is a whole number; any other text throws here.
                Tai1R_Gokei += CInt(strRightMax)
                Tai1R_Kensu += 1
            End If

            ' 握力（左）
            If Not String.IsNullOrEmpty(strLeftMax) Then
                Tai1L_Gokei += CInt(strLeftMax)
                Tai1L_Kensu += 1
            End If

            ' Avg
            If Not String.IsNullOrEmpty(strAvgValue) Then
                Tai1Avg_Gokei += CInt(strAvgValue)
                Tai1Avg_Kensu += 1
            End If

        Next

        ' 握力（右）平均
        If Tai1R_Kensu <> 0 Then
            ' Mean over the counted children, rounded by clsUtil.ToHalfAdjust to 0 digits; e.g.
            ' 20, 24 and one empty value give a sum of 44 and a count of 2, so the average is 22.
            ' With no values it stays 0.
            Tai1RAvg = CInt(clsUtil.ToHalfAdjust(CDbl(Tai1R_Gokei) / CDbl(Tai1R_Kensu), 0))
        End If

        ' 握力（左）平均
        If Tai1L_Kensu <> 0 Then
            Tai1LAvg = CInt(clsUtil.ToHalfAdjust(CDbl(Tai1L_Gokei) / CDbl(Tai1L_Kensu), 0))
        End If

        ' Avg
        If Tai1Avg_Kensu <> 0 Then
            Tai1Avg = CInt(clsUtil.ToHalfAdjust(CDbl(Tai1Avg_Gokei) / CDbl(Tai1Avg_Kensu), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            ' Every entry of the term gets the same averages as text, including children without
            ' results; 0 shows up as "0", not as an empty string.
            info.Tai1RAvg = Tai1RAvg.ToString
            info.Tai1LAvg = Tai1LAvg.ToString
            info.Tai1Avg = Tai1Avg.ToString
        Next

        '=======================================================================================
        ' ③平均値
        '=======================================================================================
        Dim Gokei As Integer = 0
        ' Sit-up average over the children with a value, in the same way as the grip averages but
        ' from the single result in Tai2.
        Dim Kensu As Integer = 0
        Dim Avg As Integer = 0

        '平均値
        For Each info As JD_INFO In FindList(Gaki)
            ' 体力（上体起こし）
            Dim strValue As String = info.Tai2
            If Not String.IsNullOrEmpty(strValue) Then
                Gokei += CInt(strValue)
                Kensu += 1
            End If
        Next

        ' 平均値
        If Kensu <> 0 Then
            ' E.g. 30, 26 and an empty value give a sum of 56 and a count of 2, so the average is
            ' 28.
            Avg = CInt(clsUtil.ToHalfAdjust(CDbl(Gokei) / CDbl(Kensu), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            info.Tai2Avg = Avg.ToString
        Next

        '=======================================================================================
        ' ④平均値
        '=======================================================================================

        '平均値
        Dim Tai3_Gokei As Integer = 0
        Dim Tai3_Kensu As Integer = 0
        ' Sit-and-reach average, using each child's better trial from GetMaxValue.
        Dim Tai3 As Integer = 0

        For Each info As JD_INFO In FindList(Gaki)

            ' 体力（長座体前屈）
            Dim strMaxValue As String = GetMaxValue(info.Tai31, info.Tai32)

            If Not String.IsNullOrEmpty(strMaxValue) Then
                Tai3_Gokei += CInt(strMaxValue)
                Tai3_Kensu += 1
            End If

        Next

        ' 平均値
        If Tai3_Kensu <> 0 Then
            ' Rounded to a whole number; 0 when no child in the term has a result.
            Tai3 = CInt(clsUtil.ToHalfAdjust(CDbl(Tai3_Gokei) / CDbl(Tai3_Kensu), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            info.Tai3Avg = Tai3.ToString
        Next

        '=======================================================================================
        ' ⑤平均値
        '=======================================================================================

        '平均値
        Dim Tai4_Gokei As Integer = 0
        Dim Tai4_Kensu As Integer = 0
        ' Side-step average, using each child's better trial.
        Dim Tai4 As Integer = 0

        For Each info As JD_INFO In FindList(Gaki)

            ' 体力（反復横とび）
            Dim strMaxValue As String = GetMaxValue(info.Tai41, info.Tai42)

            If Not String.IsNullOrEmpty(strMaxValue) Then
                Tai4_Gokei += CInt(strMaxValue)
                Tai4_Kensu += 1
            End If

        Next

        ' 平均値
        If Tai4_Kensu <> 0 Then
            ' Same rounding and zero fallback as the other whole-number averages.
            Tai4 = CInt(clsUtil.ToHalfAdjust(CDbl(Tai4_Gokei) / CDbl(Tai4_Kensu), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            info.Tai4Avg = Tai4.ToString
        Next

        '=======================================================================================
        ' ⑥平均値
        '=======================================================================================

        '平均値
        Dim Gokei5 As Integer = 0
        Dim Kensu5 As Integer = 0
        ' Shuttle-run average over the single result in Tai5.
        Dim Avg5 As Integer = 0

        For Each info As JD_INFO In FindList(Gaki)
            ' 体力（20mシャトルラン）
            Dim strValue As String = info.Tai5
            If Not String.IsNullOrEmpty(strValue) Then
                Gokei5 += CInt(strValue)
                Kensu5 += 1
            End If
        Next

        ' 平均値
        If Kensu5 <> 0 Then
            ' Rounded to a whole number, like the other averages.
            Avg5 = CInt(clsUtil.ToHalfAdjust(CDbl(Gokei5) / CDbl(Kensu5), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            info.Tai5Avg = Avg5.ToString
        Next

        '=======================================================================================
        ' ⑦平均値
        '=======================================================================================

        '平均値
        Dim Gokei6 As Decimal = 0
        ' The 50 m dash is the only item kept in Decimal, because its times carry decimals, and
        ' its average keeps one decimal place.
        Dim Kensu6 As Integer = 0
        Dim Avg6 As Decimal = 0

        For Each info As JD_INFO In FindList(Gaki)
            ' 体力（50m走）
            Dim strValue As String = info.Tai6
            If Not String.IsNullOrEmpty(strValue) Then
                ' CDec accepts times such as 9.5; an empty time is skipped rather than counted as
                ' zero.
                Gokei6 += CDec(strValue)
                Kensu6 += 1
            End If
        Next

        ' 平均値
        If Kensu6 <> 0 Then
            ' Decimal division and then rounding to 1 digit, e.g. 9.0 and 10.0 give 19.0 / 2 =
            ' 9.5.
            Avg6 = CDec(clsUtil.ToHalfAdjust(CDbl(Gokei6 / Kensu6), 1))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            ' Written as the Decimal's own string form, so the text shows however many decimals
            ' the rounded value carries.
            info.Tai6Avg = Avg6.ToString
        Next

        '=======================================================================================
        ' ⑧平均値
        '=======================================================================================

        '平均値
        Dim Tai7_Gokei As Integer = 0
        Dim Tai7_Kensu As Integer = 0
        ' Standing long jump average, using each child's better trial.
        Dim Tai7 As Integer = 0

        For Each info As JD_INFO In FindList(Gaki)

            ' 体力（立ち幅とび）
            Dim strMaxValue As String = GetMaxValue(info.Tai71, info.Tai72)

            If Not String.IsNullOrEmpty(strMaxValue) Then
                Tai7_Gokei += CInt(strMaxValue)
                Tai7_Kensu += 1
            End If

        Next

        ' 平均値
        If Tai7_Kensu <> 0 Then
            ' Rounded to a whole number; 0 when no child has a result.
            Tai7 = CInt(clsUtil.ToHalfAdjust(CDbl(Tai7_Gokei) / CDbl(Tai7_Kensu), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            info.Tai7Avg = Tai7.ToString
        Next

        '=======================================================================================
        ' ⑨平均値
        '=======================================================================================

        '平均値
        Dim Tai8_Gokei As Integer = 0
        Dim Tai8_Kensu As Integer = 0
        ' Softball-throw average, using each child's better trial; this is the last of the eight
        ' items.
        Dim Tai8 As Integer = 0

        For Each info As JD_INFO In FindList(Gaki)

            ' 体力（ソフトボール投げ）
            Dim strMaxValue As String = GetMaxValue(info.Tai81, info.Tai82)

            If Not String.IsNullOrEmpty(strMaxValue) Then
                Tai8_Gokei += CInt(strMaxValue)
                Tai8_Kensu += 1
            End If

        Next

        ' 平均値
        If Tai8_Kensu <> 0 Then
            ' Rounded to a whole number, like the other trial-based averages.
            Tai8 = CInt(clsUtil.ToHalfAdjust(CDbl(Tai8_Gokei) / CDbl(Tai8_Kensu), 0))
        End If

        ' レコードセット
        For Each info As JD_INFO In FindList(Gaki)
            ' After this loop every entry of the term holds all nine averages (two grip hands, the
            ' grip mean and items 2 to 8).
            info.Tai8Avg = Tai8.ToString
        Next

    End Sub

    ''' <summary>
    ''' 2つのうち大きい方を返す
    ''' </summary>
    ''' <param name="Value1"></param>
    ''' <param name="Value2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMaxValue(ByVal Value1 As String, ByVal Value2 As String) As String

        ' Empty is the result when both inputs are empty; the branches below return early in every
        ' other case.
        GetMaxValue = String.Empty

        If Not String.IsNullOrEmpty(Value1) AndAlso _
           Not String.IsNullOrEmpty(Value2) Then

            ' Compares the values as whole numbers but returns the original text; on a tie the
            ' first value is returned, e.g. "22" and "20" give "22".
            If CInt(Value1) >= CInt(Value2) Then
                Return Value1
            Else
                Return Value2
            End If

        ElseIf Not String.IsNullOrEmpty(Value1) Then
            ' With only one value present, that value is the best trial.
            Return Value1

        ElseIf Not String.IsNullOrEmpty(Value2) Then
            Return Value2
        End If

    End Function

    ''' <summary>
    ''' 2つの平均を返す（片方のみの場合はその値）
    ''' </summary>
    ''' <param name="ValueR"></param>
    ''' <param name="ValueL"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAvgValue(ByVal ValueR As String, ByVal ValueL As String) As String

        Dim strRet As String = String.Empty
        Dim strReturn As Double = 0.0

        If Not String.IsNullOrEmpty(ValueR) AndAlso Not String.IsNullOrEmpty(ValueL) Then
            ' Both hands present: the Double mean is rounded by ToHalfAdjust to 0 digits, e.g. 20
            ' and 24 give 22.
            strReturn = clsUtil.ToHalfAdjust((CInt(ValueR) + CInt(ValueL)) / 2, 0)
            strRet = strReturn.ToString
        ElseIf Not String.IsNullOrEmpty(ValueR) Then
            ' One hand missing: the other hand's value is used unchanged, so a child measured on
            ' one hand still gets a grip value and a score.
            strRet = ValueR
        ElseIf Not String.IsNullOrEmpty(ValueL) Then
            strRet = ValueL
        End If

        ' Empty only when both hands are empty, which leaves the grip score empty through
        ' GetTaiTokuten.
        Return strRet

    End Function

    ''' <summary>
    ''' 8つの合計
    ''' </summary>
    ''' <param name="Value1"></param>
    ''' <param name="Value2"></param>
    ''' <param name="Value3"></param>
    ''' <param name="Value4"></param>
    ''' <param name="Value5"></param>
    ''' <param name="Value6"></param>
    ''' <param name="Value7"></param>
    ''' <param name="Value8"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSumValue(ByVal Value1 As String, _
                                 ByVal Value2 As String, _
                                 ByVal Value3 As String, _
                                 ByVal Value4 As String, _
                                 ByVal Value5 As String, _
                                 ByVal Value6 As String, _
                                 ByVal Value7 As String, _
                                 ByVal Value8 As String) As String

        ' Empty scores are skipped rather than treated as 0, and blnHasValue tells an all-empty
        ' input apart from a real total of 0.
        Dim intWork As Integer = 0
        Dim blnHasValue As Boolean = False

        If Not String.IsNullOrEmpty(Value1) Then
            intWork += CInt(Value1)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value2) Then
            intWork += CInt(Value2)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value3) Then
            intWork += CInt(Value3)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value4) Then
            intWork += CInt(Value4)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value5) Then
            intWork += CInt(Value5)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value6) Then
            intWork += CInt(Value6)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value7) Then
            intWork += CInt(Value7)
            blnHasValue = True
        End If
        If Not String.IsNullOrEmpty(Value8) Then
            intWork += CInt(Value8)
            blnHasValue = True
        End If

        ' E.g. "5", "7" and six empty values give "12"; a partial total is still stored in TaiVal
        ' even though the rating then stays 未.
        If blnHasValue Then
            Return intWork.ToString
        End If

        ' All eight inputs empty.
        Return String.Empty

    End Function

    ''' <summary>
    ''' 得点
    ''' </summary>
    ''' <param name="prmSY"></param>
    ''' <param name="prmCL"></param>
    ''' <param name="JidoId"></param>
    ''' <param name="Item"></param>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTaiTokuten(ByVal prmSY As SY, ByVal prmCL As CL, ByVal JidoId As String, ByVal Item As 体力テスト項目, ByVal Value As String) As String

        ' No result means no score, which CalcTaiVal reads as a missing item.
        If String.IsNullOrEmpty(Value) Then
            Return String.Empty
        End If

        ' The child's base record supplies the sex used to choose the score table.
        Dim bsDat As JD_BASE = prmCL.L_JD_BASE.FindData(JidoId)

        ' デフォルト男子
        Dim Sex As Integer = 1
        ' 性別がある場合代入
        If Not String.IsNullOrEmpty(bsDat.Sex) Then
            ' Uses the stored sex code when present; otherwise the code 1 set just above is used.
            Sex = CInt(bsDat.Sex)
        End If

        ' デフォルト1点とする
        Dim TokutenInt As Integer = 1
        ' The score starts at 1 and ends as one more than the highest band index from 1 to 9 whose
        ' Upper the value passes, e.g. passing bands 1 to 4 but not 5 gives 5, and passing band 9
        ' gives 10.
        Dim rets1 As SY_TAIRYOKU1

        For ix As Integer = 1 To 9

            ' Looks up band ix for this sex and test item; the item key is the enum's number, so
            ' 握力 is 1 through to ソフトボール投げ at 8.
            rets1 = prmSY.L_SY_TAIRYOKU1.FindData(Sex, CInt(Item), ix.ToString)

            If Item = 体力テスト項目.五十メートル走 Then
                ' For the 50 m dash a band is passed when the time is below its Upper, since a
                ' shorter time is better.
                If CDec(Value) < rets1.Upper Then
                    TokutenInt = ix + 1
                End If
            Else
                ' For every other item a band is passed when the result is above its Upper.
                If rets1.Upper < CDec(Value) Then
                    TokutenInt = ix + 1
                End If
            End If

        Next

        ' Returned as text so that it can be stored in the TaiNVal string fields and summed by
        ' GetSumValue.
        Return TokutenInt.ToString

    End Function

    ''' <summary>
    ''' 点数から E or D or C or B or A の判定
    ''' </summary>
    ''' <param name="prmSY"></param>
    ''' <param name="Value"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTaisou(ByVal prmSY As SY, ByVal Value As String) As String

        '入力値がない場合「未」を返す
        If String.IsNullOrEmpty(Value) Then
            ' A missing total gives the same 未 mark that CalcTaiVal uses for incomplete results.
            Return "未"
        End If

        ' Starts at the lowest grade; the grade returned is written in full-width letters, while
        ' the lookup keys below are half-width letters.
        Dim ret As String = "Ｅ"
        Dim rets2 As SY_TAIRYOKU2

        For ix As Integer = 1 To 4

            Dim kannen As String = String.Empty
            Select Case ix
                Case 1
                    kannen = "E"
                Case 2
                    kannen = "D"
                Case 3
                    kannen = "C"
                Case 4
                    kannen = "B"
            End Select

            ' Each grade's threshold is looked up for the current grade year in clsGlobal.G_Nen;
            ' ix 1 to 4 read the E, D, C and B rows.
            rets2 = prmSY.L_SY_TAIRYOKU2.FindData(clsGlobal.G_Nen, kannen)
            ' A total above a grade's Upper lifts the result one grade, and the last threshold
            ' passed decides, e.g. a total above the E and D limits but not the C limit gives Ｃ.
            If rets2.Upper < CInt(Value) Then
                Select Case ix
                    Case 1
                        ret = "Ｄ"
                    Case 2
                        ret = "Ｃ"
                    Case 3
                        ret = "Ｂ"
                    Case 4
                        ret = "Ａ"
                End Select
            End If
        Next

        ' One of the full-width grades Ｅ to Ａ.
        Return ret

    End Function

    ''' <summary>
    ''' 出席日数集計処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CalcSyusekiVal(ByVal prmTC As TC, ByVal prmCL As CL, ByVal prmGaki As Integer, ByVal prmJidoId As String)

        ' Convenience overload that takes the class from clsGlobal.G_ClassId and the child and
        ' attendance lists from prmCL.
        CalcSyusekiVal(prmTC, prmGaki, prmJidoId, clsGlobal.G_ClassId, prmCL.L_JD_BASE, prmCL.L_JD_SYUSSEKI_S, prmCL.L_JD_SYUSSEKI_M, prmCL.L_JD_SYUSSEKI_D)

    End Sub
    ''' <summary>
    ''' 出席日数集計処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CalcSyusekiVal(ByVal prmTC As TC, ByVal prmGaki As Integer, ByVal prmJidoId As String, _
                              ByVal prmClassId As String, ByVal prmL_JD_BASE As LIST_JD_BASE, _
                              ByVal prmL_JD_SYUSSEKI_S As LIST_JD_SYUSSEKI_S, _
                              ByVal prmL_JD_SYUSSEKI_M As LIST_JD_SYUSSEKI_M, _
                              ByVal prmL_JD_SYUSSEKI_D As LIST_JD_SYUSSEKI_D)

        ' Month range of the term, taken from the teacher's F1/T1, F2/T2 and F3/T3 settings or
        ' else the defaults 1-4, 5-9 and 10-12; for a term outside 1 to 3 both stay -1, so the
        ' month loops below run once with K = -1.
        Dim FROM_ As Integer = -1
        Dim TO_ As Integer = -1

        ' 開始月・終了月
        Select Case prmGaki
            Case 1
                ' An empty setting falls back to the default month; otherwise the setting is
                ' converted with CInt.
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F1)) Then
                    FROM_ = 1
                Else
                    FROM_ = CInt(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F1))
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T1)) Then
                    TO_ = 4
                Else
                    TO_ = CInt(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T1))
                End If
            Case 2
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F2)) Then
                    FROM_ = 5
                Else
                    FROM_ = CInt(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F2))
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T2)) Then
                    TO_ = 9
                Else
                    TO_ = CInt(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T2))
                End If
            Case 3
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F3)) Then
                    FROM_ = 10
                Else
                    FROM_ = CInt(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.F3))
                End If
                If String.IsNullOrEmpty(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T3)) Then
                    TO_ = 12
                Else
                    TO_ = CInt(clsUtil.gfncEmptyCnvInt(prmTC.D_TC_INFO.T3))
                End If
        End Select

        ' Iterates the children of the class from the base list rather than LIST, so a child
        ' without an info row still gets one through SetData.
        For Each jydb As JD_BASE In prmL_JD_BASE.FindList(prmClassId)
            '1件のみ更新
            If Not String.IsNullOrEmpty(prmJidoId) AndAlso Not prmJidoId = jydb.JidoId Then
                ' A non-empty prmJidoId limits the roll-up to that single child.
                Continue For
            End If

            ' Existing entry for this term and child, or a new detached one when there is none.
            Dim info As JD_INFO = FindData(prmGaki, jydb.JidoId)

            Dim Jnichi_Gokei As Integer = 0       ' 授業日数
            Dim Teishi_Gokei As Integer = 0       ' 出席停止日数
            Dim Kibiki_Gokei As Integer = 0       ' 忌引日数
            Dim Byouki_Gokei As Integer = 0       ' 病気欠席日数
            Dim Jiko_Gokei As Integer = 0       ' 事故欠席日数

            Dim Chikoku As Integer = 0       ' 遅刻回数
            Dim Soutai As Integer = 0       ' 早退回数

            Dim TeiKib_Gokei As Integer = 0      ' 出席停止・忌引等の日数
            Dim TeiKib As Integer = 0      ' 要出席日数

            Dim Kesseki_Gokei As Integer = 0      ' 欠席日数

            Dim Syuseki_Gokei As Integer = 0      ' 出席日数

            ' The teacher's attendance input method for the current grade year decides which
            ' source list is summed; if it matches none of the cases, every count stays 0 and
            ' zeros are stored.
            Dim ret As Integer = prmTC.L_TC_FNC.FindData(clsGlobal.G_TeacherId, clsGlobal.G_Nen).Syuseki

            Select Case ret.ToString
                Case InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.日記録)

                    ' With daily records, one per-term summary row already holds the totals, so no
                    ' month loop is needed.
                    Dim rets As JD_SYUSSEKI_S = prmL_JD_SYUSSEKI_S.FindData(jydb.JidoId, prmGaki)

                    ' A lookup miss is recognised by an empty JidoId and leaves the counts at 0.
                    If Not String.IsNullOrEmpty(rets.JidoId) Then
                        Jnichi_Gokei = rets.Jnichi                              'Jnichi[int]        
                        Teishi_Gokei = rets.Teishi                              'Teishi[int]        
                        Kibiki_Gokei = rets.Kibiki                              'Kibiki[int]        
                        Byouki_Gokei = rets.Byouki                              'Byouki[int]        
                        Jiko_Gokei = rets.Jiko                                  'Jiko[int]        
                        Chikoku = rets.Chikoku
                        Soutai = rets.Soutai
                    End If

                Case InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.月集計)

                    ' With monthly totals, each month from FROM_ to TO_ inclusive is added, e.g.
                    ' term 2 with default settings sums months 5 to 9.
                    For K As Integer = FROM_ To TO_

                        Dim rets As JD_SYUSSEKI_M = prmL_JD_SYUSSEKI_M.FindData(jydb.JidoId, prmGaki, K)

                        If Not String.IsNullOrEmpty(rets.JidoId) Then
                            Jnichi_Gokei += rets.Jnichi                          'Jnichi[int]        
                            Teishi_Gokei += rets.Teishi                           'Teishi[int]        
                            Kibiki_Gokei += rets.Kibiki                           'Kibiki[int]        
                            Byouki_Gokei += rets.Byouki                           'Byouki[int]        
                            Jiko_Gokei += rets.Jiko                           'Jiko[int]        
                            Chikoku += rets.Chikoku
                            Soutai += rets.Soutai
                        End If

                    Next

                ' The yearly and detailed methods both sum every detailed row in each month of the
                ' range.
                Case InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.年間), InputCharTypeExtend.ToID(clsCst.出欠の記録入力方法.詳細)

                    For K As Integer = FROM_ To TO_

                        For Each M As JD_SYUSSEKI_D In prmL_JD_SYUSSEKI_D.FindList(jydb.JidoId, prmGaki, K)

                            If Not String.IsNullOrEmpty(M.JidoId) Then
                                Jnichi_Gokei += M.Jnichi                        'Jnichi[int]        
                                Teishi_Gokei += M.Teishi                         'Teishi[int]        
                                Kibiki_Gokei += M.Kibiki                         'Kibiki[int]        
                                Byouki_Gokei += M.Byouki                         'Byouki[int]        
                                Jiko_Gokei += M.Jiko                         'Jiko[int]        
                                Chikoku += M.Chikoku
                                Soutai += M.Soutai
                            End If

                        Next

                    Next

            End Select

            ' Derived counts, e.g. 70 school days, 2 suspension, 1 bereavement, 3 sick and 1 other
            ' absence give 3 excused days, 67 required days, 4 absences and 63 days attended.
            TeiKib_Gokei = Teishi_Gokei + Kibiki_Gokei
            TeiKib = Jnichi_Gokei - TeiKib_Gokei
            Kesseki_Gokei = Byouki_Gokei + Jiko_Gokei
            ' Days attended are the required days minus absences; nothing here stops the value
            ' from going negative.
            Syuseki_Gokei = TeiKib - Kesseki_Gokei

            '------------------------------------------------------------------------------------
            'レコードセット
            '------------------------------------------------------------------------------------
            info.JidoId = jydb.JidoId
            ' The key fields are set so that a new entry from FindData is stored under the right
            ' child and term when SetData appends it.
            info.Gaki = prmGaki

            info.Jnichi = Jnichi_Gokei        ' 授業日数
            info.Teishi = Teishi_Gokei        ' 出席停止日数
            info.Kibiki = Kibiki_Gokei        ' 忌引日数
            info.Byouki = Byouki_Gokei        ' 病気欠席日数
            info.Jiko = Jiko_Gokei        ' 事故欠席日数
            info.Chikoku = Chikoku
            info.Soutai = Soutai

            info.TeiKib = TeiKib_Gokei        ' 出席停止・忌引等の日数
            info.YouSyuseki = TeiKib        ' 要出席日数
            info.Kesseki = Kesseki_Gokei        ' 欠席日数
            info.Syuseki = Syuseki_Gokei        ' 出席日数
            ' Appends the entry when it is new; an existing entry from FindData is the object
            ' already in LIST, so its fields are already updated.
            SetData(info)

        Next

    End Sub
#End Region

#Region "年間集計処理"

    ''' <summary>
    ''' 年間集計処理
    ''' </summary>
    ''' <param name="lstGaki"></param>
    ''' <param name="prmJidoId"></param>
    ''' <remarks></remarks>
    Public Function GetNenkan(ByVal lstGaki As List(Of Integer), ByVal prmJidoId As String) As JD_INFO

        Dim Jnichi As Integer = 0       ' 授業日数
        Dim Teishi As Integer = 0       ' 出席停止日数
        Dim Kibiki As Integer = 0       ' 忌引日数
        Dim Byouki As Integer = 0       ' 病気欠席日数
        Dim Jiko As Integer = 0       ' 事故欠席日数
        Dim Chikoku As Integer = 0       ' 遅刻回数
        Dim Soutai As Integer = 0       ' 早退回数
        Dim TeiKib As Integer = 0      ' 出席停止・忌引等の日数
        Dim YouSyuseki As Integer = 0      ' 要出席日数
        Dim Kesseki As Integer = 0      ' 欠席日数
        Dim Syuseki As Integer = 0      ' 出席日数

        ' Scans the whole list (Gaki -1), keeping only this child's rows whose term is in lstGaki.
        For Each info As JD_INFO In FindList(-1)
            If prmJidoId = info.JidoId Then
                ' Terms not listed are skipped, e.g. lstGaki {1, 2} sums the first two terms only.
                If Not lstGaki.Contains(info.Gaki) Then
                    Continue For
                End If
                Jnichi += info.Jnichi
                Teishi += info.Teishi
                Kibiki += info.Kibiki
                Byouki += info.Byouki
                Jiko += info.Jiko
                Chikoku += info.Chikoku
                Soutai += info.Soutai
                TeiKib += info.TeiKib
                YouSyuseki += info.YouSyuseki
                Kesseki += info.Kesseki
                Syuseki += info.Syuseki
            End If
        Next

        ' The result is a new record that holds only the summed attendance fields; JidoId, Gaki
        ' and the other fields keep their defaults.
        Dim rets As New JD_INFO
        rets.Jnichi = Jnichi        ' 授業日数
        rets.Teishi = Teishi        ' 出席停止日数
        rets.Kibiki = Kibiki        ' 忌引日数
        rets.Byouki = Byouki        ' 病気欠席日数
        rets.Jiko = Jiko        ' 事故欠席日数
        rets.Chikoku = Chikoku
        rets.Soutai = Soutai
        rets.TeiKib = TeiKib        ' 出席停止・忌引等の日数
        rets.YouSyuseki = YouSyuseki        ' 要出席日数
        rets.Kesseki = Kesseki        ' 欠席日数
        rets.Syuseki = Syuseki        ' 出席日数

        ' Sums the stored values as they are, so CalcSyusekiVal must have run for each term first
        ' for the totals to be current.
        Return rets

    End Function

#End Region

End Class
