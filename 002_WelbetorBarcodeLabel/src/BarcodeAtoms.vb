' Defines four label items (text, shape, line and picture) that draw themselves, resize from their
' content, and write their settings as XML attributes onto the node their base class builds. Each
' drawSelf that draws anything first calls AtomDrawing.beginPoints, which saves the Graphics state
' and switches to points, and ends by restoring that state. Text and picture also go through
' AtomDrawing.turnedBox to rotate about the item's centre. Text sizing runs from validateSettings
' through measureValue to getSizeAndValue, which wraps the value to the item's width when vertical
' auto-size is on. Most property setters clear metaFileValid when the drawn result changes, and
' each setSerializeNode lets the base class read the node before reading the item's own
' attributes.
Imports Welbetor.Barcode
Partial Public Class AtomText
    Inherits AtomComponent

#Region " Windows Form Designer generated code "
    Private propertyWindow_AtomBase As frmPropertyText

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Font used both to measure and to draw the text; setSerializeNode replaces it whole, and
    ''' getSerializeNode stores only its name, size and style.
    ''' </summary>
    Public mFont As Font

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.BackColor = System.Drawing.Color.Transparent
        Me.componentID = 1
        Me.Name = "AtomText"
        Me.Size = New System.Drawing.Size(168, 128)
        ToolTip1.SetToolTip(Me, "Text object")
    End Sub

