Imports System.Runtime.InteropServices

Namespace TorbeRa.NX
''' <summary>
''' Win32 の宣言（BGM の MCI、音量ミキサーの位置合わせ、写真コメントの INI 書き込み、
''' MySchedule からの WM_COPYDATA、RichTextBox の段落書式）
''' </summary>
Module MdWin32API
    '文字列は LPTStr で渡す（Declare の ByVal String は Mono では書き戻しで日本語が壊れる）
    'BGM（winmm）
    Declare Auto Function mciSendString Lib "winmm.dll" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpszCommand As String, ByVal lpszReturnString As System.Text.StringBuilder, ByVal cchReturn As Integer, ByVal hwndCallback As Integer) As Integer

    '音量ミキサーの位置（user32）
    Declare Auto Function FindWindow Lib "user32.dll" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpClassName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpWindowName As String) As IntPtr
    ''' <summary>
    ''' Used with HWND_TOPMOST and the SWP flags below; the flags combine with Or.
    ''' </summary>
    Declare Auto Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
    ''' <summary>
    ''' A value of -1 is the Win32 topmost handle; it is ReadOnly because an IntPtr cannot be a
    ''' Const.
    ''' </summary>
    Public ReadOnly HWND_TOPMOST As New IntPtr(-1)
    ''' <summary>
    ''' Flags combine with Or; for example, SWP_NOSIZE Or SWP_NOMOVE gives &amp;H3, which changes
    ''' only the z-order.
    ''' </summary>
    Public Const SWP_NOSIZE As Integer = &H1
    Public Const SWP_NOMOVE As Integer = &H2
    Public Const SWP_NOZORDER As Integer = &H4

    '写真コメントの INI ファイル（kernel32）
    Declare Auto Function WritePrivateProfileString Lib "KERNEL32.DLL" (<MarshalAs(UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer

    'MySchedule からの通知
    Public Const WM_COPYDATA As Integer = &H4A
    ''' <summary>
    ''' Field order and types follow the Win32 struct that WM_COPYDATA carries; lpData points to
    ''' cbData bytes in the sender's memory.
    ''' </summary>
    Public Structure COPYDATASTRUCT
        Public dwData As IntPtr
        Public cbData As Integer
        Public lpData As IntPtr
    End Structure

    'RichTextBox の段落書式
    Public Const EM_GETPARAFORMAT As Integer = &H400 + 61
    ''' <summary>
    ''' Both are WM_USER (&amp;H400) plus an offset: &amp;H43D to read and &amp;H447 to set
    ''' paragraph format.
    ''' </summary>
    Public Const EM_SETPARAFORMAT As Integer = &H400 + 71
    ''' <summary>
    ''' Mask bits name which paragraph fields the message reads or sets; &amp;H40 Or &amp;H80 Or
    ''' &amp;H100 = &amp;H1C0 covers all three spacing values.
    ''' </summary>
    Public Const PFM_SPACEBEFORE As Integer = &H40
    Public Const PFM_SPACEAFTER As Integer = &H80
    Public Const PFM_LINESPACING As Integer = &H100
End Module
End Namespace
