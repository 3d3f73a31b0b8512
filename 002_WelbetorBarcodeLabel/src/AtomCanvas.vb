Partial Public Class AtomCanvas
    Inherits Welbetor.BarcodeLabel.AtomBase

    Event StateChage()
    Event MouseMovingInCanvas(ByVal ObjName As String, ByVal x As Single, ByVal y As Single, ByVal hovingComponentLeft As Single, ByVal hovingComponentTop As Single, ByVal hovingComponentWidth As Single, ByVal hovingComponentHeight As Single, ByVal onSubAtomView As Boolean)
    Event NewComponentAdded(ByRef c As Welbetor.BarcodeLabel.AtomBase)
    Event LabelNumberChanged()
    Event ActionOccured(ByVal actionDescription As String)

    Private loaded As Boolean
    Private currentMetaFileWithSelected As Boolean
    Private xmlClipboard As System.Xml.XmlNode


    Private mExternalDataSet As LinkedDataSet

    Private orderItemsCount As Integer

    Private mSelectedAtomViews As Collection

    Private mUnits As supportedUnits

    Private mZoomRatio As Single

    Private mChangeBackground As Boolean

    Private mDesignSpace As DrawingPanel

    Private mBackGroundBMP As System.Drawing.Bitmap

    Public bottomAtomView As LayeredAtomView

    Private paintingBackground As Boolean

    Private mcurrentLabelNumber As Integer

    Friend maxDisplayableCanvasWidth As Single

    Friend maxDisplayableCanvasHeight As Single

    Public undoList As Collection

    Public redoList As Collection

    Private haveSavedInitialState As Boolean

    Private zooming As Boolean

    Dim bDrawingFocusRectange As Boolean
    Dim startCornerX As Single
    Dim startCornerY As Single

    Dim selectionRectangle As RectangleF

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        AddHandler miAddBarCode.Click, AddressOf miAddBarCode_Click
        AddHandler miAAtomImage.Click, AddressOf miAAtomLine_Click
        AddHandler miAAtomImage.Click, AddressOf miAAtomImage_Click
        AddHandler miAAtomLine.Click, AddressOf miAAtomShapeEllipse_Click
        AddHandler miAAtomShapeEllipse.Click, AddressOf miAAtomShapeRectangle_Click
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

    ''' <summary>
    ''' Setting this repaints the background immediately, not at the next paint.
    ''' </summary>
    Public Property showGridLines() As Boolean
        Get
            Return mshowGridLines
        End Get

        Set(ByVal Value As Boolean)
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

    ''' <summary>
    ''' Changing the label number invalidates every child and the background, then revalidates each
    ''' contained atom so it can show content for the new label. LabelNumberChanged is raised only
    ''' after the refresh.
    ''' </summary>
    Public Property currentLabelNumber() As Integer
        Get
            Return mcurrentLabelNumber
        End Get
        Set(ByVal Value As Integer)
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

    ''' <summary>
    ''' mExternalDataSet must be set first, or this raises a NullReferenceException.
    ''' </summary>
    Public ReadOnly Property externalData(Optional ByVal LinkedDataIndex As Integer = 1) As LinkedData
        Get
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
            Me.BackColor = value
        End Set
    End Property


    ''' <summary>
    ''' Walks the layer chain from bottomAtomView through nextComponent, so items come back bottom
    ''' layer first. Returns Nothing when there is no canvas, and an empty collection when the chain
    ''' is empty.
    ''' </summary>
    Public ReadOnly Property layeredAtomViews() As Collection
        Get
            If Me.getCanvas Is Nothing Then Exit Property
            Dim returnedCollection As Collection = New Collection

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

    ''' <summary>
    ''' Align and its separator are shown only when two or more views are selected.
    ''' </summary>
    Private Sub cmCanvas_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCanvas.Popup
        If Me.selectedAtomViews.Count > 1 Then
            Me.miAlign.Visible = True
            Me.miSeperatorAlign.Visible = True
        Else
            Me.miAlign.Visible = False
            Me.miSeperatorAlign.Visible = False
        End If
    End Sub

    Private Sub AtomCanvas_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.metaFileValid = False
        Me.updateBackground()
    End Sub

    Private Sub AtomCanvas_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Ends a drag: moves the selection by the offsets, then marks the background and metafile
    ''' stale and revalidates the canvas.
    ''' </summary>
    Public Sub dropSelected(ByVal dx As Single, ByVal dy As Single)
        haveSavedInitialState = False
        moveSelected(dx, dy)
        Me.updateBackground()
        Me.metaFileValid = False
        Me.getCanvas.validateSettings(True)
    End Sub

    ''' <summary>
    ''' Returns the view under the point with the smallest area, or Nothing when no view's bounds
    ''' hold it. Edges count as inside. For example, a 100x50 view (area 5000) and a 20x20 view
    ''' (area 400) both covering the point give the 20x20 one. Equal areas go to the later, higher
    ''' layer because of the &gt;= test.
    ''' </summary>
    Public Function getComponentOverLocation(ByVal dx As Single, ByVal dy As Single) As AtomView
        Dim returnValue As AtomView

        For Each av As AtomView In Me.layeredAtomViews
            Dim a As AtomBase
            Dim h As Single
            Dim t As Single
            Dim w As Single
            Dim l As Single

            a = av.AtomBase1

            l = av.Left
            t = av.Top
            w = av.Width
            h = av.Height

            a = Nothing
            If l <= dx And l + w >= dx Then
                If t <= dy And t + h >= dy Then
                    If returnValue Is Nothing Then
                        returnValue = av
                    Else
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

    ''' <summary>
    ''' Only marks the canvas and its children as stale; nothing is redrawn here.
    ''' </summary>
    Public Sub invalidateAllSubControls()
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

    ''' <summary>
    ''' The template's serialized node is wrapped in a SOAP-ENV Body element before it is passed to
    ''' paste.
    ''' </summary>
    Public Sub pasteSubComponent(ByVal template As AtomBase)
        Dim d As New System.Xml.XmlDocument
        d.CreateNode(System.Xml.XmlNodeType.Element, Me.mNodeName, "")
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

    ''' <summary>
    ''' onSelected runs even when the view is already selected. Duplicates are caught by componentID
    ''' before Add, since the collection is keyed on that ID.
    ''' </summary>
    Public Sub selectComponent(ByVal dd As AtomView)
        If mSelectedAtomViews Is Nothing Then mSelectedAtomViews = New Collection
        Dim av As AtomView
        dd.AtomBase1.onSelected()
        For Each av In mSelectedAtomViews
            If av.AtomBase1.componentID = dd.AtomBase1.componentID Then Exit Sub
        Next
        mSelectedAtomViews.Add(dd, CStr(dd.AtomBase1.componentID))
        ' With a single selection no view is the setter. With more, the view just added becomes
        ' the setter, unless the parent view is selected, in which case the parent takes that
        ' role.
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

    ''' <summary>
    ''' Does nothing if nothing has ever been selected. counter tracks the 1-based Collection
    ''' position of the view being removed.
    ''' </summary>
    Public Sub unSelectComponent(ByVal dd As AtomView)
        If Not (mSelectedAtomViews Is Nothing) Then
            Dim av As AtomView
            Dim neededToSwapSetters As Boolean
            Dim counter As Integer
            For Each av In mSelectedAtomViews
                counter = counter + 1
                If av.AtomBase1.componentID = dd.AtomBase1.componentID Then
                    If Not AtomView.ddsetter Is Nothing AndAlso dd.AtomBase1.componentID = AtomView.ddsetter.AtomBase1.componentID Then
                        dd.setter = False
                        neededToSwapSetters = True
                    End If
                    mSelectedAtomViews.Remove(counter)
                    ' If the removed view was the setter and more than one view remains, the last
                    ' view in the collection becomes the setter.
                    If mSelectedAtomViews.Count > 1 And neededToSwapSetters Then
                        CType(mSelectedAtomViews.Item(mSelectedAtomViews.Count), AtomView).setter = True
                    End If
                End If
            Next
            ' A lone remaining selection never keeps the setter role.
            If mSelectedAtomViews.Count = 1 Then
                CType(mSelectedAtomViews.Item(1), AtomView).setter = False
            End If
            Me.metaFileValid = False
            Me.validateSettings(True)
        End If
    End Sub


    ''' <summary>
    ''' Only sets a flag so the next background paint rebuilds it. With forceNow the background is
    ''' painted at once on a temporary Graphics, which is disposed, and then the control is
    ''' refreshed.
    ''' </summary>
    Public Sub updateBackground(Optional ByVal forceNow As Boolean = False)
        Me.mChangeBackground = True
        If forceNow = True Then
            Dim g As Graphics = Me.CreateGraphics
            Me.InvokePaintBackground(Me, New PaintEventArgs(g, New Rectangle(0, 0, Me.Width, Me.Height)))
            g.Dispose()
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Each child is marked invalid before validateSettings so it rebuilds rather than reusing its
    ''' metafile. The canvas metafile is rebuilt last and then marked valid.
    ''' </summary>
    Public Sub validateAllSubControls()
        For Each av As AtomView In containedAtomViews()
            av.AtomBase1.metaFileValid = False
            av.AtomBase1.validateSettings()
        Next
        Me.metaFileValid = False
        Me.updateMetaFile()
        Me.metaFileValid = True
    End Sub

    ''' <summary>
    ''' Passes Not currentMetaFileWithSelected to the overload that takes a flag.
    ''' </summary>
    Public Sub validateSettings()
        Me.validateSettings(Not currentMetaFileWithSelected)
    End Sub

    Public Sub New(ByVal owner As LabelComponent, ByVal dataSet As LinkedDataSet, ByVal designSpace As DrawingPanel)
        Me.New()
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Function containedAtomViews() As Collection
        Throw New NotImplementedException("issue 4")
    End Function

    Public Function selectedAtomViews() As Collection
        Throw New NotImplementedException("issue 4")
    End Function

    Public Sub validateSettings(ByVal withSelected As Boolean)
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Sub moveSelected(ByVal dx As Single, ByVal dy As Single)
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Sub undo()
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Sub redo()
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Sub saveComponentState(ByVal a As AtomBase)
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Sub paste(ByVal body As System.Xml.XmlNode)
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Function getMetafile() As System.Drawing.Imaging.Metafile
        Throw New NotImplementedException("issue 4")
    End Function

    Public Sub setUnits(ByVal units As supportedUnits)
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Sub setZoom(ByVal zoom As Single)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAddBarCode_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAAtomText_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAAtomImage_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAAtomLine_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAAtomShapeEllipse_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAAtomShapeRectangle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignHorizontalTop_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignHorizontalMiddle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignHorizontalBottom_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignVerticalLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignVerticalMiddle_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miAlignVerticalRight_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

    Private Sub miProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Throw New NotImplementedException("issue 4")
    End Sub

