' Divides each mouse-wheel delta by the system scroll-lines setting before the base grid scrolls.
Imports System
Imports System.Windows.Forms


Public Class DataGridViewEx
    Inherits DataGridView
    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lines As Integer = SystemInformation.MouseWheelScrollLines
        ' A zero or negative setting skips scaling, which avoids dividing by zero.
        If lines <= 0 Then
            MyBase.OnMouseWheel(e)
            Return
        End If
        ' For example, delta 120 with 3 lines becomes 40.
        Dim newE As New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y,
        CInt(e.Delta / lines))
        MyBase.OnMouseWheel(newE)
    End Sub
End Class
