''' <summary>
''' Hosts the label editor's design surface: a LabelComponent supplies the AtomCanvas, whose view
''' sits between rulers and scroll bars that DesignSpace_Resize lays out. Zoom, scrolling, panel
''' resizing and canvas size changes all rerun that layout. Canvas events are re-raised as the
''' panel's own events. Label documents are stored as XML: getSerializeNode builds the root from the
''' data set, the canvas (held as SymmetricEncrypt text) and the print options, and setSerializeNode
''' reads them back. loadFromFile and saveDesignSpace wrap these with file dialogs and track
''' mFileName, while exactSize and exactPoint carry Single width/height and x/y pairs.
''' </summary>
Public Class exactSize
    Public height As Single
    Public width As Single

    ''' <summary>
    ''' Width comes first in the arguments, although height is declared first.
    ''' </summary>
    Public Sub New(ByVal w As Single, ByVal h As Single)
        width = w
        height = h
    End Sub
End Class

Public Class exactPoint
    Public x As Single
    Public y As Single
    ''' <summary>
    ''' Used to specify a location.
    ''' </summary>
    Public Sub New(ByVal x1 As Single, ByVal y1 As Single)
        x = x1
        y = y1
    End Sub
End Class


Partial Public Class DrawingPanel
    Implements Iserialization

#Region "Local variable declarations"

    Private Const defaultHeight As Int16 = 384 ' Default height for the control.
    Private Const defaultWidth As Int16 = 384 ' Default width for the control.
    Private Const WelbetorDebugFileType As String = "xml"
    Private Const WelbetorFileType As String = "ida"
    Private Const WelbetorNormalFileType As String = "ida"

    Public Const MaxZoomRatio As Single = 16 'Scale up to 1600%
    ''' <summary>
    ''' Empty until loadFromFile accepts a document or saveDesignSpace picks a name; saveDesignSpace
    ''' asks for a name while it is empty.
    ''' </summary>
    Private mFileName As String ' Full path of File associated with control

    Public Const MinZoomRatio As Single = 0.25 'Scale down to 25%
    Private Const mNodeName As String = "DrawingPanel"
    ''' <summary>
    ''' Changed only through the units property, which keeps the rulers, the unit button and the
    ''' canvas in step with it.
    ''' </summary>
    Private mUnits As supportedUnits
    ''' <summary>
    ''' Starts at 1 in the constructor and is kept within MinZoomRatio..MaxZoomRatio by the Zoom
    ''' setter.
    ''' </summary>
    Private mZoomRatio As Single

#End Region
#Region "Events"

    ' Raised with the mouse moves over a component in the design space.
    Public Event MouseMovingInCanvas(ByVal objName As String, ByVal x As Single, ByVal y As Single, ByVal hovingComponentLeft As Single, ByVal hovingComponentTop As Single, ByVal hovingComponentWidth As Single, ByVal hovingComponentHeight As Single, ByVal onSubAtomView As Boolean)

    ' Raised when a label is added or removed.
    Public Event LabelNumberChanged()

    'Raised when an action is occured(after a transaction).
    Public Event ActionOccured(ByVal actionDescription As String)

    'Raised when printing is initiated or component is added or size of editable area is changed.
    Public Event StateChanged()
#End Region

    ''' <summary>
    ''' Saves the canvas's metafile as an EMF file the user picks, proposing LabelImage1.emf in the
    ''' custom stock definitions folder, which is created if absent.
    ''' </summary>
    Public Sub exportImage()
        Dim mySaveFileDialog As New SaveFileDialog()

        RaiseEvent ActionOccured("exporting the label design as an image(c)")

        mySaveFileDialog.Filter = "EMF Image|*.emf"
        mySaveFileDialog.Title = "Save an Image File"

        Dim ConfigDir As New IO.DirectoryInfo(StockDefn.CustomStockDefinitionsFolderName)
        If Not ConfigDir.Exists Then
            ConfigDir.Create()
        End If
        mySaveFileDialog.FileName = ConfigDir.FullName + "LabelImage1.emf"
        ' Cancel ends with no event; only OK with an empty name reports the export as cancelled,
        ' and a failed save shows a #1010 message instead of an event.
        If mySaveFileDialog.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
            If mySaveFileDialog.FileName <> "" Then
                Try
                    AtomCanvas1.getMetafile().Save(mySaveFileDialog.FileName)
                    RaiseEvent ActionOccured("Image saved as " & mySaveFileDialog.FileName)
                Catch ex As Exception
                    MsgBox("#1010:Save as metafile failed:" & ex.Message, MsgBoxStyle.Critical, "ERROR")
                End Try
            Else
                RaiseEvent ActionOccured("exportation of deign as image was cancled.")
            End If
        End If

    End Sub

#Region "Serialization"

    ''' <summary>
    ''' Appends the document's root to parentNode (an XmlDocument or an element) and returns it: the
    ''' data set, the canvas encrypted as the Content node's text, and the print options.
    ''' </summary>
    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        ' An XmlDocument has no OwnerDocument, so it is used directly to create elements; any
        ' other node lends its owner document.
        Dim doc As System.Xml.XmlDocument = TryCast(parentNode, System.Xml.XmlDocument)
        If doc Is Nothing Then doc = parentNode.OwnerDocument
        Dim root As System.Xml.XmlElement = doc.CreateElement(NodeName)
        parentNode.AppendChild(root)
        ' Units is stored as the enum's integer value, which setSerializeNode converts back with
        ' CInt.
        root.SetAttribute("Units", CStr(CInt(units)))
        LabelComponent1.externalDataSet.getSerializeNode(root)
        ' The canvas is serialized into its own document so its whole XML text can go through
        ' Encrypto and be stored as the inner text of a node named by BuddyNodeName;
        ' setSerializeNode reverses this with Decrypto.
        Dim canvasDoc As New System.Xml.XmlDocument
        LabelComponent1.AtomCanvas1.getSerializeNode(canvasDoc, False)
        Dim encrypto As New SymmetricEncrypt
        root.AppendChild(doc.CreateElement(LabelComponent1.AtomCanvas1.BuddyNodeName)).InnerText = encrypto.Encrypto(canvasDoc.OuterXml)
        ' Children are saved as data set, canvas, then print layout; loading matches children by
        ' name, so it does not rely on this order.
        LabelComponent1.PrintingLayout.getSerializeNode(root)
        Return root
    End Function

    Public WriteOnly Property setSerializeNode() As System.Xml.XmlNode Implements Iserialization.setSerializeNode
        Set(ByVal Value As System.Xml.XmlNode)
            ' Only a root named NodeName is read; any other root gives one #1019 message and
            ' nothing is applied, which loadFromFile checks for afterwards.
            With Value
                If .Name = NodeName Then
                    For I = 0 To .Attributes.Count - 1
                        If .Attributes(I).Name = "Units" Then
                            ' Goes through the units property, so the rulers, button text and
                            ' canvas change too; any other attribute gets its own message, but the
                            ' loop goes on.
                            units = CInt(.Attributes(I).Value)
                        Else
                            MsgBox("#1019:Unknown attribute:" & .Attributes(I).Name, MsgBoxStyle.OkOnly, "Error")
                        End If
                    Next
                    For I = 0 To .ChildNodes.Count - 1
                        If .ChildNodes(I).LocalName = LabelComponent1.externalDataSet.NodeName Then
                            LabelComponent1.externalDataSet.addFromBluePrint(.ChildNodes(I))
                        Else
                            If .ChildNodes(I).LocalName = LabelComponent1.AtomCanvas1.BuddyNodeName Then
                                Dim enS As String = .ChildNodes(I).InnerText
                                Dim enX As New Xml.XmlDocument
                                ' With no resolver, LoadXml fetches no external resources while
                                ' parsing the decrypted text.
                                enX.XmlResolver = Nothing
                                Dim encrypto As New SymmetricEncrypt
                                enX.LoadXml(encrypto.Decrypto(enS))
                                ' FirstChild is taken as the canvas node, so the decrypted text
                                ' must begin with the canvas element rather than a declaration or
                                ' comment.
                                LabelComponent1.AtomCanvas1.setSerializeNode = enX.FirstChild()
                            Else
                                If .ChildNodes(I).LocalName = LabelComponent1.PrintingLayout.NodeName Then
                                    LabelComponent1.PrintingLayout.setSerializeNode = .ChildNodes(I)
                                Else
                                    ' Each unrecognized child raises a message and is skipped; the
                                    ' remaining children still load.
                                    MsgBox("#1019:Can't parse: " & .ChildNodes(I).Name, MsgBoxStyle.OkOnly, "Error")
                                End If
                            End If
                        End If
                    Next
                Else
                    MsgBox("#1019:unable to parse " & Value.InnerXml, MsgBoxStyle.OkOnly, "Error")
                End If
            End With
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Returns the Short name from the full path. 
    ''' </summary>
    Public ReadOnly Property shortFileName() As String
        Get
            ' Takes the text after the last backslash, e.g. "labels\shop\tag.ida" gives "tag.ida";
            ' a name with no backslash comes back whole.
            Dim bits() As String = Split(mFileName, "\")
            shortFileName = bits(UBound(bits))
        End Get
    End Property

#Region "Properties"

    Friend WithEvents AtomCanvas1 As AtomCanvas
    Friend WithEvents LabelComponent1 As LabelComponent

    Public ReadOnly Property redoListCount() As Integer
        Get
            Return AtomCanvas1.redoListCount
        End Get
    End Property

    Public ReadOnly Property undoListCount() As Integer
        Get
            Return AtomCanvas1.undoListCount
        End Get
    End Property

#Region "User defined properties"
    ' Display Units Used in rulers for cm/inch 
    Public Property units() As supportedUnits Implements Iserialization.Units
        Get
            Return mUnits
        End Get
        Set(ByVal Value As supportedUnits)
            mUnits = Value
            rulerHorizontal.RulerMode = Value
            rulerVertical.RulerMode = Value
            If Value = supportedUnits.inch Then
                butRulerUnits.Text = "I"
            Else
                butRulerUnits.Text = "C"
            End If
            AtomCanvas1.setUnits(Value)
        End Set
    End Property

    ' Zoom factor -- when zoom = 1, each Page dot is 1 screen dot.
    Public Property Zoom() As Single
        Get
            Return mZoomRatio
        End Get
        Set(ByVal Value As Single)
            ' Out-of-range values are clamped rather than refused: 20 becomes 16 and 0.1 becomes
            ' 0.25.
            RaiseEvent ActionOccured("Changing the working view.")
            If Value > MaxZoomRatio Then
                mZoomRatio = MaxZoomRatio
            ElseIf Value < MinZoomRatio Then
                mZoomRatio = MinZoomRatio
            Else
                mZoomRatio = Value
            End If
            rulerHorizontal.Zoom = mZoomRatio
            rulerVertical.Zoom = mZoomRatio
            AtomCanvas1.setZoom(mZoomRatio)
            ' Rerunning the layout recomputes the scroll ranges and moves the canvas view for the
            ' new zoom.
            DesignSpace_Resize(Me, New System.EventArgs())
        End Set
    End Property

#End Region
    ' Property to specify the name of current node in serialization
    Public ReadOnly Property NodeName() As String Implements Iserialization.NodeName
        Get
            NodeName = mNodeName
        End Get
    End Property
    Public ReadOnly Property filename() As String
        Get
            Return mFileName
        End Get
    End Property

#End Region

#Region "AtomCanvas1 event handlers"

    Private Sub AtomCanvas1_ActionOccured(ByVal actionDescription As String) Handles AtomCanvas1.ActionOccured
        RaiseEvent ActionOccured(actionDescription)
    End Sub

    Private Sub AtomCanvas1_NewComponentAdded(ByRef c As AtomBase) Handles AtomCanvas1.NewComponentAdded
        ' Only a component still at the default location on both axes is moved; one with an
        ' explicit position keeps it.
        If c.componentLeft = AtomBase.defaultLocation And c.componentTop = AtomBase.defaultLocation Then
            Dim g As Graphics = Me.CreateGraphics()
            ' Scroll values are screen pixels, so dividing by the DPI gives inches, e.g. 192 at 96
            ' DPI is 2 inches, which RulerConverter then turns into points.
            Dim screenx As Single = RulerConverter.UnitsToPoints(HScrollBar1.Value / g.DpiX, supportedUnits.inch)
            Dim screeny As Single = RulerConverter.UnitsToPoints(VScrollBar1.Value / g.DpiY, supportedUnits.inch)
            g.Dispose()
            ' Adding the default offset to the scrolled distance and dividing by Zoom gives page
            ' coordinates, so the new component appears near the top-left of the visible area
            ' rather than at the page origin; at zoom 2 both parts are halved.
            c.componentLocation = New exactPoint((screenx + AtomBase.defaultLocation) / Zoom, (screeny + AtomBase.defaultLocation) / Zoom)
        End If


    End Sub


#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' Set before the canvas exists, so the first layout passes see zoom 1.
        mZoomRatio = 1
        LabelComponent1 = New LabelComponent(Me)
        ' Assigning the WithEvents field is what connects the Handles clauses below to this
        ' canvas.
        AtomCanvas1 = LabelComponent1.AtomCanvas1
        AtomCanvas1.ParentAtomView.BackColor = Color.Transparent
        ' The parent view is the control that is added to the panel and moved by
        ' DesignSpace_Resize.
        Me.Controls.Add(AtomCanvas1.ParentAtomView)
        AddHandler Me.Resize, AddressOf DesignSpace_Resize
        ' A change of the label's size (zoom, a loaded or new label) redoes the layout.
        AddHandler AtomCanvas1.Resize, AddressOf DesignSpace_Resize
    End Sub

    ''' <summary>
    ''' The rulers run along the top and left, the scroll bars along the right and bottom, and the
    ''' label sits between them, a small gap from the rulers' zero, shifted by the scroll values.
    ''' </summary>
    Private Sub DesignSpace_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Returns early while AtomCanvas1 is not yet assigned, so a Resize during construction
        ' does nothing.
        If AtomCanvas1 Is Nothing Then Exit Sub
        Const gap As Integer = 8
        Dim x0 As Integer = rulerHorizontal.Left
        Dim y0 As Integer = rulerVertical.Top
        Dim bar As Integer = VScrollBar1.Width
        ' The visible area is what is left to the right of and below the rulers after one bar
        ' width. It is held at 1 pixel or more, so a tiny panel never yields a zero or negative
        ' size. Both bars take the vertical bar's width.
        Dim visibleW As Integer = Math.Max(Me.Width - x0 - bar, 1)
        Dim visibleH As Integer = Math.Max(Me.Height - y0 - bar, 1)
        rulerHorizontal.Width = visibleW
        rulerVertical.Height = visibleH
        VScrollBar1.SetBounds(Me.Width - bar, y0, bar, visibleH)
        HScrollBar1.SetBounds(x0, Me.Height - bar, visibleW, bar)
        AtomCanvas1.maxDisplayableCanvasWidth = visibleW
        AtomCanvas1.maxDisplayableCanvasHeight = visibleH
        ' The content spans the canvas plus a gap on each side; e.g. a 500-pixel-wide canvas needs
        ' 516 pixels, so with 400 visible the bar is enabled.
        setScrollRange(HScrollBar1, AtomCanvas1.Width + 2 * gap, visibleW)
        setScrollRange(VScrollBar1, AtomCanvas1.Height + 2 * gap, visibleH)
        ' The rulers' zero follows the label's top-left edge: with gap 8 and a scroll value of 50,
        ' the origin is -42, which is 50 pixels before its unscrolled place.
        rulerHorizontal.Origin = gap - HScrollBar1.Value
        rulerVertical.Origin = gap - VScrollBar1.Value
        rulerHorizontal.Zoom = mZoomRatio
        rulerVertical.Zoom = mZoomRatio
        With AtomCanvas1.ParentAtomView
            ' The view is offset by the canvas's own Left and Top, so the canvas lands at the
            ' ruler edge plus the gap, less the scroll; SendToBack keeps the rulers and bars drawn
            ' over it.
            .Location = New Point(x0 + gap - HScrollBar1.Value - AtomCanvas1.Left, y0 + gap - VScrollBar1.Value - AtomCanvas1.Top)
            .SendToBack()
        End With
        rulerHorizontal.Invalidate()
        rulerVertical.Invalidate()
    End Sub

    ''' <summary>
    ''' A bar whose content fits is turned off and set back to 0.
    ''' </summary>
    Private Sub setScrollRange(ByVal bar As ScrollBar, ByVal content As Integer, ByVal visible As Integer)
        ' Example: content 516 with 400 visible gives Maximum 516, LargeChange 400 and SmallChange
        ' 40, and a value above 116 is pulled back to 116.
        If content <= visible Then
            bar.Value = 0
            bar.Enabled = False
        Else
            bar.Enabled = True
            bar.Minimum = 0
            bar.Maximum = content
            bar.LargeChange = visible
            bar.SmallChange = Math.Max(visible \ 10, 1)
            If bar.Value > content - visible Then bar.Value = content - visible
        End If
    End Sub

    ''' <summary>
    ''' Scrolling reuses the full layout pass, so the rulers and canvas move together.
    ''' </summary>
    Private Sub ScrollBar_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll, VScrollBar1.Scroll
        DesignSpace_Resize(sender, e)
    End Sub

    Private Sub butRulerUnits_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butRulerUnits.Click
        ' Toggles between cm and inch; any unit other than cm switches to cm.
        If units = supportedUnits.cm Then units = supportedUnits.inch Else units = supportedUnits.cm
    End Sub

    Private Sub AtomCanvas1_LabelNumberChanged() Handles AtomCanvas1.LabelNumberChanged
        RaiseEvent LabelNumberChanged()
    End Sub

    Private Sub AtomCanvas1_MouseMovingInCanvas(ByVal objName As String, ByVal x As Single, ByVal y As Single, ByVal hovingComponentLeft As Single, ByVal hovingComponentTop As Single, ByVal hovingComponentWidth As Single, ByVal hovingComponentHeight As Single, ByVal onSubAtomView As Boolean) Handles AtomCanvas1.MouseMovingInCanvas
        RaiseEvent MouseMovingInCanvas(objName, x, y, hovingComponentLeft, hovingComponentTop, hovingComponentWidth, hovingComponentHeight, onSubAtomView)
    End Sub

    Private Sub AtomCanvas1_StateChage() Handles AtomCanvas1.StateChage
        RaiseEvent StateChanged()
    End Sub

    ''' <summary>
    ''' File > Open: asks for a label document and loads it.
    ''' </summary>
    Public Sub openDesignSpace()
        OpenFileDialog1.Filter = "Label documents (*." & WelbetorFileType & ")|*." & WelbetorFileType & "|All files (*.*)|*.*"
        OpenFileDialog1.Title = "Open a Label"
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            loadFromFile(OpenFileDialog1.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Reads the document at path; the file name is kept only when it loads. A file that cannot
    ''' be read as a label document gives a #1019 message.
    ''' </summary>
    Public Sub loadFromFile(ByVal path As String)
        RaiseEvent ActionOccured("Opening " & path)
        Try
            Dim doc As New System.Xml.XmlDocument
            ' The file is parsed without a resolver, so external resources are not fetched;
            ' setSerializeNode then applies the root.
            doc.XmlResolver = Nothing
            doc.Load(path)
            Me.setSerializeNode = doc.DocumentElement
            ' A root that isn't a label's was refused above with its message; its name is not kept.
            If doc.DocumentElement.Name <> NodeName Then Exit Sub
            mFileName = path
            RaiseEvent ActionOccured("Opened " & path)
        Catch ex As Exception
            ' Missing files, malformed XML and errors thrown while applying the document all end
            ' here with a #1019 message, and the previous file name is kept.
            MsgBox("#1019:unable to open " & path & ": " & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the document; asks for a file name first for Save As or when there is none yet.
    ''' </summary>
    Public Sub saveDesignSpace(ByVal saveAs As Boolean)
        ' Asks for a name on Save As or when none is known yet, offering the current name, if any,
        ' as the starting choice.
        If saveAs Or mFileName = "" Then
            SaveFileDialog1.Filter = "Label documents (*." & WelbetorFileType & ")|*." & WelbetorFileType
            SaveFileDialog1.DefaultExt = WelbetorFileType
            SaveFileDialog1.Title = "Save the Label"
            If mFileName <> "" Then SaveFileDialog1.FileName = mFileName
            If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
                RaiseEvent ActionOccured("Saving was cancelled.")
                Exit Sub
            End If
            ' The chosen name replaces mFileName before the write, so it stays even if saving then
            ' fails.
            mFileName = SaveFileDialog1.FileName
        End If
        Try
            Dim doc As New System.Xml.XmlDocument
            ' Passing the document itself makes the label's root the document element.
            getSerializeNode(doc)
            doc.Save(mFileName)
            RaiseEvent ActionOccured("Label saved as " & mFileName)
        Catch ex As Exception
            MsgBox("#1019:unable to save " & mFileName & ": " & ex.Message, MsgBoxStyle.OkOnly, "Error")
        End Try
    End Sub

End Class
