' Builds, from one database handle, a fixed set of list objects plus an authentication record, and
' exposes them through read-only properties. Every list constructor receives the same handle, so
' all the lists share that connection object. The Set...Combo methods fill ComClassicComboBox
' controls in one of two ways: from small value/label tables built in memory, or from the loaded
' secret and mini lists. Those list-driven methods rely on the constructor having finished,
' because the list fields are only assigned there. SY_AUTHENTICATION runs a query on
' S_AUTHENTICATION and copies its first row onto three string properties.
Option Explicit On
Option Strict On

Public Class SY

#Region "Member"
    ''' <summary>
    ''' Only the constructor assigns these fields, and no setters exist for them. After
    ''' construction, each property keeps returning the same instance for the life of this object.
    ''' </summary>
    Private _L_SY_LOGIN As LIST_SY_LOGIN = Nothing
    Private _L_SY_GAKI As LIST_SY_GAKI = Nothing
    Private _L_SY_SUBJECT As LIST_SY_SUBJECT = Nothing
    Private _L_SY_KANTEN As LIST_SY_KANTEN = Nothing
    Private _L_SY_KANTEN_ENGLISH As LIST_SY_KANTEN_ENGLISH = Nothing
    Private _L_SY_SECRET As LIST_SY_SECRET = Nothing
    Private _L_SY_MAKER As LIST_SY_MAKER = Nothing
    Private _L_SY_JUNKYO As LIST_SY_JUNKYO = Nothing
    Private _L_SY_JUNKYO_SORT As LIST_SY_JUNKYO_SORT = Nothing
    Private _L_SY_CALN As LIST_SY_CALN = Nothing
    Private _L_SY_CLASS_SENKA As LIST_SY_CLASS_SENKA = Nothing
    Private _L_SY_DEFAULT_BUNMATSU As LIST_SY_DEFAULT_BUNMATSU = Nothing
    Private _L_SY_DEFAULT_FUKUNAME As LIST_SY_DEFAULT_FUKUNAME = Nothing
    Private _L_SY_DEFAULT_JISUU As LIST_SY_DEFAULT_JISUU = Nothing
    Private _L_SY_DEFAULT_KOMOKU As LIST_SY_DEFAULT_KOMOKU = Nothing
    Private _L_SY_DEFAULT_SAIJITSU As LIST_SY_DEFAULT_SAIJITSU = Nothing
    Private _L_SY_DEFAULT_TAIRYOKU1 As LIST_SY_DEFAULT_TAIRYOKU1 = Nothing
    Private _L_SY_DEFAULT_TAIRYOKU2 As LIST_SY_DEFAULT_TAIRYOKU2 = Nothing
    Private _L_SY_FOLDER As LIST_SY_FOLDER = Nothing
    Private _L_SY_MINI As LIST_SY_MINI = Nothing
    Private _L_SY_MACHINE As LIST_SY_MACHINE = Nothing
    Private _L_SY_TAIRYOKU1 As LIST_SY_TAIRYOKU1 = Nothing
    Private _L_SY_TAIRYOKU2 As LIST_SY_TAIRYOKU2 = Nothing
    Private _L_SY_AYUMI_HYOKANEN As LIST_SY_AYUMI_HYOKANEN = Nothing
    Private _L_SY_COMMENT As LIST_SY_COMMENT = Nothing
    ''' <summary>
    ''' These fields have no "= Nothing" initializer, but reference-type fields already default to
    ''' Nothing, so they behave exactly like the ones above.
    ''' </summary>
    Private _L_SY_MIMAMORI_TAG As LIST_SY_MIMAMORI_TAG
    Private _L_SY_DOTOKU_HOJOBO As LIST_SY_DOTOKU_HOJOBO
    Private _L_SY_DOTOKU_HYOKA As LIST_SY_DOTOKU_HYOKA
    Private _L_SY_GRAPH_COLOR As LIST_SY_GRAPH_COLOR
    Private _L_SY_KAMOKU As LIST_SY_KAMOKU
    Private _L_SY_DEFAULT_SUBJECT As LIST_SY_DEFAULT_SUBJECT
    Private _L_SY_JISUU As LIST_SY_JISUU
    Private _L_SY_SYUUAN_JUNKYO As LIST_SY_SYUUAN_JUNKYO
    Private _L_SY_BUNRUI_KOMOKU As LIST_SY_BUNRUI_KOMOKU
    Private _L_SY_DOTOKU_NAIYO_KOMOKU As LIST_SY_DOTOKU_NAIYO_KOMOKU
    Private _L_SY_DOTOKU_NERAI As LIST_SY_DOTOKU_NERAI

