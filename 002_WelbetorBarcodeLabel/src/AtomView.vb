' A design-surface view for one label item: it wraps the item control AtomBase1 and surrounds it
' with eight edge and corner handles, or with two end-point handles when the item is a line.
' Pressing a handle snapshots the item's serialized state. Mouse moves then change the item's
' location and size in points, and the release puts the snapshot on the canvas's undo list if
' anything changed. Presses on the item itself select it, toggle it with Ctrl, and start a drag
' that the canvas carries out for the whole selection until release. The canvas is found lazily
' through the item and gets selection changes, moves, alignment, clipboard, delete and z-order
' requests from the context menu.
Imports System.Xml
Public Class AtomView
    Inherits System.Windows.Forms.UserControl

    Dim bisDraggable As Boolean

    Dim bisSelectable As Boolean

    Dim bisStretchable As Boolean
    ''' <summary>
    ''' Shared across all views: whether Ctrl was held at the latest press on any item.
    ''' </summary>
    Public Shared multiSelect As Boolean

    ''' <summary>
    ''' Filled on first use by getCanvas from the item and kept from then on.
    ''' </summary>
    Protected mAtomCanvas As AtomCanvas

    ''' <summary>
    ''' Written only through setOrderedID; orderedID hides it while no canvas is found.
    ''' </summary>
    Private mOrderedID As Integer

    Private mSelected As Boolean

    Private mSetter As Boolean
    ''' <summary>
    ''' The view whose setter flag was last turned on; turning it on in another view turns this one
    ''' off first.
    ''' </summary>
    Public Shared ddsetter As AtomView
    ''' <summary>
    ''' True between a left-button press on a handle and its release; stretch does nothing outside
    ''' that span.
    ''' </summary>
    Private inAStretch As Boolean
    Private mstretchmode As Boolean

    ''' <summary>
    ''' Shared, so one drag flag covers every view; a press on one view starts a drag that moves the
    ''' whole selection.
    ''' </summary>
    Private Shared mdragmode As Boolean
    Dim skipRefreshDuringStretch As Boolean
    Private stopLoad As Boolean
    Private mIsLine As Boolean

    Private minteriorX As Single
    Private minteriorY As Single

    Private lastlastX As Single
    Private lastlastY As Single
    ''' <summary>
    ''' Screen position of the mouse at the last applied step of a drag or stretch; every delta is
    ''' measured from here.
    ''' </summary>
    Private lastX As Single
    Private lastY As Single

    ''' <summary>
    ''' Set to this view when a handle is grabbed and cleared on release; shared by all views.
    ''' </summary>
    Private Shared grabbedComponent As Welbetor.BarcodeLabel.AtomView
    ''' <summary>
    ''' Serialized item state taken at the grab, compared at release and handed to undo.
    ''' </summary>
    Private originalStateBeforeGrabbingCorner As Xml.XmlNode

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Each of the eight handles gets the same grab and release handlers and its own stretch
        ' handler, whose edge factors match where the handle sits.
        AddHandler bdd.MouseUp, AddressOf releaseStretch
        AddHandler bdd.MouseDown, AddressOf grabcorner
        AddHandler bdd.MouseMove, AddressOf b_stretch
        AddHandler bldd.MouseUp, AddressOf releaseStretch
        AddHandler bldd.MouseDown, AddressOf grabcorner
        AddHandler bldd.MouseMove, AddressOf bl_stretch
        AddHandler brdd.MouseUp, AddressOf releaseStretch
        AddHandler brdd.MouseDown, AddressOf grabcorner
        AddHandler brdd.MouseMove, AddressOf br_stretch
        AddHandler ldd.MouseUp, AddressOf releaseStretch
        AddHandler ldd.MouseMove, AddressOf l_stretch
        AddHandler ldd.MouseDown, AddressOf grabcorner
        AddHandler miAlignHorizontalBottom.Click, AddressOf miAlignHorizontalBottom_Click
        AddHandler miAlignHorizontalMiddle.Click, AddressOf miAlignHorizontalMiddle_Click
        AddHandler miAlignHorizontalTop.Click, AddressOf miAlignHorizontalTop_Click
        AddHandler miAlignVerticalLeft.Click, AddressOf miAlignVerticalLeft_Click
        AddHandler miAlignVerticalMiddle.Click, AddressOf miAlignVerticalMiddle_Click
        AddHandler miAlignVerticalRight.Click, AddressOf miAlignVerticalRight_Click
        AddHandler miCopy.Click, AddressOf miCopy_Click
        AddHandler miDelete.Click, AddressOf miDelete_Click
        AddHandler miOrderBringtoFront.Click, AddressOf miOrderBringtoFront_Click
        AddHandler miOrderSendtoBack.Click, AddressOf miOrderSendtoBack_Click
        AddHandler miPaste.Click, AddressOf miPaste_Click
        AddHandler miProperties.Click, AddressOf miProperties_Click
        AddHandler rdd.MouseUp, AddressOf releaseStretch
        AddHandler rdd.MouseMove, AddressOf r_stretch
        AddHandler rdd.MouseDown, AddressOf grabcorner
        ' The line end points get only grab and release here; their moves go through
        ' LineStretch_MouseMove, which picks the stretch by the point's current Anchor.
        AddHandler startPoint.MouseUp, AddressOf releaseStretch
        AddHandler startPoint.MouseDown, AddressOf grabcorner
        AddHandler tdd.MouseUp, AddressOf releaseStretch
        AddHandler tdd.MouseMove, AddressOf t_stretch
        AddHandler tdd.MouseDown, AddressOf grabcorner
        AddHandler tlDD.MouseUp, AddressOf releaseStretch
        AddHandler tlDD.MouseMove, AddressOf tl_stretch
        AddHandler tlDD.MouseDown, AddressOf grabcorner
        AddHandler trdd.MouseUp, AddressOf releaseStretch
        AddHandler trdd.MouseMove, AddressOf tr_stretch
        AddHandler trdd.MouseDown, AddressOf grabcorner
        AddHandler endPoint.MouseUp, AddressOf releaseStretch
        AddHandler endPoint.MouseDown, AddressOf grabcorner
        AddHandler propertiesMenu.Popup, AddressOf propertiesMenu_Popup
    End Sub

    ''' <summary>
    ''' Because verifyStartEndPointsofLine re-anchors the end points on rotation, the point now at
    ''' the top right calls tr_stretch, so the drag moves the edges under the pointer. An Anchor
    ''' outside these eight combinations does nothing.
    ''' </summary>
    Private Sub LineStretch_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles startPoint.MouseMove, endPoint.MouseMove
        Select Case CType(sender, Label).Anchor
            Case AnchorStyles.Right Or AnchorStyles.Top
                tr_stretch(sender, e)
            Case AnchorStyles.Right Or AnchorStyles.Bottom
                br_stretch(sender, e)
            Case AnchorStyles.Left Or AnchorStyles.Bottom
                bl_stretch(sender, e)
            Case AnchorStyles.Left Or AnchorStyles.Top
                tl_stretch(sender, e)
            Case AnchorStyles.Left
                l_stretch(sender, e)
            Case AnchorStyles.Right
                r_stretch(sender, e)
            Case AnchorStyles.Top
                t_stretch(sender, e)
            Case AnchorStyles.Bottom
                b_stretch(sender, e)
        End Select
    End Sub


    ''' <summary>
    ''' Alignment items appear only when more than one view is selected; with no canvas the
    ''' visibility is left as it was.
    ''' </summary>
    Private Sub propertiesMenu_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.getCanvas() IsNot Nothing Then
            If Me.getCanvas().selectedAtomViews().Count > 1 Then
                miAlign.Visible = True
            Else
                miAlign.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the item's cached drawing out of date and asks the canvas to revalidate, unless
    ''' skipRefreshDuringStretch is set.
    ''' </summary>
    Private Sub stretchHelper()
        If Not Me.skipRefreshDuringStretch Then
            Me.AtomBase1.metaFileValid = False
            Me.getCanvas().validateSettings(True)
        End If
    End Sub


    ''' <summary>
    ''' Puts the two line end points in opposite corners for the angle and anchors each to its
    ''' corner, so AtomView_Resize keeps it there on later size changes. _0: start bottom left, end
    ''' top right; _90: start bottom right, end top left; _180: start top right, end bottom left;
    ''' _270: start top left, end bottom right.
    ''' </summary>
    Public Sub verifyStartEndPointsofLine(ByVal changeToAngle As RotationAngles)
        If Me.isLine Then
            Select Case changeToAngle
                Case RotationAngles._0
                    Me.endPoint.Location = New Point(Me.Width - Me.startPoint.Width, 0)
                    Me.endPoint.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    Me.startPoint.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
                    Me.startPoint.Location = New Point(0, Me.Height - Me.startPoint.Height)
                Case RotationAngles._90
                    Me.startPoint.Location = New Point(Me.Width - Me.startPoint.Width, Me.Height - Me.startPoint.Height)
                    Me.startPoint.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
                    Me.endPoint.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                    Me.endPoint.Location = New Point(0, 0)
                Case RotationAngles._180
                    Me.startPoint.Location = New Point(Me.Width - Me.startPoint.Width, 0)
                    Me.startPoint.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                    Me.endPoint.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
                    Me.endPoint.Location = New Point(0, Me.Height - Me.startPoint.Height)
                Case RotationAngles._270
                    Me.endPoint.Location = New Point(Me.Width - Me.startPoint.Width, Me.Height - Me.startPoint.Height)
                    Me.endPoint.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
                    Me.startPoint.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                    Me.startPoint.Location = New Point(0, 0)
            End Select
        End If
    End Sub

    Public Property angle() As Welbetor.BarcodeLabel.RotationAngles
        Get
            ' Reads and writes the item's angle through AtomBase1's default property with the
            ' False argument; the setter also logs at the Rotating level.
            Return AtomBase1(False)
        End Get
        Set(ByVal Value As Welbetor.BarcodeLabel.RotationAngles)
            Debugger.debugOut(Me.Name & ": angle = " & Value, Debugger.DebugLevels.Rotating)
            AtomBase1(False) = Value
        End Set
    End Property


    Public Property isSelectable() As Boolean
        Get
            Return bisSelectable
        End Get
        Set(ByVal Value As Boolean)
            bisSelectable = Value
        End Set
    End Property

    Public Property isStretchable() As Boolean
        Get
            Return bisStretchable
        End Get
        Set(ByVal Value As Boolean)
            bisStretchable = Value
            ' Turning stretch on also makes the view selectable, and each handle's cursor shows
            ' its drag direction: diagonal at the corners, horizontal or vertical at the sides,
            ' horizontal for the line end points. Turning it off resets only the eight edge and
            ' corner handles.
            If Value = True Then
                Me.isSelectable = True
                Me.brdd.Cursor = System.Windows.Forms.Cursors.SizeNWSE
                Me.rdd.Cursor = System.Windows.Forms.Cursors.SizeWE
                Me.bdd.Cursor = System.Windows.Forms.Cursors.SizeNS
                Me.bldd.Cursor = System.Windows.Forms.Cursors.SizeNESW

                Me.tlDD.Cursor = System.Windows.Forms.Cursors.SizeNWSE
                Me.ldd.Cursor = System.Windows.Forms.Cursors.SizeWE
                Me.tdd.Cursor = System.Windows.Forms.Cursors.SizeNS
                Me.trdd.Cursor = System.Windows.Forms.Cursors.SizeNESW

                Me.startPoint.Cursor = System.Windows.Forms.Cursors.SizeWE
                Me.endPoint.Cursor = System.Windows.Forms.Cursors.SizeWE
            Else
                Me.brdd.Cursor = System.Windows.Forms.Cursors.Default
                Me.rdd.Cursor = System.Windows.Forms.Cursors.Default
                Me.bdd.Cursor = System.Windows.Forms.Cursors.Default
                Me.bldd.Cursor = System.Windows.Forms.Cursors.Default

                Me.tlDD.Cursor = System.Windows.Forms.Cursors.Default
                Me.ldd.Cursor = System.Windows.Forms.Cursors.Default
                Me.tdd.Cursor = System.Windows.Forms.Cursors.Default
                Me.trdd.Cursor = System.Windows.Forms.Cursors.Default
            End If

        End Set
    End Property

    Public Property isDraggable() As Boolean
        Get
            Return bisDraggable
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                'setting draggable should also set selectable true
                isSelectable = True
            End If
            bisDraggable = Value
        End Set
    End Property

    Public ReadOnly Property dragMode() As Boolean
        Get
            Return mdragmode
        End Get
    End Property

    Public Property stretchMode() As Boolean
        Get
            ' True only while a handle is held and the view is stretchable.
            Return mstretchmode And isStretchable
        End Get
        Set(ByVal Value As Boolean)
            mstretchmode = Value
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal Value As Boolean)
            ' An unselectable view refuses selection: Value is cleared before it is stored, so the
            ' handles stay hidden and the canvas is told to unselect.
            Value = Value And isSelectable
            mSelected = Value
            If Not Me.mIsLine Then
                Me.rdd.Visible = Value
                Me.ldd.Visible = Value
                Me.tdd.Visible = Value
                Me.bdd.Visible = Value
                Me.brdd.Visible = Value
                Me.bldd.Visible = Value
                Me.tlDD.Visible = Value
                Me.trdd.Visible = Value
            Else
                Me.startPoint.Visible = Value
                Me.endPoint.Visible = Value
            End If

            ' Draggable views come to the front when selected and go to the back when unselected.
            If Value = True And isDraggable = True Then
                Me.BringToFront()
            ElseIf Value = False And isDraggable = True Then
                Me.SendToBack()
            End If

            ' The canvas is told either way, so it must be reachable whenever Selected is set.
            If Value = True Then
                getCanvas().selectComponent(Me)
            Else
                getCanvas().unSelectComponent(Me)
            End If
        End Set
    End Property


    Public Property isLine() As Boolean
        Get
            Return mIsLine
        End Get
        Set(ByVal Value As Boolean)
            mIsLine = Value
            If Value Then
                Me.rdd.Visible = False
                Me.ldd.Visible = False
                Me.tdd.Visible = False
                Me.bdd.Visible = False
                Me.brdd.Visible = False
                Me.bldd.Visible = False
                Me.tlDD.Visible = False
                Me.trdd.Visible = False
                ' The start sits top left and the end bottom right, the same placement
                ' verifyStartEndPointsofLine gives for _270.
                Me.startPoint.Anchor = AnchorStyles.Left Or AnchorStyles.Top
                Me.endPoint.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
                Me.startPoint.Visible = True
                Me.endPoint.Visible = True
            End If
            ' Assigning Selected to itself reapplies handle visibility for the new mode and tells
            ' the canvas again.
            Selected = Selected
        End Set
    End Property

    Public Property setter() As Boolean
        Get
            Return mSetter
        End Get
        Set(ByVal Value As Boolean)
            mSetter = Value
            If Value Then
                ' Clearing the previous holder first keeps the dark-blue handles on only one view
                ' at a time.
                If Not AtomView.ddsetter Is Nothing AndAlso Not AtomView.ddsetter Is Me Then AtomView.ddsetter.setter = False
                AtomView.ddsetter = Me
                Me.rdd.BackColor = Color.DarkBlue
                Me.ldd.BackColor = Color.DarkBlue
                Me.tdd.BackColor = Color.DarkBlue
                Me.bdd.BackColor = Color.DarkBlue

                Me.brdd.BackColor = Color.DarkBlue
                Me.bldd.BackColor = Color.DarkBlue
                Me.tlDD.BackColor = Color.DarkBlue
                Me.trdd.BackColor = Color.DarkBlue

                Me.endPoint.BackColor = Color.DarkBlue
                Me.startPoint.BackColor = Color.DarkBlue

                Me.ldd.Refresh()
            Else
                Me.rdd.BackColor = Color.White
                Me.ldd.BackColor = Color.White
                Me.tdd.BackColor = Color.White
                Me.bdd.BackColor = Color.White

                Me.brdd.BackColor = Color.White
                Me.bldd.BackColor = Color.White
                Me.tlDD.BackColor = Color.White
                Me.trdd.BackColor = Color.White
                Me.endPoint.BackColor = Color.White
                Me.startPoint.BackColor = Color.White
            End If
        End Set
    End Property

    Public ReadOnly Property orderedID() As Integer
        Get
            ' With no canvas the getter ends without Return, so Visual Basic gives the Integer
            ' default 0.
            If Me.getCanvas IsNot Nothing Then
                Return Me.mOrderedID
            End If
        End Get
    End Property

    Public Function getCanvas() As AtomCanvas
        ' Once found, the canvas is cached and the item is not asked again.
        If mAtomCanvas Is Nothing AndAlso AtomBase1 IsNot Nothing Then mAtomCanvas = AtomBase1.getCanvas
        Return mAtomCanvas
    End Function

    ''' <summary>
    ''' Each handle keeps to the edge or corner its Anchor names, and is centred along an edge it
    ''' is not anchored to.
    ''' </summary>
    Private Sub AtomView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        For Each h As Label In New Label() {tlDD, tdd, trdd, ldd, rdd, bldd, bdd, brdd, startPoint, endPoint}
            ' Handles anchored to both sides or to neither are centred. With width 100 and a
            ' 6-pixel handle, centred x is 47; anchored left it is 0, anchored right 94. The Xor
            ' picks the one-sided case.
            Dim x As Integer = (Me.Width - h.Width) \ 2
            Dim y As Integer = (Me.Height - h.Height) \ 2
            If (h.Anchor And AnchorStyles.Left) <> 0 Xor (h.Anchor And AnchorStyles.Right) <> 0 Then
                If (h.Anchor And AnchorStyles.Left) <> 0 Then x = 0 Else x = Me.Width - h.Width
            End If
            If (h.Anchor And AnchorStyles.Top) <> 0 Xor (h.Anchor And AnchorStyles.Bottom) <> 0 Then
                If (h.Anchor And AnchorStyles.Top) <> 0 Then y = 0 Else y = Me.Height - h.Height
            End If
            h.Location = New Point(x, y)
        Next
    End Sub

    Friend Sub setOrderedID(ByVal id As Integer)
        mOrderedID = id
    End Sub

    ''' <summary>
    ''' Turns the view by the angle: a quarter turn swaps width and height, and the anchored
    ''' handles follow the new size. With rotating set, the item's angle is turned too.
    ''' </summary>
    Public Sub rotate(ByVal angle As RotationAngles, ByVal rotating As Boolean)
        ' A quarter turn swaps the sides, so 200 by 50 becomes 50 by 200; a half turn keeps them.
        If angle = RotationAngles._90 Or angle = RotationAngles._270 Then
            AtomBase1.componentSize = New exactSize(AtomBase1.componentHeight, AtomBase1.componentWidth)
        End If
        ' Mod 360 wraps the summed angle, so a sum of 450 becomes 90.
        If rotating Then AtomBase1(True) = CType((AtomBase1(False) + angle) Mod 360, RotationAngles)
        AtomBase1.metaFileValid = False
        If getCanvas() IsNot Nothing Then getCanvas().validateSettings(True)
    End Sub

    Private Sub grabcorner(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only the left button grabs. Screen coordinates from Control.MousePosition are used
        ' because the handle moves as the view resizes, so positions relative to the handle would
        ' shift under the pointer.
        If e.Button <> MouseButtons.Left Then Exit Sub
        grabbedComponent = Me
        inAStretch = True
        mstretchmode = True
        ' The snapshot is built in a throwaway document; releaseStretch compares against it.
        originalStateBeforeGrabbingCorner = AtomBase1.getSerializeNode(New XmlDocument().CreateElement("State"), False)
        lastX = Control.MousePosition.X
        lastY = Control.MousePosition.Y
    End Sub

    ''' <summary>
    ''' The state from before the grab goes on the undo list when the size changed.
    ''' </summary>
    Private Sub releaseStretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A release without a grab before it, such as after a right-button press, does nothing.
        If Not inAStretch Then Exit Sub
        inAStretch = False
        mstretchmode = False
        grabbedComponent = Nothing
        Dim now As XmlNode = AtomBase1.getSerializeNode(New XmlDocument().CreateElement("State"), False)
        ' Comparing the serialized text means a press and release with no change adds no undo
        ' step.
        If now.OuterXml <> originalStateBeforeGrabbingCorner.OuterXml Then
            getCanvas().addUndo(actionTypes.canvasChangeAtomViewState, Me, originalStateBeforeGrabbingCorner)
        End If
        ' The refresh runs whether or not the size changed.
        AtomBase1.metaFileValid = False
        getCanvas().validateSettings(True)
    End Sub

    ''' <summary>
    ''' Moves the given edges by the mouse movement since the last call (1 = moves, 0 = stays),
    ''' keeping the size at least minimum and one pixel.
    ''' </summary>
    Private Sub stretch(ByVal leftEdge As Integer, ByVal topEdge As Integer, ByVal rightEdge As Integer, ByVal bottomEdge As Integer)
        If Not inAStretch Or Not isStretchable Then Exit Sub
        Dim g As Graphics = Me.CreateGraphics
        ' Screen pixels become points divided by zoom: at 96 DPI and zoom 1 a 4-pixel move is 4 *
        ' 72 / 96 = 3 points; at zoom 2 it is 1.5.
        Dim dx As Single = (Control.MousePosition.X - lastX) * 72 / g.DpiX / AtomBase1.Zoom
        Dim dy As Single = (Control.MousePosition.Y - lastY) * 72 / g.DpiY / AtomBase1.Zoom
        ' The same conversion of one pixel, 0.75 at 96 DPI and zoom 1.
        Dim onePixel As Single = 72 / g.DpiX / AtomBase1.Zoom
        g.Dispose()
        ' A move event with no pointer travel changes nothing.
        If dx = 0 And dy = 0 Then Exit Sub
        With AtomBase1
            ' The right handle grows the width by dx; the left handle shrinks it by dx while
            ' moving the left side by dx, so the right side stays put. Dragging the left handle 3
            ' points right on a 100-wide item gives left + 3 and width 97.
            Dim w As Single = .componentWidth + dx * (rightEdge - leftEdge)
            Dim h As Single = .componentHeight + dy * (bottomEdge - topEdge)
            ' A step that would make the item too small is refused and lastX and lastY stay, so
            ' travel keeps being measured from the last accepted point.
            If w < Math.Max(.minWidth, onePixel) Or h < Math.Max(.minHeight, onePixel) Then Exit Sub
            .componentLocation = New exactPoint(.componentLeft + dx * leftEdge, .componentTop + dy * topEdge)
            .componentSize = New exactSize(w, h)
        End With
        ' Only applied steps move the reference point.
        lastX = Control.MousePosition.X
        lastY = Control.MousePosition.Y
        stretchHelper()
    End Sub

    Private Sub b_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Each handler passes the edges its handle drags, in the order left, top, right, bottom:
        ' here only the bottom; corner handlers pass the two edges meeting there.
        stretch(0, 0, 0, 1)
    End Sub

    Private Sub bl_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(1, 0, 0, 1)
    End Sub

    Private Sub br_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(0, 0, 1, 1)
    End Sub

    Private Sub l_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(1, 0, 0, 0)
    End Sub

    Private Sub r_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(0, 0, 1, 0)
    End Sub

    Private Sub t_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(0, 1, 0, 0)
    End Sub

    Private Sub tl_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(1, 1, 0, 0)
    End Sub

    Private Sub tr_stretch(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        stretch(0, 1, 1, 0)
    End Sub

#Region "Mouse on the item"
    ''' <summary>
    ''' A click selects the view alone; Ctrl-click adds it to the selection or takes it out. A
    ''' press starts a drag of every selected view.
    ''' </summary>
    Private Sub AtomBase1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AtomBase1.MouseDown
        ' Skipped with no canvas, or when the item is the canvas itself, so the canvas's own view
        ' neither selects nor drags itself.
        If getCanvas() Is Nothing OrElse AtomBase1 Is getCanvas() Then Exit Sub
        multiSelect = (Control.ModifierKeys And Keys.Control) = Keys.Control
        ' Ctrl with the left button toggles. Otherwise a press on an unselected view selects it
        ' alone, and a press on a selected one keeps the group so the whole selection drags; a
        ' right press on an unselected view also selects it alone for the menu.
        If multiSelect And e.Button = MouseButtons.Left Then
            Selected = Not Selected
        ElseIf Not Selected Then
            getCanvas().clearSelection()
            Selected = True
        End If
        ' A Ctrl-click that just unselected the view starts no drag, since Selected is checked
        ' after the toggle.
        If e.Button = MouseButtons.Left And Selected And isDraggable Then
            mdragmode = True
            lastX = Control.MousePosition.X
            lastY = Control.MousePosition.Y
        End If
    End Sub

    Private Sub AtomBase1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AtomBase1.MouseMove
        If getCanvas() Is Nothing OrElse AtomBase1 Is getCanvas() Then Exit Sub
        If mdragmode And e.Button = MouseButtons.Left Then
            ' Deltas are in screen pixels; the canvas moves every selected view.
            getCanvas().moveSelected(Control.MousePosition.X - lastX, Control.MousePosition.Y - lastY)
            lastX = Control.MousePosition.X
            lastY = Control.MousePosition.Y
        End If
        ' The canvas is told the pointer position, offset by this view's Left and Top, on every
        ' move, dragging or not.
        getCanvas().mouseMovingAt(Me.Left + e.X, Me.Top + e.Y)
    End Sub

    Private Sub AtomBase1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AtomBase1.MouseUp
        If getCanvas() Is Nothing OrElse AtomBase1 Is getCanvas() Then Exit Sub
        If mdragmode Then
            mdragmode = False
            ' The travel since the last move is passed on so the drop includes it.
            getCanvas().dropSelected(Control.MousePosition.X - lastX, Control.MousePosition.Y - lastY)
        End If
    End Sub

    ''' <summary>
    ''' The press of the double click started a drag whose release the property window takes, so
    ''' the drag ends here; else the next release moves the item by the mouse's travel.
    ''' </summary>
    Private Sub AtomBase1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AtomBase1.DoubleClick
        If getCanvas() Is Nothing OrElse AtomBase1 Is getCanvas() Then Exit Sub
        mdragmode = False
        AtomBase1.showPropertyWindow()
    End Sub
#End Region

    Private Sub miAlignHorizontalTop_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The Horizontal items pass Top, HMiddle and Bottom, the Vertical items Left, VMiddle and
        ' Right; the canvas aligns the whole selection.
        getCanvas().alignSelected("Top")
    End Sub

    Private Sub miAlignHorizontalMiddle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().alignSelected("HMiddle")
    End Sub

    Private Sub miAlignHorizontalBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().alignSelected("Bottom")
    End Sub

    Private Sub miAlignVerticalLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().alignSelected("Left")
    End Sub

    Private Sub miAlignVerticalMiddle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().alignSelected("VMiddle")
    End Sub

    Private Sub miAlignVerticalRight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().alignSelected("Right")
    End Sub

    ''' <summary>
    ''' Copies the selection, or this view when it is not selected.
    ''' </summary>
    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Right-clicking an unselected view first makes it the only selection, so the copy acts on
        ' it alone.
        If Not Selected Then
            getCanvas().clearSelection()
            Selected = True
        End If
        getCanvas().copySelected()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().pasteClipboard()
    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A selected view deletes the whole selection; an unselected one is selected alone and
        ' deleted by itself.
        If Not Selected Then
            getCanvas().clearSelection()
            Selected = True
        End If
        getCanvas().deleteSelected()
    End Sub

    Private Sub miOrderBringtoFront_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Z-order acts on this view only, not on the selection.
        getCanvas().changeOrder(Me, True)
    End Sub

    Private Sub miOrderSendtoBack_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        getCanvas().changeOrder(Me, False)
    End Sub

    Private Sub miProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Opens the item's property window directly, unlike a double click, which also ends a
        ' drag.
        AtomBase1.showPropertyWindow()
    End Sub

End Class
