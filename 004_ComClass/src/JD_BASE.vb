' Holds one record of the D_JIDO table in memory, tracks whether its stored fields have changed,
' and writes it back as an INSERT, UPDATE or DELETE. The setters of the database-backed properties
' set ModFlg to 1 whenever a different value is assigned. CopyProperty pulls values from another
' instance through those same setters, so copying also marks changes. updateD_JIDO then reads
' DelFlg, AddFlg and ModFlg to pick a single SQL path and resets AddFlg and ModFlg afterwards.
' Every statement is plain SQL text: values pass through ComShare.clsUtil.gfncNullCnvStr or
' gfncNullCnvInt, are concatenated in, and run through the caller's clsDB; the year always comes
' from the global G_Nendo.
Imports System.Text

''' <summary>
''' A new instance starts with AddFlg = 1 and ModFlg = DelFlg = -1, so updateD_JIDO inserts it
''' unless the caller first sets AddFlg to another value (for example, after loading an existing
''' row). Integer fields start at -1 and string fields at String.Empty.
''' </summary>
Public Class JD_BASE


#Region "プロパティー"

    '# ID関連 #######################################################################

    'ID 
    Public Property TeacherId As String = String.Empty

    '年度 
    Public Property Nen As Integer = -1

    'クラスタイトルＩＤ(0埋めしてないＩＤ)（D_JIDO_CLASS) 
    Public Property ClassId As String = String.Empty

    'クラスタイトルＩＤ(0埋めしてないＩＤ)（D_JIDO) 
    Public Property ClassIdJido As String = String.Empty

    '自動ＩＤ 
    Public Property JidoId As String = String.Empty

    '組 
    Public Property Kumi As String = String.Empty

    'クラスNo 
    Public Property ClassNo As Integer = -1

    '名簿No 
    Public Property MeiboNo As Integer = -1

    '出席No 
    Public Property SyusekiNo As Integer = -1

    '出席№（作業用） 
    Public Property SyusekiNoSave As Integer = -1

    '復活用の初期名保持用（名前入れ替え作業中に） 
    Public Property OriginalName As String = String.Empty

#Region "DB"

    ''' <summary>
    ''' Backing fields for the D_JIDO columns. Assigning these fields directly skips the change
    ''' tracking in the public setters, so ModFlg is not raised; code in this class reaches them
    ''' only through the getters and setters.
    ''' </summary>
    Private _Name As String = String.Empty
    Private _FName As String = String.Empty
    Private _Sex As String = String.Empty
    Private _Seinen As Integer = -1
    Private _Seituki As Integer = -1
    Private _Seihi As Integer = -1
    Private _Tennen As Integer = -1
    Private _Tentuki As Integer = -1
    Private _Tenhi As Integer = -1

    Private _Hogo As String = String.Empty
    Private _Kankei As String = String.Empty
    Private _Yubin As String = String.Empty
    Private _Adre As String = String.Empty
    Private _Tel As String = String.Empty
    Private _Fax As String = String.Empty
    Private _Telkin1 As String = String.Empty
    Private _Telkin2 As String = String.Empty
    Private _Renraku As String = String.Empty

    Private _Family1 As String = String.Empty
    Private _FKankei1 As String = String.Empty
    Private _Family2 As String = String.Empty
    Private _FKankei2 As String = String.Empty
    Private _Family3 As String = String.Empty
    Private _FKankei3 As String = String.Empty
    Private _Family4 As String = String.Empty
    Private _FKankei4 As String = String.Empty
    Private _Family5 As String = String.Empty
    Private _FKankei5 As String = String.Empty
    Private _FMemo As String = String.Empty

    ''' <summary>
    ''' Stored as integers and written with gfncNullCnvInt, like the date parts above. A value that
    ''' was never loaded stays at -1 and is written in that form.
    ''' </summary>
    Private _HyoTeiHozon As Integer = -1
    Private _Renrakumo As Integer = -1

    Private _TenFlg As Integer = -1
    Private _SGnaiyo As String = String.Empty
    Private _SKanten As String = String.Empty
    Private _SHyouka As String = String.Empty
    Private _ImagePass As String = String.Empty
    Private _ZasekiIti As Integer = -1
    Private _ManagementNo As String = String.Empty
    Private _NewManagementNo As String = String.Empty
    Private _GKatsudo As String = String.Empty
    Private _GKanten As String = String.Empty
    Private _GHyouka As String = String.Empty
    Private _TKanten As String = String.Empty

    ''' <summary>
    ''' Saved as the RenkeiNo column in both INSERT and UPDATE. TmpRenkeiNo is a separate
    ''' auto-property that is never written to the database here.
    ''' </summary>
    Private _RenkeiNo As String = String.Empty

