''' <summary>
''' One value of an AtomComponent: a constant, a column of a linked table, or a number incremented
''' per label, with a prefix and suffix.
''' </summary>
Public Class LinkedDataValue
    Public mOwner As AtomComponent
    Public valueType As linkedValueTypes = linkedValueTypes.standard
    Public mtableKey As String
    Public mStandardValue As String = ""
    Public mAppendPrefix As String = ""
    Public mAppendSuffix As String = ""
    Public mLinkedValueColumn As Integer
    Public mLinkedValueStart As Integer = 1
    Public mLinkedValueLength As Integer
    Public mLinkedValueFullCell As Boolean = True
    Public mFormulaValueStart As New Global.Welbetor.Windows.Forms.precisionNumber("1")
    Public mFormulaValueStep As New Global.Welbetor.Windows.Forms.precisionNumber("1")

    Public Sub New(ByVal owner As AtomComponent)
        mOwner = owner
    End Sub
End Class
