''' <summary>
''' Collects Win32 API declarations and their constants for window placement and visibility,
''' clipboard text handled through global memory, system menu editing, launching files through the
''' shell, synthetic keystrokes and file copying. Handles and pointers are declared as 32-bit
''' Integer values. The String parameters in these Declare statements are marshalled as ANSI, which
''' matches the A-suffixed aliases. SimpleBackup is the only executable code, and it wraps CopyFile
''' to copy a file to a backup path.
''' </summary>
Public Class clsWin32Api ' Lớp xử lý win32api ; clsWin32Api.vb

#Region "Vùng khai báo API --------------------------------------------------------------------------------------------"
    'To move window
    Public Declare Function MoveWindow Lib "user32" (ByVal hWnd As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Integer) As Integer

    Public Declare Function Unlha Lib "unlha32" (ByVal hWindows As Integer, ByVal CmdLine As String, ByVal Console As String, ByVal size As Integer) As Integer

    'To get window position
    Public Structure RECT
        ''' <summary>
        ''' The field order left, top, right, bottom matches the Win32 RECT layout that
        ''' GetWindowRect fills by reference, so reordering the fields would swap coordinates.
        ''' </summary>
        Dim lngLeft As Integer
        Dim lngTop As Integer
        Dim lngRight As Integer
        Dim lngBottom As Integer
    End Structure

    Public Declare Function GetWindowRect Lib "user32" (ByVal hWnd As Integer, ByRef lpRect As RECT) As Integer
    ''' <summary>
    ''' This takes a root path string such as "C:\" and returns a numeric drive type code.
    ''' </summary>
    Public Declare Function GetDriveType Lib "kernel32" Alias "GetDriveTypeA" (ByVal nDrive As String) As Integer
    'To hide and show window
    Public Declare Function ShowWindow Lib "user32" (ByVal hWnd As Integer, ByVal nCmdShow As Integer) As Integer
    ''' <summary>
    ''' These values are passed as ShowWindow's nCmdShow argument.
    ''' </summary>
    Public Const SW_HIDE = 0
    Public Const SW_SHOWNORMAL = 1
    Public Const SW_SHOWMINIMIZED = 2
    Public Const SW_SHOWMAXIMIZED = 3
    Public Const SW_MINIMIZE = 6
    'To copy and paste
    Public Declare Function OpenClipboard Lib "user32" (ByVal hWnd As Integer) As Integer
    Public Declare Function CloseClipboard Lib "user32" () As Integer
    Public Declare Function GlobalUnlock Lib "kernel32" (ByVal hMem As Integer) As Integer
    Public Declare Function GlobalLock Lib "kernel32" (ByVal hMem As Integer) As Integer
    Public Declare Function GlobalAlloc Lib "kernel32" (ByVal wFlags As Integer, ByVal dwBytes As Integer) As Integer
    Public Declare Function GlobalSize Lib "kernel32" (ByVal hMem As Integer) As Integer
    Public Declare Function lstrcpy Lib "kernel32" (ByVal lpString1 As String, ByVal lpString2 As String) As Integer
    Public Declare Function GetClipboardData Lib "user32" (ByVal wFormat As Integer) As Integer
    Public Declare Function EmptyClipboard Lib "user32" () As Integer
    Public Declare Function SetClipboardData Lib "user32" (ByVal wFormat As Integer, ByVal hMem As Integer) As Integer

    ''' <summary>
    ''' GHND combines the moveable and zero-initialised flags for GlobalAlloc, and CF_TEXT is the
    ''' ANSI text clipboard format.
    ''' </summary>
    Public Const GHND = &H42
    Public Const CF_TEXT = 1
    Public Const MAXSIZE = 20000
    'To disable close button etc
    Public Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As Integer, ByVal bRevert As Integer) As Integer
    Public Declare Function RemoveMenu Lib "user32" (ByVal hMenu As Integer, ByVal uPosition As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function DrawMenuBar Lib "user32" (ByVal hWnd As Integer) As Integer

    ''' <summary>
    ''' MF_BYCOMMAND makes RemoveMenu treat uPosition as a command ID such as SC_CLOSE, and
    ''' MF_BYPOSITION makes it a zero-based item index. DrawMenuBar redraws the menu afterwards.
    ''' </summary>
    Public Const MF_BYCOMMAND = &H0
    Public Const MF_BYPOSITION = &H400
    Public Const SC_CLOSE = &HF060
    Public Const SC_MAXIMIZE = &HF030
    Public Const SC_MINIMIZE = &HF020
    Public Const SC_MOVE = &HF010
    Public Const SC_SIZE = &HF000
    Public Const SC_RESTORE = &HF120
    Public Const SPI_GETWORKAREA = 48
    'For shell execute
    Public Declare Function GetDesktopWindow Lib "user32" () As Integer
    ''' <summary>
    ''' ShellExecute returns a value greater than 32 on success and an error code otherwise.
    ''' </summary>
    Public Declare Function ShellExecute Lib "Shell32" Alias "ShellExecuteA" (ByVal hWnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
    Public Const SEE_MASK_FLAG_NO_UI = &H400
    Public Const SEE_MASK_NOCLOSEPROCESS = &H40
    'For typing
    Public Const KEYEVENTF_KEYUP = &H2
    Public Const KEYEVENTF_KEYDOWN = &H0

    Declare Sub keybd_event Lib "user32" (ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Integer, ByVal dwExtraInfo As Integer)

    'For simple backup. ( For XML )
    Declare Function CopyFile Lib "kernel32" Alias "CopyFileA" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal bFailIfExists As Integer) As Integer
#End Region

    Public Shared Sub SimpleBackup(myPath As String, myBack As String)

        Dim lngresult As Long
        ' Passing 0 for bFailIfExists lets the copy replace an existing file at myBack, so each
        ' call overwrites the previous backup.
        lngresult = CopyFile(myPath, myBack, 0)

    End Sub
End Class