#End Region

    '本籍クラスNo 
    Public Property HonsekiMeiboNo As Integer = -1

    '本籍出席番号 
    Public Property HonsekiSyusekiNo As Integer = -1

    '本籍組 
    Public Property HonsekiKumi As String = String.Empty

    '一時保管用氏名 
    Public Property TmpName As String = String.Empty

    '一時保管用連携コード 
    Public Property TmpRenkeiNo As String = String.Empty

    '一時保管 
    Public Property TmpCheck As String = String.Empty

#Region "フラグ"

    '追加フラグ 
    Public Property AddFlg As Integer = 1

    '修正フラグ 
    Public Property ModFlg As Integer = -1

    '削除フラグ 
    Public Property DelFlg As Integer = -1

#End Region

    'マスキングされてる 
    Public Property Masked As Boolean = False

#End Region

#Region "プロパティー（Ｄ_Jido以外も含む）"

#Region "プロパティー（Set時、修正フラグ制御あり）"

    ''' <summary>
    ''' Every tracked property below follows the same pattern. The value is stored and ModFlg is set
    ''' to 1 only when the new value differs from the current one. No setter ever lowers ModFlg;
    ''' only updateD_JIDO resets it, to 0.
    ''' </summary>
    Public Property Name() As String
        Get
            Return Me._Name
        End Get
        Set(ByVal Value As String)
            ' VB string comparison treats Nothing and "" as equal. Assigning Nothing while the
            ' field holds String.Empty is therefore not a change: Nothing is not stored and ModFlg
            ' is not touched.
            If Value <> Me._Name Then
                Me._Name = Value
                ' Example: if _Name is "A", setting "A" again leaves ModFlg unchanged, while
                ' setting "B" stores "B" and makes ModFlg 1. Setting "A" back afterwards does not
                ' clear the flag.
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FName() As String
        Get
            Return Me._FName
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FName Then
                Me._FName = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Sex() As String
        Get
            Return Me._Sex
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Sex Then
                Me._Sex = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Year, month and day of this date are held as three separate integers, each with its own
    ''' change check. Setting a full date can raise ModFlg even if only one part differs. Assigning
    ''' -1 to a fresh object counts as no change.
    ''' </summary>
    Public Property Seinen() As Integer
        Get
            Return Me._Seinen
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Seinen Then
                Me._Seinen = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Seituki() As Integer
        Get
            Return Me._Seituki
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Seituki Then
                Me._Seituki = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Seihi() As Integer
        Get
            Return Me._Seihi
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Seihi Then
                Me._Seihi = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' This second date is likewise split into year, month and day. TenFlg, further down, is
    ''' tracked separately and is not derived from these parts.
    ''' </summary>
    Public Property Tennen() As Integer
        Get
            Return Me._Tennen
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Tennen Then
                Me._Tennen = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Tentuki() As Integer
        Get
            Return Me._Tentuki
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Tentuki Then
                Me._Tentuki = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Tenhi() As Integer
        Get
            Return Me._Tenhi
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Tenhi Then
                Me._Tenhi = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Hogo() As String
        Get
            Return Me._Hogo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Hogo Then
                Me._Hogo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Kankei() As String
        Get
            Return Me._Kankei
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Kankei Then
                Me._Kankei = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Yubin() As String
        Get
            Return Me._Yubin
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Yubin Then
                Me._Yubin = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Adre() As String
        Get
            Return Me._Adre
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Adre Then
                Me._Adre = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Tel() As String
        Get
            Return Me._Tel
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Tel Then
                Me._Tel = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Fax() As String
        Get
            Return Me._Fax
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Fax Then
                Me._Fax = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Telkin1() As String
        Get
            Return Me._Telkin1
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Telkin1 Then
                Me._Telkin1 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Telkin2() As String
        Get
            Return Me._Telkin2
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Telkin2 Then
                Me._Telkin2 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Renraku() As String
        Get
            Return Me._Renraku
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Renraku Then
                Me._Renraku = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Five fixed pairs of Family and FKankei values map one-to-one onto columns Family1..5 and
    ''' FKankei1..5. There is no collection behind them, so adding a sixth pair means adding a
    ''' field, a property, a CopyProperty line and lines in both SQL builders.
    ''' </summary>
    Public Property Family1() As String
        Get
            Return Me._Family1
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Family1 Then
                Me._Family1 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FKankei1() As String
        Get
            Return Me._FKankei1
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FKankei1 Then
                Me._FKankei1 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Family2() As String
        Get
            Return Me._Family2
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Family2 Then
                Me._Family2 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FKankei2() As String
        Get
            Return Me._FKankei2
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FKankei2 Then
                Me._FKankei2 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Family3() As String
        Get
            Return Me._Family3
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Family3 Then
                Me._Family3 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FKankei3() As String
        Get
            Return Me._FKankei3
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FKankei3 Then
                Me._FKankei3 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Family4() As String
        Get
            Return Me._Family4
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Family4 Then
                Me._Family4 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FKankei4() As String
        Get
            Return Me._FKankei4
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FKankei4 Then
                Me._FKankei4 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Family5() As String
        Get
            Return Me._Family5
        End Get
        Set(ByVal Value As String)
            If Value <> Me._Family5 Then
                Me._Family5 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FKankei5() As String
        Get
            Return Me._FKankei5
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FKankei5 Then
                Me._FKankei5 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property FMemo() As String
        Get
            Return Me._FMemo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._FMemo Then
                Me._FMemo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property HyoTeiHozon() As Integer
        Get
            Return Me._HyoTeiHozon
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._HyoTeiHozon Then
                Me._HyoTeiHozon = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property Renrakumo() As Integer
        Get
            Return Me._Renrakumo
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._Renrakumo Then
                Me._Renrakumo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property TenFlg() As Integer
        Get
            Return Me._TenFlg
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._TenFlg Then
                Me._TenFlg = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property SGnaiyo() As String
        Get
            Return Me._SGnaiyo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._SGnaiyo Then
                Me._SGnaiyo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property SKanten() As String
        Get
            Return Me._SKanten
        End Get
        Set(ByVal Value As String)
            If Value <> Me._SKanten Then
                Me._SKanten = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property SHyouka() As String
        Get
            Return Me._SHyouka
        End Get
        Set(ByVal Value As String)
            If Value <> Me._SHyouka Then
                Me._SHyouka = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property ImagePass() As String
        Get
            Return Me._ImagePass
        End Get
        Set(ByVal Value As String)
            If Value <> Me._ImagePass Then
                Me._ImagePass = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property ZasekiIti() As Integer
        Get
            Return Me._ZasekiIti
        End Get
        Set(ByVal Value As Integer)
            If Value <> Me._ZasekiIti Then
                Me._ZasekiIti = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' ManagementNo is tracked and copied, but InsertData and UpdateData never send this value.
    ''' Both write NewManagementNo into the ManagementNo column instead.
    ''' </summary>
    Public Property ManagementNo() As String
        Get
            Return Me._ManagementNo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._ManagementNo Then
                Me._ManagementNo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Its value is what reaches the database column ManagementNo on both insert and update.
    ''' </summary>
    Public Property NewManagementNo() As String
        Get
            Return Me._NewManagementNo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._NewManagementNo Then
                Me._NewManagementNo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property GKatsudo() As String
        Get
            Return Me._GKatsudo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._GKatsudo Then
                Me._GKatsudo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property GKanten() As String
        Get
            Return Me._GKanten
        End Get
        Set(ByVal Value As String)
            If Value <> Me._GKanten Then
                Me._GKanten = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property GHyouka() As String
        Get
            Return Me._GHyouka
        End Get
        Set(ByVal Value As String)
            If Value <> Me._GHyouka Then
                Me._GHyouka = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    Public Property TKanten() As String
        Get
            Return Me._TKanten
        End Get
        Set(ByVal Value As String)
            If Value <> Me._TKanten Then
                Me._TKanten = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

    ''' <summary>
    ''' Tracked like the other columns. Changing it alone is enough to make updateD_JIDO issue an
    ''' UPDATE.
    ''' </summary>
    Public Property RenkeiNo() As String
        Get
            Return Me._RenkeiNo
        End Get
        Set(ByVal Value As String)
            If Value <> Me._RenkeiNo Then
                Me._RenkeiNo = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property

