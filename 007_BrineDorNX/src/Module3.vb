''' <summary>
''' Declares two Windows INI-file functions from kernel32, one writing a key's value into a section
''' and one reading a whole section.
''' </summary>
Module Module3

    ''' <summary>
    ''' Returns nonzero on success, zero on failure.
    ''' </summary>
    Declare Auto Function WritePrivateProfileString Lib "KERNEL32.DLL" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpApplicationName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpKeyName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpString As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPTStr)> ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The caller must pre-fill lpReturnedString with at least nSize characters; it receives
    ''' null-separated key=value pairs, and the return value is the number of characters copied.
    ''' </summary>
    Declare Auto Function GetPrivateProfileSection Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

End Module
