' Stand-in: what Windows' GDI+ does with a path and Mono 6.8 lacks. Mono hands the file name of
' Image.Save, Image.FromFile and New Bitmap(file) to libgdiplus as it is, past MONO_IOMAP, so a path
' written with "\" (every path of this product) names one odd file in the root's parent folder instead
' of the file in its folder. The path gets "/" first.
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Reflection

Public Module MonoImagePath
    Private done As Boolean = False

    Public Sub ImagePathFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New HarmonyLib.Harmony("MonoImagePath")
        Dim prefix As New HarmonyLib.HarmonyMethod(GetType(MonoImagePath).GetMethod("PathPrefix"))
        Dim targets As New List(Of MethodBase)
        targets.AddRange(GetType(Image).GetMethods().Where(Function(m) (m.Name = "Save" OrElse m.Name = "FromFile") AndAlso m.GetParameters()(0).ParameterType Is GetType(String)))
        targets.AddRange(GetType(Bitmap).GetConstructors().Where(Function(c) c.GetParameters().Length > 0 AndAlso c.GetParameters()(0).ParameterType Is GetType(String)))
        For Each m In targets
            h.Patch(m, prefix:=prefix)
        Next
    End Sub

    Public Sub PathPrefix(ByRef __0 As String)
        If __0 IsNot Nothing Then __0 = __0.Replace("\", "/")
    End Sub
End Module
