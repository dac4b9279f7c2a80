Imports System.Reflection
Imports Xunit
Imports TorbeRa.NX

' 012: the program's end, in a process of its own (it ends the main window). My.MyApplication runs the
' main window in the main message loop (Application.Run); when the window closes the loop ends, and the
' windows never disposed are disposed then, not left for Mono to finalize at exit.
Public Class ExitTests
    Implements IClassFixture(Of MainWindowFixture)

    Private ReadOnly fx As MainWindowFixture

    Public Sub New(f As MainWindowFixture)
        fx = f
    End Sub

    ' 編集 › クイックジャンプ, then the main window closed: the quick jump (shown modally from its constructor,
    ' never disposed, owned by the main window) is disposed when the loop ends.
    <Fact>
    Public Sub QuickJumpNeverDisposedIsDisposedWhenTheMainWindowCloses()
        Dim qj As frmQuickJump = Nothing
        OnShown(Of frmQuickJump)(Sub(f) qj = f)
        fx.Main.mnHensyu.DropDownItems("mnQuickJump").PerformClick()
        ' Mono's ShowDialog takes as owner the window with the X input focus: the main window, clicked.
        GetType(Form).GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(qj, fx.Main)
        Dim tm As New Timer With {.Interval = 300}
        AddHandler tm.Tick, Sub()
                                tm.Stop()
                                fx.Main.Close()
                            End Sub
        tm.Start()
        Application.Run(fx.Main)
        Assert.True(fx.Main.IsDisposed, "main window closed")
        Assert.True(qj.IsDisposed, "quick jump disposed")
    End Sub
End Class
