' Derives a 16-digit key from a date and stores it in the current user's registry.
' LicensekeyWriteSub computes the key with LicensekeyFunction, then writes it under a fixed
' subkey, which CreateSubKey creates if it is absent.
Option Explicit On
Option Strict On
Imports Microsoft.Win32
Namespace TorbeRa.NX
Module Mdライセンスキー
#Region "変数"
    Public setupFlag As Boolean
#End Region

    Public Function LicensekeyFunction(ByVal today As String) As String
        Dim workToday As String = Format(CDate(today), "yyyyMMdd")
        Dim workLicensekey As String = ""
        For i = 1 To 8
            ' Each of the eight yyyyMMdd digits is shifted by its 1-based position mod 10, and the
            ' position is appended after it; leading digits 2 and 0 give "31" and "22".
            Dim workNumber As Integer = (CInt(workToday.Substring(i - 1, 1)) + i) Mod 10
            workLicensekey &= workNumber & i
        Next
        Return workLicensekey
    End Function

    Public Sub LicensekeyWriteSub(ByVal setupYmd As String)
        Dim workLicensekey As String = LicensekeyFunction(setupYmd)
        Dim myRegistryKey As RegistryKey = Registry.CurrentUser.CreateSubKey _
        ("Software\SYTATIA\Application\Option")
        myRegistryKey.SetValue("TorbeRa.NX", workLicensekey)

    End Sub

End Module
End Namespace
