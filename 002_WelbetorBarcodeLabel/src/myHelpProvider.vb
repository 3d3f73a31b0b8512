''' <summary>
''' The help provider of the wizard and property windows.
''' </summary>
Public Class myHelpProvider
    Inherits System.Windows.Forms.HelpProvider
End Class
