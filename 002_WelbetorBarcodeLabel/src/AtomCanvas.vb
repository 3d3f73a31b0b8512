' Provides the label design surface: item views (text, barcode, shape, line, image) sit on the
' canvas as child controls and in a singly linked layer chain that starts at bottomAtomView, and
' the selected ones are also kept in a selection collection. Item geometry is held in points and
' turned into pixels through the screen DPI and mZoomRatio, so mouse deltas and hit tests convert
' back the other way. Adding, removing and changing items pushes {action, view, state} entries
' onto undoList, and undo and redo move entries between the two lists through applyEntry, which
' returns each entry's inverse. Copy, paste and loading a document all go through item XML nodes
' under one parent node, which paste turns into wrapped views via newAtom, wrapAtom and putView,
' in that order. Painting draws a cached background bitmap, then every item through drawSelf in
' point units scaled by the zoom.
Partial Public Class AtomCanvas
    Inherits Welbetor.BarcodeLabel.AtomBase

    Event StateChage()
    Event MouseMovingInCanvas(ByVal ObjName As String, ByVal x As Single, ByVal y As Single, ByVal hovingComponentLeft As Single, ByVal hovingComponentTop As Single, ByVal hovingComponentWidth As Single, ByVal hovingComponentHeight As Single, ByVal onSubAtomView As Boolean)
    Event NewComponentAdded(ByRef c As Welbetor.BarcodeLabel.AtomBase)
    Event LabelNumberChanged()
    Event ActionOccured(ByVal actionDescription As String)

    Private loaded As Boolean
    ''' <summary>
    ''' The last withSelected value given to validateSettings(Boolean); the parameterless
    ''' validateSettings passes its negation.
    ''' </summary>
    Private currentMetaFileWithSelected As Boolean
    ''' <summary>
    ''' Set by copySelected and read by pasteClipboard; while it is Nothing, pasting does nothing.
    ''' </summary>
    Private xmlClipboard As System.Xml.XmlNode


    Private mExternalDataSet As LinkedDataSet

    Private orderItemsCount As Integer

    ''' <summary>
    ''' Keyed by each view's componentID as a string in selectComponent, and created on first use
    ''' when it is Nothing.
    ''' </summary>
    Private mSelectedAtomViews As Collection

    ''' <summary>
    ''' Only the grid spacing and the coordinates reported to MouseMovingInCanvas depend on this;
    ''' item geometry stays in points.
    ''' </summary>
    Private mUnits As supportedUnits

    ''' <summary>
    ''' 1 shows the label at actual size; pixel deltas are divided by it to get points.
    ''' </summary>
    Private mZoomRatio As Single

    ''' <summary>
    ''' Set by updateBackground and cleared by OnPaintBackground once the bitmap is rebuilt.
    ''' </summary>
    Private mChangeBackground As Boolean

    Private mDesignSpace As DrawingPanel

    ''' <summary>
    ''' Rebuilt whenever it is stale, missing or no longer the canvas's size.
    ''' </summary>
    Private mBackGroundBMP As System.Drawing.Bitmap

    ''' <summary>
    ''' Bottom layer of the chain, or Nothing when the canvas is empty; the top layer is the node
    ''' whose nextComponent is Nothing.
    ''' </summary>
    Public bottomAtomView As LayeredAtomView

    Private paintingBackground As Boolean

    Private mcurrentLabelNumber As Integer

    Friend maxDisplayableCanvasWidth As Single

    Friend maxDisplayableCanvasHeight As Single

    ''' <summary>
    ''' Entries are Object() {actionTypes, AtomView, XmlNode or Nothing}; the last entry of this
    ''' 1-based Collection is the most recent.
    ''' </summary>
    Public undoList As Collection

    Public redoList As Collection

    ''' <summary>
    ''' Lets moveSelected save each item's state only on the first move after the flag is cleared;
    ''' dropSelected clears it.
    ''' </summary>
    Private haveSavedInitialState As Boolean

    ''' <summary>
    ''' True only while setZoom is re-placing the views.
    ''' </summary>
    Private zooming As Boolean

    ''' <summary>
    ''' Focus-rectangle state, in canvas pixels: the press point and the normalized rectangle drawn
    ''' by OnPaint.
    ''' </summary>
    Dim bDrawingFocusRectange As Boolean
    Dim startCornerX As Single
    Dim startCornerY As Single

    Dim selectionRectangle As RectangleF

    ''' <summary>
    ''' The parameterless constructor builds the controls and wires the menu items; the owner
    ''' constructor calls it first and then sets up the lists and the wrapper view.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler miAddBarCode.Click, AddressOf miAddBarCode_Click
        AddHandler miAAtomImage.Click, AddressOf miAAtomImage_Click
        AddHandler miAAtomLine.Click, AddressOf miAAtomLine_Click
        AddHandler miAAtomShapeEllipse.Click, AddressOf miAAtomShapeEllipse_Click
        AddHandler miAAtomShapeRectangle.Click, AddressOf miAAtomShapeRectangle_Click
        AddHandler miAAtomText.Click, AddressOf miAAtomText_Click
        AddHandler miAlignCenter.Click, AddressOf miAlignCenter_Click
        AddHandler miAlignHorizontalBottom.Click, AddressOf miAlignHorizontalBottom_Click
        AddHandler miAlignHorizontalMiddle.Click, AddressOf miAlignHorizontalMiddle_Click
        AddHandler miAlignHorizontalTop.Click, AddressOf miAlignHorizontalTop_Click
        AddHandler miAlignVerticalLeft.Click, AddressOf miAlignVerticalLeft_Click
        AddHandler miAlignVerticalMiddle.Click, AddressOf miAlignVerticalMiddle_Click
        AddHandler miAlignVerticalRight.Click, AddressOf miAlignVerticalRight_Click
        AddHandler miPaste.Click, AddressOf miPaste_Click
        AddHandler miProperties.Click, AddressOf miProperties_Click
    End Sub