#End Region

#End Region

#Region "コピー"

    ''' <summary>
    ''' Copies the database-backed values from prmDAT onto this object through the tracking setters,
    ''' so ModFlg becomes 1 if any copied value differs. Identity and position fields are not
    ''' copied: JidoId, ClassId, ClassIdJido, Nen, the numbers, Kumi, AddFlg, ModFlg, Masked and the
    ''' Tmp values keep their own values. A Nothing prmDAT fails with NullReferenceException on the
    ''' first line.
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As ComClass.JD_BASE)
        ' Name and FName are copied regardless of either object's Masked state. UpdateData only
        ' decides whether to send them based on this object's own Masked flag.
        Me.Name = prmDAT.Name
        Me.FName = prmDAT.FName
        Me.Sex = prmDAT.Sex
        Me.Seinen = prmDAT.Seinen
        Me.Seituki = prmDAT.Seituki
        Me.Seihi = prmDAT.Seihi
        Me.Tennen = prmDAT.Tennen
        Me.Tentuki = prmDAT.Tentuki
        Me.Tenhi = prmDAT.Tenhi
        Me.Hogo = prmDAT.Hogo
        Me.Kankei = prmDAT.Kankei
        Me.Yubin = prmDAT.Yubin
        Me.Adre = prmDAT.Adre
        Me.Tel = prmDAT.Tel
        Me.Fax = prmDAT.Fax
        Me.Telkin1 = prmDAT.Telkin1
        Me.Telkin2 = prmDAT.Telkin2
        Me.Renraku = prmDAT.Renraku
        Me.Family1 = prmDAT.Family1
        Me.FKankei1 = prmDAT.FKankei1
        Me.Family2 = prmDAT.Family2
        Me.FKankei2 = prmDAT.FKankei2
        Me.Family3 = prmDAT.Family3
        Me.FKankei3 = prmDAT.FKankei3
        Me.Family4 = prmDAT.Family4
        Me.FKankei4 = prmDAT.FKankei4
        Me.Family5 = prmDAT.Family5
        Me.FKankei5 = prmDAT.FKankei5
        Me.FMemo = prmDAT.FMemo
        ' Integer values copy with the same change check. A source still at -1 over a target still
        ' at -1 does not raise ModFlg.
        Me.HyoTeiHozon = prmDAT.HyoTeiHozon
        Me.Renrakumo = prmDAT.Renrakumo

        Me.TenFlg = prmDAT.TenFlg
        Me.SGnaiyo = prmDAT.SGnaiyo
        Me.SKanten = prmDAT.SKanten
        Me.SHyouka = prmDAT.SHyouka
        Me.ImagePass = prmDAT.ImagePass
        Me.ZasekiIti = prmDAT.ZasekiIti
        Me.ManagementNo = prmDAT.ManagementNo
        ' Both ManagementNo and NewManagementNo are copied. Only NewManagementNo affects what is
        ' later saved.
        Me.NewManagementNo = prmDAT.NewManagementNo
        Me.GKatsudo = prmDAT.GKatsudo
        Me.GKanten = prmDAT.GKanten
        Me.GHyouka = prmDAT.GHyouka
        Me.TKanten = prmDAT.TKanten

        Me.RenkeiNo = prmDAT.RenkeiNo
        ' DelFlg is an auto-property, so copying it never raises ModFlg. A source marked with
        ' DelFlg = 1 makes the next updateD_JIDO on this object delete its row.
        Me.DelFlg = prmDAT.DelFlg

    End Sub

