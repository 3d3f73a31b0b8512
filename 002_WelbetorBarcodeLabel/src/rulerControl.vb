''' <summary>
''' A cm or inch ruler beside the label, horizontal or vertical, at the label's zoom.
''' </summary>
Public Class rulerControl
    Inherits System.Windows.Forms.UserControl

    Public Orientation As asrOrientationConstants
    Public RulerMode As supportedUnits
    Public Zoom As Single = 1
End Class