#Region "Custom Properties"
    Private mshowGridLines As Boolean

    Public Property showGridLines() As Boolean
        Get
            Return mshowGridLines
        End Get

        Set(ByVal Value As Boolean)
            ' The background is rebuilt at once, so toggling the grid shows without waiting for
            ' another repaint.
            mshowGridLines = Value
            Me.updateBackground(True)
        End Set
    End Property

#End Region

    Private Const mNodeName As String = "Canvas"

    Public Overrides ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    Public ReadOnly Property BuddyNodeName() As String
        Get
            Return "Content"
        End Get
    End Property

    Public ReadOnly Property redoListCount() As Integer
        Get
            Return redoList.Count
        End Get
    End Property

    Public ReadOnly Property undoListCount() As Integer
        Get
            Return undoList.Count
        End Get
    End Property

    Public Overrides ReadOnly Property Units() As supportedUnits
        Get
            Return mUnits
        End Get
    End Property

    Public Overrides ReadOnly Property Zoom() As Single
        Get
            Return mZoomRatio
        End Get
    End Property

    Public Property currentLabelNumber() As Integer
        Get
            Return mcurrentLabelNumber
        End Get
        Set(ByVal Value As Integer)
            ' Every item and the canvas are marked stale and redrawn, then each item's settings
            ' are rebuilt, before LabelNumberChanged is raised.
            mcurrentLabelNumber = Value
            Me.invalidateAllSubControls()
            Me.validateSettings(False)
            Me.metaFileValid = False
            Me.updateBackground()
            Me.invalidateAllSubControls()
            Me.validateSettings(False)
            Me.metaFileValid = False
            Me.updateBackground()
            Me.Refresh()
            For Each a As AtomView In Me.containedAtomViews
                a.AtomBase1.validateSettings()
            Next
            RaiseEvent LabelNumberChanged()
        End Set
    End Property

    Public ReadOnly Property DesignSpaceParent() As DrawingPanel
        Get
            Return mDesignSpace
        End Get
    End Property

    Public ReadOnly Property externalDataSet() As LinkedDataSet
        Get
            Return mExternalDataSet
        End Get
    End Property

    Public ReadOnly Property externalData(Optional ByVal LinkedDataIndex As Integer = 1) As LinkedData
        Get
            ' Both overloads forward to the data set's Item, by position (default 1) or by key.
            Return mExternalDataSet.Item(LinkedDataIndex)
        End Get
    End Property

    Public ReadOnly Property externalData(ByVal LinkedDataKey As String) As LinkedData
        Get
            Return mExternalDataSet.Item(LinkedDataKey)
        End Get
    End Property

    Public Overloads Property labelColor() As Color
        Get
            Return Me.BackColor
        End Get
        Set(ByVal value As Color)
            ' The background bitmap is cleared to BackColor, and getSerializeNode writes this
            ' colour as an ARGB integer.
            Me.BackColor = value
        End Set
    End Property


    Public ReadOnly Property layeredAtomViews() As Collection
        Get
            If Me.getCanvas Is Nothing Then Exit Property
            Dim returnedCollection As Collection = New Collection

            ' The walk follows nextComponent from the bottom, so the first entry is the bottom
            ' layer; an empty chain gives an empty collection.
            Dim pointerAtomView As LayeredAtomView = Me.getCanvas.bottomAtomView
            If Not pointerAtomView Is Nothing Then
                returnedCollection.Add(pointerAtomView.component)
                Do While Not pointerAtomView.nextComponent Is Nothing
                    pointerAtomView = pointerAtomView.nextComponent
                    returnedCollection.Add(pointerAtomView.component)
                Loop
            End If
            Return returnedCollection
        End Get

    End Property

    Private Sub cmCanvas_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCanvas.Popup
        ' The Align submenu shows only with two or more views selected, the same minimum
        ' alignSelected requires.
        If Me.selectedAtomViews.Count > 1 Then
            Me.miAlign.Visible = True
            Me.miSeperatorAlign.Visible = True
        Else
            Me.miAlign.Visible = False
            Me.miSeperatorAlign.Visible = False
        End If
    End Sub

    Private Sub AtomCanvas_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks the canvas stale so the next paint rebuilds the background for the new size.
        Me.metaFileValid = False
        Me.updateBackground()
    End Sub

    Private Sub AtomCanvas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub dropSelected(ByVal dx As Single, ByVal dy As Single)
        ' Clearing the flag first makes moveSelected save each selected item's state before
        ' applying this last delta; with a zero delta moveSelected returns early and the flag
        ' stays cleared.
        haveSavedInitialState = False
        moveSelected(dx, dy)
        Me.updateBackground()
        Me.metaFileValid = False
        Me.getCanvas.validateSettings(True)
    End Sub

    Public Function getComponentOverLocation(ByVal x As Single, ByVal y As Single) As AtomView
        Dim returnValue As AtomView

        For Each av As AtomView In Me.layeredAtomViews
            Dim h As Single
            Dim t As Single
            Dim w As Single
            Dim l As Single

            l = av.Left
            t = av.Top
            w = av.Width
            h = av.Height

            ' The hit test uses view bounds in canvas pixels, edges included.
            If l <= x And l + w >= x Then
                If t <= y And t + h >= y Then
                    If returnValue Is Nothing Then
                        returnValue = av
                    Else
                        ' Among overlapping views the smallest area wins, and a tie goes to the
                        ' later one in layer order; for example a 20x20 view (400) is picked over
                        ' a 100x50 view (5000) that also covers the point.
                        If returnValue.Width * returnValue.Height >= av.Width * av.Height Then
                            returnValue = av
                        End If
                    End If
                End If
            End If
        Next
        Return returnValue
    End Function

    Private Sub helpAlign()
        Me.updateBackground()
        Me.metaFileValid = False
        Me.validateSettings(True)
    End Sub

    Public Sub invalidateAllSubControls()
        ' This only marks items and the canvas stale; they are redrawn on the next
        ' validateSettings or paint.
        For Each av As AtomView In containedAtomViews()
            av.AtomBase1.metaFileValid = False
        Next
        Me.metaFileValid = False
    End Sub

    Private Sub miRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miRedo.Click
        Debugger.traceOut("IN-AtomCanvas:miRedo_Click")
        redo()
        Debugger.traceOut("Exit OUT-AtomCanvas:miRedo_Click")
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Debugger.traceOut("IN-AtomCanvas:miUndo_Click")
        undo()
        Debugger.traceOut("Exit OUT-AtomCanvas:miUndo_Click")
    End Sub

    Public Sub pasteSubComponent(ByVal template As AtomBase)
        Dim d As New System.Xml.XmlDocument
        d.CreateNode(System.Xml.XmlNodeType.Element, Me.mNodeName, "")
        ' The template is serialized with copying True under a new Canvas element; paste builds
        ' items only from Body children named Text, BarCode, Shape, Line or Image, and skips
        ' others.
        Dim myNewNode2 As System.Xml.XmlNode = template.getSerializeNode(d.CreateNode(System.Xml.XmlNodeType.Element, Me.mNodeName, ""), True)
        Dim myNewNode As System.Xml.XmlNode = d.CreateElement("SOAP-ENV", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
        myNewNode.AppendChild(myNewNode2)
        paste(myNewNode)
        Me.metaFileValid = False
    End Sub

    Public Sub RefreshAll()
        Me.validateSettings()
        Me.Refresh()
    End Sub

    Public Sub selectComponent(ByVal dd As AtomView)
        If mSelectedAtomViews Is Nothing Then mSelectedAtomViews = New Collection
        Dim av As AtomView
        ' onSelected runs even when the view is already selected, before the duplicate check.
        dd.AtomBase1.onSelected()
        For Each av In mSelectedAtomViews
            ' Matching by componentID stops a second Add under the same key, which the keyed
            ' Collection would reject.
            If av.AtomBase1.componentID = dd.AtomBase1.componentID Then Exit Sub
        Next
        mSelectedAtomViews.Add(dd, CStr(dd.AtomBase1.componentID))
        ' With more than one selected, the setter goes to the canvas's own view if that is
        ' selected, else to the view just added; a lone selection has no setter.
        If mSelectedAtomViews.Count > 1 Then
            If ParentAtomView.Selected Then
                ParentAtomView.setter = True

            Else
                dd.setter = True
            End If
        Else
            dd.setter = False
        End If
        Me.metaFileValid = False
        Me.validateSettings(True)
    End Sub

    Public Sub unSelectComponent(ByVal dd As AtomView)
        If Not (mSelectedAtomViews Is Nothing) Then
            Dim av As AtomView
            Dim neededToSwapSetters As Boolean
            Dim counter As Integer
            ' counter tracks the 1-based position of the current view, so Remove can take it out
            ' by index.
            For Each av In mSelectedAtomViews
                counter = counter + 1
                If av.AtomBase1.componentID = dd.AtomBase1.componentID Then
                    ' If the removed view was the setter, the setter moves to the last remaining
                    ' selected view when two or more remain; for example A, B, C with B the setter
                    ' leaves A, C with C the setter.
                    If Not AtomView.ddsetter Is Nothing AndAlso dd.AtomBase1.componentID = AtomView.ddsetter.AtomBase1.componentID Then
                        dd.setter = False
                        neededToSwapSetters = True
                    End If
                    mSelectedAtomViews.Remove(counter)
                    If mSelectedAtomViews.Count > 1 And neededToSwapSetters Then
                        CType(mSelectedAtomViews.Item(mSelectedAtomViews.Count), AtomView).setter = True
                    End If
                End If
            Next
            ' One remaining view is no longer a setter, as a lone selection has none.
            If mSelectedAtomViews.Count = 1 Then
                CType(mSelectedAtomViews.Item(1), AtomView).setter = False
            End If
            Me.metaFileValid = False
            Me.validateSettings(True)
        End If
    End Sub


    Public Sub updateBackground(Optional ByVal forceNow As Boolean = False)
        ' Without forceNow this only marks the bitmap stale, and the rebuild happens on the next
        ' paint.
        Me.mChangeBackground = True
        If forceNow = True Then
            Dim g As Graphics = Me.CreateGraphics
            ' With forceNow the background is painted at once through a fresh Graphics, then the
            ' control refreshes.
            Me.InvokePaintBackground(Me, New PaintEventArgs(g, New Rectangle(0, 0, Me.Width, Me.Height)))
            g.Dispose()
            Me.Refresh()
        End If
    End Sub

    Public Sub validateAllSubControls()
        ' Unlike validateSettings(Boolean), this rebuilds every item whether stale or not, then
        ' regenerates the canvas's own metafile.
        For Each av As AtomView In containedAtomViews()
            av.AtomBase1.metaFileValid = False
            av.AtomBase1.validateSettings()
        Next
        Me.metaFileValid = False
        Me.updateMetaFile()
        Me.metaFileValid = True
    End Sub

    Public Sub validateSettings()
        ' Each call passes the negation of the last withSelected value and so flips it.
        Me.validateSettings(Not currentMetaFileWithSelected)
    End Sub

    ''' <summary>
    ''' The canvas is itself an item, wrapped in a view of its own that is never selectable; its
    ''' label size comes from the designer size until a stock or a document sets it.
    ''' </summary>
    Public Sub New(ByVal owner As LabelComponent, ByVal dataSet As LinkedDataSet, ByVal designSpace As DrawingPanel)
        Me.New()
        Me.OwnerLabelComponent = owner
        mExternalDataSet = dataSet
        mDesignSpace = designSpace
        mZoomRatio = 1
        mUnits = supportedUnits.cm
        mcurrentLabelNumber = 1
        undoList = New Collection
        redoList = New Collection
        mSelectedAtomViews = New Collection
        ' The canvas gets a wrapper view of its own, like every item, and is added inside it as
        ' the view's child.
        Dim av As New AtomView
        av.AtomBase1 = Me
        Me.ParentAtomView = av
        av.Controls.Add(Me)
        av.Selected = False
        Me.Location = New Point(av.ldd.Width, av.tdd.Height)
        Dim g As Graphics = Me.CreateGraphics
        ' The designer size in pixels becomes points: 384 px at 96 DPI is 384*72/96 = 288 pt.
        Me.componentSize = New exactSize(Me.Width * 72.0F / g.DpiX, Me.Height * 72.0F / g.DpiY)
        g.Dispose()
        ' The resize handler is wired after the initial size is set.
        AddHandler Me.Resize, AddressOf AtomCanvas_Resize
    End Sub

    Public Overrides ReadOnly Property getCanvas() As AtomCanvas
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' The item views on the canvas, in control order.
    ''' </summary>
    Public Function containedAtomViews() As Collection
        Dim c As New Collection
        For Each ctl As Control In Me.Controls
            ' Other child controls are ignored.
            If TypeOf ctl Is AtomView Then c.Add(ctl)
        Next
        Return c
    End Function

    Public Function selectedAtomViews() As Collection
        If mSelectedAtomViews Is Nothing Then mSelectedAtomViews = New Collection
        Return mSelectedAtomViews
    End Function

    ''' <summary>
    ''' Rebuilds each stale item and repaints the canvas and its items.
    ''' </summary>
    Public Sub validateSettings(ByVal withSelected As Boolean)
        currentMetaFileWithSelected = withSelected
        For Each av As AtomView In containedAtomViews()
            ' Only items whose metafile is stale are rebuilt here.
            If Not av.AtomBase1.metaFileValid Then av.AtomBase1.validateSettings()
        Next
        ' Invalidate(True) repaints the child views as well as the canvas.
        Me.Invalidate(True)
    End Sub

    ''' <summary>
    ''' Moves every selected view by dx, dy screen pixels at the current zoom. The first move of
    ''' a drag saves each one's state for undo.
    ''' </summary>
    Public Sub moveSelected(ByVal dx As Single, ByVal dy As Single)
        If dx = 0 And dy = 0 Then Exit Sub
        Dim g As Graphics = Me.CreateGraphics
        ' Pixels become points at the current zoom: dx = 96 px at 96 DPI and zoom 2 gives
        ' 96*72/96/2 = 36 pt.
        Dim px As Single = dx * 72 / g.DpiX / Zoom
        Dim py As Single = dy * 72 / g.DpiY / Zoom
        g.Dispose()
        For Each av As AtomView In copyOf(selectedAtomViews())
            ' State is saved only before the first move, giving one undo entry per item for the
            ' drag, so undoing a drag of three items takes three undo calls.
            If Not haveSavedInitialState Then saveComponentState(av.AtomBase1)
            av.AtomBase1.componentLocation = New exactPoint(av.AtomBase1.componentLeft + px, av.AtomBase1.componentTop + py)
        Next
        haveSavedInitialState = True
        Me.Invalidate(True)
    End Sub

    Public Sub undo()
        If undoList.Count = 0 Then Exit Sub
        ' The entry taken is the last one; applyEntry reverses it and returns the inverse, which
        ' goes to the redo list.
        Dim entry() As Object = undoList(undoList.Count)
        undoList.Remove(undoList.Count)
        ' Adding to redoList directly, not through addUndo, keeps the rest of the redo list.
        redoList.Add(applyEntry(entry))
        RaiseEvent StateChage()
    End Sub

    Public Sub redo()
        If redoList.Count = 0 Then Exit Sub
        Dim entry() As Object = redoList(redoList.Count)
        redoList.Remove(redoList.Count)
        ' Adding to undoList directly, not through addUndo, keeps the redo list.
        undoList.Add(applyEntry(entry))
        RaiseEvent StateChage()
    End Sub

    ''' <summary>
    ''' Puts the item's present state on the undo list.
    ''' </summary>
    Public Sub saveComponentState(ByVal a As AtomBase)
        ' The state is serialized with copying False into a detached State element; applyEntry
        ' puts it back through setSerializeNode.
        addUndo(actionTypes.canvasChangeAtomViewState, a.ParentAtomView, a.getSerializeNode(New System.Xml.XmlDocument().CreateElement("State"), False))
    End Sub

    ''' <summary>
    ''' A new action empties the redo list.
    ''' </summary>
    Friend Sub addUndo(ByVal action As actionTypes, ByVal av As AtomView, ByVal state As System.Xml.XmlNode)
        undoList.Add(New Object() {action, av, state})
        ' A new action makes any redo entries invalid, so they are dropped.
        redoList.Clear()
        RaiseEvent StateChage()
    End Sub

    ''' <summary>
    ''' Undoes an entry and returns the entry that does it again: an added view is taken off, a
    ''' removed one put back, and a changed one gets its saved state back.
    ''' </summary>
    Private Function applyEntry(ByVal entry() As Object) As Object()
        ' The entry keeps the view object itself, so removing and restoring it reuse the same view
        ' and item.
        Dim av As AtomView = entry(1)
        Select Case CType(entry(0), actionTypes)
            Case actionTypes.canvasAddAtomView
                removeView(av)
                Return New Object() {actionTypes.canvasRemoveAtomView, av, Nothing}
            Case actionTypes.canvasRemoveAtomView
                ' A restored view goes on top of the chain, not back to its old layer, and
                ' placeView recomputes its pixel geometry at the present zoom.
                placeView(putView(av))
                Return New Object() {actionTypes.canvasAddAtomView, av, Nothing}
            Case Else
                ' The present state is captured before it is overwritten, so the returned entry
                ' can swap it back.
                Dim now As System.Xml.XmlNode = av.AtomBase1.getSerializeNode(New System.Xml.XmlDocument().CreateElement("State"), False)
                av.AtomBase1.setSerializeNode = entry(2)
                av.AtomBase1.validateSettings()
                Me.validateSettings(True)
                Return New Object() {actionTypes.canvasChangeAtomViewState, av, now}
        End Select
    End Function

    ''' <summary>
    ''' Builds one item for each node of a SOAP-ENV Body, places it from the node, puts it on
    ''' top and selects the new items.
    ''' </summary>
    Public Sub paste(ByVal body As System.Xml.XmlNode)
        ' The selection is cleared first, so only the pasted items end up selected.
        clearSelection()
        For Each node As System.Xml.XmlNode In body.ChildNodes
            Dim a As AtomBase = newAtom(node.Name)
            If a Is Nothing Then Continue For
            ' wrapAtom gives the item a new ID and the default location; the node read next sets
            ' its geometry.
            Dim av As AtomView = putView(wrapAtom(a))
            a.setSerializeNode = node
            a.metaFileValid = False
            a.validateSettings()
            ' Each pasted item gets its own undo entry.
            addUndo(actionTypes.canvasAddAtomView, av, Nothing)
            av.Selected = True
        Next
        RaiseEvent StateChage()
    End Sub

    ''' <summary>
    ''' All items drawn through drawSelf at the label's size in points, for export.
    ''' </summary>
    Public Function getMetafile() As System.Drawing.Imaging.Metafile
        Return updateMetaFile()
    End Function

    ''' <summary>
    ''' The canvas draws each item in layer order, bottom first, at its place on the label.
    ''' </summary>
    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
        For Each av As AtomView In Me.layeredAtomViews
            With av.AtomBase1
                ' Each item's point position is added to the offsets; items flagged doNotDrawMe
                ' are skipped.
                If Not .doNotDrawMe Then .drawSelf(g, xOffset + .componentLeft, yOffset + .componentTop, printing)
            End With
        Next
    End Sub

    Public Sub setUnits(ByVal units As supportedUnits)
        mUnits = units
        ' Stored geometry stays in points, so only the background grid and the reported
        ' coordinates change.
        Me.updateBackground()
        Me.Invalidate()
        If mDesignSpace IsNot Nothing Then mDesignSpace.Refresh()
    End Sub

    ''' <summary>
    ''' Every view is re-sized and re-placed from its exact point values at the new zoom.
    ''' </summary>
    Public Sub setZoom(ByVal zoom As Single)
        zooming = True
        mZoomRatio = zoom
        ' Assigning the same point size again makes the canvas recompute its pixel size at the new
        ' zoom.
        Me.componentSize = New exactSize(Me.componentWidth, Me.componentHeight)
        For Each av As AtomView In containedAtomViews()
            placeView(av)
        Next
        zooming = False
        Me.updateBackground()
        Me.validateSettings(True)
    End Sub

    ''' <summary>
    ''' A view is re-sized and re-placed from its item's exact point values at the canvas's zoom.
    ''' </summary>
    Private Sub placeView(ByVal av As AtomView)
        With av.AtomBase1
            ' The same point values are assigned again so the setters recompute pixel size and
            ' position at the canvas's zoom.
            .componentSize = New exactSize(.componentWidth, .componentHeight)
            .componentLocation = New exactPoint(.componentLeft, .componentTop)
            .metaFileValid = False
        End With
        ' Lines also have their end points checked against their angle.
        If av.isLine Then av.verifyStartEndPointsofLine(av.angle)
    End Sub

#Region "Items"
    ''' <summary>
    ''' Wraps an item in a view of this canvas, with a new ID; the view is not yet on the canvas.
    ''' An item without a size takes its control's size.
    ''' </summary>
    Friend Function wrapAtom(ByVal a As AtomBase) As AtomView
        Dim av As New AtomView
        a.OwnerLabelComponent = Me.OwnerLabelComponent
        a.componentID = AtomBase.nextComponentID()
        ' The ID is appended to the name, and the view takes the same name.
        a.Name = a.Name & a.componentID
        av.Name = a.Name
        a.ParentAtomView = av
        av.AtomBase1 = a
        av.Controls.Add(a)
        a.Location = New Point(0, 0)
        ' The item shares its view's context menu.
        a.ContextMenu = av.ContextMenu
        av.BackColor = Color.Transparent
        ' An item left in the default control colour becomes transparent, so the canvas drawing
        ' shows through.
        If a.BackColor.ToArgb = SystemColors.Control.ToArgb Then a.BackColor = Color.Transparent
        av.isDraggable = True
        av.isStretchable = True
        av.Selected = False
        Dim g As Graphics = Me.CreateGraphics
        Dim w As Single = a.componentWidth
        Dim h As Single = a.componentHeight
        ' A size of zero or less falls back to the control's pixel size in points: 96 px at 96 DPI
        ' gives 72 pt.
        If w <= 0 Then w = a.Width * 72.0F / g.DpiX
        If h <= 0 Then h = a.Height * 72.0F / g.DpiY
        g.Dispose()
        a.componentSize = New exactSize(w, h)
        a.componentLocation = New exactPoint(AtomBase.defaultLocation, AtomBase.defaultLocation)
        If TypeOf a Is AtomLine Then av.isLine = True : av.verifyStartEndPointsofLine(a(False))
        Return av
    End Function

    ''' <summary>
    ''' Puts a view on the canvas, on top of the layer chain.
    ''' </summary>
    Private Function putView(ByVal av As AtomView) As AtomView
        Dim layer As New LayeredAtomView
        layer.component = av
        If bottomAtomView Is Nothing Then
            bottomAtomView = layer
        Else
            Dim p As LayeredAtomView = bottomAtomView
            ' The walk goes to the end of the chain, so the new layer is the top one.
            Do While p.nextComponent IsNot Nothing
                p = p.nextComponent
            Loop
            p.nextComponent = layer
        End If
        Me.Controls.Add(av)
        ' BringToFront keeps the control z-order matching the top of the chain.
        av.BringToFront()
        renumberLayers()
        Me.metaFileValid = False
        Me.validateSettings(True)
        Return av
    End Function

    ''' <summary>
    ''' Takes a view off the canvas and out of the layer chain and the selection.
    ''' </summary>
    Private Sub removeView(ByVal av As AtomView)
        ' Deselecting first takes the view out of the selection before it leaves the canvas.
        av.Selected = False
        unlinkLayer(av)
        Me.Controls.Remove(av)
        ' The removed view may have held the focus; the canvas takes it, so the shortcuts still run.
        Me.Focus()
        renumberLayers()
        Me.metaFileValid = False
        Me.validateSettings(True)
    End Sub

    Private Sub unlinkLayer(ByVal av As AtomView)
        ' A view that is not in the chain leaves it unchanged; layers are matched by reference.
        If bottomAtomView Is Nothing Then Exit Sub
        If bottomAtomView.component Is av Then
            bottomAtomView = bottomAtomView.nextComponent
            Exit Sub
        End If
        Dim p As LayeredAtomView = bottomAtomView
        Do While p.nextComponent IsNot Nothing
            If p.nextComponent.component Is av Then
                p.nextComponent = p.nextComponent.nextComponent
                Exit Sub
            End If
            p = p.nextComponent
        Loop
    End Sub

    ''' <summary>
    ''' orderedID counts the layers from 1 at the bottom.
    ''' </summary>
    Private Sub renumberLayers()
        ' Three views from bottom to top get orderedID 1, 2 and 3.
        Dim n As Integer
        For Each av As AtomView In layeredAtomViews
            n += 1
            av.setOrderedID(n)
        Next
    End Sub

    ''' <summary>
    ''' Brings a view to the front (top of the chain) or sends it to the back.
    ''' </summary>
    Friend Sub changeOrder(ByVal av As AtomView, ByVal toFront As Boolean)
        ' The view is unlinked first so putView or the new head does not put it in the chain
        ' twice; no undo entry is recorded.
        unlinkLayer(av)
        If toFront Or bottomAtomView Is Nothing Then
            ' It comes off the controls first because putView adds it again; an empty chain after
            ' unlinking means it was the only layer.
            Me.Controls.Remove(av)
            putView(av)
        Else
            Dim layer As New LayeredAtomView
            layer.component = av
            layer.nextComponent = bottomAtomView
            bottomAtomView = layer
            ' SendToBack keeps the control z-order matching the new bottom of the chain.
            av.SendToBack()
            renumberLayers()
            Me.metaFileValid = False
            Me.validateSettings(True)
        End If
    End Sub

    Private Function newAtom(ByVal nodeName As String) As AtomBase
        ' These node names are the only ones paste and setSerializeNode turn into items.
        Select Case nodeName
            Case "Text" : Return New AtomText
            Case "BarCode" : Return New AtomBarcode
            Case "Shape" : Return New AtomShape
            Case "Line" : Return New AtomLine
            Case "Image" : Return New AtomImage
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a new item at the default location (the design space moves it into view), records it
    ''' for undo and selects it alone.
    ''' </summary>
    Private Sub addAtom(ByVal a As AtomBase)
        Dim av As AtomView = putView(wrapAtom(a))
        ' NewComponentAdded is raised once the view is on the canvas, before the item's settings
        ' are rebuilt.
        RaiseEvent NewComponentAdded(a)
        a.metaFileValid = False
        a.validateSettings()
        addUndo(actionTypes.canvasAddAtomView, av, Nothing)
        clearSelection()
        av.Selected = True
        RaiseEvent ActionOccured(a.Name & " added")
    End Sub

    Friend Sub clearSelection()
        For Each av As AtomView In copyOf(selectedAtomViews())
            av.Selected = False
        Next
    End Sub

    ''' <summary>
    ''' A shallow copy: the same objects in a new Collection, without the keys.
    ''' </summary>
    Private Function copyOf(ByVal c As Collection) As Collection
        Dim r As New Collection
        For Each o As Object In c
            r.Add(o)
        Next
        Return r
    End Function

    Friend Sub deleteSelected()
        ' Each removed view gets its own undo entry, recorded after the removal.
        For Each av As AtomView In copyOf(selectedAtomViews())
            removeView(av)
            addUndo(actionTypes.canvasRemoveAtomView, av, Nothing)
        Next
    End Sub

    ''' <summary>
    ''' The selection goes into xmlClipboard as a SOAP-ENV Body of item nodes.
    ''' </summary>
    Friend Sub copySelected()
        Dim d As New System.Xml.XmlDocument
        ' A new document each time replaces the previous clipboard; with nothing selected the body
        ' is empty, and pasting it only clears the selection.
        xmlClipboard = d.CreateElement("SOAP-ENV", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
        ' The walk is in layer order, not selection order, so pasted items keep their stacking
        ' from bottom to top.
        For Each av As AtomView In layeredAtomViews
            If av.Selected Then av.AtomBase1.getSerializeNode(xmlClipboard, True)
        Next
    End Sub

    Friend Sub pasteClipboard()
        ' Pasting the same clipboard twice builds a second set of items from the same nodes.
        If xmlClipboard IsNot Nothing Then paste(xmlClipboard)
    End Sub

    ''' <summary>
    ''' Aligns each selected view to the setter (else the first selected): Top, HMiddle, Bottom,
    ''' Left, VMiddle, Right or Center. Each moved view's state is saved for undo.
    ''' </summary>
    Friend Sub alignSelected(ByVal how As String)
        If selectedAtomViews.Count < 2 Then Exit Sub
        Dim r As AtomBase
        ' The reference is the setter if it is selected, else the first view in the selection.
        If AtomView.ddsetter IsNot Nothing AndAlso AtomView.ddsetter.Selected Then r = AtomView.ddsetter.AtomBase1 Else r = CType(selectedAtomViews(1), AtomView).AtomBase1
        For Each av As AtomView In copyOf(selectedAtomViews())
            Dim a As AtomBase = av.AtomBase1
            If a Is r Then Continue For
            Dim x As Single = a.componentLeft
            Dim y As Single = a.componentTop
            If how = "Top" Then y = r.componentTop
            ' Centering in height: a reference top of 10 and height of 40 with an item height of
            ' 20 gives y = 10 + (40-20)/2 = 20; Center sets both axes.
            If how = "HMiddle" Or how = "Center" Then y = r.componentTop + (r.componentHeight - a.componentHeight) / 2
            If how = "Bottom" Then y = r.componentTop + r.componentHeight - a.componentHeight
            If how = "Left" Then x = r.componentLeft
            If how = "VMiddle" Or how = "Center" Then x = r.componentLeft + (r.componentWidth - a.componentWidth) / 2
            If how = "Right" Then x = r.componentLeft + r.componentWidth - a.componentWidth
            ' The state is saved before the move; an unrecognized how leaves the position as it
            ' was but still saves the state and assigns the location again.
            saveComponentState(a)
            a.componentLocation = New exactPoint(x, y)
        Next
        helpAlign()
    End Sub

    Private Sub miAddBarCode_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        addAtom(New AtomBarcode)
    End Sub

    Private Sub miAAtomText_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        addAtom(New AtomText)
    End Sub

    Private Sub miAAtomImage_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        addAtom(New AtomImage)
    End Sub

    Private Sub miAAtomLine_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        addAtom(New AtomLine)
    End Sub

    Private Sub miAAtomShapeEllipse_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        addAtom(New AtomShape(EnumShapes.Ellipse))
    End Sub

    Private Sub miAAtomShapeRectangle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        addAtom(New AtomShape(EnumShapes.Rectangle))
    End Sub

    Private Sub miAlignCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("Center")
    End Sub

    Private Sub miAlignHorizontalTop_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("Top")
    End Sub

    Private Sub miAlignHorizontalMiddle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("HMiddle")
    End Sub

    Private Sub miAlignHorizontalBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("Bottom")
    End Sub

    Private Sub miAlignVerticalLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("Left")
    End Sub

    Private Sub miAlignVerticalMiddle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("VMiddle")
    End Sub

    Private Sub miAlignVerticalRight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        alignSelected("Right")
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        pasteClipboard()
    End Sub

    ''' <summary>
    ''' With one item selected, its property window opens.
    ''' </summary>
    Private Sub miProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If selectedAtomViews.Count = 1 Then CType(selectedAtomViews(1), AtomView).AtomBase1.showPropertyWindow()
    End Sub
#End Region

#Region "Painting and the mouse on the label"
    ''' <summary>
    ''' The label background, its grid lines (each centimetre or quarter inch) and its outline,
    ''' kept in mBackGroundBMP until updateBackground marks it stale.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' A control with no width or height gets no bitmap, as a bitmap needs both dimensions
        ' above zero.
        If Me.Width < 1 Or Me.Height < 1 Then Exit Sub
        If mChangeBackground Or mBackGroundBMP Is Nothing OrElse mBackGroundBMP.Size <> Me.Size Then
            If mBackGroundBMP IsNot Nothing Then mBackGroundBMP.Dispose()
            mBackGroundBMP = New Bitmap(Me.Width, Me.Height)
            Dim g As Graphics = Graphics.FromImage(mBackGroundBMP)
            g.Clear(Me.BackColor)
            If showGridLines Then
                ' DPI times zoom is pixels per inch; centimetres divide it by 2.54, other units by
                ' 4 for quarter inches; at 96 DPI and zoom 1 that is 37.8 px or 24 px.
                Dim stepPx As Single = e.Graphics.DpiX * Zoom
                If Units = supportedUnits.cm Then stepPx = stepPx / 2.54F Else stepPx = stepPx / 4
                Dim p As New Pen(Color.LightGray)
                p.DashStyle = Drawing.Drawing2D.DashStyle.Dot
                Dim x As Single = stepPx
                ' Lines stop when the spacing is under 2 px, which also keeps a zero step from
                ' looping forever.
                Do While x < Me.Width And stepPx >= 2
                    g.DrawLine(p, x, 0, x, Me.Height)
                    x += stepPx
                Loop
                Dim y As Single = stepPx
                Do While y < Me.Height And stepPx >= 2
                    g.DrawLine(p, 0, y, Me.Width, y)
                    y += stepPx
                Loop
                p.Dispose()
            End If
            ' The outline is drawn at Width-1 and Height-1 so its right and bottom edges fall
            ' inside the bitmap.
            g.DrawRectangle(Pens.Black, 0, 0, Me.Width - 1, Me.Height - 1)
            g.Dispose()
            mChangeBackground = False
        End If
        e.Graphics.DrawImage(mBackGroundBMP, 0, 0)
    End Sub

    ''' <summary>
    ''' Items paint here through drawSelf, in layer order at the zoom; their views are transparent
    ''' and show this drawing.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' A transparent view paints this with its own offset as a pixel translation; that goes
        ' into the offsets, as items may change the page unit, which would rescale it.
        Dim state As Drawing.Drawing2D.GraphicsState = e.Graphics.Save()
        Dim tx As Single = e.Graphics.Transform.OffsetX
        Dim ty As Single = e.Graphics.Transform.OffsetY
        e.Graphics.ResetTransform()
        ' With the page unit in points and the zoom as scale, drawSelf works in the items' own
        ' point values.
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.ScaleTransform(Zoom, Zoom)
        ' The pixel offset becomes points divided by the zoom, since the scale multiplies it back:
        ' tx = -48 px at 96 DPI and zoom 2 gives -18 pt, scaled to -36 pt, which is -48 px.
        drawSelf(e.Graphics, tx * 72 / e.Graphics.DpiX / Zoom, ty * 72 / e.Graphics.DpiY / Zoom, False)
        ' The transform is restored first, so the focus rectangle is drawn in plain canvas pixels.
        e.Graphics.Restore(state)
        If bDrawingFocusRectange Then
            Dim p As New Pen(Color.Black)
            p.DashStyle = Drawing.Drawing2D.DashStyle.Dash
            e.Graphics.DrawRectangle(p, selectionRectangle.X, selectionRectangle.Y, selectionRectangle.Width, selectionRectangle.Height)
            p.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A press on an empty spot clears the selection (unless Ctrl is held) and starts a focus
    ''' rectangle.
    ''' </summary>
    Private Sub AtomCanvas_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' With Ctrl held the selection is kept, so the rectangle adds to it.
        If (Control.ModifierKeys And Keys.Control) <> Keys.Control Then clearSelection()
        bDrawingFocusRectange = True
        startCornerX = e.X
        startCornerY = e.Y
        selectionRectangle = New RectangleF(e.X, e.Y, 0, 0)
    End Sub

    Private Sub AtomCanvas_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If bDrawingFocusRectange Then
            ' The rectangle is normalized, so dragging up or to the left still gives a positive
            ' size.
            selectionRectangle = RectangleF.FromLTRB(Math.Min(startCornerX, e.X), Math.Min(startCornerY, e.Y), Math.Max(startCornerX, e.X), Math.Max(startCornerY, e.Y))
            Me.Invalidate()
        End If
        mouseMovingAt(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' The focus rectangle selects every view it covers.
    ''' </summary>
    Private Sub AtomCanvas_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        If Not bDrawingFocusRectange Then Exit Sub
        bDrawingFocusRectange = False
        For Each av As AtomView In layeredAtomViews
            ' A view must lie wholly inside the rectangle; one that only overlaps it is not
            ' selected, and views already selected stay selected.
            If selectionRectangle.Contains(New RectangleF(av.Left, av.Top, av.Width, av.Height)) Then av.Selected = True
        Next
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Raises MouseMovingInCanvas with the cursor and the hovered item in the label's units; x
    ''' and y are canvas pixels.
    ''' </summary>
    Friend Sub mouseMovingAt(ByVal x As Single, ByVal y As Single)
        Dim g As Graphics = Me.CreateGraphics
        ' Canvas pixels become points at the current zoom, then the label's units through
        ' PointsToUnits.
        Dim ux As Single = PointsToUnits(x * 72 / g.DpiX / Zoom)
        Dim uy As Single = PointsToUnits(y * 72 / g.DpiY / Zoom)
        g.Dispose()
        ' The hit test takes the raw pixel position, as view bounds are in pixels.
        Dim av As AtomView = getComponentOverLocation(x, y)
        If av Is Nothing Then
            RaiseEvent MouseMovingInCanvas(Me.Name, ux, uy, 0, 0, 0, 0, False)
        Else
            With av.AtomBase1
                RaiseEvent MouseMovingInCanvas(.Name, ux, uy, PointsToUnits(.componentLeft), PointsToUnits(.componentTop), PointsToUnits(.componentWidth), PointsToUnits(.componentHeight), True)
            End With
        End If
    End Sub
#End Region

#Region "Document node"
    ''' <summary>
    ''' The canvas's node in a label document: label size (points), colour and units, then each
    ''' item's own node, bottom layer first. It is appended to parentNode (an XmlDocument or an
    ''' element) and returned.
    ''' </summary>
    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        ' parentNode may be the document itself, whose OwnerDocument is Nothing, so that case is
        ' taken first.
        Dim doc As System.Xml.XmlDocument = TryCast(parentNode, System.Xml.XmlDocument)
        If doc Is Nothing Then doc = parentNode.OwnerDocument
        Dim node As System.Xml.XmlElement = doc.CreateElement(NodeName)
        parentNode.AppendChild(node)
        ' XmlConvert writes the sizes in a culture-independent form, which setSerializeNode reads
        ' back with XmlConvert.
        node.SetAttribute("Width", System.Xml.XmlConvert.ToString(componentWidth))
        node.SetAttribute("Height", System.Xml.XmlConvert.ToString(componentHeight))
        node.SetAttribute("Color", CStr(labelColor.ToArgb))
        node.SetAttribute("Units", CStr(CInt(Units)))
        ' Items are written bottom first; setSerializeNode pastes each on top in turn, which
        ' restores the stacking.
        For Each av As AtomView In layeredAtomViews
            av.AtomBase1.getSerializeNode(node, copying)
        Next
        Return node
    End Function

    ''' <summary>
    ''' Reads a node written by getSerializeNode; each item node is added as a new item on top.
    ''' Unknown attributes are reported with #1019 and skipped.
    ''' </summary>
    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            ' A node with any other name is reported and nothing is read from it.
            If Value.Name <> NodeName Then
                MsgBox("#1019:unable to parse " & Value.Name, MsgBoxStyle.OkOnly, "Error")
                Exit Property
            End If
            ' Starting from the present size keeps a dimension whose attribute is missing.
            Dim size As New exactSize(componentWidth, componentHeight)
            For Each a As System.Xml.XmlAttribute In Value.Attributes
                Select Case a.Name
                    Case "Width"
                        size.width = System.Xml.XmlConvert.ToSingle(a.Value)
                    Case "Height"
                        size.height = System.Xml.XmlConvert.ToSingle(a.Value)
                    Case "Color"
                        labelColor = Color.FromArgb(CInt(a.Value))
                    Case "Units"
                        ' The integer written by getSerializeNode becomes the units value again.
                        setUnits(CInt(a.Value))
                    Case Else
                        MsgBox("#1019:Unknown attribute:" & a.Name, MsgBoxStyle.OkOnly, "Error")
                End Select
            Next
            ' The size is applied once, after both attributes have been read.
            componentSize = size
            ' The item nodes are built as a paste builds them; a loaded label starts with nothing
            ' selected and nothing to undo.
            paste(Value)
            clearSelection()
            ' Clearing undoList drops the add entries that paste recorded for each loaded item.
            undoList.Clear()
        End Set
    End Property
#End Region

End Class
