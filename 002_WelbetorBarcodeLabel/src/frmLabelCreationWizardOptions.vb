''' <summary>
''' Wizard page choosing printer, label stock type and preferred units.
''' </summary>
Public Class frmLabelCreationWizardOptions
    Inherits frmLabelCreationWizardTemplate
    Private mPrintOptions As PrintOptions
End Class
