''' <summary>
''' A wizard page where the user picks whether to create a new label and, if so, inch or centimetre
''' units; Units reads the choice back from the radio buttons. PopulateRecentDocuments reads the
''' recent-files collection and wraps each path in a filesToOpen entry. That entry keeps the full
''' path and a shorter display name for files under the labels folder in My Documents. The loop
''' stops with a message once the entry count passes RecentFiles.maxSavedRecentDocuments.
''' </summary>
Public Class frmLabelCreationWizardNew
    Inherits frmLabelCreationWizardTemplate
    Private mPrintOptions As PrintOptions

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public ReadOnly Property Units() As supportedUnits
        Get
            ' Anything other than inches checked, including neither button, counts as centimetres.
            If rbUnitsInches.Checked Then Return supportedUnits.inch Else Return supportedUnits.cm
        End Get
    End Property

    Private Sub rbCreateNewLabel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCreateNewLabel.CheckedChanged
        ' Units only matter for a new label.
        gbUnits.Enabled = rbCreateNewLabel.Checked
    End Sub
    Private Class filesToOpen
        Public mLongName As String
        Public mShortName As String
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The long name is always the full path; the short name differs only when the labels
        ''' folder path occurs in it.
        ''' </summary>
        Public Sub setName(ByVal Value As String)
            mLongName = Value
            ' Paths of three characters or fewer, such as a bare drive root, are kept whole as the
            ' short name.
            If Value.Length > 3 Then
                ' InStr is 1-based and returns 0 when the folder is absent; CompareMethod.Text
                ' makes the match ignore case.
                Dim iSearch As Integer = InStr(Value, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Welbetor Labels\", CompareMethod.Text)
                If iSearch > 0 Then
                    ' Left keeps the drive prefix: with My Documents at C:\Docs, "C:\Docs\Welbetor
                    ' Labels\a.lbl" becomes "C:\..a.lbl".
                    mShortName = Strings.Left(Value, 3) + Replace(Value, Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + "\Welbetor Labels\", "..", 1, -1, CompareMethod.Text)
                Else
                    mShortName = Value
                End If
            Else
                mShortName = Value
            End If
        End Sub
        ReadOnly Property LongName() As String
            Get
                Return mLongName
            End Get
        End Property
        ReadOnly Property ShortName() As String
            Get
                Return mShortName
            End Get
        End Property
    End Class
    Private Sub PopulateRecentDocuments()
        Dim pColl As Collection = RecentFiles.getRecentFiles()
        If pColl Is Nothing Then Exit Sub
        Dim ArList As New ArrayList()
        Dim i As Integer
        ' VB Collection indices start at 1, so the loop runs 1 to Count.
        For i = 1 To pColl.Count
            ' The first entry past the limit raises one error box and ends the loop, so only the
            ' first maxSavedRecentDocuments paths are wrapped.
            If i > RecentFiles.maxSavedRecentDocuments Then
                MsgBox("#1028:Not support more than " & RecentFiles.maxSavedRecentDocuments & " keys", MsgBoxStyle.OkOnly, "Error")
                Exit For
            End If
            Dim obj As New filesToOpen
            obj.setName(CStr(pColl.Item(i)))
            ArList.Add(obj)
        Next
    End Sub
End Class