#End Region
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' A new item shows the word Text in 12-point Arial (a Font built from a name and size
        ' takes points) until the user types or a node is loaded.
        mFont = New Font("Arial", 12)
        Me.ValueToDraw = "Text"
        ' Typing while the item's view is selected edits the text directly; see AtomText_KeyDown.
        AddHandler Me.KeyDown, AddressOf AtomText_KeyDown
    End Sub

    Public Overrides Sub showPropertyWindow()
        ' A hidden item opens no property window.
        If Me.Visible Then Me.showPropertyWindow(propertyWindow_AtomBase, New frmPropertyText, Me.Name)
    End Sub

    ''' <summary>
    ''' The value as drawn, wrapped to the width when the text auto-sizes vertically, and its size
    ''' in points. getSizeAndValue measures in pixels.
    ''' </summary>
    Friend Function measureValue(ByVal g As Graphics, ByRef ts As SizeF) As String
        ' Stays the raw value when wrapping is off, because mode 1 of getSizeAndValue hands the
        ' same string back.
        Dim newValue As String = Me.ValueToDraw
        Dim unit As GraphicsUnit = g.PageUnit
        ' getSizeAndValue divides its measures by DpiX and DpiY, which only yields inches when
        ' they are in pixels, so the page unit is forced to pixels here and the caller's unit is
        ' put back before returning.
        g.PageUnit = GraphicsUnit.Pixel
        If AutoSizeVertically Then
            getSizeAndValue(g, ts, newValue, 2)
        Else
            getSizeAndValue(g, ts, newValue, 1)
        End If
        ' Pixels become inches through the device resolution and then points, e.g. a
        ' 192-pixel-wide string at 96 dpi is 2 inches, which UnitsToPoints converts to points.
        ts = New SizeF(RulerConverter.UnitsToPoints(ts.Width / g.DpiX, supportedUnits.inch), RulerConverter.UnitsToPoints(ts.Height / g.DpiY, supportedUnits.inch))
        g.PageUnit = unit
        Return newValue
    End Function

    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
        Dim ts As SizeF
        ' Measured before beginPoints changes the unit; measureValue restores the page unit
        ' itself, so beginPoints still sees the caller's unit.
        Dim s As String = measureValue(g, ts)
        Dim state As Drawing2D.GraphicsState = AtomDrawing.beginPoints(g, xOffset, yOffset)
        Dim sf As New StringFormat(StringFormat.GenericTypographic)
        ' Breaks come only from the value's own LF characters, which getSizeAndValue inserts when
        ' auto-sizing vertically, so GDI+ must not add any.
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
        ' Each line is placed from a point on the box's top edge, which Mono lays out whatever the
        ' box's height. Mono takes a string's own origin in device units whatever the page unit
        ' (a pixel on screen, a point on paper), so the origin goes into the translation and the
        ' string is drawn at 0, 0.
        Dim box As RectangleF = AtomDrawing.turnedBox(g, Me, xOffset, yOffset)
        Dim origin As New PointF(box.X, box.Y)
        ' Any justification other than Center or Right keeps the origin on the box's left edge
        ' with near alignment. For a box at X = -50 and 100 wide, Center puts the origin at 0 with
        ' lines centred on it, and Right puts it at 50 with lines ending there.
        Select Case Justification
            Case TextJustificationTypes.Center
                sf.Alignment = StringAlignment.Center
                origin.X += box.Width / 2
            Case TextJustificationTypes.Right
                sf.Alignment = StringAlignment.Far
                origin.X = box.Right
        End Select
        Dim brush As New SolidBrush(FontColor)
        ' This translation stacks on the rotation turnedBox applied; Restore below undoes both
        ' together with the page unit.
        g.TranslateTransform(origin.X, origin.Y)
        g.DrawString(s, mFont, brush, 0, 0, sf)
        brush.Dispose()
        sf.Dispose()
        g.Restore(state)
    End Sub

    ''' <summary>
    ''' Auto-sizing horizontally, the width follows the unwrapped text; vertically, the text wraps
    ''' to the width and the height follows it; otherwise the item shrinks to its text.
    ''' </summary>
    Public Overrides Sub validateSettings()
        ' An item with no view is never resized here, and the base validateSettings is not reached
        ' either.
        If ParentAtomView Is Nothing Then Return
        ' Measuring uses the control's own screen Graphics, so sizes follow the screen resolution,
        ' not the printer's.
        Dim g As Graphics = Me.CreateGraphics
        Dim ts As SizeF
        measureValue(g, ts)
        g.Dispose()
        ' Width and height are worked out in the text's own direction; at 90 or 270 degrees the
        ' item's height is the text's width, so they are swapped in and swapped back when stored.
        Dim turned As Boolean = (Me.Angle(False) = RotationAngles._90 Or Me.Angle(False) = RotationAngles._270)
        Dim w As Single = Me.componentWidth, h As Single = Me.componentHeight
        If turned Then
            w = Me.componentHeight
            h = Me.componentWidth
        End If
        ' Example, unturned item 100 wide by 40 high, text measuring 80 by 14: vertical auto-size
        ' gives 100 by 14 (wrapped height), horizontal gives 80 by 40 (height only grows), neither
        ' gives 80 by 14.
        If AutoSizeVertically Then
            h = ts.Height
        ElseIf AutoSizeHorizontally Then
            w = ts.Width
            If h < ts.Height Then h = ts.Height
        Else
            w = ts.Width
            h = ts.Height
        End If
        ' An empty or zero-size measure still leaves the item at least 1 by 1.
        If w < 1 Then w = 1
        If h < 1 Then h = 1
        If turned Then Me.componentSize = New exactSize(h, w) Else Me.componentSize = New exactSize(w, h)
        MyBase.validateSettings()
    End Sub
    Public Overrides Sub onSelected()
        ' Selecting the item ends any run of typing: when a run was open the canvas is asked to
        ' save the item's state, and the next key starts a new run.
        If appendMode Then getCanvas.saveComponentState(Me)
        appendMode = False
    End Sub

    ''' <summary>
    ''' Raw flags as the user set them and as serialized; the public getters only report them while
    ''' the view is stretchable.
    ''' </summary>
    Dim mAutoSizeHorizontally, mAutoSizeVertically As Boolean
    Public Property AutoSizeHorizontally() As Boolean
        Get
            ' Reads False whenever the view is missing or not stretchable, even if the flag is
            ' set.
            Return mAutoSizeHorizontally And Stretchable
        End Get
        Set(ByVal Value As Boolean)
            If mAutoSizeHorizontally = Value Then Return
            ' Turning the flag on makes the view stretchable; turning it off clears stretchable
            ' only when the other auto-size flag is off as well, so the view stays stretchable
            ' while either is on. AutoSizeVertically follows the same rule.
            If Value Or AutoSizeVertically = False Then If Me.ParentAtomView IsNot Nothing Then Me.ParentAtomView.isStretchable = Value
            mAutoSizeHorizontally = Value
            metaFileValid = False
        End Set
    End Property

    Public Property AutoSizeVertically() As Boolean
        Get
            Return mAutoSizeVertically And Stretchable
        End Get
        Set(ByVal Value As Boolean)
            If mAutoSizeVertically = Value Then Return
            If Value Or AutoSizeHorizontally = False Then If Me.ParentAtomView IsNot Nothing Then Me.ParentAtomView.isStretchable = Value
            mAutoSizeVertically = Value
            metaFileValid = False
        End Set
    End Property

    Public Property FontColor() As System.Drawing.Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Colours are compared by ARGB value alone, so the same colour under another name does
            ' not count as a change.
            If MyBase.ForeColor.ToArgb = Value.ToArgb Then Return
            MyBase.forecolor = Value
            metaFileValid = False
        End Set
    End Property

    Private mJustifation As TextJustificationTypes
    Public Property Justification() As TextJustificationTypes
        Get
            Return mJustifation
        End Get
        Set(ByVal Value As TextJustificationTypes)
            ' Unlike the other setters, every assignment clears metaFileValid, even an unchanged
            ' value.
            mJustifation = Value
            metaFileValid = False
        End Set
    End Property

    Private Const mNodeName As String = "Text"
    Public Overrides ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    Public Overridable Property ValueToDraw() As String
        Get
            ' The drawn text is slot 1 of value; the typing handler edits LinkedDataValues(1)
            ' instead.
            Return Me.value(1)
        End Get
        Set(ByVal Value As String)
            Me.value(1) = Value
        End Set
    End Property

    Property Stretchable() As Boolean
        Get
            ' Without a view the item is never stretchable, and setting the property then does
            ' nothing.
            If ParentAtomView Is Nothing Then Return False Else Return ParentAtomView.isStretchable
        End Get
        Set(ByVal Value As Boolean)
            If ParentAtomView Is Nothing Then Return
            If ParentAtomView.isStretchable = Value Then Return
            ParentAtomView.isStretchable = Value
            metaFileValid = False
        End Set
    End Property

    Dim lastValueDrawInMetaFile As String
    ''' <summary>
    ''' Returns the text's size in ts and the string to draw in newValue. Mode 1 measures the value
    ''' on one line. Mode 2 wraps it to the item's width: singleChar holds the run of characters
    ''' since the last break, line holds the finished output, and a run wider than maxWidth is
    ''' broken at its last space, or else at the longest prefix that fits. Any other mode sets ts to
    ''' 0 by 0 and leaves newValue untouched. Measures are in g's page unit, which measureValue sets
    ''' to pixels.
    ''' </summary>
    Public Overridable Sub getSizeAndValue(ByVal g As System.Drawing.Graphics, ByRef ts As System.Drawing.SizeF, ByRef newValue As String, ByVal stretchType_0None_1Horizontal_2Vertical As Int32)

        Debugger.traceOut("IN-AtomText:getSizeAndValue")
        If stretchType_0None_1Horizontal_2Vertical = 1 Then

            Dim rp As New Drawing.PointF(0, 0)
            ts = g.MeasureString(Me.ValueToDraw, Me.mFont, rp, Drawing.StringFormat.GenericTypographic)

            newValue = Me.ValueToDraw

        ElseIf stretchType_0None_1Horizontal_2Vertical = 2 Then
            Debugger.traceOut("stretchType_0None_1Horizontal_2Vertical===2")
            Dim index, length, totalLines As Int32
            Dim singleChar, line, newString As String
            ' The length is read once; the index is moved back after each break so that the
            ' characters following the break are read again.
            length = Len(Me.ValueToDraw)
            index = 0
            singleChar = ""
            line = ""
            Dim maxWidth, thisDPI As Single
            ' At 90 or 270 degrees a line runs along the item's height, so the height is the
            ' limit; measured pixels are turned into points through the DPI before comparison, so
            ' maxWidth is taken as points.
            If Me.Angle(False) = RotationAngles._0 Or Me.Angle(False) = RotationAngles._180 Then
                maxWidth = Me.componentWidth
                thisDPI = g.DpiX
            Else
                maxWidth = Me.componentHeight
                thisDPI = g.DpiY
            End If

            Dim rp As New Drawing.PointF(0, 0)
            ' The break inserted by wrapping is a bare LF, the same character the Enter key adds.
            newString = vbLf
            While index <= (length - 1)

                ' A LF ends the run; trailing spaces before it are dropped so they cannot widen
                ' the line.
                If singleChar = "" Then
                    singleChar = Me.ValueToDraw.Chars(index)
                Else
                    If Me.ValueToDraw.Chars(index) = vbLf Then
                        singleChar = RTrim(singleChar) & Me.ValueToDraw.Chars(index)
                    Else
                        singleChar &= Me.ValueToDraw.Chars(index)
                    End If
                End If

                ' A typed LF always ends the line. The run is appended to line without a new
                ' break, unless the joined text measures wider than maxWidth and line does not
                ' already end in LF.
                If Me.ValueToDraw.Chars(index) = vbLf Then 'We got a carriage return so force a single line of text (even if we exceed Max Width)

                    If line = "" Then
                        ' VB's Trim strips only spaces, so the LF at the end of the run is kept.
                        line = Trim(singleChar)
                        totalLines = 1
                    Else
                        rp = New Drawing.PointF(0, 0)
                        ts = g.MeasureString(line & singleChar, Me.mFont, rp, Drawing.StringFormat.GenericTypographic)

                        If Microsoft.VisualBasic.Right(line, 1) <> vbLf And RulerConverter.UnitsToPoints(ts.Width / thisDPI, supportedUnits.inch) > maxWidth Then
                            line = line & newString & LTrim(singleChar)
                        Else
                            line = line & singleChar
                        End If

                        totalLines = totalLines + 1
                    End If

                    singleChar = ""

                    index = index + 1
                Else
                    rp = New Drawing.PointF(0, 0)
                    ts = g.MeasureString(singleChar, Me.mFont, rp, Drawing.StringFormat.GenericTypographic)
                    ' Only a run that has just grown too wide is broken; while it still fits, the
                    ' next character is added to it.
                    If RulerConverter.UnitsToPoints(ts.Width / thisDPI, supportedUnits.inch) > maxWidth Then 'Single Line exceeds line length
                        If InStr(singleChar, " ") > 0 Then 'We have a space so see if we can divide the line on a blank
                            Dim i_loop, i_LookingForSpace As Int32
                            ' The search walks back from the run's end to its first space, so it
                            ' always stops on some space and the longest part ending at a space
                            ' goes onto the line.
                            i_LookingForSpace = InStr(singleChar, " ")
                            i_loop = Len(singleChar)

                            While i_loop >= i_LookingForSpace

                                If singleChar.Chars(i_loop - 1) = " " Then
                                    If line = "" Then
                                        line = Trim(Microsoft.VisualBasic.Left(singleChar, i_loop)) & newString
                                        totalLines = 1
                                    Else
                                        line = line & RTrim(Microsoft.VisualBasic.Left(singleChar, i_loop - 1)) & newString
                                        totalLines = totalLines + 1
                                    End If
                                    ' The run began at index - Len(singleChar) + 1, so this points
                                    ' just past the space. Example: "ab cd" where "ab c" is too
                                    ' wide: at index 3 the run "ab c" breaks at its space
                                    ' (position 3), line becomes "ab" + LF, and index becomes 3 -
                                    ' 4 + 3 + 1 = 3, so "c" is read again and starts the next run.
                                    index = index - Len(singleChar) + i_loop + 1
                                    singleChar = ""
                                    Exit While
                                End If

                                i_loop = i_loop - 1
                            End While
                        Else 'We have a single word that crosses a line.  So just divide the word between the two lines
                            ' With no space, the longest prefix whose width fits is placed, ending
                            ' in a break, and the rest is read again.
                            Dim i_loop As Int32
                            i_loop = Len(singleChar)

                            While i_loop >= 1

                                rp = New Drawing.PointF(0, 0)
                                ts = g.MeasureString(Microsoft.VisualBasic.Left(singleChar, i_loop), Me.mFont, rp, Drawing.StringFormat.GenericTypographic)

                                If RulerConverter.UnitsToPoints(ts.Width / thisDPI, supportedUnits.inch) <= maxWidth Then
                                    If line = "" Then
                                        line = Trim(Microsoft.VisualBasic.Left(singleChar, i_loop)) & newString
                                        totalLines = 1
                                    Else
                                        line = line & RTrim(Microsoft.VisualBasic.Left(singleChar, i_loop)) & newString
                                        totalLines = totalLines + 1
                                    End If
                                    index = index - Len(singleChar) + i_loop + 1
                                    singleChar = ""
                                    Exit While
                                End If

                                i_loop = i_loop - 1
                            End While
                        End If
                        ' A run that was broken is done; this skips the single-character case
                        ' below.
                        If singleChar = "" Then
                            GoTo continueLoop
                        End If
                        ' Reached only when not even one character fits. That character is placed
                        ' by itself: it starts line when line is empty, follows an existing break,
                        ' or goes after a new break, and the next character starts a fresh run.
                        If line = "" Then
                            line = Trim(Microsoft.VisualBasic.Left(singleChar, 1))
                            totalLines = 1
                        Else
                            If Microsoft.VisualBasic.Right(line, 1) = vbLf Then
                                line = line & LTrim(singleChar)
                            Else
                                line = line & newString & LTrim(Microsoft.VisualBasic.Left(singleChar, 1))
                                totalLines = totalLines + 1
                            End If
                        End If
                        index = index + 1
                        singleChar = ""
                    Else
                        index = index + 1
                    End If
                End If
