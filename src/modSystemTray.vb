''' <summary>
''' Declares the shell32 Shell_NotifyIcon call, its flag and mouse constants, and the NOTIFYICONDATA
''' layout, for adding, changing and removing a tray icon.
''' </summary>
Module modSystemTray

    Public Const NIM_ADD = &H0
    Public Const NIM_DELETE = &H2
    Public Const NIM_MODIFY = &H1
    Public Const NIF_ICON = &H2
    Public Const NIF_MESSAGE = &H1
    Public Const NIF_TIP = &H4
    ''' <summary>
    ''' Combined so that one call sets the callback message, icon and tooltip together.
    ''' </summary>
    Public Const NIF_DOALL = NIF_MESSAGE Or NIF_ICON Or NIF_TIP
    ''' <summary>
    ''' Tray mouse events arrive as the lParam of uCallbackMessage sent to hwnd.
    ''' </summary>
    Public Const WM_LBUTTONDBLCLK = &H203
    Public Const WM_LBUTTONDOWN = &H201
    Public Const WM_LBUTTONUP = &H202
    Public Const WM_MOUSEMOVE = &H200
    Public Const WM_RBUTTONDBLCLK = &H206
    Public Const WM_RBUTTONDOWN = &H204
    Public Const WM_RBUTTONUP = &H205

    Public Structure NOTIFYICONDATA
        Dim cbSize As Integer
        Dim hwnd As IntPtr
        Dim uID As Integer
        Dim uFlags As Integer
        Dim uCallbackMessage As Integer
        Dim hIcon As IntPtr
        ''' <summary>
        ''' Marshalled inline as a fixed 64-character buffer, so longer tooltips are cut off.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=64)> _
        Public szTip As String
    End Structure

    Public Declare Function Shell_NotifyIcon Lib "shell32.dll" Alias "Shell_NotifyIcon" (ByVal dwMessage As Integer, ByRef lpData As NOTIFYICONDATA) As Integer


End Module
