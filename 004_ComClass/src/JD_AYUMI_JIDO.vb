''' <summary>
''' Holds one row of the D_AYUMI_JIDO table, keyed by JidoId, Gaki and the shared year G_Nendo, and
''' writes it back through a ComLib.DB.clsDB object. Each non-key setter compares the new value with
''' the stored one and raises ModFlg only on a real change. AddFlg starts at 1, so a newly built
''' object is inserted on its first save. Callers fill the properties directly, through the Yobi
''' indexer or with CopyProperty, then call updateD_AYUMI_JIDO; it picks delete, insert or update
''' from the three flags and builds literal SQL text in DeleteData, InsertData or UpdateData. After
''' a successful save AddFlg and ModFlg drop to 0, so a later save does nothing unless a tracked
''' property changes again.
''' </summary>
Public Class JD_AYUMI_JIDO
#Region "プロパティ"
    ''' <summary>
    ''' Key column with no change tracking, so assigning it never raises ModFlg. InsertData writes
    ''' it as a value, and UpdateData and DeleteData use it only in their WHERE clauses.
    ''' </summary>
    Public Property JidoId() As String = String.Empty
    ''' <summary>
    ''' Second key column, default -1, also untracked. It reaches SQL through ToString, so an
    ''' unassigned Gaki is stored as -1. Changing it after the row is stored makes later updates and
    ''' deletes aim at a different key.
    ''' </summary>
    Public Property Gaki() As Integer = -1
    ''' <summary>
    ''' Backing field for GSyoken; every tracked string starts as String.Empty rather than Nothing.
    ''' </summary>
    Private _GSyoken As String = String.Empty
    Public Property GSyoken() As String
        Get
            Return _GSyoken
        End Get
        Set(ByVal Value As String)
            ' VB's <> on strings treats Nothing and String.Empty as equal. Example: the field
            ' holds "" and Value is Nothing, so the test is False and neither the field nor ModFlg
            ' changes. Assigning the same text again is also a no-op.
            If Value <> _GSyoken Then
                _GSyoken = Value
                ' This only raises the flag. Setting the old value back does not lower it; only
                ' updateD_AYUMI_JIDO clears it after a save.
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Integer variant of the tracked pattern, default -1. InsertData and UpdateData pass its
    ''' ToString text to gfncNullCnvInt.
    ''' </summary>
    Private _Dokusho As Integer = -1
    Public Property Dokusho() As Integer
        Get
            Return _Dokusho
        End Get
        Set(ByVal Value As Integer)
            ' Plain integer comparison: any different number counts as a change, including a
            ' return to -1.
            If Value <> _Dokusho Then
                _Dokusho = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Sougou As String = String.Empty
    Public Property Sougou() As String
        Get
            Return _Sougou
        End Get
        Set(ByVal Value As String)
            If Value <> _Sougou Then
                _Sougou = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _SKanten As String = String.Empty
    Public Property SKanten() As String
        Get
            Return _SKanten
        End Get
        Set(ByVal Value As String)
            If Value <> _SKanten Then
                _SKanten = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _SHyouka As String = String.Empty
    Public Property SHyouka() As String
        Get
            Return _SHyouka
        End Get
        Set(ByVal Value As String)
            If Value <> _SHyouka Then
                _SHyouka = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Language As String = String.Empty
    Public Property Language() As String
        Get
            Return _Language
        End Get
        Set(ByVal Value As String)
            If Value <> _Language Then
                _Language = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _LKanten As String = String.Empty
    Public Property LKanten() As String
        Get
            Return _LKanten
        End Get
        Set(ByVal Value As String)
            If Value <> _LKanten Then
                _LKanten = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _LHyouka As String = String.Empty
    Public Property LHyouka() As String
        Get
            Return _LHyouka
        End Get
        Set(ByVal Value As String)
            If Value <> _LHyouka Then
                _LHyouka = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _LSyoken As String = String.Empty
    Public Property LSyoken() As String
        Get
            Return _LSyoken
        End Get
        Set(ByVal Value As String)
            If Value <> _LSyoken Then
                _LSyoken = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Syoken As String = String.Empty
    Public Property Syoken() As String
        Get
            Return _Syoken
        End Get
        Set(ByVal Value As String)
            If Value <> _Syoken Then
                _Syoken = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' Yobi1 to Yobi20 share this pattern and can also be reached by number through YobiValue. That
    ''' indexer finds them by their exact names, so renaming any of them breaks the numbered access.
    ''' </summary>
    Private _Yobi1 As String = String.Empty
    Public Property Yobi1() As String
        Get
            Return _Yobi1
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi1 Then
                _Yobi1 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi2 As String = String.Empty
    Public Property Yobi2() As String
        Get
            Return _Yobi2
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi2 Then
                _Yobi2 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi3 As String = String.Empty
    Public Property Yobi3() As String
        Get
            Return _Yobi3
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi3 Then
                _Yobi3 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi4 As String = String.Empty
    Public Property Yobi4() As String
        Get
            Return _Yobi4
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi4 Then
                _Yobi4 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi5 As String = String.Empty
    Public Property Yobi5() As String
        Get
            Return _Yobi5
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi5 Then
                _Yobi5 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi6 As String = String.Empty
    Public Property Yobi6() As String
        Get
            Return _Yobi6
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi6 Then
                _Yobi6 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi7 As String = String.Empty
    Public Property Yobi7() As String
        Get
            Return _Yobi7
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi7 Then
                _Yobi7 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi8 As String = String.Empty
    Public Property Yobi8() As String
        Get
            Return _Yobi8
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi8 Then
                _Yobi8 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi9 As String = String.Empty
    Public Property Yobi9() As String
        Get
            Return _Yobi9
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi9 Then
                _Yobi9 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi10 As String = String.Empty
    Public Property Yobi10() As String
        Get
            Return _Yobi10
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi10 Then
                _Yobi10 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi11 As String = String.Empty
    Public Property Yobi11() As String
        Get
            Return _Yobi11
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi11 Then
                _Yobi11 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi12 As String = String.Empty
    Public Property Yobi12() As String
        Get
            Return _Yobi12
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi12 Then
                _Yobi12 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi13 As String = String.Empty
    Public Property Yobi13() As String
        Get
            Return _Yobi13
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi13 Then
                _Yobi13 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi14 As String = String.Empty
    Public Property Yobi14() As String
        Get
            Return _Yobi14
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi14 Then
                _Yobi14 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi15 As String = String.Empty
    Public Property Yobi15() As String
        Get
            Return _Yobi15
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi15 Then
                _Yobi15 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi16 As String = String.Empty
    Public Property Yobi16() As String
        Get
            Return _Yobi16
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi16 Then
                _Yobi16 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi17 As String = String.Empty
    Public Property Yobi17() As String
        Get
            Return _Yobi17
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi17 Then
                _Yobi17 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi18 As String = String.Empty
    Public Property Yobi18() As String
        Get
            Return _Yobi18
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi18 Then
                _Yobi18 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi19 As String = String.Empty
    Public Property Yobi19() As String
        Get
            Return _Yobi19
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi19 Then
                _Yobi19 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _Yobi20 As String = String.Empty
    Public Property Yobi20() As String
        Get
            Return _Yobi20
        End Get
        Set(ByVal Value As String)
            If Value <> _Yobi20 Then
                _Yobi20 = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' KoryuSyoken and DotokuSyoken follow the same tracked pattern. They are the last column in
    ''' the INSERT list and the last SET items in the UPDATE.
    ''' </summary>
    Private _KoryuSyoken As String = String.Empty
    Public Property KoryuSyoken() As String
        Get
            Return _KoryuSyoken
        End Get
        Set(ByVal Value As String)
            If Value <> _KoryuSyoken Then
                _KoryuSyoken = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    Private _DotokuSyoken As String = String.Empty
    Public Property DotokuSyoken() As String
        Get
            Return _DotokuSyoken
        End Get
        Set(ByVal Value As String)
            If Value <> _DotokuSyoken Then
                _DotokuSyoken = Value
                Me.ModFlg = 1
            End If
        End Set
    End Property
    ''' <summary>
    ''' A value of 1 makes the next save run an INSERT; a successful save sets it to 0. An object
    ''' that stands for a row already in the table needs AddFlg set to 0 before saving. Otherwise
    ''' the save tries an INSERT instead of an UPDATE.
    ''' </summary>
    Public Property AddFlg() As Integer = 1
    ''' <summary>
    ''' Starts at -1, becomes 1 when a tracked setter sees a real change, and becomes 0 after a
    ''' save. Only 1 leads to an UPDATE. Setting properties on a new object also raises it, but
    ''' AddFlg = 1 takes precedence.
    ''' </summary>
    Public Property ModFlg() As Integer = -1
    ''' <summary>
    ''' Only 1 means delete. CopyProperty copies it, but unlike the other two flags no save resets
    ''' it. A second save while it is still 1 runs the DELETE again.
    ''' </summary>
    Public Property DelFlg() As Integer = -1

    ''' <summary>
    ''' Default indexed property that maps a number to the property named "Yobi" plus that number
    ''' through reflection. Example: obj(3) = "x" goes to Yobi3. Indexes with no matching property,
    ''' such as 0, 21 or negatives, read as String.Empty, and writes to them are dropped.
    ''' </summary>
    Default Public Property YobiValue(ByVal intIndex As Integer) As String
        Get
            Dim properties As System.Reflection.PropertyInfo = _
                GetType(JD_AYUMI_JIDO).GetProperty("Yobi" + intIndex.ToString())
            If properties Is Nothing Then
                Return String.Empty
            Else
                ' GetValue goes through the real Yobi getter. The DirectCast holds because every
                ' YobiN property is declared As String.
                Return DirectCast( _
                        properties.GetValue(Me), String)
            End If
        End Get
        Set(ByVal Value As String)
            Dim properties As System.Reflection.PropertyInfo = _
                GetType(JD_AYUMI_JIDO).GetProperty("Yobi" + intIndex.ToString())
            ' The empty Then branch makes an unknown index a silent no-op rather than an error.
            If properties Is Nothing Then
            Else
                ' SetValue calls the real setter. A write through the indexer therefore raises
                ' ModFlg exactly as a direct assignment would.
                properties.SetValue(Me, Value)
            End If
        End Set
    End Property

#End Region

#Region " プロパティコピー "
    ''' <summary>
    ''' Copies every tracked value plus DelFlg from prmDAT and leaves JidoId, Gaki, AddFlg and
    ''' ModFlg alone, so this object keeps its own key and insert state. Each copy goes through the
    ''' setter, so ModFlg is raised only if at least one value differs. Passing Nothing fails with a
    ''' NullReferenceException at the first member read.
    ''' </summary>
    Public Sub CopyProperty(ByVal prmDAT As JD_AYUMI_JIDO)
        '各プロパティ設定
        Me.GSyoken = prmDAT.GSyoken
        Me.Dokusho = prmDAT.Dokusho
        Me.Sougou = prmDAT.Sougou
        Me.SKanten = prmDAT.SKanten
        Me.SHyouka = prmDAT.SHyouka
        Me.Language = prmDAT.Language
        Me.LKanten = prmDAT.LKanten
        Me.LHyouka = prmDAT.LHyouka
        Me.LSyoken = prmDAT.LSyoken
        Me.Syoken = prmDAT.Syoken
        Me.Yobi1 = prmDAT.Yobi1
        Me.Yobi2 = prmDAT.Yobi2
        Me.Yobi3 = prmDAT.Yobi3
        Me.Yobi4 = prmDAT.Yobi4
        Me.Yobi5 = prmDAT.Yobi5
        Me.Yobi6 = prmDAT.Yobi6
        Me.Yobi7 = prmDAT.Yobi7
        Me.Yobi8 = prmDAT.Yobi8
        Me.Yobi9 = prmDAT.Yobi9
        Me.Yobi10 = prmDAT.Yobi10
        Me.Yobi11 = prmDAT.Yobi11
        Me.Yobi12 = prmDAT.Yobi12
        Me.Yobi13 = prmDAT.Yobi13
        Me.Yobi14 = prmDAT.Yobi14
        Me.Yobi15 = prmDAT.Yobi15
        Me.Yobi16 = prmDAT.Yobi16
        Me.Yobi17 = prmDAT.Yobi17
        Me.Yobi18 = prmDAT.Yobi18
        Me.Yobi19 = prmDAT.Yobi19
        Me.Yobi20 = prmDAT.Yobi20
        Me.KoryuSyoken = prmDAT.KoryuSyoken
        Me.DotokuSyoken = prmDAT.DotokuSyoken
        ' DelFlg is assigned directly, so a pending delete on the source carries over to this
        ' object's next save.
        Me.DelFlg = prmDAT.DelFlg

    End Sub
#End Region

#Region " 更新処理 "
    '****************************************
    ' 機能：更新処理(DB登録)
    ' 引数：ARG1 - DBオブジェクト
    '****************************************
    Public Sub updateD_AYUMI_JIDO(ByVal prmDB As ComLib.DB.clsDB)

        ' Priority is delete first, then insert when AddFlg is 1, and only then update when ModFlg
        ' is 1. Example: a new object with GSyoken set has AddFlg 1 and ModFlg 1 and is inserted.
        ' After that both are 0. A later change to Sougou sets ModFlg to 1, so the next call runs
        ' an UPDATE.
        Try
            ' A delete outranks the other flags, so an object with both AddFlg and DelFlg at 1
            ' runs only the DELETE.
            If Me.DelFlg = 1 Then
                '削除の場合
                Call Me.DeleteData(prmDB)
            Else
                If Me.AddFlg = 1 Then
                    '追加の場合
                    Call Me.InsertData(prmDB)
                ElseIf Me.ModFlg = 1 Then
                    ' When neither flag is 1, for example ModFlg still -1, no SQL runs, but the
                    ' flags below are still reset to 0.
                    Call Me.UpdateData(prmDB)
                End If
            End If
            ' The reset is reached only when the chosen statement returned without an exception.
            ' If Execute throws, the rethrow skips these lines and the flags stay as they were, so
            ' calling again repeats the same action.
            Me.AddFlg = 0
            Me.ModFlg = 0

        Catch oExcept As Exception
            ' A bare Throw rethrows with the original stack trace; this Try adds no handling of
            ' its own.
            Throw
        End Try

    End Sub
#End Region

#Region " 追加処理 "
    '****************************************
    ' 機能：追加処理
    ' 引数：ARG1 - DBオブジェクト
    '****************************************
    Private Sub InsertData(ByVal prmDB As ComLib.DB.clsDB)

        Dim strSQL As System.Text.StringBuilder

        Try
            ' Builds one literal INSERT with 35 columns and 35 values. The two lists are paired
            ' only by position, so a column added or moved in one list must be added or moved at
            ' the same spot in the other.
            strSQL = New System.Text.StringBuilder
            strSQL.AppendLine(" INSERT INTO D_AYUMI_JIDO ( ")
            strSQL.AppendLine("      JidoId")
            strSQL.AppendLine("     ,Nendo")
            strSQL.AppendLine("     ,Gaki")
            strSQL.AppendLine("     ,GSyoken")
            strSQL.AppendLine("     ,Dokusho")
            strSQL.AppendLine("     ,Sougou")
            strSQL.AppendLine("     ,SKanten")
            strSQL.AppendLine("     ,SHyouka")
            strSQL.AppendLine("     ,Language")
            strSQL.AppendLine("     ,LKanten")
            strSQL.AppendLine("     ,LHyouka")
            strSQL.AppendLine("     ,LSyoken")
            strSQL.AppendLine("     ,Syoken")
            strSQL.AppendLine("     ,Yobi1")
            strSQL.AppendLine("     ,Yobi2")
            strSQL.AppendLine("     ,Yobi3")
            strSQL.AppendLine("     ,Yobi4")
            strSQL.AppendLine("     ,Yobi5")
            strSQL.AppendLine("     ,Yobi6")
            strSQL.AppendLine("     ,Yobi7")
            strSQL.AppendLine("     ,Yobi8")
            strSQL.AppendLine("     ,Yobi9")
            strSQL.AppendLine("     ,Yobi10")
            strSQL.AppendLine("     ,Yobi11")
            strSQL.AppendLine("     ,Yobi12")
            strSQL.AppendLine("     ,Yobi13")
            strSQL.AppendLine("     ,Yobi14")
            strSQL.AppendLine("     ,Yobi15")
            strSQL.AppendLine("     ,Yobi16")
            strSQL.AppendLine("     ,Yobi17")
            strSQL.AppendLine("     ,Yobi18")
            strSQL.AppendLine("     ,Yobi19")
            strSQL.AppendLine("     ,Yobi20")
            strSQL.AppendLine("     ,KoryuSyoken")
            strSQL.AppendLine("     ,DotokuSyoken")
            strSQL.AppendLine(" ) VALUES ( ")
            ' Each helper's return value is pasted straight into the SQL text. String columns use
            ' gfncNullCnvStr, and the integer columns use gfncNullCnvInt on their ToString text.
            strSQL.AppendLine("      " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            ' Nendo comes from the shared global G_Nendo, not from this object. Insert, update and
            ' delete for one row therefore need the same G_Nendo value at the time of each call.
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.GSyoken))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvInt(Me.Dokusho.ToString))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Sougou))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.SKanten))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.SHyouka))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Language))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.LKanten))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.LHyouka))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.LSyoken))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Syoken))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi1))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi2))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi3))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi4))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi5))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi6))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi7))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi8))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi9))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi10))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi11))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi12))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi13))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi14))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi15))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi16))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi17))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi18))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi19))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi20))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.KoryuSyoken))
            strSQL.AppendLine("     ," & ComShare.clsUtil.gfncNullCnvStr(Me.DotokuSyoken))
            strSQL.AppendLine(" ) ")

            ' Runs the finished statement on the caller's prmDB. This class does no commit or
            ' transaction handling of its own.
            prmDB.Execute(strSQL.ToString, False)

        Catch oExcept As Exception
            Throw
        End Try

    End Sub
#End Region

#Region " データ更新処理 "
    '****************************************
    ' 機能：データ更新処理
    ' 引数：ARG1 - DBオブジェクト
    '****************************************
    Private Sub UpdateData(ByVal prmDB As ComLib.DB.clsDB)

        Dim strSQL As System.Text.StringBuilder

        Try
            ' Sets all 32 non-key columns whatever changed, because ModFlg is a single yes/no for
            ' the whole row, not a per-column record.
            strSQL = New System.Text.StringBuilder
            strSQL.AppendLine(" UPDATE D_AYUMI_JIDO SET ")
            strSQL.AppendLine("      GSyoken = " & ComShare.clsUtil.gfncNullCnvStr(Me.GSyoken))
            strSQL.AppendLine("     ,Dokusho = " & ComShare.clsUtil.gfncNullCnvInt(Me.Dokusho.ToString))
            strSQL.AppendLine("     ,Sougou = " & ComShare.clsUtil.gfncNullCnvStr(Me.Sougou))
            strSQL.AppendLine("     ,SKanten = " & ComShare.clsUtil.gfncNullCnvStr(Me.SKanten))
            strSQL.AppendLine("     ,SHyouka = " & ComShare.clsUtil.gfncNullCnvStr(Me.SHyouka))
            strSQL.AppendLine("     ,Language = " & ComShare.clsUtil.gfncNullCnvStr(Me.Language))
            strSQL.AppendLine("     ,LKanten = " & ComShare.clsUtil.gfncNullCnvStr(Me.LKanten))
            strSQL.AppendLine("     ,LHyouka = " & ComShare.clsUtil.gfncNullCnvStr(Me.LHyouka))
            strSQL.AppendLine("     ,LSyoken = " & ComShare.clsUtil.gfncNullCnvStr(Me.LSyoken))
            strSQL.AppendLine("     ,Syoken = " & ComShare.clsUtil.gfncNullCnvStr(Me.Syoken))
            strSQL.AppendLine("     ,Yobi1 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi1))
            strSQL.AppendLine("     ,Yobi2 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi2))
            strSQL.AppendLine("     ,Yobi3 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi3))
            strSQL.AppendLine("     ,Yobi4 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi4))
            strSQL.AppendLine("     ,Yobi5 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi5))
            strSQL.AppendLine("     ,Yobi6 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi6))
            strSQL.AppendLine("     ,Yobi7 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi7))
            strSQL.AppendLine("     ,Yobi8 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi8))
            strSQL.AppendLine("     ,Yobi9 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi9))
            strSQL.AppendLine("     ,Yobi10 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi10))
            strSQL.AppendLine("     ,Yobi11 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi11))
            strSQL.AppendLine("     ,Yobi12 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi12))
            strSQL.AppendLine("     ,Yobi13 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi13))
            strSQL.AppendLine("     ,Yobi14 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi14))
            strSQL.AppendLine("     ,Yobi15 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi15))
            strSQL.AppendLine("     ,Yobi16 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi16))
            strSQL.AppendLine("     ,Yobi17 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi17))
            strSQL.AppendLine("     ,Yobi18 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi18))
            strSQL.AppendLine("     ,Yobi19 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi19))
            strSQL.AppendLine("     ,Yobi20 = " & ComShare.clsUtil.gfncNullCnvStr(Me.Yobi20))
            strSQL.AppendLine("     ,KoryuSyoken = " & ComShare.clsUtil.gfncNullCnvStr(Me.KoryuSyoken))
            strSQL.AppendLine("     ,DotokuSyoken = " & ComShare.clsUtil.gfncNullCnvStr(Me.DotokuSyoken))
            strSQL.AppendLine(" WHERE ")
            ' 0 = 0 is always true and lets every key condition below begin with AND.
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            ' The row is found by the same three key values the INSERT wrote: JidoId, G_Nendo and
            ' Gaki. This method does not check how many rows the statement changed.
            strSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))

            prmDB.Execute(strSQL.ToString, False)

        Catch oExcept As Exception
            Throw
        End Try

    End Sub
#End Region

#Region " データ削除処理 "
    '****************************************
    ' 機能：データ削除処理
    ' 引数：ARG1 - DBオブジェクト
    '****************************************
    Private Sub DeleteData(ByVal prmDB As ComLib.DB.clsDB)

        Dim strSQL As System.Text.StringBuilder
        Try
            strSQL = New System.Text.StringBuilder
            ' Removes the row by the same three-part key as UpdateData. The key properties are
            ' read at call time, so they must still hold the values the row was stored with.
            strSQL.AppendLine(" DELETE FROM D_AYUMI_JIDO ")
            strSQL.AppendLine(" WHERE ")
            strSQL.AppendLine("     0 = 0 ")
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     JidoId = " & ComShare.clsUtil.gfncNullCnvStr(Me.JidoId))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Nendo = " & ComShare.clsUtil.gfncNullCnvInt(ComShare.GL.clsGlobal.G_Nendo.ToString))
            strSQL.AppendLine(" AND ")
            strSQL.AppendLine("     Gaki = " & ComShare.clsUtil.gfncNullCnvInt(Me.Gaki.ToString))


            ' A failure here reaches updateD_AYUMI_JIDO through the rethrow, which skips its flag
            ' reset.
            prmDB.Execute(strSQL.ToString, False)

        Catch oExcept As Exception
            Throw
        End Try

    End Sub
#End Region

End Class
