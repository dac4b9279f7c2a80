''' <summary>
''' 色の設定ダイアログを表示するクラス（New で表示する）
''' ResultPro：OKなら1、キャンセルなら0　newColorPro：選ばれた色（キャンセル時は元の色）
''' </summary>
Public Class ColorDialogClass
    Private _result As Integer = 0
    Private _newColor As Color

    ''' <summary>
    ''' The dialog is shown modally inside the constructor. The properties only hold the outcome
    ''' afterwards.
    ''' </summary>
    Public Sub New(ByVal curColor As Color)
        ' Presetting the result color makes Cancel or closing the dialog report the original
        ' color.
        _newColor = curColor
        Using cd As New ColorDialog
            cd.Color = curColor
            ' FullOpen shows the custom-color area from the start.
            cd.FullOpen = True
            If cd.ShowDialog() = DialogResult.OK Then
                _result = 1
                _newColor = cd.Color
            End If
        End Using
    End Sub

    Public ReadOnly Property ResultPro As Integer
        Get
            Return _result
        End Get
    End Property

    Public ReadOnly Property newColorPro As Color
        Get
            Return _newColor
        End Get
    End Property
End Class
