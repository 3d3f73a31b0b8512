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



    Private Sub butNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butNext.Click
        GoNext = nextPageAccepted()
        If GoNext Then Me.Close()
    End Sub

    Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        GoNext = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' A page's own work and checks before Next closes it; False keeps the page open.
    ''' </summary>
    Protected Overridable Function nextPageAccepted() As Boolean
        Return True
    End Function

    Public Property WizardName() As String
        Get
            Return Me.mWizardName
        End Get
        Set(ByVal Value As String)
            Me.mWizardName = Value
        End Set
    End Property


End Class
