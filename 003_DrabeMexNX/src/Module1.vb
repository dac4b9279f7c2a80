' Shared state for the program (picture folder, theme colors, DPI values, dark-mode flag) plus a
' helper returning a string's rightmost characters.
Option Explicit On
Option Strict On
Option Infer Off

Module Module1
    Public picFolder As String

    Public MainBgColor As Drawing.Color
    Public BaseColor As Drawing.Color
    Public BaseMiddleColor As Drawing.Color
    Public BaseMiddleColor2 As Drawing.Color
    Public BaseLightColor As Drawing.Color

    'dpi'
    Public perDPIX As Single
    Public perDPIY As Single

    Public DarkMode As Boolean

    Public Function RightStrGet(ByVal orgStr As String, ByVal cutLen As Integer) As String
        Dim orgStrLen As Integer = orgStr.Length

        ' Too-short input gives "" rather than the whole string: "abc" with cutLen 2 gives "bc",
        ' with cutLen 5 gives "".
        If CType(orgStrLen, Integer) >= cutLen Then
            RightStrGet = orgStr.Substring(orgStrLen - cutLen, cutLen)
        Else
            RightStrGet = ""
        End If
    End Function
End Module
