' Stand-in: what Windows' GDI+ does with a photo's EXIF and Mono 6.8 (libgdiplus) lacks. On Windows a JPEG
' read from a stream has its EXIF as property items, also one opened by file name has their numbers in the
' machine's order, SetPropertyItem takes them on any bitmap (also the in-memory copy New Bitmap(photo, w, h)),
' Clone keeps them, and the JPEG encoder writes them into the file. libgdiplus reads EXIF only from a file
' name, leaves the numbers of a big-endian ("MM") segment big-endian, refuses SetPropertyItem on an in-memory
' bitmap ("Property not supported") and writes no EXIF. So: a JPEG opened by file name (Image.FromFile,
' New Bitmap(file)) gets its numbers little-endian; a JPEG from a stream gets the items so read from the same
' bytes in a file; an item refused by an in-memory bitmap is kept beside it, goes with its Clone and is shown by
' PropertyIdList/PropertyItems/GetPropertyItem; a JPEG saved to a file gets an EXIF segment of the items
' (main and EXIF directory; GPS and the thumbnail are not written).
' Set once at start through MonoStart.MonoFixSub() (012, 004, the tests).
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.CompilerServices
Imports HarmonyLib

Public Module MonoExif
    Private done As Boolean = False
    Private ReadOnly kept As New ConditionalWeakTable(Of Image, Dictionary(Of Integer, PropertyItem))

    Public Sub ExifFixSub()
        If done OrElse Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        done = True
        Dim h As New Harmony("MonoExif")
        Dim m = Function(n As String) New HarmonyMethod(GetType(MonoExif).GetMethod(n))
        h.Patch(AccessTools.Method(GetType(Image), "LoadFromStream"), prefix:=m("LoadPrefix"), postfix:=m("LoadPostfix"))
        h.Patch(AccessTools.Method(GetType(Image), "FromFile", {GetType(String), GetType(Boolean)}), postfix:=m("FromFilePostfix"))
        h.Patch(AccessTools.Constructor(GetType(Bitmap), {GetType(String), GetType(Boolean)}), postfix:=m("BitmapPostfix"))
        h.Patch(AccessTools.Method(GetType(Image), "SetPropertyItem"), finalizer:=m("SetFinalizer"))
        h.Patch(AccessTools.Method(GetType(Image), "GetPropertyItem"), prefix:=m("GetPrefix"))
        h.Patch(AccessTools.Method(GetType(Image), "Clone", Type.EmptyTypes), postfix:=m("ClonePostfix"))
        h.Patch(AccessTools.PropertyGetter(GetType(Image), "PropertyIdList"), postfix:=m("IdListPostfix"))
        h.Patch(AccessTools.PropertyGetter(GetType(Image), "PropertyItems"), postfix:=m("ItemsPostfix"))
        h.Patch(AccessTools.Method(GetType(Image), "Save", {GetType(String), GetType(ImageCodecInfo), GetType(EncoderParameters)}), postfix:=m("SavePostfix"))
    End Sub

    Public Sub LoadPrefix(__0 As Stream, ByRef __state As Long)
        __state = If(__0 IsNot Nothing AndAlso __0.CanSeek, __0.Position, -1)
    End Sub

    ' The stream's APP1 "Exif" segment, put into a 1x1 JPEG file that libgdiplus reads the items from.
    Public Sub LoadPostfix(__0 As Stream, __state As Long, __result As Image)
        If __state < 0 OrElse Not __result.RawFormat.Equals(ImageFormat.Jpeg) OrElse __result.PropertyIdList.Length > 0 Then Exit Sub
        Dim ms As New MemoryStream
        __0.Position = __state
        __0.CopyTo(ms)
        Dim b = ms.ToArray(), i As Integer = ExifAt(b)
        If i < 0 Then Exit Sub
        Dim tiny As New MemoryStream, tmp As String = Path.GetTempFileName()
        Using bmp As New Bitmap(1, 1)
            bmp.Save(tiny, ImageFormat.Jpeg)
        End Using
        File.WriteAllBytes(tmp, b.Take(2).Concat(b.Skip(i).Take(b(i + 2) * 256 + b(i + 3) + 2)).Concat(tiny.ToArray().Skip(2)).ToArray())
        Try
            Using img = Image.FromFile(tmp)                     'its numbers in the machine's order (FromFilePostfix)
                For Each p In img.PropertyItems
                    __result.SetPropertyItem(p)
                Next
            End Using
        Catch ex As Exception                                   'a segment libgdiplus cannot read: the photo without EXIF
        Finally
            File.Delete(tmp)
        End Try
    End Sub

    ' Where a JPEG's APP1 "Exif" segment starts in its bytes, or -1.
    Private Function ExifAt(b As Byte()) As Integer
        Dim i As Integer = 2
        While i + 10 <= b.Length AndAlso b(i) = &HFF AndAlso b(i + 1) <> &HDA
            If b(i + 1) = &HE1 AndAlso Text.Encoding.ASCII.GetString(b, i + 4, 4) = "Exif" Then Return i
            i += b(i + 2) * 256 + b(i + 3) + 2
        End While
        Return -1
    End Function

    Public Sub FromFilePostfix(__0 As String, __result As Image)
        FileOrderSub(__result, __0)
    End Sub

    Public Sub BitmapPostfix(__instance As Image, __0 As String)
        FileOrderSub(__instance, __0)
    End Sub

    ' A JPEG opened by file name: of a big-endian ("MM") segment libgdiplus leaves the numbers big-endian;
    ' they become little-endian as in GDI+.
    Private Sub FileOrderSub(img As Image, file As String)
        If Not img.RawFormat.Equals(ImageFormat.Jpeg) OrElse img.PropertyIdList.Length = 0 Then Exit Sub
        Dim b As Byte()
        Using fs = IO.File.OpenRead(file)                       'the segments before the picture data: APP0 and APP1 take at most 128 KB
            b = New Byte(CInt(Math.Min(fs.Length, 131072)) - 1) {}
            fs.Read(b, 0, b.Length)
        End Using
        Dim i As Integer = ExifAt(b)
        If i < 0 OrElse b(i + 10) <> &H4D Then Exit Sub
        For Each p In img.PropertyItems
            Dim u As Integer = If(p.Type = 3 OrElse p.Type = 8, 2, If(p.Type = 4 OrElse p.Type = 5 OrElse p.Type = 9 OrElse p.Type = 10, 4, 0))
            If u > 0 Then
                For k As Integer = 0 To p.Len - u Step u
                    Array.Reverse(p.Value, k, u)
                Next
                img.SetPropertyItem(p)
            End If
        Next
    End Sub

    Public Function SetFinalizer(__instance As Image, __0 As PropertyItem, __exception As Exception) As Exception
        If __exception Is Nothing OrElse Not __instance.RawFormat.Equals(ImageFormat.MemoryBmp) Then Return __exception
        kept.GetOrCreateValue(__instance)(__0.Id) = __0
        Return Nothing
    End Function

    Public Function GetPrefix(__instance As Image, __0 As Integer, ByRef __result As PropertyItem) As Boolean
        Dim d As Dictionary(Of Integer, PropertyItem) = Nothing
        If Not kept.TryGetValue(__instance, d) OrElse Not d.ContainsKey(__0) Then Return True
        __result = d(__0)
        Return False
    End Function

    ' The edit windows of the day's photos (turn, brightness, trim) start from a Clone of the photo.
    Public Sub ClonePostfix(__instance As Image, __result As Object)
        Dim d As Dictionary(Of Integer, PropertyItem) = Nothing
        If kept.TryGetValue(__instance, d) Then kept.Add(CType(__result, Image), New Dictionary(Of Integer, PropertyItem)(d))
    End Sub

    Public Sub IdListPostfix(__instance As Image, ByRef __result As Integer())
        Dim d As Dictionary(Of Integer, PropertyItem) = Nothing
        If kept.TryGetValue(__instance, d) Then __result = __result.Concat(d.Keys).ToArray()
    End Sub

    Public Sub ItemsPostfix(__instance As Image, ByRef __result As PropertyItem())
        Dim d As Dictionary(Of Integer, PropertyItem) = Nothing
        If kept.TryGetValue(__instance, d) Then __result = __result.Concat(d.Values).ToArray()
    End Sub

    ' The file as libgdiplus wrote it, with an APP1 "Exif" segment (little-endian TIFF) after its start.
    Public Sub SavePostfix(__instance As Image, __0 As String, __1 As ImageCodecInfo)
        If __1.MimeType <> "image/jpeg" Then Exit Sub
        Dim items = __instance.PropertyItems
        Dim main = items.Where(Function(p) (p.Id >= &H100 AndAlso p.Id < &H5000) OrElse p.Id = &H8298).ToList()
        Dim sub1 = items.Where(Function(p) p.Id >= &H8000 AndAlso p.Id <> &H8298 AndAlso p.Id <> &H8769 AndAlso p.Id <> &H8825 AndAlso p.Id <> &HA005).ToList()
        If main.Count + sub1.Count = 0 Then Exit Sub
        If sub1.Count > 0 Then
            Dim ptr = CType(Activator.CreateInstance(GetType(PropertyItem), True), PropertyItem)
            ptr.Id = &H8769 : ptr.Type = 4 : ptr.Len = 4 : ptr.Value = BitConverter.GetBytes(0)
            main.Add(ptr)
            ptr.Value = BitConverter.GetBytes(8 + Ifd(main, 8).Length)     'the EXIF directory follows the main one
        End If
        Dim ifd0 = Ifd(main, 8)
        Dim tiff = New Byte() {&H49, &H49, &H2A, 0, 8, 0, 0, 0}.Concat(ifd0).Concat(If(sub1.Count > 0, Ifd(sub1, 8 + ifd0.Length), New Byte() {})).ToArray()
        If tiff.Length > 65527 Then Exit Sub
        Dim jpg = File.ReadAllBytes(__0)
        Dim at As Integer = If(jpg(3) = &HE0, 4 + jpg(4) * 256 + jpg(5), 2)        'after the JFIF segment
        Dim app1 = New Byte() {&HFF, &HE1, CByte((tiff.Length + 8) >> 8), CByte((tiff.Length + 8) And &HFF), &H45, &H78, &H69, &H66, 0, 0}
        File.WriteAllBytes(__0, jpg.Take(at).Concat(app1).Concat(tiff).Concat(jpg.Skip(at)).ToArray())
    End Sub

    ' One directory at offset start: the count, the entries by tag, no next directory, then the values
    ' longer than 4 bytes (each at an even offset).
    Private Function Ifd(items As List(Of PropertyItem), start As Integer) As Byte()
        Dim ms As New MemoryStream, data As New MemoryStream
        Dim w As New BinaryWriter(ms)
        w.Write(CShort(items.Count))
        For Each p In items.OrderBy(Function(x) x.Id And &HFFFF)
            Dim size As Integer = If(p.Type = 3, 2, If(p.Type = 4 OrElse p.Type = 9, 4, If(p.Type = 5 OrElse p.Type = 10, 8, 1)))
            w.Write(CUShort(p.Id And &HFFFF)) : w.Write(p.Type) : w.Write(p.Len \ size)
            If p.Len <= 4 Then
                w.Write(p.Value, 0, p.Len) : w.Write(New Byte(3 - p.Len) {})
            Else
                w.Write(start + 6 + 12 * items.Count + CInt(data.Length))
                data.Write(p.Value, 0, p.Len)
                If p.Len Mod 2 = 1 Then data.WriteByte(0)
            End If
        Next
        w.Write(0)
        data.WriteTo(ms)
        Return ms.ToArray()
    End Function
End Module
