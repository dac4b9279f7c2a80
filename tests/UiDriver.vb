Imports System.IO
Imports System.Reflection

' Test helper: drives forms that show themselves modally, answers message boxes,
' and gives each test its own data root (TorbeRa.NP/StartUp/PATH).
Public Module UiDriver
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public Failure As Exception
    Private WithEvents boxTimer As Timer

    ' A fresh data root for one test, set as the program's own setting.
    Public Function NewRoot() As String
        MonoRtf.MonoStart.MonoFixSub()        'as the programs do at start
        Dim root = Path.Combine(Path.GetTempPath(), "trzr_" & Guid.NewGuid().ToString("N")) & "\"
        Directory.CreateDirectory(root)
        SaveSetting("TorbeRa.NP", "StartUp", "PATH", root)
        Messages.Clear()
        Answer = DialogResult.OK
        Failure = Nothing
        If boxTimer Is Nothing Then
            boxTimer = New Timer With {.Interval = 50}
            boxTimer.Start()
        End If
        Return root
    End Function

    ' Runs act on the first shown form of type T (inside its own modal loop or Show), once ready says
    ' so when given, then closes it unless keepOpen. An exception of act is kept in Failure.
    Public Sub OnShown(Of T As Form)(act As Action(Of T), Optional keepOpen As Boolean = False, Optional ready As Func(Of T, Boolean) = Nothing)
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms
                                    If TypeOf f Is T AndAlso f.Visible AndAlso (ready Is Nothing OrElse ready(DirectCast(f, T))) Then
                                        tm.Stop()
                                        Try
                                            act(DirectCast(f, T))
                                        Catch ex As Exception
                                            Failure = ex
                                        End Try
                                        If Not keepOpen AndAlso Not f.IsDisposed Then f.Close()
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
    End Sub

    ' Message boxes are answered with Answer; their text is kept in Messages.
    Private Sub boxTimer_Tick(sender As Object, e As EventArgs) Handles boxTimer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().FullName.Contains("MessageBox") AndAlso f.Visible Then
                Dim fi = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                f.DialogResult = Answer
                Exit For
            End If
        Next
    End Sub

    ' Lets queued window messages run for a while (for Show()n forms and timers).
    Public Sub Pump(ms As Integer)
        Dim sw = Stopwatch.StartNew()
        While sw.ElapsedMilliseconds < ms
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub
End Module
