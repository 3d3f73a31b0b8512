''' <summary>
''' Items added through the canvas menu, edited through their property windows, as the program does.
''' </summary>
Public Class ItemTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own shown form and canvas,
    ''' disposed in Dispose.
    ''' </summary>
    Private ReadOnly host As New Form
    Private ReadOnly canvas As AtomCanvas

    Public Sub New()
        Dim panel As New DrawingPanel
        panel.Dock = DockStyle.Fill
        host.Size = New Size(800, 600)
        host.Controls.Add(panel)
        ' The form is shown before the canvas is used, so the panel's controls run inside a live
        ' window.
        host.Show()
        canvas = panel.AtomCanvas1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub

    Private Function add(ByVal menu As MenuItem) As AtomBase
        menu.PerformClick()
        ' Adding an item selects it alone, so the first selected view holds the new item.
        Return CType(canvas.selectedAtomViews()(1), AtomView).AtomBase1
    End Function

    ''' <summary>
    ''' Opens the window on the item as the item does (showing it loads the pages), lets change set
    ''' the pages, then clicks Apply.
    ''' </summary>
    Private Sub applyWindow(ByVal w As frmPropertyBaseComponent, ByVal item As AtomBase, ByVal change As Action)
        ' The item is set before Show because showing loads the pages from it. change runs after
        ' that, so its edits are not overwritten, and Apply then takes them.
        w.myAtomBase = item
        w.Show()
        change()
        CType(field(w, "butApply"), Button).PerformClick()
        w.Dispose()
    End Sub

    Private Function field(ByVal w As Form, ByVal name As String) As Control
        ' Searches child controls at every depth and takes the first match. A missing name throws,
        ' which fails the test.
        Return w.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' The item drawn on yellow at 72 dpi, so one pixel is one point, its corner at (10, 10).
    ''' </summary>
    Private Function render(ByVal item As AtomBase) As Bitmap
        ' At 72 dpi with the page unit in points, one point draws as one pixel, so item sizes in
        ' points index pixels directly.
        Dim b As New Bitmap(400, 300)
        b.SetResolution(72, 72)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.Yellow)
            g.PageUnit = GraphicsUnit.Point
            item.drawSelf(g, 10, 10, True)
        End Using
        Return b
    End Function

    Private Function inked(ByVal b As Bitmap, ByVal x As Integer, ByVal y As Integer) As Boolean
        ' Positions are relative to the item's corner at (10, 10), and any colour other than the
        ' yellow background counts as ink.
        Return b.GetPixel(10 + x, 10 + y).ToArgb <> Color.Yellow.ToArgb
    End Function

    Private Function ink(ByVal item As AtomBase) As Integer
        Dim n As Integer
        Using b As Bitmap = render(item)
            ' Counts only pixels inside the item's box, with its width and height in points
            ' rounded to whole pixels.
            For x As Integer = 0 To CInt(item.componentWidth) - 1
                For y As Integer = 0 To CInt(item.componentHeight) - 1
                    If inked(b, x, y) Then n += 1
                Next
            Next
        End Using
        Return n
    End Function

    <Fact>
    Public Sub TextWindowSetsValueFontAndJustificationAndTheTextDraws()
        Dim t As AtomText = add(canvas.miAAtomText)
        Dim w As New frmPropertyText
        applyWindow(w, t, Sub()
                              w.tx_SV_StandardValue.Text = "Hello"
                              w.txSuffix.Text = "!"
                              w.cmboFontSize.Text = "20"
                              ' The test expects the sixth aspect button to set centred
                              ' justification. The value becomes the standard value followed by
                              ' the suffix.
                              w.tbAspect.Buttons(5).Pushed = True
                          End Sub)
        Assert.Equal("Hello!", t.Value)
        Assert.Equal(20, t.mFont.Size)
        Assert.Equal(TextJustificationTypes.Center, t.Justification)
        Assert.True(ink(t) > 0)
    End Sub

    <Theory>
    <InlineData(True, False)>
    <InlineData(False, False)>
    <InlineData(True, True)>
    Public Sub ShapeWindowHidesTheBorderAsWidthZeroAndFillsUnlessTransparent(ByVal border As Boolean, ByVal transparent As Boolean)
        Dim s As AtomShape = add(canvas.miAAtomShapeEllipse)
        Dim w As New frmPropertyShape
        applyWindow(w, s, Sub()
                              w.ckDisplayBorder.Checked = border
                              w.ckTransparentFill.Checked = transparent
                          End Sub)
        Assert.Equal(EnumShapes.Ellipse, s.shapeType)
        Assert.Equal(border, s.borderWidth > 0)
        Dim h As Integer = CInt(s.componentHeight / 2)
        Using b As Bitmap = render(s)
            ' At x 0 and mid height lies the ellipse's left edge, which is dark only with a
            ' border. The centre is inked unless the fill is transparent, and (1, 1) lies outside
            ' the curve, so it stays yellow.
            Assert.Equal(border, b.GetPixel(10, 10 + h).GetBrightness < 0.5)
            Assert.Equal(Not transparent, inked(b, CInt(s.componentWidth / 2), h))
            Assert.False(inked(b, 1, 1))
        End Using
    End Sub

    ''' <summary>
    ''' End points typed in cm give the angle (counter-clockwise, y downward); applied, the line
    ''' runs between them, so only one of the box's left corners is inked.
    ''' </summary>
    <Theory>
    <InlineData(0, 2, 2, 0, 45, False)>
    <InlineData(2, 2, 0, 0, 135, True)>
    <InlineData(0, 0, 2, 2, 315, True)>
    Public Sub LineWindowTakesItsAngleFromTheEndPointsAndDrawsBetweenThem(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal angle As Single, ByVal topLeftInked As Boolean)
        Dim l As AtomLine = add(canvas.miAAtomLine)
        Dim w As New frmPropertyLine
        applyWindow(w, l, Sub()
                              field(w, "nbStartX").Text = CStr(x1)
                              field(w, "nbStartY").Text = CStr(y1)
                              field(w, "nbEndX").Text = CStr(x2)
                              field(w, "nbEndY").Text = CStr(y2)
                              ' The angle field is checked before Apply. From (0, 2) to (2, 0) the
                              ' line goes right and up, which is 45 degrees counter-clockwise with
                              ' y downward; right and down gives 315, and left and up gives 135.
                              Assert.Equal(angle, CSng(field(w, "nbLineAngle").Text), 2)
                          End Sub)
        ' All three cases span 2 cm across, and 2 / 2.54 * 72 = 56.69 points.
        Assert.Equal(56.69F, l.componentWidth, 1)
        Using b As Bitmap = render(l)
            ' A line from top-left to bottom-right inks the top-left corner, while one rising from
            ' bottom-left inks the bottom-left corner, and no case inks both.
            Assert.Equal(topLeftInked, inked(b, 2, 2))
            Assert.Equal(Not topLeftInked, inked(b, 2, CInt(l.componentHeight) - 2))
        End Using
    End Sub

    ''' <summary>
    ''' Wrapping (| stands for a line feed) to a width that just holds widest: lines break at the
    ''' last space that fits, typed line feeds stay, a word too long for the width is split. Text
    ''' turned by 90 degrees runs along the height, so the height is that width.
    ''' </summary>
    <Theory>
    <InlineData("aaa bbb ccc", "aaa bbb", "aaa bbb|ccc|", False)>
    <InlineData("ab|cd", "abcdef", "ab|cd|", False)>
    <InlineData("abcdefgh", "abcd", "abcd|efgh|", False)>
    <InlineData("abcdefgh", "abcd", "abcd|efgh|", True)>
    Public Sub WrappingBreaksAtSpacesKeepsLineFeedsAndSplitsLongWords(ByVal value As String, ByVal widest As String, ByVal expected As String, ByVal turned As Boolean)
        Dim t As New AtomText
        t.ValueToDraw = value.Replace("|", vbLf)
        Using b As New Bitmap(10, 10), g As Graphics = Graphics.FromImage(b)
            ' The width is the widest string measured typographically, turned into points, plus
            ' one. It therefore just holds widest and nothing longer: aaa bbb fits, but aaa bbb
            ' ccc does not.
            Dim ts As SizeF = g.MeasureString(widest, t.mFont, New PointF(0, 0), StringFormat.GenericTypographic)
            t.componentWidth = ts.Width * 72 / g.DpiX + 1
            If turned Then
                ' Turned by 90 degrees, the text wraps along the height, so the measured width
                ' moves there. The width shrinks to 1, so the expected wrap can come only from the
                ' height.
                t.Angle(False) = RotationAngles._90
                t.componentHeight = t.componentWidth
                t.componentWidth = 1
            End If
            Dim wrapped As String = Nothing
            ' The wrapped text comes back in wrapped, with each line ending in a line feed, as the
            ' expected strings show.
            t.getSizeAndValue(g, ts, wrapped, 2)
            Assert.Equal(expected.Replace("|", vbLf), wrapped)
        End Using
    End Sub

    <Fact>
    Public Sub AHorizontalLineIsUndoneAndRedoneThroughItsNode()
        Dim l As AtomLine = add(canvas.miAAtomLine)
        Dim w As New frmPropertyLine
        applyWindow(w, l, Sub()
                              field(w, "nbStartX").Text = "0"
                              field(w, "nbStartY").Text = "1"
                              field(w, "nbEndX").Text = "3"
                              field(w, "nbEndY").Text = "1"
                              ' From (0, 1) to (3, 1) cm is level, so the line must become
                              ' horizontal. 0.1 cm is 0.1 / 2.54 * 72 = 2.83 points thick.
                              field(w, "nbLineThickness").Text = "0.1"
                          End Sub)
        Assert.True(l.isHorizontal())
        canvas.undo()
        ' The item is read again from the canvas after undo and after redo, so the checks do not
        ' rest on the old object being the one restored.
        l = CType(canvas.containedAtomViews()(1), AtomView).AtomBase1
        Assert.False(l.isHorizontal())
        canvas.redo()
        l = CType(canvas.containedAtomViews()(1), AtomView).AtomBase1
        Assert.True(l.isHorizontal())
        Assert.Equal(2.83F, l.lineThickness, 1)
    End Sub

    <Fact>
    Public Sub ImageWindowLoadsThePictureAtItsOwnSizeInPointsAndDrawsIt()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "itemtests.png")
        ' The picture is 144 x 72 pixels. The test expects 108 x 54 points, its size at 96 dpi
        ' (1.5 x 0.75 inch), and a red pixel at (36, 18) inside the drawn box.
        Using b As New Bitmap(144, 72)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Red)
            End Using
            b.Save(path, Imaging.ImageFormat.Png)
        End Using
        Dim i As AtomImage = add(canvas.miAAtomImage)
        Dim w As New frmPropertyImage
        applyWindow(w, i, Sub() w.txImagePath.Text = path)
        Assert.Equal(path, i.pictureLocation(False))
        Assert.Equal(108, i.componentWidth, 1)
        Assert.Equal(54, i.componentHeight, 1)
        Using b As Bitmap = render(i)
            Assert.Equal(Color.Red.ToArgb, b.GetPixel(10 + 36, 10 + 18).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub BarcodeWindowSetsSymbologyAndValueAndTheBarsDraw()
        Dim b As AtomBarcode = add(canvas.miAddBarCode)
        Dim w As New frmPropertyBarcode
        applyWindow(w, b, Sub()
                              ' The combo's index is set straight from the enum value, so the test
                              ' relies on its entries following the enum's order.
                              CType(field(w, "cmboEncoding"), ComboBox).SelectedIndex = Welbetor.Barcode.enumBarType.Code39
                              w.tx_SV_StandardValue.Text = "ABC123"
                          End Sub)
        Assert.Equal(Welbetor.Barcode.enumBarType.Code39, b.SymbologyID)
        Assert.Equal("ABC123", b.BarCode.Data)
        ' A width above 50 points and some ink show that bars were laid out and drawn for the
        ' value.
        Assert.True(b.componentWidth > 50)
        Assert.True(ink(b) > 0)
    End Sub

    ''' <summary>
    ''' Each message box (the refusal's) is closed as soon as it shows; the corrected value is then
    ''' taken.
    ''' </summary>
    <Fact>
    Public Sub BarcodeWindowTakesACorrectedValueAfterARefusal()
        Dim b As AtomBarcode = add(canvas.miAddBarCode)
        Dim w As New frmPropertyBarcode
        ' Every 50 ms the timer closes the first modal form open, so the refusal's message never
        ' waits for a user.
        Using tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     For Each f As Form In Application.OpenForms
                                         If f.Modal Then f.Close() : Exit For
                                     Next
                                 End Sub
            tmr.Start()
            applyWindow(w, b, Sub()
                                  CType(field(w, "cmboEncoding"), ComboBox).SelectedIndex = Welbetor.Barcode.enumBarType.EAN13
                                  w.tx_SV_StandardValue.Text = "59012ABC1234"
                                  ' Apply is pressed inside change with letters in an EAN13 value.
                                  ' The test expects it refused, with Data unchanged and the
                                  ' window still open, so the digits-only value is taken by
                                  ' applyWindow's own click.
                                  CType(field(w, "butApply"), Button).PerformClick()
                                  Assert.NotEqual("59012ABC1234", b.BarCode.Data)
                                  w.tx_SV_StandardValue.Text = "590123412345"
                              End Sub)
        End Using
        Assert.Equal("590123412345", b.BarCode.Data)
        Assert.Equal("590123412345", b.Value)
    End Sub

    ''' <summary>
    ''' A value linked to the second column, or incremented per label, keeps its type, column and
    ''' value through Apply on an unchanged Value page, also when the first row has no cell there.
    ''' </summary>
    <Theory>
    <InlineData(linkedValueTypes.linked, "111,Apple")>
    <InlineData(linkedValueTypes.incremented, "111,Apple")>
    <InlineData(linkedValueTypes.linked, "111")>
    Public Sub ValuePageKeepsTheItemsOwnColumnOrIncrement(ByVal type As linkedValueTypes, ByVal firstRow As String)
        Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath(), "ItemTests.csv")
        IO.File.WriteAllText(csv, "Code,Name" & vbLf & firstRow & vbLf)
        Dim dataSet As LinkedDataSet = canvas.externalDataSet
        dataSet.AllLinkedData.Add(New LinkedData(dataSet))
        dataSet(1).setLinkSettings(LinkedData.ExternalDataTypes.CSV, csv, "", "", True, False, "", "", False, False)
        dataSet(1).linkExternalData(True)
        Dim t As AtomText = add(canvas.miAAtomText)
        t.LinkedDataValues(1).valueType = type
        t.LinkedDataValues(1).mLinkedValueColumn = 1
        t.LinkedDataValues(1).mtableKey = dataSet(1).LinkedDataID
        Dim before As String = t.Value
        ' Apply is clicked with no edits at all, and the link type, column and value read before
        ' must all come through unchanged.
        applyWindow(New frmPropertyText, t, Sub()
                                               End Sub)
        Assert.Equal(type, t.LinkedDataValues(1).valueType)
        Assert.Equal(1, t.LinkedDataValues(1).mLinkedValueColumn)
        Assert.Equal(before, t.Value)
    End Sub

    <Fact>
    Public Sub TypingIntoTheSelectedTextReplacesThenAppendsAndBackspaceAndUndoRestore()
        Dim t As AtomText = add(canvas.miAAtomText)
        Dim keyDown As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' Starting on the selected default Text, A replaces it and Shift+B appends B. D1 adds a
        ' character that Back then removes, which gives aB.
        For Each k As Keys In New Keys() {Keys.A, Keys.B Or Keys.Shift, Keys.D1, Keys.Back}
            keyDown.Invoke(t, New Object() {New KeyEventArgs(k)})
        Next
        Assert.Equal("aB", t.Value)
        ' One undo returns Text, so the four keys make a single undo entry.
        canvas.undo()
        Assert.Equal("Text", CType(CType(canvas.containedAtomViews()(1), AtomView).AtomBase1, AtomText).Value)
    End Sub
End Class
