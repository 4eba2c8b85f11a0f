' Connects a Windows Forms window to a pen-input driver in pegroute.dll and provides geometry
' helpers for pen strokes. InitHCTApi starts the library first. StartHCTNotify then swaps the
' form's window procedure so driver notifications (WM_USER + 102) reach WndProc, and calls
' openDevice to register a receiver and open the port. StopHCTNotify undoes both, and CloseHCTApi
' shuts the library down. The module fields m_rid, winCtrl and OldWndProc hold this shared state,
' and m_rid is -1 whenever no receiver is registered. GetRect and Cross describe a stroke's bounds
' and test whether two strokes' start-to-end segments meet.
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices

Module mdlPenTool
    Private Declare Function CallWindowProc Lib "user32" Alias "CallWindowProcA" (ByVal lpPrevWndFunc As Integer, ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' The overload taking P_CALLBACK installs the managed procedure as a function pointer; the
    ''' Integer overload below restores the saved pointer from OldWndProc.
    ''' </summary>
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As P_CALLBACK) As Integer
    Private Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    Private Declare Function PostMessage Lib "user32" Alias "PostMessageA" (ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" () As Integer
    Private Declare Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer

    Private Declare Function HCTInitEx Lib "pegroute.dll" (ByVal Version As Integer) As Integer
    Private Declare Function HCTClose Lib "pegroute.dll" () As Integer
    Private Declare Function HCTGetEvent Lib "pegroute.dll" (ByVal rid As Integer, ByRef evt As HCTEVENT) As Integer
    Private Declare Function HCTRegisterReceiver Lib "pegroute.dll" (ByRef ri As RECEIVERINFO, ByRef rid As Integer) As Integer
    Private Declare Function HCTIsConnected Lib "pegroute.dll" () As Boolean
    Private Declare Function HCTPortOpen Lib "pegroute.dll" (ByVal uPort As Integer, ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Integer
    Private Declare Function HCTPortClose Lib "pegroute.dll" () As Integer
    Private Declare Function HCTSetFocus Lib "pegroute.dll" (ByVal rid As Integer) As Integer
    Private Declare Function HCTGetParameter Lib "pegroute.dll" (ByVal rid As Integer, ByVal uParam As Integer, ByRef v As Integer) As Integer
    Private Declare Function HCTSetParameter Lib "pegroute.dll" (ByVal rid As Integer, ByVal uParam As Integer, ByVal v As Integer) As Integer
    '戻る_Start
    Private Declare Function HCTUnregisterReceiver Lib "pegroute.dll" (ByVal rid As Integer) As Integer
    '戻る_End
    Private Declare Function HCTRemoveFocus Lib "pegroute.dll" (ByVal rid As Integer) As Integer
    Private Declare Function HCTGetVersion Lib "pegroute.dll" (ByRef v As HCTVERSION) As Integer
    ''' <summary>
    ''' These two himsox8 entry points only work if himsox08Check finds the DLL in the system
    ''' directory.
    ''' </summary>
    Declare Sub SoxSetTriThreshold Lib "himsox8" (ByVal T As Double)
    Declare Function SoxOX Lib "himsox8" (ByRef AX As Integer, ByRef AY As Integer, ByVal cnt As Integer, ByVal mode As Integer) As Integer

    Public Delegate Function P_CALLBACK(ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    Private winCtrl As ComTokutenSyo
    Private m_rid As Integer
    Private m_iPort As Integer

    ''' <summary>
    ''' Holding the delegate in a module field keeps it reachable, so the garbage collector does not
    ''' free it while the window still calls through its native pointer.
    ''' </summary>
    Public delp_callback As P_CALLBACK = AddressOf WndProc

    ' /* Versions */
    Public Const HCTOldType As Integer = 1
    Public Const HCTNewType As Integer = 11

    Public isInitialized As Boolean
    Public nZDepth As Integer

    Private Const GWL_WNDPROC As Integer = (-4)

    Private Const WM_USER As Integer = &H400
    Private Const HCT_MAJ As Integer = 1
    Private Const HCT_MIN As Integer = 1
    Private Const HCT_BLD As Integer = 19
    '戻る_Start
    Private Const HCT_EVT_BATTERYSTATUS As Integer = 16
    '戻る_End
    Private Const HCT_EVT_LOSTFOCUS As Integer = 20
    Private Const HCT_EVT_SETFOCUS As Integer = 21
    Private Const HCT_BS_LOW As Integer = 0
    Private Const HCT_PARAM_PENMODE As Integer = &H10
    Private Const HCT_RID_INVALID As Integer = -1
    Private Const HCT_ERR_SUCCESS As Integer = 0

    Private Const HCT_EVT_PENDOWN As Integer = 1
    Private Const HCT_EVT_PENMOVE As Integer = 2
    Private Const HCT_EVT_PENUP As Integer = 3
    Private Const HCT_PARAM_VBUTTON As Integer = 1
    Private Const HCT_PARAM_PORT As Integer = 2
    Private Const HCT_PARAM_ENABLEVBUTTONS As Integer = &H1
    Private Const WM_HCTNOTIFY As Integer = (WM_USER + 102)

    Private Const HCT_PORTOPENFLAG_AUTODETECT As Integer = &H100
    Private Const HCT_PORT_USB As Integer = (-1)

    Public OldWndProc As Integer
    Public XAdd As Single, XDiv As Single, YAdd As Single, YDiv As Single
    Public AALv As Integer
    Public dblTriThreshold As Double '震動除去閾値
    Public PenRunThreshold As Double

    Structure RECEIVERINFO
        Dim dwSize As Integer
        Dim dwFlags As Integer
        Dim hWnd As Integer
        Dim uMessage As Integer
    End Structure

    Structure HCTEVENT
        Dim uEvent As Short
        Dim XPos As Short
        Dim YPos As Short
        Dim Button As Byte
        Dim dummy As String
    End Structure


    Structure HCTVERSION
        Dim dwSize As Integer
        Dim dwHctVer As Integer
        Dim dwProductId As Integer
        Dim dwFirmwareVer As Integer
        Dim dwPadVer As Integer
        Dim dwAnalogProductId As Integer
        Dim dwAnalogFirmwareVer As Integer
    End Structure

    Public Sub InitHCTApi()
        On Error GoTo InitHCTApi_Err
        m_rid = HCT_RID_INVALID
        Dim HCT_VER As Integer

        ' The packed version value is 19 + &H10000 * 1 + &H1000000 * 1 + 11 = &H101001E. Any
        ' error, including 53 when the DLL cannot be found, exits quietly and leaves m_rid at -1.
        HCT_VER = HCTInitEx(HCT_BLD + (&H10000 * HCT_MIN) + (&H1000000 * HCT_MAJ) + HCTNewType)
        Exit Sub
InitHCTApi_Err:
        If Err.Number = 53 Then
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub

    Public Sub CloseHCTApi()
        HCTClose()
        ' Resets the receiver id so IsHCTRun reports False after the library is closed.
        m_rid = HCT_RID_INVALID
    End Sub

    Public Function IsHCTRun() As Boolean
        If m_rid = HCT_RID_INVALID Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub OnHCTNotify()
    End Sub

    Private Function openDevice() As Boolean
        Dim ri As RECEIVERINFO
        Dim bRet As Boolean
        Dim err_code As Integer

        On Error GoTo openDevice_Err

        ' A receiver is registered only once, so a repeated call reuses the id already in m_rid. A
        ' failed registration returns False before the port is touched.
        If m_rid = HCT_RID_INVALID Then
            ' RECEIVERINFO holds four Integers, so dwSize is 16 bytes.
            ri.dwSize = Marshal.SizeOf(ri)
            ri.dwFlags = HCT_EVT_PENDOWN
            ri.hWnd = winCtrl.Handle.ToInt32
            ri.uMessage = WM_HCTNOTIFY
            err_code = HCTRegisterReceiver(ri, m_rid)
            If err_code <> HCT_ERR_SUCCESS Then
                Return False
            End If
        End If

        bRet = True
        ' When the device is not connected, any open port is closed first, and then USB is opened
        ' with auto-detection.
        If (Not HCTIsConnected()) Then
            HCTPortClose()
            bRet = portOpen(HCT_PORT_USB, HCT_PORTOPENFLAG_AUTODETECT)
        End If

        If bRet Then
            'HCT will be acquied when the focus win.
            If GetForegroundWindow = winCtrl.Handle.ToInt32 Then
                HCTSetFocus(m_rid)
            End If
            HCTSetParameter(m_rid, HCT_PARAM_PENMODE, HCT_PARAM_ENABLEVBUTTONS)
            ' The port that is actually in use is read back into m_iPort after the pen-mode
            ' parameter is set.
            HCTGetParameter(m_rid, HCT_PARAM_PORT, m_iPort)
        End If
        Return bRet
        Exit Function
openDevice_Err:
        ' Error 53 yields False. Any other error shows its description and exits, and the function
        ' then returns its default False.
        If Err.Number = 53 Then
            Return False
        Else
            MessageBox.Show(Err.Description)
            Exit Function
        End If
    End Function

    Private Function portOpen(ByVal uPort As Long, ByVal nFlags As Long) As Boolean

        Dim result As Long

        result = HCTPortOpen(uPort, nFlags, 0)
        ' A nonzero result is still accepted when its hex form ends in 4. For example, &H14 gives
        ' "14" and returns True, while &H13 returns False.
        If result <> HCT_ERR_SUCCESS And Right(Hex(result), 1) <> "4" Then
            Return False
        End If
        Return True
    End Function

    Public Function StartHCTNotify(ByVal objFrm As Form) As Boolean
        ' This static local shadows the module-level isInitialized, so only the local flag is set
        ' below.
        Static isInitialized As Boolean
        On Error GoTo StartHCTNotify_Err
        Dim bRet As Boolean

        bRet = True
        winCtrl = objFrm

        ' The current procedure must be saved before the swap, because WndProc forwards every
        ' message to OldWndProc.
        OldWndProc = GetWindowLong(winCtrl.Handle.ToInt32, GWL_WNDPROC)
        SetWindowLong(winCtrl.Handle.ToInt32, GWL_WNDPROC, delp_callback)

        ' On failure, the receiver is unregistered and the old procedure is restored, so a later
        ' call starts again from m_rid = -1 with the form left unhooked.
        If (Not openDevice()) Then
            isInitialized = True
            If m_rid <> HCT_RID_INVALID Then
                HCTUnregisterReceiver(m_rid)
                m_rid = HCT_RID_INVALID
            End If
            SetWindowLong(winCtrl.Handle.ToInt32, GWL_WNDPROC, OldWndProc)
            winCtrl = Nothing
            Return False
        End If
        Return bRet
        Exit Function
StartHCTNotify_Err:
        isInitialized = True
        SetWindowLong(winCtrl.Handle.ToInt32, GWL_WNDPROC, OldWndProc)
        winCtrl = Nothing
        Return False
    End Function

    Public Sub StopHCTNotify()
        Dim bRun As Boolean

        ' Teardown runs only while a receiver id is held. In every case the form reference is
        ' dropped at the end.
        bRun = IsHCTRun()
        If bRun Then
            HCTPortClose()
            HCTUnregisterReceiver(m_rid)
            m_rid = HCT_RID_INVALID
            '古い画面に対しOldWndProcをリストアする
            bRun = (Not winCtrl Is Nothing)
            If bRun Then
                SetWindowLong(winCtrl.Handle.ToInt32, GWL_WNDPROC, OldWndProc)
            End If
        End If
        winCtrl = Nothing
    End Sub

    Public Function WndProc(ByVal hWnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Select Case wMsg
            ' Driver notifications go to OnHCTNotify. Every message, including these, is then
            ' passed on to the saved procedure so the form keeps its normal behaviour.
            Case WM_HCTNOTIFY
                OnHCTNotify()
        End Select

        WndProc = CallWindowProc(OldWndProc, hWnd, wMsg, wParam, lParam)
    End Function

    '座標から外接Rectを求める
    Public Structure TRect
        Dim l As Long
        Dim T As Long
        Dim r As Long
        Dim B As Long
        Dim SX As Long
        Dim SY As Long
        Dim ex As Long
        Dim ey As Long
    End Structure
    ''' <summary>
    ''' Scans the first cnt points for min and max, and also records the first and last points as
    ''' the stroke's segment. For example, X = {3,1,4} and Y = {5,9,2} with cnt 3 give l 1, r 4, T
    ''' 2, B 9, start (3,5) and end (4,2). cnt must be at least 1, because X(cnt - 1) is read.
    ''' </summary>
    Public Function GetRect(ByVal X() As Integer, ByVal Y() As Integer, ByVal cnt As Integer) As TRect

        Dim st As TRect
        st.l = X(0)
        st.r = X(0)
        st.T = Y(0)
        st.B = Y(0)
        For i As Long = 1 To cnt - 1
            If X(i) < st.l Then
                st.l = X(i)
            End If
            If Y(i) < st.T Then
                st.T = Y(i)
            End If
            If X(i) > st.r Then
                st.r = X(i)
            End If
            If Y(i) > st.B Then
                st.B = Y(i)
            End If
        Next
        st.SX = X(0)
        st.SY = Y(0)
        st.ex = X(cnt - 1)
        st.ey = Y(cnt - 1)
        Return st
    End Function
    'Rectの交差判定
    Public Function Cross(ByVal r1 As TRect, ByVal r2 As TRect) As Boolean
        Dim Ret As Boolean
        Dim K1 As Double
        Dim K2 As Double
        Dim b1 As Double
        Dim b2 As Double
        Dim cx As Long
        Dim cy As Long
        Dim Kuro As Boolean

        Ret = False
        If Not r1.SX = r1.ex Then
            '線分１の傾き
            K1 = (r1.ey - r1.SY) / (r1.ex - r1.SX)
            'Y切片
            b1 = r1.SY - K1 * r1.SX
        Else
            '線分１は垂直線
        End If

        Kuro = False
        '２の線分が垂直ではない
        If Not r2.SX = r2.ex Then
            'もう一方の線分の傾き
            K2 = (r2.ey - r2.SY) / (r2.ex - r2.SX)
            'Y切片
            b2 = r2.SY - K2 * r2.SX
            ' If both segments are vertical, or the slopes are equal, Kuro stays False, so
            ' parallel or collinear strokes never count as crossing.
            If r1.SX = r1.ex Then
                '線分１が垂直線
                cx = r1.SX
                ' Assigning to the Long cx and cy rounds the crossing point to whole numbers
                ' before the range checks.
                cy = K2 * cx + b2
                Kuro = True
            ElseIf Not K1 = K2 Then
                ' cx is a Long, so cy is computed from the crossing x before it is rounded.
                cx = (b2 - b1) / (K1 - K2)
                cy = K2 * ((b2 - b1) / (K1 - K2)) + b2
                Kuro = True
            Else
                '線分は平行
            End If
        ElseIf Not r1.SX = r1.ex Then
            '線分2は垂直線
            cx = r2.SX
            cy = K1 * cx + b1
            Kuro = True
        End If
        If Kuro Then
            '交点が存在する Rect1の内側?
            If cx < IIf(r1.SX < r1.ex, r1.SX, r1.ex) Then Kuro = False
            If cx > IIf(r1.SX > r1.ex, r1.SX, r1.ex) Then Kuro = False
            If cy < IIf(r1.SY < r1.ey, r1.SY, r1.ey) Then Kuro = False
            If cy > IIf(r1.SY > r1.ey, r1.SY, r1.ey) Then Kuro = False
        End If
        If Kuro Then
            '交点が存在する Rect2の内側?
            If cx < IIf(r2.SX < r2.ex, r2.SX, r2.ex) Then Kuro = False
            If cx > IIf(r2.SX > r2.ex, r2.SX, r2.ex) Then Kuro = False
            If cy < IIf(r2.SY < r2.ey, r2.SY, r2.ey) Then Kuro = False
            If cy > IIf(r2.SY > r2.ey, r2.SY, r2.ey) Then Kuro = False
        End If
        If Kuro Then Ret = True
        Return Ret
    End Function
    '震動除去ライブラリーの存在を調べる
    Public Function himsox08Check() As Boolean
        Dim FName As String

        Dim ReturnValue As Boolean
        ' DLLファイル名を設定
        FName = GetWinSysPath() + "\himsox8.dll"

        ' 指定したファイルが存在しているかを判定する
        '     戻り値 : True  = 指定したファイルが存在している場合
        '                False = 指定したファイルが存在していない場合

        ' DLLが存在するかを検索する
        If Dir(FName, FileAttribute.Normal) <> "" Then
            ' PCにDLLに存在する場合
            ReturnValue = True
        Else
            ReturnValue = False
        End If

        Return ReturnValue
    End Function

    Private Function GetWinSysPath() As String
        ' システムディレクトリの取得
        Dim iRtn As Long
        Dim sBuffer As String

        ' The 260-character buffer is filled by the API with a null-terminated path. Everything up
        ' to the first Chr(0) is kept, and a zero return gives an empty string.
        sBuffer = New String(" ", 260)

        'APIを実行し、システムディレクトリを取得
        iRtn = GetSystemDirectory(sBuffer, Len(sBuffer))

        If (iRtn > 0) Then
            GetWinSysPath = Left(sBuffer, InStr(sBuffer, Chr(0)) - 1)
        Else
            GetWinSysPath = ""
        End If
    End Function

    Public Function HCTVer() As Integer

        Dim ver As HCTVERSION

        HCTVer = 0
        ver.dwAnalogFirmwareVer = 0
        ver.dwAnalogProductId = 0
        ver.dwFirmwareVer = 0
        ver.dwHctVer = 0
        ver.dwPadVer = 0
        ver.dwProductId = 0
        ' dwSize has to be the structure's marshalled size before the call. The function returns
        ' the product id on success and 0 otherwise.
        ver.dwSize = Marshal.SizeOf(ver)

        If HCTGetVersion(ver) = HCT_ERR_SUCCESS Then
            HCTVer = ver.dwProductId
        End If

    End Function

End Module