#End Region

#Region "データの保存（insert/update/delete　判別）"

    ''' <summary>
    ''' Chooses exactly one action, in the order delete, insert, update. Example: AddFlg = 1 with
    ''' ModFlg = 1 inserts only. DelFlg = 1 with AddFlg = 1 deletes and does not insert. AddFlg = 0
    ''' with ModFlg = 0 or -1 runs no SQL at all. prmTC_INFO is used only on the insert path.
    ''' </summary>
    Public Sub updateD_JIDO(ByVal prmDB As ComLib.DB.clsDB, ByVal prmTC_INFO As ComTeacher.TC_INFO)

        Try

            '自動IDが入っているだけでは、処理対象とならないため
            '、ModFlgやAddFlgを使ってどの処理をするかを判断している

            If Me.DelFlg = 1 Then

                ' DelFlg wins over every other flag. Removing this precedence would let a record
                ' marked for deletion be inserted or updated instead.
                Call DeleteData(prmDB)

            Else
                If Me.AddFlg = 1 Then

                    ' Insert consumes a new sequence number from prmTC_INFO and assigns JidoId.
                    ' Any JidoId set beforehand is overwritten.
                    Call InsertData(prmDB, prmTC_INFO)

                Else
                    If Me.ModFlg = 1 Then

                        ' Runs only when AddFlg is not 1 and a setter or CopyProperty has raised
                        ' ModFlg. Assigning JidoId or ClassIdJido alone does not raise it.
                        Call UpdateData(prmDB)

                    End If

                End If

            End If

            ' Reached only when the chosen SQL succeeded. A failure jumps to the Catch, leaving
            ' the flags as they were so a retry repeats the same action. After success, a second
            ' call does nothing unless DelFlg is still 1, which is never reset here and would
            ' delete again.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch ex As Exception
            ' Rethrows with the original stack trace; the Catch adds no handling.
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Builds one INSERT with the column list first and the value list second. The two lists must
    ''' stay in the same order and have the same length, because each value lines up with its column
    ''' only by position.
    ''' </summary>
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB _
                         , ByVal prmTC_INFO As ComTeacher.TC_INFO)

        Try

            Dim sSQL As New StringBuilder

            ' The counter on the shared TC_INFO is increased before the SQL runs. If Execute then
            ' throws, the number stays used and JidoId stays set on this object. Several records
            ' inserted with the same TC_INFO therefore receive consecutive numbers.
            prmTC_INFO.JidoIdSbn += 1
            ' JidoId is TeacherId followed by the counter, padded on the left with zeros to four
            ' digits. Example: TeacherId "T01" with the counter going from 7 to 8 gives "T010008".
            ' PadLeft never shortens, so 12345 gives "T0112345".
            Me.JidoId = prmTC_INFO.TeacherId & prmTC_INFO.JidoIdSbn.ToString.PadLeft(4, "0")

            sSQL.AppendLine(" INSERT INTO D_JIDO ( ")
            sSQL.AppendLine("      JidoId ")
            sSQL.AppendLine("     ,Nendo ")
            sSQL.AppendLine("     ,ClassId ")
            sSQL.AppendLine("     ,Name ")
            sSQL.AppendLine("     ,FName ")
            sSQL.AppendLine("     ,Sex ")
            sSQL.AppendLine("     ,Seinen ")
            sSQL.AppendLine("     ,Seituki ")
            sSQL.AppendLine("     ,Seihi ")
            sSQL.AppendLine("     ,Tennen ")
            sSQL.AppendLine("     ,Tentuki ")
            sSQL.AppendLine("     ,Tenhi ")
            sSQL.AppendLine("     ,Hogo ")
            sSQL.AppendLine("     ,Kankei ")
            sSQL.AppendLine("     ,Yubin ")
            sSQL.AppendLine("     ,Adre ")
            sSQL.AppendLine("     ,Tel ")
            sSQL.AppendLine("     ,Fax ")
            sSQL.AppendLine("     ,Telkin1 ")
            sSQL.AppendLine("     ,Telkin2 ")
            sSQL.AppendLine("     ,Renraku ")
            sSQL.AppendLine("     ,Family1 ")
            sSQL.AppendLine("     ,FKankei1 ")
            sSQL.AppendLine("     ,Family2 ")
            sSQL.AppendLine("     ,FKankei2 ")
            sSQL.AppendLine("     ,Family3 ")
            sSQL.AppendLine("     ,FKankei3 ")
            sSQL.AppendLine("     ,Family4 ")
            sSQL.AppendLine("     ,FKankei4 ")
            sSQL.AppendLine("     ,Family5 ")
            sSQL.AppendLine("     ,FKankei5 ")
            sSQL.AppendLine("     ,FMemo ")
            sSQL.AppendLine("     ,HyoTeiHozon ")
            sSQL.AppendLine("     ,Renrakumo ")
            sSQL.AppendLine("     ,TenFlg ")
            sSQL.AppendLine("     ,SGnaiyo ")
            sSQL.AppendLine("     ,SKanten ")
            sSQL.AppendLine("     ,SHyouka ")
            sSQL.AppendLine("     ,ImagePass ")
            sSQL.AppendLine("     ,ZasekiIti ")
            sSQL.AppendLine("     ,ManagementNo ")
            sSQL.AppendLine("     ,GKatsudo ")
            sSQL.AppendLine("     ,GKanten ")
            sSQL.AppendLine("     ,GHyouka ")
            sSQL.AppendLine("     ,TKanten ")
            sSQL.AppendLine("     ,RenkeiNo ")
            sSQL.AppendLine(" ) VALUES ( ")
            ' The first value has no leading comma and every later value starts with one, which
            ' matches the column list above.
            sSQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            ' The Nendo value comes from the global G_Nendo, not from this object's Nen property.
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            ' The ClassId column receives ClassIdJido, the class ID held for D_JIDO. The ClassId
            ' property is used only when deleting from D_JIDO_CLASS.
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.ClassIdJido))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Name))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FName))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Sex))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Seinen.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Seituki.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Seihi.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Tennen.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Tentuki.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Tenhi.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Hogo))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Kankei))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yubin))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Adre))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Tel))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Fax))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Telkin1))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Telkin2))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Renraku))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Family1))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei1))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Family2))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei2))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Family3))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei3))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Family4))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei4))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Family5))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei5))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.FMemo))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.HyoTeiHozon.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Renrakumo.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.TenFlg.ToString))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.SGnaiyo))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.SKanten))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.SHyouka))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.ImagePass))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.ZasekiIti.ToString))
            ' This value goes into the ManagementNo column from the column list, so what is saved
            ' is NewManagementNo, not ManagementNo.
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.NewManagementNo))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.GKatsudo))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.GKanten))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.GHyouka))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.TKanten))
            sSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.RenkeiNo))
            sSQL.AppendLine(" ) ")
            ' Runs the finished text on the caller's connection.
            prmDB.Execute(sSQL.ToString, True)

        Catch ex As Exception
            Throw

        End Try

    End Sub

    ''' <summary>
    ''' Public, unlike InsertData and DeleteData. Calling it directly runs the UPDATE whatever the
    ''' flags are and leaves AddFlg and ModFlg as they were. It rewrites every listed column, not
    ''' only those that changed.
    ''' </summary>
    Public Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)

        Try

            Dim sSQL As New StringBuilder

            sSQL.AppendLine(" UPDATE D_JIDO ")
            sSQL.AppendLine(" SET ")
            ' ClassId stays first because it is the only SET item without a leading comma. Each
            ' later item begins with a comma, so the statement is valid whether or not the Name
            ' and FName lines below are included.
            sSQL.AppendLine("      ClassId = " & ComShare.clsUtil.gfncNullCnvStr(Me.ClassIdJido))

            'NULLの可能性がある項目
            If Me.Masked = False Then

                ' Name and FName are skipped while Masked is True, so the values already stored in
                ' those columns are left untouched. Every other column is always rewritten.
                sSQL.AppendLine("     ,Name = " & ComShare.clsUtil.gfncNullCnvStr(Me.Name))
                sSQL.AppendLine("     ,FName = " & ComShare.clsUtil.gfncNullCnvStr(Me.FName))
            End If

            sSQL.AppendLine("     ,Sex = " & ComShare.clsUtil.gfncNullCnvStr(Me.Sex))
            sSQL.AppendLine("     ,Seinen = " & ComShare.clsUtil.gfncNullCnvInt(Me.Seinen.ToString))
            sSQL.AppendLine("     ,Seituki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Seituki.ToString))
            sSQL.AppendLine("     ,Seihi = " & ComShare.clsUtil.gfncNullCnvInt(Me.Seihi.ToString))
            sSQL.AppendLine("     ,Tennen = " & ComShare.clsUtil.gfncNullCnvInt(Me.Tennen.ToString))
            sSQL.AppendLine("     ,Tentuki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Tentuki.ToString))
            sSQL.AppendLine("     ,Tenhi = " & ComShare.clsUtil.gfncNullCnvInt(Me.Tenhi.ToString))
            sSQL.AppendLine("     ,Hogo = " & ComShare.clsUtil.gfncNullCnvStr(Me.Hogo))
            sSQL.AppendLine("     ,Kankei = " & ComShare.clsUtil.gfncNullCnvStr(Me.Kankei))
            sSQL.AppendLine("     ,Yubin = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yubin))
            sSQL.AppendLine("     ,Adre = " & ComShare.clsUtil.gfncNullCnvStr(Me.Adre))
            sSQL.AppendLine("     ,Tel = " & ComShare.clsUtil.gfncNullCnvStr(Me.Tel))
            sSQL.AppendLine("     ,Fax = " & ComShare.clsUtil.gfncNullCnvStr(Me.Fax))
            sSQL.AppendLine("     ,Telkin1 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Telkin1))
            sSQL.AppendLine("     ,Telkin2 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Telkin2))
            sSQL.AppendLine("     ,Renraku = " & ComShare.clsUtil.gfncNullCnvStr(Me.Renraku))
            sSQL.AppendLine("     ,Family1 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Family1))
            sSQL.AppendLine("     ,FKankei1 = " & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei1))
            sSQL.AppendLine("     ,Family2 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Family2))
            sSQL.AppendLine("     ,FKankei2 = " & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei2))
            sSQL.AppendLine("     ,Family3 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Family3))
            sSQL.AppendLine("     ,FKankei3 = " & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei3))
            sSQL.AppendLine("     ,Family4 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Family4))
            sSQL.AppendLine("     ,FKankei4 = " & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei4))
            sSQL.AppendLine("     ,Family5 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Family5))
            sSQL.AppendLine("     ,FKankei5 = " & ComShare.clsUtil.gfncNullCnvStr(Me.FKankei5))
            sSQL.AppendLine("     ,FMemo = " & ComShare.clsUtil.gfncNullCnvStr(Me.FMemo))
            sSQL.AppendLine("     ,HyoTeiHozon = " & ComShare.clsUtil.gfncNullCnvInt(Me.HyoTeiHozon.ToString))
            sSQL.AppendLine("     ,Renrakumo = " & ComShare.clsUtil.gfncNullCnvInt(Me.Renrakumo.ToString))
            sSQL.AppendLine("     ,TenFlg = " & ComShare.clsUtil.gfncNullCnvInt(Me.TenFlg.ToString))
            sSQL.AppendLine("     ,SGnaiyo = " & ComShare.clsUtil.gfncNullCnvStr(Me.SGnaiyo))
            sSQL.AppendLine("     ,SKanten = " & ComShare.clsUtil.gfncNullCnvStr(Me.SKanten))
            sSQL.AppendLine("     ,SHyouka = " & ComShare.clsUtil.gfncNullCnvStr(Me.SHyouka))
            sSQL.AppendLine("     ,ImagePass = " & ComShare.clsUtil.gfncNullCnvStr(Me.ImagePass))
            sSQL.AppendLine("     ,ZasekiIti = " & ComShare.clsUtil.gfncNullCnvInt(Me.ZasekiIti.ToString))
            ' Like the insert, the ManagementNo column is set from NewManagementNo.
            sSQL.AppendLine("     ,ManagementNo = " & ComShare.clsUtil.gfncNullCnvStr(Me.NewManagementNo))
            sSQL.AppendLine("     ,GKatsudo = " & ComShare.clsUtil.gfncNullCnvStr(Me.GKatsudo))
            sSQL.AppendLine("     ,GKanten = " & ComShare.clsUtil.gfncNullCnvStr(Me.GKanten))
            sSQL.AppendLine("     ,GHyouka = " & ComShare.clsUtil.gfncNullCnvStr(Me.GHyouka))
            sSQL.AppendLine("     ,TKanten = " & ComShare.clsUtil.gfncNullCnvStr(Me.TKanten))
            sSQL.AppendLine("     ,RenkeiNo = " & ComShare.clsUtil.gfncNullCnvStr(Me.RenkeiNo))
            sSQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true. It lets every real condition start with AND, so conditions can
            ' be added or removed without special-casing the first one.
            sSQL.AppendLine("     0 = 0 ")

            sSQL.AppendLine(" AND ")
            ' The row is found by JidoId together with the global year. If no row matches, the
            ' UPDATE changes nothing and no error is raised here.
            sSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))

            sSQL.AppendLine(" AND ")
            sSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

            prmDB.Execute(sSQL.ToString, True)

        Catch ex As Exception
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' Runs up to three separate DELETE statements in a fixed order: the D_JIDO row, then the
    ''' D_JIDO_CLASS link, then for one teacher category the D_MIMAMORI rows. This method opens no
    ''' transaction of its own, so an exception in a later step leaves the earlier statements
    ''' already executed.
    ''' </summary>
    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)

        Try

            Dim sSQL As New StringBuilder

            sSQL.AppendLine(" DELETE FROM D_JIDO ")
            sSQL.AppendLine(" WHERE ")
            sSQL.AppendLine("     0 = 0 ")
            sSQL.AppendLine(" AND ")
            ' Filtered by JidoId and the global year, the same key UpdateData uses.
            sSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            sSQL.AppendLine(" AND ")
            sSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))

            prmDB.Execute(sSQL.ToString, True)

            ' A new builder is created so the next statement does not carry the text of the
            ' previous one.
            sSQL = New StringBuilder

            sSQL.AppendLine(" DELETE FROM D_JIDO_CLASS ")
            sSQL.AppendLine(" WHERE ")
            sSQL.AppendLine("     0 = 0 ")
            sSQL.AppendLine(" AND ")
            ' Unlike the other statements, this delete uses the ClassId property and also matches
            ' on ClassIdJido. All three values must be filled in for the link row to be found. It
            ' has no year condition.
            sSQL.AppendLine("     ClassId = " & ComShare.clsUtil.gfncNullCnvStr(Me.ClassId))
            sSQL.AppendLine(" AND ")
            sSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            sSQL.AppendLine(" AND ")
            sSQL.AppendLine("     ClassIdJido = " & ComShare.clsUtil.gfncNullCnvStr(Me.ClassIdJido))

            prmDB.Execute(sSQL.ToString, True)

            ' Compares the string form of the global teacher category with the ID that
            ' InputCharTypeExtend.ToID produces for 先生区分.情報処理担当者. D_MIMAMORI is cleaned only when
            ' they match.
            If ComShare.GL.clsGlobal.G_TeacherKbn.ToString = ComShare.CS.InputCharTypeExtend.ToID(ComShare.CS.clsCst.先生区分.情報処理担当者) Then

                sSQL = New StringBuilder

                sSQL.AppendLine(" DELETE FROM D_MIMAMORI ")
                sSQL.AppendLine(" WHERE ")
                sSQL.AppendLine("     0 = 0 ")
                sSQL.AppendLine(" AND ")
                sSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))

                ' This delete goes through ExecuteServer rather than Execute, and it removes every
                ' D_MIMAMORI row for the JidoId, with no year or class condition.
                prmDB.ExecuteServer(sSQL.ToString)

            End If

        Catch ex As Exception
            Throw

        End Try
    End Sub

#End Region

#Region "グリッド用取出し  By クラスジョイン"

    ''' <summary>
    ''' Returns Name, so anything that displays this object as text shows the name. A new object
    ''' shows an empty string. Masked has no effect here; the value shown is whatever Name currently
    ''' holds.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.Name
    End Function

#End Region

End Class
