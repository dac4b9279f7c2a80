' Stand-in: what Windows' shell does for Process.Start(document) and Mono 6.8 lacks (it never runs an
' opener). A document, folder or address is handed to the desktop's opener `xdg-open` on PATH; a program
' path written with backslashes gets slashes, so that the program finds its own folder.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.IO

Public Module MonoShellOpen
    Private done As Boolean = False

    Public Sub ShellOpenFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim target = HarmonyLib.AccessTools.Method(GetType(Process), "StartWithShellExecuteEx")
        If target Is Nothing Then Exit Sub
        Dim h As New HarmonyLib.Harmony("MonoShellOpen")
        h.Patch(target, prefix:=New HarmonyLib.HarmonyMethod(GetType(MonoShellOpen).GetMethod("ShellExecutePrefix")))
    End Sub

    ''' <summary>
    ''' プログラム（.exe）はそのまま Mono に任せ、それ以外は xdg-open で開く。False で元の処理は行わない。
    ''' </summary>
    Public Function ShellExecutePrefix(ByVal __instance As Process, ByVal startInfo As ProcessStartInfo, ByRef __result As Boolean) As Boolean
        Dim name As String = startInfo.FileName
        If name.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then
            '「\」区切りのままだと Mono は exe のフォルダを取り違え、その DLL が読めない
            If File.Exists(name.Replace("\", "/")) Then startInfo.FileName = name.Replace("\", "/")
            Return True
        End If
        If Not name.Contains("/") AndAlso Not name.Contains("\") AndAlso Not name.Contains(":") AndAlso
           Path.GetExtension(name) = "" Then Return True                         'PATH 上のプログラム名
        If File.Exists(name.Replace("\", "/")) Then name = name.Replace("\", "/")
        Dim opener As New ProcessStartInfo("xdg-open", """" & name & """") With {
            .UseShellExecute = False, .WorkingDirectory = startInfo.WorkingDirectory}
        __result = CBool(HarmonyLib.AccessTools.Method(GetType(Process), "StartWithCreateProcess").Invoke(__instance, New Object() {opener}))
        Return False
    End Function
End Module
