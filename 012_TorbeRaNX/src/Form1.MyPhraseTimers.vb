' Holds a panel and two Windows Forms timers as fields of the form.
Namespace TorbeRa.NX
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Fields"

    Public WithEvents Panel1 As System.Windows.Forms.Panel

    ''' <summary>
    ''' WithEvents lets Handles clauses bind methods to these timers' Tick events.
    ''' </summary>
    Public WithEvents Timer_MpSlide As System.Windows.Forms.Timer
    Public WithEvents Timer_MpFadeOut As System.Windows.Forms.Timer

#End Region

End Class
End Namespace