continueLoop:
            End While

            ' The run left at the end of the text is added. Finishing the "ab cd" example: line
            ' "ab"+LF ends in LF, so the result is "ab"+LF+"cd".
            If singleChar <> "" Then
                If line = "" Then
                    line = Trim(singleChar)
                    totalLines = 1
                Else
                    If Microsoft.VisualBasic.Right(line, 1) = vbLf Then
                        line = Trim(line) & Trim(singleChar)
                    Else
                        line = Trim(line) & newString & Trim(singleChar)
                        totalLines = totalLines + 1
                    End If
                End If
            Else
                line = Trim(line)
            End If

            ' The wrapped value always ends in LF, so an empty text yields a single LF and is
            ' measured as one blank line.
            line = line & vbLf

            rp = New Drawing.PointF(0, 0)
            ts = g.MeasureString(line, Me.mFont, rp, Drawing.StringFormat.GenericTypographic)
            newValue = line
        Else
            ' newValue keeps whatever the caller passed.
            ts = New System.Drawing.SizeF(0, 0)
        End If

        Debugger.traceOut("OUT-AtomText:getSizeAndValue")
    End Sub

    ''' <summary>
    ''' The raw auto-size flags are written, not the getters, so a flag set while the view is not
    ''' stretchable still survives a save. The font size goes through XmlConvert, which keeps the
    ''' number independent of the current culture.
    ''' </summary>
    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        Dim node As System.Xml.XmlElement = MyBase.getSerializeNode(parentNode, copying)
        node.SetAttribute("FontName", mFont.Name)
        node.SetAttribute("FontSize", Xml.XmlConvert.ToString(mFont.Size))
        node.SetAttribute("FontStyle", CInt(mFont.Style).ToString)
        node.SetAttribute("FontColor", ColorTranslator.ToHtml(FontColor))
        node.SetAttribute("Justification", CInt(Justification).ToString)
        node.SetAttribute("AutoSizeHorizontally", mAutoSizeHorizontally.ToString)
        node.SetAttribute("AutoSizeVertically", mAutoSizeVertically.ToString)
        Return node
    End Function

    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            MyBase.setSerializeNode = Value
            ' A state put back by undo or redo ends the run of typing, so the next key saves again.
            appendMode = False
            Dim el As System.Xml.XmlElement = CType(Value, System.Xml.XmlElement)
            ' A node without FontName carries no text settings, and the item keeps its current
            ' ones.
            If Not el.HasAttribute("FontName") Then Return
            ' The style and justification are stored as their integer values and cast back here.
            mFont = New Font(el.GetAttribute("FontName"), Xml.XmlConvert.ToSingle(el.GetAttribute("FontSize")), CType(CInt(el.GetAttribute("FontStyle")), FontStyle))
            FontColor = ColorTranslator.FromHtml(el.GetAttribute("FontColor"))
            Justification = CType(CInt(el.GetAttribute("Justification")), TextJustificationTypes)
            ' The flags go through their setters, so the view's stretchable state is updated as it
            ' would be by the user. Boolean.ToString wrote True or False, which CBool reads back.
            AutoSizeHorizontally = CBool(el.GetAttribute("AutoSizeHorizontally"))
            AutoSizeVertically = CBool(el.GetAttribute("AutoSizeVertically"))
            metaFileValid = False
        End Set
    End Property

    Private appendMode As Boolean
    Private Sub AtomText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Keys only edit the text when neither Ctrl nor Alt is held and the item's view is
        ' selected.
        If e.Control = False And e.Alt = False And ParentAtomView.Selected Then
            Dim backSpace As Boolean = False
            Dim addChar As String
            ' Letter key codes equal the ASCII capitals, so adding 32 gives the lower case; only
            ' Shift decides the case.
            If e.KeyCode >= System.Windows.Forms.Keys.A And e.KeyCode <= System.Windows.Forms.Keys.Z Then
                If e.Shift Then
                    addChar = Chr(e.KeyCode)
                Else
                    addChar = Chr(e.KeyCode + 32)
                End If
            ElseIf e.KeyCode >= System.Windows.Forms.Keys.NumPad0 And e.KeyCode <= System.Windows.Forms.Keys.NumPad9 Then
                ' Keypad digits run from 96 upward, so subtracting 48 gives the ASCII digit, e.g.
                ' NumPad5 (101) becomes 53, "5".
                addChar = Chr(e.KeyValue - 48)
            Else
                If e.KeyCode = System.Windows.Forms.Keys.Enter Then
                    addChar = vbLf
                ElseIf e.KeyCode = System.Windows.Forms.Keys.Decimal Then 'Number pad decimal
                    ' With Shift held, the keypad decimal and Space set no character.
                    If Not e.Shift Then addChar = "."
                ElseIf e.KeyCode = System.Windows.Forms.Keys.Space Then
                    If Not e.Shift Then addChar = " "
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemOpenBrackets Then
                    If e.Shift Then
                        addChar = "{"
                    Else
                        addChar = "["
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemCloseBrackets Then
                    If e.Shift Then
                        addChar = "}"
                    Else
                        addChar = "]"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemPipe Then
                    If e.Shift Then
                        addChar = "|"
                    Else
                        addChar = Chr(92)
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemSemicolon Then
                    If e.Shift Then
                        addChar = ":"
                    Else
                        addChar = ";"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemQuotes Then
                    If e.Shift Then
                        addChar = """"
                    Else
                        addChar = "'"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.Oemcomma Then
                    If e.Shift Then
                        addChar = "<"
                    Else
                        addChar = ","
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemPeriod Then
                    If e.Shift Then
                        addChar = ">"
                    Else
                        addChar = "."
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemQuestion Then
                    If e.Shift Then
                        addChar = "?"
                    Else
                        addChar = "/"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.OemMinus Then
                    If e.Shift Then
                        addChar = "_"
                    Else
                        addChar = "-"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.Oemplus Then
                    If e.Shift Then
                        addChar = "+"
                    Else
                        addChar = "="
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.Oemtilde Then
                    If e.Shift Then
                        addChar = "~"
                    Else
                        addChar = "`"
                    End If
                ElseIf e.KeyValue = System.Windows.Forms.Keys.Divide Then
                    addChar = "/"
                ElseIf e.KeyValue = System.Windows.Forms.Keys.Multiply Then
                    addChar = "*"
                ElseIf e.KeyValue = System.Windows.Forms.Keys.Subtract Then
                    addChar = "-"
                ElseIf e.KeyValue = System.Windows.Forms.Keys.Add Then
                    addChar = "+"
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D1 Then
                    If e.Shift Then
                        addChar = "!"
                    Else
                        addChar = "1"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D2 Then
                    If e.Shift Then
                        addChar = "@"
                    Else
                        addChar = "2"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D3 Then
                    If e.Shift Then
                        addChar = "#"
                    Else
                        addChar = "3"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D4 Then
                    If e.Shift Then
                        addChar = "$"
                    Else
                        addChar = "4"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D5 Then
                    If e.Shift Then
                        addChar = "%"
                    Else
                        addChar = "5"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D6 Then
                    If e.Shift Then
                        addChar = "^"
                    Else
                        addChar = "6"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D7 Then
                    If e.Shift Then
                        addChar = "&"
                    Else
                        addChar = "7"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D8 Then
                    If e.Shift Then
                        addChar = "*"
                    Else
                        addChar = "8"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D9 Then
                    If e.Shift Then
                        addChar = "("
                    Else
                        addChar = "9"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.D0 Then
                    If e.Shift Then
                        addChar = ")"
                    Else
                        addChar = "0"
                    End If
                ElseIf e.KeyCode = System.Windows.Forms.Keys.Back Then
                    backSpace = True

                Else
                    ' Any other key leaves the text and the run of typing as they were.
                    Exit Sub
                End If
            End If
            ' Within a run, each key edits the end of the text: backspace drops the last character
            ' if there is one, and anything else is appended.
            If appendMode Then 'We are adding new characters
                If backSpace Then
                    If Len(LinkedDataValues(1).mStandardValue) > 0 Then LinkedDataValues(1).mStandardValue = Microsoft.VisualBasic.Left(LinkedDataValues(1).mStandardValue, Len(LinkedDataValues(1).mStandardValue) - 1)
                Else
                    LinkedDataValues(1).mStandardValue = LinkedDataValues(1).mStandardValue & addChar
                End If
            Else 'The first character entered
                ' The first key of a run replaces the text: backspace clears it, and a character
                ' becomes the whole text. The state is saved through the canvas only when the text
                ' actually changes, so one run of typing gives one saved state.
                If backSpace Then
                    If LinkedDataValues(1).mStandardValue <> "" Then
                        getCanvas.saveComponentState(Me)
                        LinkedDataValues(1).mStandardValue = ""
                    End If
                Else
                    getCanvas.saveComponentState(Me)
                    LinkedDataValues(1).mStandardValue = addChar
                End If
            End If
            ' Typed text makes slot 1 a standard value, whatever it was linked to before.
            LinkedDataValues(1).valueType = linkedValueTypes.standard
            metaFileValid = False
            ' The canvas revalidates after each key, which resizes an auto-sized item to the new
            ' text.
            getCanvas.validateSettings(False)
            ' Every handled key, even a backspace on empty text, opens a run, which stays open
            ' until onSelected or setSerializeNode ends it.
            appendMode = True
        End If
    End Sub
End Class
Partial Public Class AtomShape
    Inherits AtomBase

#Region " Windows Form Designer generated code "

    Private propertyWindow_AtomBase As frmPropertyShape

    Public Sub New()
        ' The default shape is a rectangle.
        Me.New(EnumShapes.Rectangle)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.componentID = 4
        Me.Name = "AtomShape"
        ToolTip1.SetToolTip(Me, "Shape object")
    End Sub

#End Region

    Private Const mNodeName As String = "Shape"


    Public Overrides ReadOnly Property NodeName() As String
        Get
            Return Me.mNodeName
        End Get
    End Property


    Dim mShapeColor As System.Drawing.Color
    Public Property shapeColor() As System.Drawing.Color
        Get
            Return mShapeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' Compared by ARGB value, like the other colour setters in this file.
            If mShapeColor.ToArgb = Value.ToArgb Then Return
            mShapeColor = Value
            metaFileValid = False
        End Set
    End Property

    Dim mborderColor As System.Drawing.Color
    Public Property borderColor() As System.Drawing.Color
        Get
            Return Me.mborderColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If mborderColor.ToArgb = Value.ToArgb Then Return
            mborderColor = Value
            metaFileValid = False
        End Set
    End Property

    Public mborderwidth As Single
    Public Property borderWidth() As Single
        Get
            Return Me.mborderwidth
        End Get
        Set(ByVal Value As Single)
            If Me.mborderwidth = Value Then Return
            Me.mborderwidth = Value
            metaFileValid = False
        End Set
    End Property

    Dim mShapeType As EnumShapes
    Public Property shapeType() As EnumShapes
        Get
            Return mShapeType
        End Get
        Set(ByVal Value As EnumShapes)
            If mShapeType = Value Then Return
            mShapeType = Value
            metaFileValid = False
        End Set
    End Property

    Public Sub New(ByVal shape As EnumShapes)
        MyBase.New()
        InitializeComponent()
        mShapeType = shape
        ' A new shape has no fill and a 1-point black border.
        mShapeColor = Color.Transparent
        mborderColor = Color.Black
        mborderwidth = 1
    End Sub

    Public Overrides Sub showPropertyWindow()
        If Me.Visible Then Me.showPropertyWindow(propertyWindow_AtomBase, New frmPropertyShape, Me.Name)
    End Sub

    ''' <summary>
    ''' The border lies inside the item's box, so a wide border does not grow the shape.
    ''' </summary>
    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
        Dim state As Drawing2D.GraphicsState = AtomDrawing.beginPoints(g, xOffset, yOffset)
        ' The box is not turned: a shape is the same rectangle or ellipse at any angle, drawn
        ' within the item's width and height.
        Dim box As New RectangleF(xOffset, yOffset, componentWidth, componentHeight)
        ' A fill with zero alpha, such as the transparent default, is skipped.
        If shapeColor.A > 0 Then
            Dim brush As New SolidBrush(shapeColor)
            If shapeType = EnumShapes.Ellipse Then g.FillEllipse(brush, box) Else g.FillRectangle(brush, box)
            brush.Dispose()
        End If
        If borderWidth > 0 Then
            ' The pen is centred on the path, so moving the path half the width inward keeps the
            ' stroke inside the box. Example: a 4-point border on a 100 by 50 box is drawn on a 96
            ' by 46 path starting 2 points in.
            box.Inflate(-borderWidth / 2, -borderWidth / 2)
            Dim pen As New Pen(borderColor, borderWidth)
            If shapeType = EnumShapes.Ellipse Then
                g.DrawEllipse(pen, box)
            Else
                g.DrawRectangle(pen, box.X, box.Y, box.Width, box.Height)
            End If
            pen.Dispose()
        End If
        g.Restore(state)
    End Sub

    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        Dim node As System.Xml.XmlElement = MyBase.getSerializeNode(parentNode, copying)
        node.SetAttribute("ShapeType", CInt(shapeType).ToString)
        node.SetAttribute("ShapeColor", ColorTranslator.ToHtml(shapeColor))
        node.SetAttribute("BorderColor", ColorTranslator.ToHtml(borderColor))
        node.SetAttribute("BorderWidth", Xml.XmlConvert.ToString(borderWidth))
        Return node
    End Function

    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            MyBase.setSerializeNode = Value
            Dim el As System.Xml.XmlElement = CType(Value, System.Xml.XmlElement)
            ' A node without ShapeType keeps the shape's current settings.
            If Not el.HasAttribute("ShapeType") Then Return
            shapeType = CType(CInt(el.GetAttribute("ShapeType")), EnumShapes)
            shapeColor = ColorTranslator.FromHtml(el.GetAttribute("ShapeColor"))
            borderColor = ColorTranslator.FromHtml(el.GetAttribute("BorderColor"))
            borderWidth = Xml.XmlConvert.ToSingle(el.GetAttribute("BorderWidth"))
        End Set
    End Property

