' Holds collections of class, pupil and grading data loaded through a shared clsDB connection, and
' turns an attainment rate into an A, B or C grade. The constructor that takes a menu number
' chooses which collections to create, so any collection a screen did not ask for stays Nothing
' and callers must check for that. Grading reads per-subject thresholds from L_ZN_SAIYOKANTEN and
' falls back to fixed ones. Dispose empties whichever collections exist before releasing the
' handle.
Imports ComLib
Imports ComLib.DB
Imports ComLib.ComFunc
Imports ComShare.CS.clsCst
Imports ComShare.clsK
Imports ComShare.clsMsg
Imports ComShare.clsUtil
Imports System.Data.SqlClient


Public Class ZN
    Implements IDisposable 'ExeFileHandleパターンを実装するため、IDisposableを継承

#Region "構造体"
    ''' <summary>
    ''' Each collection stays Nothing unless the constructor that was called creates it, which is
    ''' why Dispose and GetHyoka test for Nothing first.
    ''' </summary>
    Public Property L_ZN_SAIYOKANTEN As LIST_ZN_SAIYOKANTEN = Nothing
    Public Property L_ZN_CLASS As LIST_ZN_CLASS = Nothing
    Public Property L_ZN_JIDO As LIST_ZN_JIDO = Nothing
    Public Property L_ZN_MANAGEMENT As LIST_ZN_MANAGEMENT = Nothing
    Public Property L_ZN_JIDO_SEISEKI As LIST_ZN_JIDO_SEISEKI = Nothing
    Public Property L_ZN_CLASS_TANGEN As LIST_ZN_CLASS_TANGEN = Nothing
    Public Property L_ZN_CLASS_KANTEN As LIST_ZN_CLASS_KANTEN = Nothing
    Public Property L_ZN_CLASS_SEISEKI As LIST_ZN_CLASS_SEISEKI = Nothing
    Public Property L_ZN_NEN_SEISEKI As LIST_ZN_NEN_SEISEKI = Nothing

#End Region

#Region "定数"
    ' 組選択時の組み合わせ作成用の特殊組対応キー
    Public Const 全教科総合 As Integer = 0
    Public Const 組_学年 As String = "\学年\"
#End Region

