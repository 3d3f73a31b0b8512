Partial Public Class frmLabelCreationWizardTemplate

    '*******************************
    '* This form can be used as a Template to create other Label Wizards from.
    '*******************************

    Public GoNext As Boolean
    Private mWizardDescription As String
    Private mWizardName As String

    Private Sub sizeWizardMode(ByVal wm As Boolean)
        'You may choose not to support wizard mode.

    End Sub


    Public Property WizardDescription() As String
        Get
            Return mWizardDescription
        End Get
        Set(ByVal Value As String)
            mWizardDescription = Value
        End Set
    End Property

    Public Property wizardMode() As Boolean
        Get

            ' Wizard mode is read from the border style rather than stored. The designer's
            ' FixedDialog reports False, and any other style reports True.
            If Me.FormBorderStyle = FormBorderStyle.FixedDialog Then Return False Else Return True

        End Get
        Set(ByVal Value As Boolean)
            ' Assignments made before the form is shown are discarded, so callers must set
            ' this after Show.
            If Me.Visible Then 'Only allow this property to change after Form is opened (shown)
                sizeWizardMode(Value)
            End If
        End Set
    End Property



    Public Property WizardName() As String
        Get
            Return Me.mWizardName
        End Get
        Set(ByVal Value As String)
            Me.mWizardName = Value
        End Set
    End Property


End Class