End Class
Partial Public Class AtomLine
    Inherits AtomBase

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.componentID = 4
        Me.Name = "AtomLine"
        Me.Size = New System.Drawing.Size(96, 96)
        ToolTip1.SetToolTip(Me, "Line object")

    End Sub

#End Region


    Private mLineColor As System.Drawing.Color
    Private Const mNodeName As String = "Line"
    Private propertyWindow_AtomBase As frmPropertyLine
    Public mlineThickness As Single
    Public mlineAngle As Single

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        mLineColor = Color.Black
        mlineThickness = 1
    End Sub

    Public Overrides Sub showPropertyWindow()
        If Me.Visible Then Me.showPropertyWindow(propertyWindow_AtomBase, New frmPropertyLine, Me.Name)
    End Sub

    ''' <summary>
    ''' Where an end handle sits in the item's box, in points, read from its anchor: a handle
    ''' anchored to no side of an axis sits in the middle of it.
    ''' </summary>
    Private Function handlePoint(ByVal handle As Control, ByVal defaultAnchor As AnchorStyles, ByVal xOffset As Single, ByVal yOffset As Single) As PointF
        ' Without a view the handle is Nothing and is never read; the default anchor places the
        ' end instead.
        Dim a As AnchorStyles = defaultAnchor
        If ParentAtomView IsNot Nothing Then a = handle.Anchor
        Dim p As New PointF(xOffset + componentWidth / 2, yOffset + componentHeight / 2)
        ' When a handle is anchored to both opposite sides, Right or Bottom wins because it is
        ' applied last.
        If (a And AnchorStyles.Left) <> 0 Then p.X = xOffset
        If (a And AnchorStyles.Right) <> 0 Then p.X = xOffset + componentWidth
        If (a And AnchorStyles.Top) <> 0 Then p.Y = yOffset
        If (a And AnchorStyles.Bottom) <> 0 Then p.Y = yOffset + componentHeight
        Return p
    End Function

    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
        Dim state As Drawing2D.GraphicsState = AtomDrawing.beginPoints(g, xOffset, yOffset)
        Dim startHandle, endHandle As Control
        ' Without a view both handles stay Nothing, and the line runs from the top-left to the
        ' bottom-right corner.
        If ParentAtomView IsNot Nothing Then
            startHandle = ParentAtomView.startPoint
            endHandle = ParentAtomView.endPoint
        End If
        Dim pen As New Pen(lineColor, lineThickness)
        g.DrawLine(pen, handlePoint(startHandle, AnchorStyles.Left Or AnchorStyles.Top, xOffset, yOffset), handlePoint(endHandle, AnchorStyles.Bottom Or AnchorStyles.Right, xOffset, yOffset))
        pen.Dispose()
        g.Restore(state)
    End Sub
    Public Overrides ReadOnly Property NodeName() As String
        Get
            Return Me.mNodeName
        End Get
    End Property

    Public Property lineColor() As System.Drawing.Color
        Get
            Return mLineColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            If mLineColor.ToArgb = Value.ToArgb Then Return
            mLineColor = Value
            metaFileValid = False
        End Set
    End Property

    Public Function isHorizontal() As Boolean
        ' Both tests compare the handles' control positions and report False when there is no
        ' view.
        If ParentAtomView IsNot Nothing AndAlso ParentAtomView.startPoint.Top = ParentAtomView.endPoint.Top Then Return True
        Return False
    End Function

    Public Function isVertical() As Boolean
        If ParentAtomView IsNot Nothing AndAlso ParentAtomView.startPoint.Left = ParentAtomView.endPoint.Left Then Return True
        Return False
    End Function

    Public Property lineThickness() As Single
        Get
            Return Me.mlineThickness
        End Get
        Set(ByVal Value As Single)
            If Me.mlineThickness = Value Then Return
            Me.mlineThickness = Value
            metaFileValid = False
        End Set
    End Property

    Public Property lineAngle() As Single
        Get
            ' Reads the angle back from which of ldd, rdd, bdd and tdd the two handles sit on: 0,
            ' 90, 180 or 270 when they match one of those pairs, and -1 for any other layout. It
            ' needs a view; getSerializeNode only reads it when there is one.
            With ParentAtomView
                If .startPoint.Left = .ldd.Left And .startPoint.Top = .ldd.Top And .endPoint.Left = .rdd.Left And .endPoint.Top = .rdd.Top Then
                    Return 0
                ElseIf .startPoint.Left = .bdd.Left And .startPoint.Top = .bdd.Top And .endPoint.Left = .tdd.Left And .endPoint.Top = .tdd.Top Then
                    Return 90
                ElseIf .startPoint.Left = .rdd.Left And .startPoint.Top = .rdd.Top And .endPoint.Left = .ldd.Left And .endPoint.Top = .ldd.Top Then
                    Return 180
                ElseIf .startPoint.Left = .tdd.Left And .startPoint.Top = .tdd.Top And .endPoint.Left = .bdd.Left And .endPoint.Top = .bdd.Top Then
                    Return 270
                End If
                Return -1
            End With
        End Get
        Set(ByVal Value As Single)
            ' An unchanged angle moves nothing; setSerializeNode sets mlineAngle to NaN first so
            ' that this test always fails there.
            If Me.mlineAngle = Value Then Return
            Me.mlineAngle = Value
            Dim theta As Double
            With ParentAtomView
                theta = Value * Math.PI / 180
                ' A line whose run across the width is thinner than the line itself is treated as
                ' vertical, and one whose rise across the height is thinner is treated as
                ' horizontal. Example, thickness 1: at 90 degrees cos is about 6E-17, so the line
                ' is vertical and runs bdd to tdd; at 0 degrees sin is 0, so it runs ldd to rdd.
                ' 180 and 270 give the reverse pairs, matching what the getter reads back. A box
                ' narrower than the thickness sends even 0 down the vertical branch.
                If Math.Abs(Math.Cos(theta) * componentWidth) < lineThickness Then
                    If Value > 0 And Value < 180 Then
                        .startPoint.Location = .bdd.Location
                        .endPoint.Location = .tdd.Location
                        .startPoint.Anchor = AnchorStyles.Bottom
                        .endPoint.Anchor = AnchorStyles.Top
                    Else
                        .startPoint.Location = .tdd.Location
                        .endPoint.Location = .bdd.Location
                        .startPoint.Anchor = AnchorStyles.Top
                        .endPoint.Anchor = AnchorStyles.Bottom
                    End If
                ElseIf Math.Abs(Math.Sin(theta) * componentHeight) < lineThickness Then
                    If Value < 90 Or Value > 270 Then
                        .startPoint.Location = .ldd.Location
                        .endPoint.Location = .rdd.Location
                        .startPoint.Anchor = AnchorStyles.Left
                        .endPoint.Anchor = AnchorStyles.Right
                    Else
                        .startPoint.Location = .rdd.Location
                        .endPoint.Location = .ldd.Location
                        .startPoint.Anchor = AnchorStyles.Right
                        .endPoint.Anchor = AnchorStyles.Left
                    End If
                End If
            End With
            metaFileValid = False
        End Set
    End Property


    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        Dim node As System.Xml.XmlElement = MyBase.getSerializeNode(parentNode, copying)
        node.SetAttribute("LineColor", ColorTranslator.ToHtml(lineColor))
        node.SetAttribute("LineThickness", Xml.XmlConvert.ToString(lineThickness))
        ' LineAngle is written only with a view, since the getter needs one; a saved -1 means the
        ' handles were on no pair of side middles.
        If ParentAtomView IsNot Nothing Then node.SetAttribute("LineAngle", Xml.XmlConvert.ToString(lineAngle))
        Return node
    End Function

    ''' <summary>
    ''' The base node lays the end handles on the corners its angle gives; the line's own angle
    ''' then moves them to the middle of the sides for a horizontal or vertical line.
    ''' </summary>
    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            MyBase.setSerializeNode = Value
            Dim el As System.Xml.XmlElement = CType(Value, System.Xml.XmlElement)
            If Not el.HasAttribute("LineColor") Then Return
            lineColor = ColorTranslator.FromHtml(el.GetAttribute("LineColor"))
            lineThickness = Xml.XmlConvert.ToSingle(el.GetAttribute("LineThickness"))
            ' Without a view or a saved angle, the handles are left as the base node placed them.
            If ParentAtomView Is Nothing Or Not el.HasAttribute("LineAngle") Then Return
            ParentAtomView.verifyStartEndPointsofLine(Me.Angle(False))
            ' -1 is a line between corners, which the angle above already laid.
            If Xml.XmlConvert.ToSingle(el.GetAttribute("LineAngle")) < 0 Then Return
            ' NaN equals no value, so the setter below never returns early and always lays out the
            ' handles.
            mlineAngle = Single.NaN
            lineAngle = Xml.XmlConvert.ToSingle(el.GetAttribute("LineAngle"))
        End Set
    End Property

