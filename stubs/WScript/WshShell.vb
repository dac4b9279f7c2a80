Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

'*********************************************************************************
'   STAND-IN for the Windows Script Host shell object (ProgId "WScript.Shell"), which does
'   not exist outside Windows. Mono's CreateObject finds this class by its ProgId when the
'   assembly sits in the program's folder (bin/). Only what 004 uses: CreateShortcut and the
'   shortcut's TargetPath, Arguments, Description, IconLocation, WorkingDirectory and Save,
'   which writes a Windows shortcut file (.lnk, Shell Link format: header and string data).
'*********************************************************************************
Namespace IWshRuntimeLibrary

    <ComVisible(True), ProgId("WScript.Shell"), Guid("72C24DD5-D70A-438B-8A42-98424B88AFB8")>
    Public Class WshShell
        Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Public ReadOnly Property FullName As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property Description As String = ""
        Public Property IconLocation As String = ""
        Public Property WorkingDirectory As String = ""

        Public Sub New(ByVal pathLink As String)
            FullName = pathLink
        End Sub

        ''' <summary>ショートカットファイルを書く (既存なら上書き)</summary>
        Public Sub Save()
            Dim file As String = FullName.Replace("\", Path.DirectorySeparatorChar)
            Dim folder As String = Path.GetDirectoryName(file)
            If folder <> "" Then Directory.CreateDirectory(folder)
            Dim strs As String() = {Description, TargetPath, WorkingDirectory, Arguments, IconLocation}
            '0x80 Unicode, 0x04 名前, 0x08 相対パス, 0x10 作業フォルダ, 0x20 引数, 0x40 アイコン
            Dim flags As Integer = &H80
            For i As Integer = 0 To 4
                If strs(i) <> "" Then flags = flags Or (&H4 << i)
            Next
            Using w As New BinaryWriter(IO.File.Create(file), Encoding.Unicode)
                w.Write(&H4C)                                                     'HeaderSize
                w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
                w.Write(flags)                                                    'LinkFlags
                w.Write(&H20)                                                     'FILE_ATTRIBUTE_ARCHIVE
                w.Write(New Byte(23) {})                                          '作成・アクセス・更新時刻
                w.Write(0)                                                        'FileSize
                w.Write(0)                                                        'IconIndex
                w.Write(1)                                                        'SW_SHOWNORMAL
                w.Write(New Byte(11) {})                                          'HotKey, Reserved1-3
                For Each s As String In strs
                    If s <> "" Then
                        w.Write(CShort(s.Length))
                        w.Write(Encoding.Unicode.GetBytes(s))
                    End If
                Next
            End Using
        End Sub
    End Class

End Namespace
