' Groups the table list objects used by the unit screens, each created over the same clsDB handle
' given to the constructor. The constructor with only the handle creates every list except
' L_FX_KYOKASHO. The other two create only the lists that the chosen menu needs, and the one
' taking prmNen also passes that value to each list it creates. Any property a constructor does
' not set stays Nothing, so callers must only read the lists that their constructor filled.
Imports ComShare.CS

Public Class FX
    ''' <summary>
    ''' Each list property starts as Nothing and is set only by the constructors below, so which
    ''' ones are usable depends on which constructor and menu built this object.
    ''' </summary>
    Public Property L_FX_DBUNREI As LIST_FX_DBUNREI = Nothing
    Public Property L_FX_HYOKA As LIST_FX_HYOKA = Nothing
    Public Property L_FX_KANTEN As LIST_FX_KANTEN = Nothing
    Public Property L_FX_KANTEN_GAKUTORE As LIST_FX_KANTEN_GAKUTORE = Nothing
    Public Property L_FX_MEATE As LIST_FX_MEATE = Nothing
    Public Property L_FX_MINI_KANTEN As LIST_FX_MINI_KANTEN = Nothing
    Public Property L_FX_MINI_TANGEN As LIST_FX_MINI_TANGEN = Nothing
    Public Property L_FX_PAGE As LIST_FX_PAGE = Nothing
    Public Property L_FX_PDF As LIST_FX_PDF = Nothing
    Public Property L_FX_SINDAN_KAN_COMENT As LIST_FX_SINDAN_KAN_COMENT = Nothing
    Public Property L_FX_SINDAN_KAN_ID As LIST_FX_SINDAN_KAN_ID = Nothing
    Public Property L_FX_SINDAN_TAN_COMENT As LIST_FX_SINDAN_TAN_COMENT = Nothing
    Public Property L_FX_SINDAN_TAN_ID As LIST_FX_SINDAN_TAN_ID = Nothing
    Public Property L_FX_SYOSETSUMON As LIST_FX_SYOSETSUMON = Nothing
    Public Property L_FX_SYOSETSUMON_GAKUTORE As LIST_FX_SYOSETSUMON_GAKUTORE = Nothing
    Public Property L_FX_TANGEN As LIST_FX_TANGEN = Nothing
    Public Property L_FX_TANGEN_GAKUTORE As LIST_FX_TANGEN_GAKUTORE = Nothing
    Public Property L_FX_TEST As LIST_FX_TEST = Nothing
    ''' <summary>
    ''' Its type is LIST_FX_KYOKASHO_TANGEN, not a type named after the property, and only the
    ''' 単元プリントマスタ case of the menu constructor without prmNen sets it.
    ''' </summary>
    Public Property L_FX_KYOKASHO As LIST_FX_KYOKASHO_TANGEN = Nothing

    ''' <summary>
    ''' Kept so the same handle can be passed to every list created in a constructor.
    ''' </summary>
    Dim _DB As ComLib.DB.clsDB
    ''' <summary>
    ''' コンストラクターです。
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <remarks></remarks>

    Public Sub New(ByVal prmDB As ComLib.DB.clsDB)
        _DB = Nothing
        Try

            _DB = prmDB

            ' Lists are created in this fixed order, and if one constructor throws, the ones after
            ' it are not created and the caller gets the exception instead of an object.
            L_FX_DBUNREI = New LIST_FX_DBUNREI(_DB)
            L_FX_HYOKA = New LIST_FX_HYOKA(_DB)
            L_FX_KANTEN = New LIST_FX_KANTEN(_DB)
            L_FX_KANTEN_GAKUTORE = New LIST_FX_KANTEN_GAKUTORE(_DB)
            L_FX_MEATE = New LIST_FX_MEATE(_DB)
            L_FX_MINI_KANTEN = New LIST_FX_MINI_KANTEN(_DB)
            L_FX_MINI_TANGEN = New LIST_FX_MINI_TANGEN(_DB)
            L_FX_PAGE = New LIST_FX_PAGE(_DB)
            L_FX_PDF = New LIST_FX_PDF(_DB)
            L_FX_SINDAN_KAN_COMENT = New LIST_FX_SINDAN_KAN_COMENT(_DB)
            L_FX_SINDAN_KAN_ID = New LIST_FX_SINDAN_KAN_ID(_DB)
            L_FX_SINDAN_TAN_COMENT = New LIST_FX_SINDAN_TAN_COMENT(_DB)
            L_FX_SINDAN_TAN_ID = New LIST_FX_SINDAN_TAN_ID(_DB)
            L_FX_SYOSETSUMON = New LIST_FX_SYOSETSUMON(_DB)
            L_FX_SYOSETSUMON_GAKUTORE = New LIST_FX_SYOSETSUMON_GAKUTORE(_DB)
            L_FX_TANGEN = New LIST_FX_TANGEN(_DB)
            L_FX_TANGEN_GAKUTORE = New LIST_FX_TANGEN_GAKUTORE(_DB)
            L_FX_TEST = New LIST_FX_TEST(_DB)

        Catch ex As Exception
            ' Throw with no argument rethrows the same exception with its stack trace intact, so
            ' the Try block adds no handling of its own.
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 選択メニューで使用するテーブルリストクラスをインスタントします。
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmMenuNo"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
        _DB = Nothing
        Try
            _DB = prmDB
            ' Cases are compared by ToID value, and a menu number that matches no case leaves
            ' every list Nothing without raising an error.
            Select Case prmMenuNo.ToID
                Case ComShare.CS.clsCst.メニューNO.分編集.ToID
                    L_FX_KANTEN = New LIST_FX_KANTEN(_DB)
                    L_FX_PAGE = New LIST_FX_PAGE(_DB)
                    L_FX_SINDAN_KAN_COMENT = New LIST_FX_SINDAN_KAN_COMENT(_DB)
                    L_FX_SINDAN_KAN_ID = New LIST_FX_SINDAN_KAN_ID(_DB)
                    L_FX_TANGEN = New LIST_FX_TANGEN(_DB)
                    L_FX_TEST = New LIST_FX_TEST(_DB)
                ' For example, this menu creates five lists (TEST, PAGE, MEATE, TANGEN, KYOKASHO),
                ' and the other fourteen properties stay Nothing.
                Case ComShare.CS.clsCst.メニューNO.単元プリントマスタ.ToID
                    L_FX_TEST = New LIST_FX_TEST(_DB)
                    L_FX_PAGE = New LIST_FX_PAGE(_DB)
                    L_FX_MEATE = New LIST_FX_MEATE(_DB)                '単元プリント
                    L_FX_TANGEN = New LIST_FX_TANGEN(_DB)
                    L_FX_KYOKASHO = New LIST_FX_KYOKASHO_TANGEN(_DB)

                ' This menu uses the same lists as 分編集 except the two SINDAN_KAN lists, which stay
                ' Nothing.
                Case ComShare.CS.clsCst.メニューNO.テストパターン.ToID       ' テストパターン編集
                    L_FX_KANTEN = New LIST_FX_KANTEN(_DB)
                    L_FX_PAGE = New LIST_FX_PAGE(_DB)
                    L_FX_TANGEN = New LIST_FX_TANGEN(_DB)
                    L_FX_TEST = New LIST_FX_TEST(_DB)

            End Select

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 選択メニューで使用するテーブルリストクラスをインスタントします。
    ''' </summary>
    ''' <param name="prmDB"></param>
    ''' <param name="prmNen"></param>
    ''' <param name="prmMenuNo"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal prmDB As ComLib.DB.clsDB, ByVal prmNen As Integer, ByVal prmMenuNo As ComShare.CS.clsCst.メニューNO)
        _DB = Nothing
        Try
            _DB = prmDB
            ' Only 分編集 and テストパターン have cases here, so passing 単元プリントマスタ together with prmNen
            ' leaves every list Nothing.
            Select Case prmMenuNo.ToID
                Case ComShare.CS.clsCst.メニューNO.分編集.ToID
                    ' prmNen is passed unchanged to each list, alongside the shared handle.
                    L_FX_KANTEN = New LIST_FX_KANTEN(_DB, prmNen)
                    L_FX_PAGE = New LIST_FX_PAGE(_DB, prmNen)
                    L_FX_SINDAN_KAN_COMENT = New LIST_FX_SINDAN_KAN_COMENT(_DB, prmNen)
                    L_FX_SINDAN_KAN_ID = New LIST_FX_SINDAN_KAN_ID(_DB, prmNen)
                    L_FX_TANGEN = New LIST_FX_TANGEN(_DB, prmNen)
                    L_FX_TEST = New LIST_FX_TEST(_DB, prmNen)
                Case ComShare.CS.clsCst.メニューNO.テストパターン.ToID       ' テストパターン編集
                    L_FX_KANTEN = New LIST_FX_KANTEN(_DB, prmNen)
                    L_FX_PAGE = New LIST_FX_PAGE(_DB, prmNen)
                    L_FX_TANGEN = New LIST_FX_TANGEN(_DB, prmNen)
                    L_FX_TEST = New LIST_FX_TEST(_DB, prmNen)

            End Select

        Catch ex As Exception
            Throw
        End Try

    End Sub

End Class
