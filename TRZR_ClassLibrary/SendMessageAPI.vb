Imports System.Runtime.InteropServices

''' <summary>
''' user32 の SendMessage を呼ぶクラス。段落書式（EM_GETPARAFORMAT 1085／EM_SETPARAFORMAT 1095）は
''' ParaFormat に値を入れてから SendMessageAPI(hWnd, msg, wParam) で送る（ParaFormat が lParam になる）
''' </summary>
Public Class SendMessageAPI

    ''' <summary>
    ''' RichEdit の PARAFORMAT2 構造体（188バイト）
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure PARAFORMAT2
        ''' <summary>
        ''' The byte size of the structure, which the control reads to tell which paragraph-format
        ''' version it has received.
        ''' </summary>
        Public cbSize As Integer
        ''' <summary>
        ''' Selects which of the following members the control reads or fills.
        ''' </summary>
        Public dwMask As Integer
        Public wNumbering As Short
        Public wReserved As Short
        Public dxStartIndent As Integer
        Public dxRightIndent As Integer
        Public dxOffset As Integer
        Public wAlignment As Short
        Public cTabCount As Short
        ''' <summary>
        ''' Marshalled inline as exactly 32 integers, and VBFixedArray gives the same bound on the
        ''' VB side.
        ''' </summary>
        <VBFixedArray(31), MarshalAs(UnmanagedType.ByValArray, SizeConst:=32)>
        Public rgxTabs() As Integer
        Public dySpaceBefore As Integer
        Public dySpaceAfter As Integer
        Public dyLineSpacing As Integer
        Public sStyle As Short
        Public bLineSpacingRule As Byte
        Public bOutlineLevel As Byte
        Public wShadingWeight As Short
        Public wShadingStyle As Short
        Public wNumberingStart As Short
        Public wNumberingStyle As Short
        Public wNumberingTab As Short
        Public wBorderSpace As Short
        Public wBorderWidth As Short
        Public wBorders As Short
    End Structure

    ''' <summary>送受信する段落書式</summary>
    Public ParaFormat As PARAFORMAT2

    ''' <summary>
    ''' SendMessage declared with a ByRef structure, so the structure is copied out as lParam and
    ''' copied back after the call.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Private Shared Function SendMessagePF(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByRef lParam As PARAFORMAT2) As IntPtr
    End Function

    ''' <summary>
    ''' A second declaration of the same entry point, for messages whose lParam is a plain number.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="SendMessage")>
    Private Shared Function SendMessageInt(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function

    Public Sub New()
        ' The tab array is created with its fixed 32 elements so that the structure can be
        ' marshalled.
        ParaFormat.rgxTabs = New Integer(31) {}
        ' cbSize must be set before any message is sent, and Marshal.SizeOf gives the native size
        ' including the 32 tab stops.
        ParaFormat.cbSize = Marshal.SizeOf(GetType(PARAFORMAT2))
    End Sub

    ''' <summary>
    ''' ParaFormat を lParam としてメッセージを送る（EM_GETPARAFORMAT なら ParaFormat に結果が入る）
    ''' </summary>
    Public Function SendMessageAPI(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer) As Integer
        ' Recreates the tab array if ParaFormat has been replaced by a structure whose array was
        ' never allocated.
        If ParaFormat.rgxTabs Is Nothing Then ParaFormat.rgxTabs = New Integer(31) {}
        ' ParaFormat is passed ByRef, so a get message writes its result back into the field. Set
        ' dwMask and the values before sending a set message.
        Return SendMessagePF(New IntPtr(hWnd), msg, New IntPtr(wParam), ParaFormat).ToInt32
    End Function

    ''' <summary>
    ''' 整数の lParam でメッセージを送る（例：EM_SETSEL 177, 0, -1 で全選択）
    ''' </summary>
    Public Function SendMessageAPI(ByVal hWnd As Integer, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        ' wParam and lParam are widened to IntPtr, and the result is narrowed to Integer.
        Return SendMessageInt(New IntPtr(hWnd), msg, New IntPtr(wParam), New IntPtr(lParam)).ToInt32
    End Function
End Class