End Class
Partial Public Class AtomImage
    Inherits AtomBase
#Region "Windows Form Designer"
    Private components As System.ComponentModel.IContainer
    Private propertyWindow_AtomBase As frmPropertyImage
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 104)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        Me.componentID = 2
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.PictureBox1})
        Me.Name = "AtomImage"
        Me.Size = New System.Drawing.Size(168, 128)
        ToolTip1.SetToolTip(Me, "Image object")
        Me.ResumeLayout(False)
    End Sub
#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' The picture is drawn by drawSelf, so the box stays hidden and the item itself takes the
        ' mouse (select, drag, double-click), as the other items do.
        Me.PictureBox1.Visible = False
        ' The box is hidden, yet a double-click on it still opens the property window.
        AddHandler PictureBox1.DoubleClick, AddressOf PictureBox1_DoubleClick
    End Sub

    Public Overrides Sub showPropertyWindow()
        If Me.Visible Then Me.showPropertyWindow(propertyWindow_AtomBase, New frmPropertyImage, Me.Name)
    End Sub

    ''' <exclude />
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Debugger.traceOut("IN-AtomImage:PictureBox1_DoubleClick")
        ' A hidden item opens no property window.
        If Me.Visible = False Then
            Debugger.traceOut("Exit OUT-AtomImage:PictureBox1_DoubleClick")
            Return
        End If
        Me.showPropertyWindow()
        Debugger.traceOut("Trapped Error OUT-AtomImage:PictureBox1_DoubleClick")
    End Sub

    ''' <summary>
    ''' BlueprintLoad is public and not read by any code in this class.
    ''' </summary>
    Public BlueprintLoad As Boolean
    Dim originalHeight, originalWidth As Single
    Dim tryedToLoadButFailed As Boolean
    Dim img As System.Drawing.Image
    Private Const mNodeName As String = "Image"
    Private mpictureLocation As String


    Public Overrides ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    ''' <summary>
    ''' A path that fails checkPictureOK leaves the image and the stored path as they were and sets
    ''' tryedToLoadButFailed. The check runs before the equality test, so setting the current path
    ''' again still checks the file and shows its message if it has gone.
    ''' </summary>
    Public Property pictureLocation(ByVal skipResize As Boolean) As String
        Get
            Return mpictureLocation
        End Get
        Set(ByVal Value As String)
            If checkPictureOK(Value) = False Then
                tryedToLoadButFailed = True
                Return
            End If
            If mpictureLocation <> Value Then
                Dim oldImg As Image = img
                img = Image.FromFile(Value)
                ' The previous image is released once the new one is loaded, which frees its file.
                If Not oldImg Is Nothing Then oldImg.Dispose()
                tryedToLoadButFailed = False
                ' The picture's own size comes from pixels over its stored resolution, e.g. 300
                ' pixels at 150 dpi is 2 inches, which UnitsToPoints turns into points.
                originalHeight = RulerConverter.UnitsToPoints(img.Height / img.VerticalResolution, supportedUnits.inch)
                originalWidth = RulerConverter.UnitsToPoints(img.Width / img.HorizontalResolution, supportedUnits.inch)
                ' skipResize keeps the item's current size; setSerializeNode uses it so that a
                ' loaded layout keeps its saved dimensions.
                If skipResize = False Then Me.scaleOriginalDimensions()
                metaFileValid = False
                mpictureLocation = Value
            End If
        End Set
    End Property

    Dim lastAngle As RotationAngles
    ''' <summary>
    ''' True when the file exists and loads as an image; otherwise the user is told why.
    ''' </summary>
    Public Function checkPictureOK(ByVal path As String) As Boolean
        ' An empty path and a missing file get the same message.
        If path = "" OrElse System.IO.File.Exists(path) = False Then
            MsgBox("#1031:Image file not found:" & path, MsgBoxStyle.Exclamation, "Error")
            Return False
        End If
        Try
            ' The file is opened and released at once, just to learn whether GDI+ can read it; the
            ' setter then loads it a second time.
            Image.FromFile(path).Dispose()
        Catch ex As Exception
            MsgBox("#1031:Not a picture that can be loaded:" & path, MsgBoxStyle.Exclamation, "Error")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The item takes the picture's own size in points, turned with the item.
    ''' </summary>
    Public Sub scaleOriginalDimensions()
        ' Without a loaded picture the item keeps its size.
        If img Is Nothing Then Return
        Dim w As Single = originalWidth, h As Single = originalHeight
        ' At 90 or 270 degrees the picture's width lies along the item's height. Example: a 144 by
        ' 72 point picture turned 90 degrees gives an item 72 wide and 144 high.
        If Me.Angle(False) = RotationAngles._90 Or Me.Angle(False) = RotationAngles._270 Then
            w = originalHeight
            h = originalWidth
        End If
        ' Without a view the two dimensions are set one at a time; with one, the size is set as a
        ' single exactSize.
        If ParentAtomView Is Nothing Then
            Me.componentWidth = w
            Me.componentHeight = h
        Else
            Me.componentSize = New exactSize(w, h)
        End If
        metaFileValid = False
    End Sub

    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
        ' An item whose picture never loaded draws nothing.
        If img Is Nothing Then Return
        Dim state As Drawing2D.GraphicsState = AtomDrawing.beginPoints(g, xOffset, yOffset)
        ' The picture is stretched to fill the item's box in the turned space, so a resized item
        ' distorts it.
        g.DrawImage(img, AtomDrawing.turnedBox(g, Me, xOffset, yOffset))
        g.Restore(state)
    End Sub

    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        Dim node As System.Xml.XmlElement = MyBase.getSerializeNode(parentNode, copying)
        node.SetAttribute("PictureLocation", mpictureLocation)
        Return node
    End Function

    ''' <summary>
    ''' The picture keeps the node's size; an item that never had one asks for none.
    ''' </summary>
    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            MyBase.setSerializeNode = Value
            Dim path As String = CType(Value, System.Xml.XmlElement).GetAttribute("PictureLocation")
            ' An empty path, or one equal to the current path, loads nothing; a path that fails to
            ' load shows its message and leaves the current picture in place.
            If path <> "" And path <> mpictureLocation Then pictureLocation(True) = path
        End Set
    End Property