#Region "Disposeメソッド（デストラクタ）"
    ''' <summary>
    ''' Empties every collection that exists and then runs the Boolean overload. An exception while
    ''' clearing is caught and ignored, so the handle is still released.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose

        Try
            If L_ZN_SAIYOKANTEN IsNot Nothing Then
                L_ZN_SAIYOKANTEN.LIST.Clear()
            End If

            If L_ZN_CLASS IsNot Nothing Then
                L_ZN_CLASS.LIST.Clear()
            End If

            If L_ZN_JIDO IsNot Nothing Then
                L_ZN_JIDO.LIST.Clear()
                L_ZN_JIDO.KEY1.Clear()
                L_ZN_JIDO.KEY2.Clear()
                L_ZN_JIDO.KEY3.Clear()
                L_ZN_JIDO.KEY4.Clear()
            End If

            If L_ZN_MANAGEMENT IsNot Nothing Then
                L_ZN_MANAGEMENT.KEYS.Clear()
                L_ZN_MANAGEMENT.LIST.Clear()
            End If

            If L_ZN_JIDO_SEISEKI IsNot Nothing Then
                L_ZN_JIDO_SEISEKI.LIST.Clear()
                L_ZN_JIDO_SEISEKI.KEY.Clear()
            End If

            If L_ZN_CLASS_SEISEKI IsNot Nothing Then
                L_ZN_CLASS_SEISEKI.LIST.Clear()
                L_ZN_CLASS_SEISEKI.KEY.Clear()
            End If

            If L_ZN_CLASS_TANGEN IsNot Nothing Then
                L_ZN_CLASS_TANGEN.LIST.Clear()
                L_ZN_CLASS_TANGEN.KEY1.Clear()
                ' KEY2 maps keys to inner lists, so each inner list is emptied before the
                ' dictionary itself is cleared.
                For Each KEY2 As List(Of ZN_CLASS_TANGEN) In L_ZN_CLASS_TANGEN.KEY2.Values
                    KEY2.Clear()
                Next
                L_ZN_CLASS_TANGEN.KEY2.Clear()
            End If

            If L_ZN_CLASS_KANTEN IsNot Nothing Then
                L_ZN_CLASS_KANTEN.LIST.Clear()
                L_ZN_CLASS_KANTEN.KEY.Clear()
            End If

            If L_ZN_NEN_SEISEKI IsNot Nothing Then
                L_ZN_NEN_SEISEKI.LIST.Clear()
                L_ZN_NEN_SEISEKI.KEY.Clear()
            End If

        Catch ex As Exception

        End Try

        ' On a repeated call the lists are cleared again, but the disposed flag stops the handle
        ' from being disposed a second time.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Once disposed is True, nothing more is done. The handle is released only when called
        ' with disposing True.
        If Me.disposed Then
        ElseIf disposing Then
            handle.Dispose()
        End If
        Me.disposed = True
    End Sub

    Private disposed As Boolean = False
    Private handle As System.Runtime.InteropServices.SafeHandle = New Microsoft.Win32.SafeHandles.SafeFileHandle(IntPtr.Zero, True)

    '\*******************************************************
    '\ コンストラクタ＆デストラクタ関連処理定義ここから
    '/*******************************************************
    '/* コンストラクタ
#End Region

#Region "プロパティー"
    Dim _DB As clsDB = Nothing
#End Region
    ''' <summary>
    ''' Creates only the class, pupil and pupil-result lists, with no database. L_ZN_SAIYOKANTEN
    ''' stays Nothing, so GetHyoka returns an empty string for objects built this way.
    ''' </summary>
    Public Sub New()

        L_ZN_CLASS = New LIST_ZN_CLASS
        L_ZN_JIDO = New LIST_ZN_JIDO
        ' Me is passed so the list can reach back to this owning object.
        L_ZN_JIDO_SEISEKI = New LIST_ZN_JIDO_SEISEKI(Me)

    End Sub
    ''' <summary>
    ''' Creates every list except none; all share the same clsDB. Any failure in a list constructor
    ''' is rethrown unchanged.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB)

        Try
            _DB = prmDB
            L_ZN_SAIYOKANTEN = New LIST_ZN_SAIYOKANTEN(_DB)
            L_ZN_CLASS = New LIST_ZN_CLASS(_DB)
            L_ZN_JIDO = New LIST_ZN_JIDO(_DB)
            L_ZN_MANAGEMENT = New LIST_ZN_MANAGEMENT(_DB)
            L_ZN_JIDO_SEISEKI = New LIST_ZN_JIDO_SEISEKI(_DB, Me)
            L_ZN_CLASS_SEISEKI = New LIST_ZN_CLASS_SEISEKI(_DB, Me)
            L_ZN_NEN_SEISEKI = New LIST_ZN_NEN_SEISEKI(_DB, Me)
            L_ZN_CLASS_TANGEN = New LIST_ZN_CLASS_TANGEN(_DB, Me)
            L_ZN_CLASS_KANTEN = New LIST_ZN_CLASS_KANTEN(_DB, Me)

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' L_ZN_SAIYOKANTEN and L_ZN_CLASS are always created; the menu number decides which other
    ''' lists are created. L_ZN_MANAGEMENT is never created here.
    ''' </summary>
    Public Sub New(ByVal prmDB As clsDB, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)

        Try
            _DB = prmDB
            L_ZN_SAIYOKANTEN = New LIST_ZN_SAIYOKANTEN(_DB)
            L_ZN_CLASS = New LIST_ZN_CLASS(_DB)
            Select Case prmMenuNo
                Case メニューNO.総合評価集計
                    L_ZN_JIDO = New LIST_ZN_JIDO(_DB)
                    L_ZN_JIDO_SEISEKI = New LIST_ZN_JIDO_SEISEKI(_DB, Me)
                    L_ZN_NEN_SEISEKI = New LIST_ZN_NEN_SEISEKI(_DB, Me)
                Case メニューNO.出席一覧, メニューNO.出欠状況入力
                    L_ZN_JIDO = New LIST_ZN_JIDO(_DB)
                    L_ZN_JIDO_SEISEKI = New LIST_ZN_JIDO_SEISEKI(_DB, Me)
                Case メニューNO.単元評価設定入力
                    L_ZN_CLASS_SEISEKI = New LIST_ZN_CLASS_SEISEKI(_DB, Me)
                    L_ZN_NEN_SEISEKI = New LIST_ZN_NEN_SEISEKI(_DB, Me)
                Case メニューNO.単元別評価一覧表
                    L_ZN_CLASS_TANGEN = New LIST_ZN_CLASS_TANGEN(_DB, Me)
                    L_ZN_CLASS_KANTEN = New LIST_ZN_CLASS_KANTEN(_DB, Me)
                Case メニューNO.観点別評価一覧表, メニューNO.評価総括入力
                    L_ZN_CLASS_SEISEKI = New LIST_ZN_CLASS_SEISEKI(_DB, Me)
                    L_ZN_NEN_SEISEKI = New LIST_ZN_NEN_SEISEKI(_DB, Me)
                Case メニューNO.学年末評価一覧表
                    L_ZN_NEN_SEISEKI = New LIST_ZN_NEN_SEISEKI(_DB, Me)
                ' Any other menu number gets only the two lists created above.
                Case Else
            End Select

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Grades prmTotatsu against the A and B thresholds found for the year, grade, term and
    ''' subject. For example, with the default thresholds 80 and 60, a rate of 80 gives "A", 75
    ''' gives "B" and 59 gives "C".
    ''' </summary>
    Public Function GetHyoka(ByVal prmNendo As Integer, ByVal prmNen As Integer, ByVal prmGaki As Integer, ByVal prmSubjectCd As Integer, ByVal prmKantenCd As Integer, ByVal prmTotatsu As Integer) As String

        If L_ZN_SAIYOKANTEN Is Nothing Then
            Return String.Empty
        End If
        ' The lookup uses only the parent part of the viewpoint code, taken by GetPKanten.
        Dim SYOKAN As ZN_SAIYOKANTEN = L_ZN_SAIYOKANTEN.FindData(prmNendo, prmNen, prmGaki, prmSubjectCd, GetPKanten(prmKantenCd))
        ' A Nendo of -1 is treated as no matching row, and the fixed thresholds 80 for A and 60
        ' for B are used instead.
        If SYOKAN.Nendo = -1 Then
            SYOKAN.RitsuA = 80
            SYOKAN.RitsuB = 60
        End If
        ' Both comparisons are inclusive, so a rate exactly equal to a threshold earns the higher
        ' grade.
        If prmTotatsu >= SYOKAN.RitsuA Then
            Return "A"
        ElseIf prmTotatsu >= SYOKAN.RitsuB Then
            Return "B"
        Else
            Return "C"
        End If

    End Function
End Class


Public Class ZN_CLASS
    Public Property Nendo As Integer = -1
    Public Property Nen As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property GakiSei As Integer = -1
End Class
'2010-02-20
Public Class ZN_CLASS_KANTEN
    ''' <summary>
    ''' A value of -1 in these fields marks a value that has not been set.
    ''' </summary>
    Public Property Nendo As Integer = -1
    Public Property Nen As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property PKantenCd As Integer = -1
    Public Property CKantenCd As Integer = -1
    Private _KantenCd As Integer = -1
    ''' <summary>
    ''' The combined viewpoint code is always rebuilt from PKantenCd and CKantenCd, so it is never
    ''' stored on its own.
    ''' </summary>
    Public Property KantenCd As Integer
        Get
            Return GetKanten(PKantenCd, CKantenCd)
        End Get
        Set(value As Integer)
            ' The parts are split out again only when the new code differs from the current one,
            ' so setting the same code leaves both parts as they are.
            If value <> GetKanten(PKantenCd, CKantenCd) Then
                PKantenCd = GetPKanten(value)
                CKantenCd = GetCKanten(value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Attainment is a Decimal here, while GetHyoka takes an Integer, so callers must convert it
    ''' before grading.
    ''' </summary>
    Public Property Totatsu As Decimal = -1
End Class
''' <summary>
''' Has the same fields and viewpoint-code handling as ZN_CLASS_KANTEN.
''' </summary>
Public Class ZN_CLASS_SEISEKI
    Public Property Nendo As Integer = -1
    Public Property Nen As Integer = -1
    Public Property Kumi As String = String.Empty
    Public Property Gaki As Integer = -1
    Public Property SubjectCd As Integer = -1
    Public Property PKantenCd As Integer = -1
    Public Property CKantenCd As Integer = -1
    Private _KantenCd As Integer = -1
    Public Property KantenCd As Integer
        Get
            Return GetKanten(PKantenCd, CKantenCd)
        End Get
        Set(value As Integer)
            ' As in ZN_CLASS_KANTEN, setting a code equal to the current combined code leaves both
            ' parts unchanged.
            If value <> GetKanten(PKantenCd, CKantenCd) Then
                PKantenCd = GetPKanten(value)
                CKantenCd = GetCKanten(value)
            End If
        End Set
    End Property
    Public Property Totatsu As Decimal = -1
End Class
