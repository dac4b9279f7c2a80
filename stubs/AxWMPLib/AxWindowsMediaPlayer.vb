Imports System.ComponentModel

'*********************************************************************************
'   STAND-IN for the Windows Media Player ActiveX control (AxWMPLib.AxWindowsMediaPlayer),
'   which does not exist outside Windows. A plain control with the members 014 uses:
'   URL, settings (autoStart, volume), Ctlcontrols (play, pause, stop, currentPosition),
'   currentMedia.duration, uiMode, enableContextMenu, OcxState and the PlayStateChange event.
'   It decodes no video: it shows the media's file name, and "plays" a media of
'   StandInDuration seconds by moving currentPosition with a timer, raising the player's
'   states (1 stopped, 2 paused, 3 playing, 8 media ended) as Windows Media Player does.
'*********************************************************************************
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>長さの分からない媒体に使う再生時間 (秒)</summary>
        Public Const StandInDuration As Double = 10.0

        Public Event PlayStateChange(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

        Private _url As String = ""
        Private WithEvents playTimer As New Timer With {.Interval = 250}

        Public ReadOnly Property settings As New WMPSettings
        Public ReadOnly Property Ctlcontrols As WMPControls
        Public Property currentMedia As WMPMedia
        Public Property uiMode As String = "full"
        Public Property enableContextMenu As Boolean = True
        Public Property OcxState As AxHost.State
        ''' <summary>0 未定義 1 停止 2 一時停止 3 再生中 8 再生終了</summary>
        Public Property playState As Integer

        Public Sub New()
            Ctlcontrols = New WMPControls(Me)
            BackColor = Color.Black
            ForeColor = Color.White
        End Sub

        Public Property URL As String
            Get
                Return _url
            End Get
            Set(value As String)
                _url = If(value, "")
                Ctlcontrols.currentPosition = 0
                If _url = "" Then
                    currentMedia = Nothing
                    SetState(0)
                Else
                    currentMedia = New WMPMedia With {.sourceURL = _url, .name = IO.Path.GetFileNameWithoutExtension(_url), .duration = StandInDuration}
                    If settings.autoStart Then Ctlcontrols.play() Else SetState(10)
                End If
                Invalidate()
            End Set
        End Property

        Friend Sub SetState(newState As Integer)
            If newState = playState Then Exit Sub
            playState = newState
            playTimer.Enabled = (newState = 3)
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(newState))
        End Sub

        Private Sub playTimer_Tick(sender As Object, e As EventArgs) Handles playTimer.Tick
            Ctlcontrols.currentPosition += playTimer.Interval / 1000.0
            If currentMedia Is Nothing OrElse Ctlcontrols.currentPosition >= currentMedia.duration Then
                SetState(8)
                Ctlcontrols.currentPosition = 0
                SetState(1)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If currentMedia IsNot Nothing Then
                TextRenderer.DrawText(e.Graphics, currentMedia.name, Font, ClientRectangle, ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            End If
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then playTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>settings (IWMPSettings)</summary>
    Public Class WMPSettings
        ''' <summary>
        ''' URL reads autoStart in this stub, but volume and mute are only stored and nothing reads
        ''' them, whereas Windows Media Player applies them to the sound it plays.
        ''' </summary>
        Public Property autoStart As Boolean = True
        Public Property volume As Integer = 50
        Public Property mute As Boolean
    End Class

    ''' <summary>Ctlcontrols (IWMPControls)</summary>
    Public Class WMPControls
        Private ReadOnly player As AxWindowsMediaPlayer
        Public Property currentPosition As Double

        Friend Sub New(p As AxWindowsMediaPlayer)
            player = p
        End Sub

        Public Sub play()
            If player.currentMedia IsNot Nothing Then player.SetState(3)
        End Sub

        Public Sub pause()
            If player.currentMedia IsNot Nothing Then player.SetState(2)
        End Sub

        Public Sub [stop]()
            If player.currentMedia Is Nothing Then Exit Sub
            currentPosition = 0
            player.SetState(1)
        End Sub
    End Class

    ''' <summary>currentMedia (IWMPMedia)</summary>
    Public Class WMPMedia
        Public Property sourceURL As String
        Public Property name As String
        Public Property duration As Double
    End Class

    ''' <summary>PlayStateChange のイベント引数</summary>
    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

End Namespace