#End Region

#Region "Property"
    Public ReadOnly Property L_SY_LOGIN As LIST_SY_LOGIN
        Get
            Return _L_SY_LOGIN
        End Get
    End Property
    Public ReadOnly Property L_SY_GAKI As LIST_SY_GAKI
        Get
            Return _L_SY_GAKI
        End Get
    End Property
    Public ReadOnly Property L_SY_SUBJECT As LIST_SY_SUBJECT
        Get
            Return _L_SY_SUBJECT
        End Get
    End Property
    Public ReadOnly Property L_SY_KANTEN As LIST_SY_KANTEN
        Get
            Return _L_SY_KANTEN
        End Get
    End Property
    Public ReadOnly Property L_SY_KANTEN_ENGLISH As LIST_SY_KANTEN_ENGLISH
        Get
            Return _L_SY_KANTEN_ENGLISH
        End Get
    End Property
    Public ReadOnly Property L_SY_SECRET As LIST_SY_SECRET
        Get
            Return _L_SY_SECRET
        End Get
    End Property
    Public ReadOnly Property L_SY_MAKER As LIST_SY_MAKER
        Get
            Return _L_SY_MAKER
        End Get
    End Property
    Public ReadOnly Property L_SY_JUNKYO As LIST_SY_JUNKYO
        Get
            Return _L_SY_JUNKYO
        End Get
    End Property
    Public ReadOnly Property L_SY_JUNKYO_SORT As LIST_SY_JUNKYO_SORT
        Get
            Return _L_SY_JUNKYO_SORT
        End Get
    End Property
    Public ReadOnly Property L_SY_CALN As LIST_SY_CALN
        Get
            Return _L_SY_CALN
        End Get
    End Property
    Public ReadOnly Property L_SY_CLASS_SENKA As LIST_SY_CLASS_SENKA
        Get
            Return _L_SY_CLASS_SENKA
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_BUNMATSU As LIST_SY_DEFAULT_BUNMATSU
        Get
            Return _L_SY_DEFAULT_BUNMATSU
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_FUKUNAME As LIST_SY_DEFAULT_FUKUNAME
        Get
            Return _L_SY_DEFAULT_FUKUNAME
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_JISUU As LIST_SY_DEFAULT_JISUU
        Get
            Return _L_SY_DEFAULT_JISUU
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_KOMOKU As LIST_SY_DEFAULT_KOMOKU
        Get
            Return _L_SY_DEFAULT_KOMOKU
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_SAIJITSU As LIST_SY_DEFAULT_SAIJITSU
        Get
            Return _L_SY_DEFAULT_SAIJITSU
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_TAIRYOKU1 As LIST_SY_DEFAULT_TAIRYOKU1
        Get
            Return _L_SY_DEFAULT_TAIRYOKU1
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_TAIRYOKU2 As LIST_SY_DEFAULT_TAIRYOKU2
        Get
            Return _L_SY_DEFAULT_TAIRYOKU2
        End Get
    End Property
    Public ReadOnly Property L_SY_FOLDER As LIST_SY_FOLDER
        Get
            Return _L_SY_FOLDER
        End Get
    End Property
    Public ReadOnly Property L_SY_MINI As LIST_SY_MINI
        Get
            Return _L_SY_MINI
        End Get
    End Property
    Public ReadOnly Property L_SY_MACHINE As LIST_SY_MACHINE
        Get
            Return _L_SY_MACHINE
        End Get
    End Property
    Public ReadOnly Property L_SY_TAIRYOKU1 As LIST_SY_TAIRYOKU1
        Get
            Return _L_SY_TAIRYOKU1
        End Get
    End Property
    Public ReadOnly Property L_SY_TAIRYOKU2 As LIST_SY_TAIRYOKU2
        Get
            Return _L_SY_TAIRYOKU2
        End Get
    End Property
    Public ReadOnly Property L_SY_AYUMI_HYOKANEN As LIST_SY_AYUMI_HYOKANEN
        Get
            Return _L_SY_AYUMI_HYOKANEN
        End Get
    End Property
    Public ReadOnly Property L_SY_COMMENT As LIST_SY_COMMENT
        Get
            Return _L_SY_COMMENT
        End Get
    End Property
    Public ReadOnly Property L_SY_MIMAMORI_TAG As LIST_SY_MIMAMORI_TAG
        Get
            Return Me._L_SY_MIMAMORI_TAG
        End Get
    End Property
    Public ReadOnly Property L_SY_DOTOKU_HOJOBO As LIST_SY_DOTOKU_HOJOBO
        Get
            Return Me._L_SY_DOTOKU_HOJOBO
        End Get
    End Property
    Public ReadOnly Property L_SY_DOTOKU_HYOKA As LIST_SY_DOTOKU_HYOKA
        Get
            Return Me._L_SY_DOTOKU_HYOKA
        End Get
    End Property
    Public ReadOnly Property L_SY_GRAPH_COLOR As LIST_SY_GRAPH_COLOR
        Get
            Return Me._L_SY_GRAPH_COLOR
        End Get
    End Property
    Public ReadOnly Property L_SY_KAMOKU As LIST_SY_KAMOKU
        Get
            Return Me._L_SY_KAMOKU
        End Get
    End Property
    Public ReadOnly Property L_SY_DEFAULT_SUBJECT As LIST_SY_DEFAULT_SUBJECT
        Get
            Return Me._L_SY_DEFAULT_SUBJECT
        End Get
    End Property
    Public ReadOnly Property L_SY_JISUU As LIST_SY_JISUU
        Get
            Return Me._L_SY_JISUU
        End Get
    End Property
    Public ReadOnly Property L_SY_SYUUAN_JUNKYO As LIST_SY_SYUUAN_JUNKYO
        Get
            Return Me._L_SY_SYUUAN_JUNKYO
        End Get
    End Property
    Public ReadOnly Property L_SY_BUNRUI_KOMOKU As LIST_SY_BUNRUI_KOMOKU
        Get
            Return Me._L_SY_BUNRUI_KOMOKU
        End Get
    End Property
    Public ReadOnly Property L_SY_DOTOKU_NAIYO_KOMOKU As LIST_SY_DOTOKU_NAIYO_KOMOKU
        Get
            Return Me._L_SY_DOTOKU_NAIYO_KOMOKU
        End Get
    End Property
    Public ReadOnly Property L_SY_DOTOKU_NERAI As LIST_SY_DOTOKU_NERAI
        Get
            Return Me._L_SY_DOTOKU_NERAI
        End Get
    End Property
    ''' <summary>
    ''' This property has a public setter, unlike the lists, so callers can replace the
    ''' authentication record after construction.
    ''' </summary>
    Public Property SY_AUTHENTICATION As SY_AUTHENTICATION = Nothing
