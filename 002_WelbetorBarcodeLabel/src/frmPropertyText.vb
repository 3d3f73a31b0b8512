Public Class frmPropertyText
    Inherits Welbetor.BarcodeLabel.frmPropertyComponent

    ''' <summary>
    ''' Holds the text colour until applyTextTab writes it to the element.
    ''' </summary>
    Dim tmpFontColor As Color

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler Me.tbAspect.ButtonClick, AddressOf tbAspect_ButtonClick
        AddHandler Me.lbFontColor.Click, AddressOf butFontColor_Click
        AddHandler Me.cmboFontNames.SelectedIndexChanged, AddressOf cmboFontNames_SelectedIndexChanged
        AddHandler Me.cmboFontSize.SelectedIndexChanged, AddressOf cmboFontSize_SelectedIndexChanged
        AddHandler Me.rbAutoSizeHorizontally.CheckedChanged, AddressOf ckAutoSizeText_CheckedChanged
    End Sub

    Public Sub applyTextTab(ByRef d As AtomText, Optional ByVal ApplyLinkedDDBarcodeDataToo As Boolean = False)

        ' Starts as the current size, so an invalid entry keeps it; the error is shown but
        ' applying still goes ahead.
        Dim tmpFontSize As Single = d.mFont.Size
        If IsNumeric(Me.cmboFontSize.Text) Then
            If CSng(Me.cmboFontSize.Text) > 0 Then
                tmpFontSize = CSng(Me.cmboFontSize.Text)
            Else
                MsgBox("#1024: Invalid font size:" & cmboFontSize.Text, , "Error")
            End If
        Else
            MsgBox("#1024:Invalid Font Size:" & cmboFontSize.Text, , "Error")
        End If

        ' The old font is released before it is replaced; the name and style come from the preview
        ' label, not the combo boxes.
        d.mFont.Dispose()
        d.mFont = New Font(Me.lblExampleText.Font.Name, tmpFontSize, Me.lblExampleText.Font.Style)
        d.FontColor = Me.tmpFontColor

        ' Indices 4 to 6 are the alignment buttons; index 3 is the separator. If none is pushed,
        ' the justification stays as it was.
        If Me.tbAspect.Buttons(5).Pushed Then
            d.Justification = TextJustificationTypes.Center
        ElseIf Me.tbAspect.Buttons(4).Pushed Then
            d.Justification = TextJustificationTypes.Left
        ElseIf Me.tbAspect.Buttons(6).Pushed Then
            d.Justification = TextJustificationTypes.Right
        End If

        d.AutoSizeHorizontally = rbAutoSizeHorizontally.Checked
        d.AutoSizeVertically = rbAutoSizeVertically.Checked
        If ApplyLinkedDDBarcodeDataToo Then Me.applyAtomComponentHelper(d)
    End Sub

    Public Overrides Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        If ParentPagesToo Then MyBase.ReInitializePropertyPageValues(ParentPagesToo)

        Dim d As AtomText = DirectCast(Me.myAtomBase, AtomText)
        Me.tmpFontColor = d.FontColor
        'Setting Font Style
        If d.mFont.Bold Then Me.tbAspect.Buttons(0).Pushed = True
        If d.mFont.Underline Then Me.tbAspect.Buttons(2).Pushed = True
        If d.mFont.Italic Then Me.tbAspect.Buttons(1).Pushed = True

        'Setting Font Justification
        Select Case d.Justification
            Case TextJustificationTypes.Left
                Me.tbAspect.Buttons(4).Pushed = True

            Case TextJustificationTypes.Center
                Me.tbAspect.Buttons(5).Pushed = True

            Case TextJustificationTypes.Right
                Me.tbAspect.Buttons(6).Pushed = True

        End Select

        'Setting Font Type
        Me.FillComboBoxFontName(d.mFont.Name)
        updateExampleText()

        ' Horizontal sizing wins if both flags are set; neither set means shrink to text.
        If d.AutoSizeHorizontally Then
            Me.rbAutoSizeHorizontally.Checked = True
        ElseIf d.AutoSizeVertically Then
            Me.rbAutoSizeVertically.Checked = True
        Else
            Me.rbShrinkToText.Checked = True
        End If

        Me.cmboFontSize.Items.Clear()
        Dim SizeList() As Object = New Object() {"8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"}
        Me.cmboFontSize.Items.AddRange(SizeList)
        ' The current size goes first even when it repeats a standard entry, so a size like 10.5
        ' still appears.
        Me.cmboFontSize.Items.Insert(0, d.mFont.Size)
        Me.cmboFontSize.Text = CStr(d.mFont.Size)

        hidePreviewWindowIfTextIsTooBig()
    End Sub

    Private Sub rbJustificationLeft_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Public ReadOnly Property get_TextTabPage() As TabPage
        Get
            Return Me.tpFont_Color
        End Get
    End Property

    Private Sub tbAspect_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub butFontColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub cmboFontNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub cmboFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub ckAutoSizeText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub FillComboBoxFontName(ByVal name As String)
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub updateExampleText()
        Throw New NotImplementedException("issue 5")
    End Sub

    Private Sub hidePreviewWindowIfTextIsTooBig()
        Throw New NotImplementedException("issue 5")
    End Sub

End Class