End Class
''' <summary>
''' Shared steps of the items' drawSelf: offsets arrive in the caller's page unit (points, display
''' units or pixels, as AtomBarcode.drawSelf takes them), items draw in points.
''' </summary>
Friend Module AtomDrawing
    ''' <summary>
    ''' Saves g's state for the caller's Restore, switches g to points and turns the offsets into
    ''' points.
    ''' </summary>
    Friend Function beginPoints(ByVal g As Graphics, ByRef xOffset As Single, ByRef yOffset As Single) As Drawing2D.GraphicsState
        ' The caller gets this state back and must pass it to Restore, which undoes the unit
        ' change below and any transforms added later.
        Dim state As Drawing2D.GraphicsState = g.Save()
        ' Display and Point offsets are converted by unit; any other page unit, Pixel among them,
        ' is taken as device pixels and turned into inches through the DPI.
        Select Case g.PageUnit
            Case GraphicsUnit.Display
                xOffset = RulerConverter.UnitsToPoints(xOffset, supportedUnits.display)
                yOffset = RulerConverter.UnitsToPoints(yOffset, supportedUnits.display)
            Case GraphicsUnit.Point
            Case Else
                xOffset = RulerConverter.UnitsToPoints(xOffset / g.DpiX, supportedUnits.inch)
                yOffset = RulerConverter.UnitsToPoints(yOffset / g.DpiY, supportedUnits.inch)
        End Select
        ' Offsets are converted before this line because the conversion depends on the unit being
        ' replaced.
        g.PageUnit = GraphicsUnit.Point
        Return state
    End Function

    ''' <summary>
    ''' Turns g about the item's centre by its angle (clockwise, as the engine turns barcodes) and returns the item's box
    ''' in the turned space: at 90 and 270 degrees its width and height trade places.
    ''' </summary>
    Friend Function turnedBox(ByVal g As Graphics, ByVal item As AtomBase, ByVal xOffset As Single, ByVal yOffset As Single) As RectangleF
        Dim w As Single = item.componentWidth, h As Single = item.componentHeight
        Dim angle As RotationAngles = item.Angle(False)
        ' The origin moves to the item's centre, so turning keeps the item in place and the
        ' returned box is centred on 0, 0.
        g.TranslateTransform(xOffset + w / 2, yOffset + h / 2)
        ' The enum's numeric value is passed to RotateTransform as degrees; RotateTransform turns
        ' clockwise on the page.
        g.RotateTransform(CSng(angle))
        ' Example: a 100 by 40 item at 90 degrees returns (-20, -50, 40, 100). Its 40-point width
        ' lies along the turned x axis, which points down the page, so text lines run along the
        ' item's height. This matches getSizeAndValue taking componentHeight as the line limit
        ' when the item is turned.
        If angle = RotationAngles._90 Or angle = RotationAngles._270 Then
            Dim t As Single = w
            w = h
            h = t
        End If
        Return New RectangleF(-w / 2, -h / 2, w, h)
    End Function
End Module