#End Region

    Private _DB As ComLib.DB.clsDB = Nothing

    ''' <summary>
    ''' The lists are created one after another with the shared handle. If any list constructor
    ''' throws, the remaining fields are never assigned, and the exception leaves New, so the caller
    ''' never receives a partly built SY.
    ''' </summary>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        Try
            _L_SY_LOGIN = New LIST_SY_LOGIN(prmDB)
            _L_SY_GAKI = New LIST_SY_GAKI(prmDB)
            _L_SY_SUBJECT = New LIST_SY_SUBJECT(prmDB)
            _L_SY_KANTEN = New LIST_SY_KANTEN(prmDB)
            _L_SY_KANTEN_ENGLISH = New LIST_SY_KANTEN_ENGLISH(prmDB)
            _L_SY_SECRET = New LIST_SY_SECRET(prmDB)
            _L_SY_MAKER = New LIST_SY_MAKER(prmDB)
            _L_SY_JUNKYO = New LIST_SY_JUNKYO(prmDB)
            _L_SY_JUNKYO_SORT = New LIST_SY_JUNKYO_SORT(prmDB)
            _L_SY_CALN = New LIST_SY_CALN(prmDB)
            _L_SY_CLASS_SENKA = New LIST_SY_CLASS_SENKA(prmDB)
            _L_SY_DEFAULT_BUNMATSU = New LIST_SY_DEFAULT_BUNMATSU(prmDB)
            _L_SY_DEFAULT_FUKUNAME = New LIST_SY_DEFAULT_FUKUNAME(prmDB)
            _L_SY_DEFAULT_JISUU = New LIST_SY_DEFAULT_JISUU(prmDB)
            _L_SY_DEFAULT_KOMOKU = New LIST_SY_DEFAULT_KOMOKU(prmDB)
            _L_SY_DEFAULT_SAIJITSU = New LIST_SY_DEFAULT_SAIJITSU(prmDB)
            _L_SY_DEFAULT_TAIRYOKU1 = New LIST_SY_DEFAULT_TAIRYOKU1(prmDB)
            _L_SY_DEFAULT_TAIRYOKU2 = New LIST_SY_DEFAULT_TAIRYOKU2(prmDB)
            _L_SY_FOLDER = New LIST_SY_FOLDER(prmDB)
            _L_SY_MINI = New LIST_SY_MINI(prmDB)
            _L_SY_MACHINE = New LIST_SY_MACHINE(prmDB)
            _L_SY_TAIRYOKU1 = New LIST_SY_TAIRYOKU1(prmDB)
            _L_SY_TAIRYOKU2 = New LIST_SY_TAIRYOKU2(prmDB)
            _L_SY_AYUMI_HYOKANEN = New LIST_SY_AYUMI_HYOKANEN(prmDB)
            _L_SY_COMMENT = New LIST_SY_COMMENT(prmDB)
            _L_SY_MIMAMORI_TAG = New LIST_SY_MIMAMORI_TAG(prmDB)
            _L_SY_DOTOKU_HOJOBO = New LIST_SY_DOTOKU_HOJOBO(prmDB)
            _L_SY_DOTOKU_HYOKA = New LIST_SY_DOTOKU_HYOKA(prmDB)
            _L_SY_GRAPH_COLOR = New LIST_SY_GRAPH_COLOR(prmDB)
            _L_SY_KAMOKU = New LIST_SY_KAMOKU(prmDB)
            _L_SY_DEFAULT_SUBJECT = New LIST_SY_DEFAULT_SUBJECT(prmDB)
            _L_SY_JISUU = New LIST_SY_JISUU(prmDB)
            _L_SY_SYUUAN_JUNKYO = New LIST_SY_SYUUAN_JUNKYO(prmDB)
            _L_SY_BUNRUI_KOMOKU = New LIST_SY_BUNRUI_KOMOKU(prmDB)
            _L_SY_DOTOKU_NAIYO_KOMOKU = New LIST_SY_DOTOKU_NAIYO_KOMOKU(prmDB)
            _L_SY_DOTOKU_NERAI = New LIST_SY_DOTOKU_NERAI(prmDB)

            ' The authentication record is created last. A failure here, such as the empty-table
            ' case in SY_AUTHENTICATION, still aborts the whole SY construction after all lists
            ' were already built.
            Me.SY_AUTHENTICATION = New SY_AUTHENTICATION(prmDB)

        Catch ex As Exception
            ' A bare Throw rethrows the caught exception with its original stack trace, so the
            ' Try/Catch adds no handling of its own.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' [Sex]コンボボックスのリストを初期設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetSexCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        ' Builds a two-row table with string codes "1" and "2", then hands it to CreateList. The
        ' ValueMember and DisplayMember names set afterwards must match the column names added
        ' here exactly, or the binding will not find them.
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Sex", Type.GetType("System.String"))
            dt.Columns.Add("SexNm", Type.GetType("System.String"))

            Dim dr As DataRow = Nothing

            dr = dt.NewRow
            dr("Sex") = "1"
            dr("SexNm") = "男"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Sex") = "2"
            dr("SexNm") = "女"
            dt.Rows.Add(dr)

            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "Sex"
            cmbObj.DisplayMember = "SexNm"
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' [Nen]コンボボックスのリストを初期設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetNenCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Nen", Type.GetType("System.String"))
            dt.Columns.Add("NenNm", Type.GetType("System.String"))

            Dim dr As DataRow = Nothing
            Dim i As Integer = 1
            ' Adds six rows whose value and label are both the year number as text, "1" through
            ' "6". The initial value of 1 given to i is overwritten by the loop header.
            For i = 1 To 6
                dr = dt.NewRow
                dr("Nen") = i.ToString
                dr("NenNm") = i.ToString
                dt.Rows.Add(dr)
            Next

            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "Nen"
            cmbObj.DisplayMember = "NenNm"
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' [Mini Test]コンボボックスのリストを初期設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetMiniTestCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        Try
            ' Clearing first keeps repeated calls from appending duplicates. Unlike the
            ' table-based methods, this fills Items directly with SY_MINI objects instead of using
            ' CreateList.
            cmbObj.Items.Clear()

            ' A freshly constructed SY_MINI goes in first, so index 0 is always this default
            ' entry, even when the list is empty.
            Dim dr As New SY_MINI
            cmbObj.Items.Add(dr)

            ' Reads L_SY_MINI, so the constructor must have completed. Items keep the list's
            ' order.
            For Each pb_dr As SY_MINI In L_SY_MINI.LIST
                '「固」の場合、TAG以外は表示しない
                If ComShare.GL.clsGlobal.G_Gaki = 3 AndAlso pb_dr.SyuruiCd = 2 Then
                Else
                    cmbObj.Items.Add(pb_dr)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Copies code and name from each L_SY_SECRET entry into a two-column table, preserving list
    ''' order. An empty list yields a table with no rows and no blank entry.
    ''' </summary>
    Public Sub SetSecretCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("SecretCd", Type.GetType("System.String"))
            dt.Columns.Add("SecretNm", Type.GetType("System.String"))

            Dim dr As DataRow = Nothing

            For Each pb_dr As SY_SECRET In L_SY_SECRET.LIST
                dr = dt.NewRow
                dr("SecretCd") = pb_dr.SecretCd
                dr("SecretNm") = pb_dr.SecretNm
                dt.Rows.Add(dr)
            Next


            ' Unlike the other table-based methods, this binds through DataSource directly rather
            ' than CreateList, so no extra handling from CreateList applies to this combo.
            cmbObj.DataSource = dt
            cmbObj.ValueMember = "SecretCd"
            cmbObj.DisplayMember = "SecretNm"
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' [Syuseki]コンボボックスのリストを初期設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetSyusekiCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Syuseki", Type.GetType("System.String"))
            dt.Columns.Add("SyusekiNm", Type.GetType("System.String"))

            Dim dr As DataRow = Nothing

            ' The codes are "0", "1" and "3", with no "2". A row's position in the combo therefore
            ' does not equal its value, so callers must read the selected value rather than the
            ' index.
            dr = dt.NewRow
            dr("Syuseki") = "0"
            dr("SyusekiNm") = "学期別入力"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Syuseki") = "1"
            dr("SyusekiNm") = "月別入力"
            dt.Rows.Add(dr)

            dr = dt.NewRow
            dr("Syuseki") = "3"
            dr("SyusekiNm") = "出席簿入力"
            dt.Rows.Add(dr)

            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "Syuseki"
            cmbObj.DisplayMember = "SyusekiNm"
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' [Month]コンボボックスのリストを初期設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetMonthCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Month", Type.GetType("System.String"))
            dt.Columns.Add("MonthNm", Type.GetType("System.String"))

            Dim dr As DataRow = Nothing
            Dim i As Integer = 1
            ' The value is the position 1 to 12, but the label starts the list at April. Positions
            ' 1 to 9 add 3, giving months 4 to 12; positions 10 to 12 subtract 9, giving months 1
            ' to 3.
            For i = 1 To 12
                dr = dt.NewRow
                dr("Month") = i.ToString
                ' Worked cases: i = 1 gives "４月", i = 9 gives "１２月", and i = 10 gives "１月". A
                ' stored value of "1" therefore means April, not January.
                If 1 <= i AndAlso i <= 9 Then
                    ' StrConv with VbStrConv.Wide turns the digits into full-width characters
                    ' before the month suffix is appended. For example, 12 becomes "１２".
                    dr("MonthNm") = StrConv((i + 3).ToString, VbStrConv.Wide) & "月"
                Else
                    dr("MonthNm") = StrConv((i - 9).ToString, VbStrConv.Wide) & "月"
                End If
                dt.Rows.Add(dr)
            Next

            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "Month"
            cmbObj.DisplayMember = "MonthNm"
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' [Kenin]コンボボックスのリストを初期設定
    ''' </summary>
    ''' <param name="cmbObj"></param>
    ''' <remarks></remarks>
    Public Sub SetKeninCombo(ByRef cmbObj As ComControl.ComClassicComboBox)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("Kenin", Type.GetType("System.String"))
            dt.Columns.Add("KeninNm", Type.GetType("System.String"))

            Dim dr As DataRow = Nothing
            Dim i As Integer = 0
            ' Starts at 0, so there are six rows, "0" through "5", with identical value and label
            ' text.
            For i = 0 To 5
                dr = dt.NewRow
                dr("Kenin") = i.ToString
                dr("KeninNm") = i.ToString
                dt.Rows.Add(dr)
            Next

            cmbObj.CreateList(dt)
            cmbObj.ValueMember = "Kenin"
            cmbObj.DisplayMember = "KeninNm"
        Catch ex As Exception
            Throw
        End Try
    End Sub

End Class

''' <summary>
''' Holds three codes read from S_AUTHENTICATION. They start as empty strings before the database
''' row is applied in the constructor.
''' </summary>
Public Class SY_AUTHENTICATION
    Public Property TestCode As String = String.Empty
    Public Property MiniCode As String = String.Empty
    Public Property KaijoCode As String = String.Empty

    Public Sub New(ByVal DB As ComLib.DB.clsDB)
        ' Builds the query text line by line. It selects every column, so the row handed to
        ' SetDataValue carries whatever columns the table has.
        Dim stb As New ComLib.StringBuilderEx
        With stb
            .AppendLine("SELECT")
            .AppendLine("    *")
            .AppendLine("FROM")
            .AppendLine("    S_AUTHENTICATION")
        End With

        ' Only the first row is used, and any further rows are ignored. If the table returns no
        ' rows, dt.Rows(0) throws, so construction fails with no fallback to the empty defaults.
        ' The Using block disposes the DataTable once the values have been copied.
        Using dt As DataTable = DB.Fill(stb.ToString)
            ComLib.DB.clsDB.SetDataValue(Me, dt, dt.Rows(0))
        End Using
    End Sub

End Class
