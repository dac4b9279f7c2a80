''' <summary>
''' メニュー・ツールバーの配色表。ToolStripProfessionalRenderer に渡して使う
''' </summary>
Public Class CustomProfessionalRenderer
    Inherits ProfessionalColorTable

    ''' <summary>
    ''' Each setter-backed color starts at a SystemColors value. A property not set by the caller
    ''' keeps the system look.
    ''' </summary>
    Public Property MenuStripGradientBeginColor As Color = SystemColors.MenuBar
    Public Property MenuStripGradientEndColor As Color = SystemColors.MenuBar
    Public Property tsGradientBeginColor As Color = SystemColors.Control
    Public Property tsGradientMiddleColor As Color = SystemColors.Control
    Public Property tsGradientEndColor As Color = SystemColors.Control
    Public Property ImagemarginGradientBeginColor As Color = SystemColors.Control
    Public Property ImagemarginGradientMiddleColor As Color = SystemColors.Control
    Public Property ImageMarginGradientEndColor As Color = SystemColors.Control

    ''' <summary>
    ''' Each override returns the matching settable property. ProfessionalColorTable colors not
    ''' overridden here keep their base values.
    ''' </summary>
    Public Overrides ReadOnly Property MenuStripGradientBegin As Color
        Get
            Return MenuStripGradientBeginColor
        End Get
    End Property
    Public Overrides ReadOnly Property MenuStripGradientEnd As Color
        Get
            Return MenuStripGradientEndColor
        End Get
    End Property
    ''' <summary>
    ''' These three toolbar colors form the begin, middle and end of the toolbar background
    ''' gradient.
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripGradientBegin As Color
        Get
            Return tsGradientBeginColor
        End Get
    End Property
    Public Overrides ReadOnly Property ToolStripGradientMiddle As Color
        Get
            Return tsGradientMiddleColor
        End Get
    End Property
    Public Overrides ReadOnly Property ToolStripGradientEnd As Color
        Get
            Return tsGradientEndColor
        End Get
    End Property
    ''' <summary>
    ''' These three colors form the gradient of the image margin beside menu items.
    ''' </summary>
    Public Overrides ReadOnly Property ImageMarginGradientBegin As Color
        Get
            Return ImagemarginGradientBeginColor
        End Get
    End Property
    Public Overrides ReadOnly Property ImageMarginGradientMiddle As Color
        Get
            Return ImagemarginGradientMiddleColor
        End Get
    End Property
    Public Overrides ReadOnly Property ImageMarginGradientEnd As Color
        Get
            Return ImageMarginGradientEndColor
        End Get
    End Property
End Class
