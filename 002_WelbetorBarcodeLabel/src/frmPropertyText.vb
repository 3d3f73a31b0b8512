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

    Public Overrides Sub ApplyPropertyPageValues()
        MyBase.ApplyPropertyPageValues()
        applyTextTab(DirectCast(Me.myAtomBase, AtomText), True)
    End Sub

    ''' <summary>
    ''' Bold, italic and underline toggle on their own; the three justification buttons (4 to 6)
    ''' act as one choice.
    ''' </summary>
    Private Sub tbAspect_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clicked As ToolBarButton = CType(e, ToolBarButtonClickEventArgs).Button
        Dim index As Integer = Me.tbAspect.Buttons.IndexOf(clicked)
        If index >= 4 Then
            For i As Integer = 4 To 6
                Me.tbAspect.Buttons(i).Pushed = (i = index)
            Next
        End If
        updateExampleText()
    End Sub

    Private Sub butFontColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.ColorDialog1.Color = Me.tmpFontColor
        If Me.ColorDialog1.ShowDialog(Me) = DialogResult.OK Then
            Me.tmpFontColor = Me.ColorDialog1.Color
            updateExampleText()
        End If
    End Sub

    Private Sub cmboFontNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        updateExampleText()
    End Sub

    Private Sub cmboFontSize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        updateExampleText()
    End Sub

    Private Sub ckAutoSizeText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        updateExampleText()
    End Sub

    ''' <summary>
    ''' Lists the installed fonts and selects name; a name not installed is listed as well, so the
    ''' item keeps it unless another is chosen.
    ''' </summary>
    Private Sub FillComboBoxFontName(ByVal name As String)
        Me.cmboFontNames.Items.Clear()
        Dim fonts As New System.Drawing.Text.InstalledFontCollection
        For Each f As FontFamily In fonts.Families
            Me.cmboFontNames.Items.Add(f.GetName(0))
        Next
        If Not Me.cmboFontNames.Items.Contains(name) Then Me.cmboFontNames.Items.Insert(0, name)
        Me.cmboFontNames.SelectedItem = name
    End Sub

    ''' <summary>
    ''' The sample takes the chosen font, size, style and colour.
    ''' </summary>
    Private Sub updateExampleText()
        Dim style As FontStyle = FontStyle.Regular
        If Me.tbAspect.Buttons(0).Pushed Then style = style Or FontStyle.Bold
        If Me.tbAspect.Buttons(1).Pushed Then style = style Or FontStyle.Italic
        If Me.tbAspect.Buttons(2).Pushed Then style = style Or FontStyle.Underline
        Dim size As Single = Me.lblExampleText.Font.Size
        If IsNumeric(Me.cmboFontSize.Text) AndAlso CSng(Me.cmboFontSize.Text) > 0 Then size = CSng(Me.cmboFontSize.Text)
        Dim name As String = Me.cmboFontNames.Text
        If name = "" Then name = Me.lblExampleText.Font.Name
        Me.lblExampleText.Font = New Font(name, size, style)
        Me.lblExampleText.ForeColor = Me.tmpFontColor
        Me.lbFontColor.BackColor = Me.tmpFontColor
        hidePreviewWindowIfTextIsTooBig()
    End Sub

    ''' <summary>
    ''' A sample too big for its box would show only a clipped piece, so it is hidden instead.
    ''' </summary>
    Private Sub hidePreviewWindowIfTextIsTooBig()
        Dim g As Graphics = Me.lblExampleText.CreateGraphics
        Dim ts As SizeF = g.MeasureString(Me.lblExampleText.Text, Me.lblExampleText.Font)
        g.Dispose()
        Me.lblExampleText.Visible = ts.Width <= Me.lblExampleText.Width And ts.Height <= Me.lblExampleText.Height
    End Sub

End Class
