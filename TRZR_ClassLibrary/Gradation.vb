Imports System.Drawing.Drawing2D

''' <summary>
''' コントロールの背景にグラデーションを描くクラス
''' </summary>
Public Class Gradation

    ''' <summary>
    ''' Paintイベントで呼ぶ。GradationType：0＝Color3で塗りつぶし、1＝縦（上Color1→下Color2）、
    ''' 2＝横（左Color1→右Color2）、3＝縦の３色（上Color1→中Color2→下Color3）
    ''' </summary>
    Public Sub ControlGradation(ByVal ctl As Object, ByVal gr As Graphics, ByVal Color1 As Color, ByVal Color2 As Color,
                                Optional ByVal Color3 As Color = Nothing, Optional ByVal GradationType As Integer = 1)
        ' ctl must be a Control, because the cast throws for anything else.
        Dim rect As Rectangle = CType(ctl, Control).ClientRectangle
        ' A zero-sized area is skipped because a LinearGradientBrush cannot be built from an empty
        ' rectangle, as happens while a form is minimized.
        If rect.Width <= 0 OrElse rect.Height <= 0 Then Exit Sub
        Select Case GradationType
            ' Only this case fills with the solid Color3, and Color1 and Color2 are ignored.
            Case 0
                Using br As New SolidBrush(Color3)
                    gr.FillRectangle(br, rect)
                End Using
            Case 2
                Using br As New LinearGradientBrush(rect, Color1, Color2, LinearGradientMode.Horizontal)
                    gr.FillRectangle(br, rect)
                End Using
            Case 3
                ' The brush is created with Color1 and Color3 as its end colors, but the
                ' InterpolationColors set below replace them with a three-stop blend that puts
                ' Color2 at the midpoint.
                Using br As New LinearGradientBrush(rect, Color1, Color3, LinearGradientMode.Vertical)
                    Dim blend As New ColorBlend(3)
                    blend.Colors = New Color() {Color1, Color2, Color3}
                    ' Positions must start at 0, end at 1 and match Colors in count, or GDI+
                    ' rejects the blend.
                    blend.Positions = New Single() {0.0F, 0.5F, 1.0F}
                    br.InterpolationColors = blend
                    gr.FillRectangle(br, rect)
                End Using
            ' Type 1 and any unrecognised number land here and paint the vertical two-colour
            ' gradient.
            Case Else
                Using br As New LinearGradientBrush(rect, Color1, Color2, LinearGradientMode.Vertical)
                    gr.FillRectangle(br, rect)
                End Using
        End Select
    End Sub
End Class