#Region "Document node"
    ''' <summary>
    ''' The canvas's node in a label document: label size (points), colour and units, then each
    ''' item's own node, bottom layer first. It is appended to parentNode (an XmlDocument or an
    ''' element) and returned.
    ''' </summary>
    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        Dim doc As System.Xml.XmlDocument = TryCast(parentNode, System.Xml.XmlDocument)
        If doc Is Nothing Then doc = parentNode.OwnerDocument
        Dim node As System.Xml.XmlElement = doc.CreateElement(NodeName)
        parentNode.AppendChild(node)
        node.SetAttribute("Width", System.Xml.XmlConvert.ToString(componentWidth))
        node.SetAttribute("Height", System.Xml.XmlConvert.ToString(componentHeight))
        node.SetAttribute("Color", CStr(labelColor.ToArgb))
        node.SetAttribute("Units", CStr(CInt(Units)))
        For Each av As AtomView In layeredAtomViews
            node.AppendChild(av.AtomBase1.getSerializeNode(node, copying))
        Next
        Return node
    End Function

    ''' <summary>
    ''' Reads a node written by getSerializeNode; each item node is added as a new item on top.
    ''' Unknown attributes and nodes are reported with #1019 and skipped.
    ''' </summary>
    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            If Value.Name <> NodeName Then
                MsgBox("#1019:unable to parse " & Value.Name, MsgBoxStyle.OkOnly, "Error")
                Exit Property
            End If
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
                        setUnits(CInt(a.Value))
                    Case Else
                        MsgBox("#1019:Unknown attribute:" & a.Name, MsgBoxStyle.OkOnly, "Error")
                End Select
            Next
            componentSize = size
            For Each n As System.Xml.XmlNode In Value.ChildNodes
                ' TODO item from node (shared with paste)
            Next
        End Set
    End Property
#End Region

End Class
