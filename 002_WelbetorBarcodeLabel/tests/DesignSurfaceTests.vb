Imports System.Reflection

''' <summary>
''' The design surface as a new document window builds it: items added from the canvas's own menu
''' items, then moved, stretched, aligned, ordered, deleted, copied, pasted, undone and redone.
''' </summary>
Public Class DesignSurfaceTests
    ''' <summary>
    ''' Each test takes the canvas of a new document window, so it starts with its own items,
    ''' selection and undo lists, and with the menus and DesignSpaceParent the tests use.
    ''' </summary>
    Private Shared Function newCanvas() As AtomCanvas
        Return New frmMainDocument().DesignSpace1.AtomCanvas1
    End Function

    ''' <summary>
    ''' Clicking a canvas menu item adds one item. Indexing layeredAtomViews by its Count takes the
    ''' last layer, counting from 1, and the first test shows that this is the item just added.
    ''' </summary>
    Private Shared Function add(ByVal canvas As AtomCanvas, ByVal item As MenuItem) As AtomView
        item.PerformClick()
        Return CType(canvas.layeredAtomViews(canvas.layeredAtomViews.Count), AtomView)
    End Function

    ''' <summary>
    ''' Moves and drags are made in pixels while items keep points, so expected values go through 72
    ''' / DpiX. At 96 dpi, 20 pixels give 15 points.
    ''' </summary>
    Private Shared Function pixelsToPoints(ByVal px As Single) As Single
        Using g As Graphics = New Form().CreateGraphics
            Return px * 72 / g.DpiX
        End Using
    End Function

    ''' <summary>
    ''' The mouse handlers are protected, so they are called through reflection. The event carries
    ''' zero coordinates, and the tests set Cursor.Position before each call to make the drag.
    ''' </summary>
    Private Shared Sub raiseMouse(ByVal c As Control, ByVal name As String)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {e})
    End Sub

    <Fact>
    Public Sub AddingPutsEachKindOnTopSelectedAloneAndUndoable()
        Dim canvas As AtomCanvas = newCanvas()
        Dim rect As AtomView = add(canvas, canvas.miAAtomShapeRectangle)
        Dim ellipse As AtomView = add(canvas, canvas.miAAtomShapeEllipse)
        Dim line As AtomView = add(canvas, canvas.miAAtomLine)
        Assert.Equal(EnumShapes.Rectangle, CType(rect.AtomBase1, AtomShape).shapeType)
        Assert.Equal(EnumShapes.Ellipse, CType(ellipse.AtomBase1, AtomShape).shapeType)
        Assert.True(line.isLine)
        ' Each addition is its own undo entry and takes the next orderedID, and only the newest
        ' item stays selected.
        Assert.Equal(3, canvas.containedAtomViews.Count)
        Assert.Equal(New Integer() {1, 2, 3}, New Integer() {rect.orderedID, ellipse.orderedID, line.orderedID})
        Assert.Same(line, canvas.selectedAtomViews(1))
        Assert.Equal(1, canvas.selectedAtomViews.Count)
        Assert.Equal(3, canvas.undoListCount)
    End Sub

    <Fact>
    Public Sub MoveStretchAndDeleteUndoAndRedo()
        Dim canvas As AtomCanvas = newCanvas()
        Dim v As AtomView = add(canvas, canvas.miAAtomShapeRectangle)
        Dim a As AtomBase = v.AtomBase1
        Dim left0 As Single = a.componentLeft, width0 As Single = a.componentWidth

        ' The move is given in pixels. After dropSelected, the left edge, kept in points, must
        ' have grown by those 20 pixels converted.
        canvas.moveSelected(20, 0)
        canvas.dropSelected(0, 0)
        Assert.Equal(left0 + pixelsToPoints(20), a.componentLeft, 2)

        ' Pressing on v.brdd at x 100 and releasing at x 130 drags it 30 pixels right, which must
        ' widen the item by 30 pixels' worth of points.
        Cursor.Position = New Point(100, 100)
        raiseMouse(v.brdd, "OnMouseDown")
        Cursor.Position = New Point(130, 100)
        raiseMouse(v.brdd, "OnMouseMove")
        raiseMouse(v.brdd, "OnMouseUp")
        Assert.Equal(width0 + pixelsToPoints(30), a.componentWidth, 2)

        ' Delete, stretch and move are undone in reverse order, one entry each, which leaves all
        ' three on the redo list.
        v.miDelete.PerformClick()
        Assert.Equal(0, canvas.containedAtomViews.Count)
        canvas.undo()
        Assert.Equal(1, canvas.containedAtomViews.Count)
        canvas.undo()
        Assert.Equal(width0, a.componentWidth, 2)
        canvas.undo()
        Assert.Equal(left0, a.componentLeft, 2)
        Assert.Equal(3, canvas.redoListCount)
        canvas.redo()
        canvas.redo()
        Assert.Equal(left0 + pixelsToPoints(20), a.componentLeft, 2)
        Assert.Equal(width0 + pixelsToPoints(30), a.componentWidth, 2)
        ' After the two redos the undo list holds addition, move and stretch, so the third undo
        ' removes the added item itself while the delete stays on the redo list.
        canvas.undo()
        canvas.undo()
        canvas.undo()
        Assert.Equal(0, canvas.containedAtomViews.Count)
    End Sub

    <Fact>
    Public Sub AViewPutBackByUndoAfterAZoomTakesTheZoom()
        Dim canvas As AtomCanvas = newCanvas()
        Dim v As AtomView = add(canvas, canvas.miAAtomShapeRectangle)
        Dim size1 As Size = v.Size, place1 As Point = v.Location
        v.miDelete.PerformClick()
        ' The zoom changes while the view is deleted, so the undo must put the view back at the
        ' zoom now in force.
        canvas.DesignSpaceParent.Zoom = 2
        canvas.undo()
        ' Only the part inside the h-wide border of v.ldd scales. A view 100 wide with h 4 must
        ' come back 2 * 92 + 8 = 192 wide, and one at x 10 must come back at 2 * 14 - 4 = 24, give
        ' or take a pixel of rounding.
        Dim h As Integer = v.ldd.Width
        Assert.InRange(v.Width, 2 * (size1.Width - 2 * h) + 2 * h - 1, 2 * (size1.Width - 2 * h) + 2 * h + 1)
        Assert.InRange(v.Left, 2 * (place1.X + h) - h - 1, 2 * (place1.X + h) - h + 1)
    End Sub

    <Fact>
    Public Sub TypingAfterAnUndoIsUndoneOnItsOwn()
        Dim canvas As AtomCanvas = newCanvas()
        Dim t As AtomText = CType(add(canvas, canvas.miAAtomText).AtomBase1, AtomText)
        Dim keyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        keyDown.Invoke(t, New Object() {New KeyEventArgs(Keys.A)})
        canvas.undo()
        ' Typed after the undo, K starts a new edit. The next undo must return Text rather than
        ' the undone a, and must leave the item on the canvas.
        keyDown.Invoke(t, New Object() {New KeyEventArgs(Keys.K)})
        Assert.Equal("k", t.Value)
        canvas.undo()
        Assert.Equal("Text", t.Value)
        Assert.Equal(1, canvas.containedAtomViews.Count)
    End Sub

    ''' <summary>
    ''' The setter is 100 x 60 points and the other item 40 x 20, so each edge and centre differs.
    ''' </summary>
    <Theory>
    <InlineData("miAlignHorizontalTop", 100, 0)>
    <InlineData("miAlignHorizontalBottom", 100, 40)>
    <InlineData("miAlignVerticalLeft", 0, 100)>
    <InlineData("miAlignVerticalRight", 60, 100)>
    <InlineData("miAlignCenter", 30, 20)>
    Public Sub AlignMovesTheSelectionToTheSetter(ByVal menu As String, ByVal expectLeftGap As Single, ByVal expectTopGap As Single)
        Dim canvas As AtomCanvas = newCanvas()
        Dim setter As AtomBase = add(canvas, canvas.miAAtomShapeRectangle).AtomBase1
        Dim other As AtomBase = add(canvas, canvas.miAAtomShapeRectangle).AtomBase1
        setter.componentSize = New exactSize(100, 60)
        other.componentSize = New exactSize(40, 20)
        ' Sizes and places are in points. The other item starts 100 right of and 100 below the
        ' setter, so each alignment leaves a distinct gap.
        other.componentLocation = New exactPoint(setter.componentLeft + 100, setter.componentTop + 100)
        ' The test expects the item selected here to become the setter, the one the alignment
        ' follows.
        setter.ParentAtomView.Selected = True
        Assert.True(setter.ParentAtomView.setter)
        ' The align menu items are not public, so the one named by the case is read by reflection.
        CType(GetType(AtomCanvas).GetProperty(menu, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(canvas), MenuItem).PerformClick()
        ' Gaps worked out: bottoms meet at 60 - 20 = 40, right edges at 100 - 40 = 60, and centres
        ' at (100 - 40) / 2 = 30 and (60 - 20) / 2 = 20. The axis not aligned keeps its 100.
        Assert.Equal(expectLeftGap, other.componentLeft - setter.componentLeft, 2)
        Assert.Equal(expectTopGap, other.componentTop - setter.componentTop, 2)
    End Sub

    <Fact>
    Public Sub SendToBackAndBringToFrontReorderTheLayers()
        Dim canvas As AtomCanvas = newCanvas()
        Dim a As AtomView = add(canvas, canvas.miAAtomShapeRectangle)
        Dim b As AtomView = add(canvas, canvas.miAAtomShapeEllipse)
        Dim c As AtomView = add(canvas, canvas.miAAtomLine)
        ' Sending the line back and then the rectangle forward gives the layer order line,
        ' ellipse, rectangle, and orderedID is renumbered to match that order.
        c.miOrderSendtoBack.PerformClick()
        a.miOrderBringtoFront.PerformClick()
        Assert.Equal(New AtomView() {c, b, a}, canvas.layeredAtomViews.Cast(Of AtomView).ToArray)
        Assert.Equal(New Integer() {1, 2, 3}, New Integer() {c.orderedID, b.orderedID, a.orderedID})
    End Sub

    <Fact>
    Public Sub CopyAndPasteMakeANewItemWithTheSamePlaceSizeAndValue()
        Dim canvas As AtomCanvas = newCanvas()
        Dim v As AtomView = add(canvas, canvas.miAAtomText)
        Dim text As AtomText = CType(v.AtomBase1, AtomText)
        text.Value = "ABC"
        v.miCopy.PerformClick()
        ' Paste leaves only the new item selected, so selectedAtomViews(1) is the copy. It must be
        ' a new object with its own componentID but the same value and position, and one undo
        ' removes just the copy.
        canvas.miPaste.PerformClick()
        Assert.Equal(2, canvas.containedAtomViews.Count)
        Dim copy As AtomText = CType(CType(canvas.selectedAtomViews(1), AtomView).AtomBase1, AtomText)
        Assert.NotSame(text, copy)
        Assert.NotEqual(text.componentID, copy.componentID)
        Assert.Equal("ABC", copy.Value)
        Assert.Equal(text.componentLeft, copy.componentLeft, 2)
        Assert.Equal(text.componentTop, copy.componentTop, 2)
        canvas.undo()
        Assert.Equal(1, canvas.containedAtomViews.Count)
    End Sub

    <Theory>
    <InlineData(20.0F, 16.0F)>
    <InlineData(0.1F, 0.25F)>
    <InlineData(2.0F, 2.0F)>
    Public Sub ZoomIsClampedAndResizesTheLabel(ByVal asked As Single, ByVal expected As Single)
        Dim panel As DrawingPanel = New frmMainDocument().DesignSpace1
        Dim width1 As Integer = panel.AtomCanvas1.Width
        ' Asked zooms must be clamped to between 0.25 and 16, with the canvas taking the same zoom
        ' and its width scaling from the width read at the start; a zoom of 2 doubles it.
        panel.Zoom = asked
        Assert.Equal(expected, panel.Zoom)
        Assert.Equal(expected, panel.AtomCanvas1.Zoom)
        Assert.Equal(width1 * expected, panel.AtomCanvas1.Width, 0)
    End Sub

    <Fact>
    Public Sub TheSmallestViewUnderThePointIsFound()
        Dim canvas As AtomCanvas = newCanvas()
        Dim big As AtomView = add(canvas, canvas.miAAtomShapeRectangle)
        Dim small As AtomView = add(canvas, canvas.miAAtomShapeEllipse)
        big.AtomBase1.componentSize = New exactSize(200, 100)
        small.AtomBase1.componentSize = New exactSize(20, 20)
        small.miOrderSendtoBack.PerformClick()
        ' The small ellipse is sent below the big rectangle yet is still found at a point inside
        ' it. A point near the rectangle's far corner finds the rectangle, and one right of the
        ' rectangle finds Nothing.
        Assert.Same(small, canvas.getComponentOverLocation(small.Left + 5, small.Top + 5))
        Assert.Same(big, canvas.getComponentOverLocation(big.Right - 2, big.Bottom - 2))
        Assert.Null(canvas.getComponentOverLocation(big.Right + 5, big.Top))
    End Sub
End Class
