' Keeps a label item's position, size and rotation as exact point values and mirrors them onto its
' hosting view in screen pixels, scaled by the screen DPI and the canvas zoom and padded by the
' view's border widths. Each setter converts points to inches, multiplies by DPI and zoom, clamps
' any overflow to Int32.MaxValue, then moves or resizes the parent view and marks the cached
' picture stale. The max properties invert those same formulas. updateMetaFile records drawSelf
' into a metafile, which validateSettings rebuilds when stale before it invalidates the canvas.
' Serialization writes the exact point values and reads them back angle first.
Imports Welbetor.BarcodeLabel.RulerConverter
Partial Public Class AtomBase
    Implements Iserialization

    ''' <summary>
    ''' Tells whether mMetaFile matches the current drawing. It is read and written through
    ''' metaFileValid, so clearing it also clears the canvas flag.
    ''' </summary>
    Private bmetaFileValid As Boolean
    ''' <summary>
    ''' Lower bounds, in points, for the height, width and size setters. A smaller value is ignored,
    ''' not clamped.
    ''' </summary>
    Protected minimumHeight As Single
    Protected minimumWidth As Single
    Private mParentAtomView As AtomView
    ''' <summary>
    ''' Recorded picture of drawSelf at the item's point size. updateMetaFile disposes the old one
    ''' and replaces it.
    ''' </summary>
    Protected mMetaFile As System.Drawing.Imaging.Metafile

    Private mComponentID As Integer
    ''' <summary>
    ''' Stored angle. For a line view, the Angle getter may overwrite it from the anchors before
    ''' returning it.
    ''' </summary>
    Private mAngle As RotationAngles

    Private mLabelComponent As LabelComponent

    Public Const defaultLocation As Single = 7.086614F
    Public Const dragasImage As Boolean = False
    Public doNotDrawMe As Boolean
    ''' <summary>
    ''' Exact geometry in points. The view holds only rounded, zoomed pixel values, so the getters
    ''' and getSerializeNode use these fields instead.
    ''' </summary>
    Private exactHeight As Single
    Private exactLeft As Single
    Private exactTop As Single
    Private exactWidth As Single
    Private propertyWindow_AtomBase As frmPropertyBaseComponent
    Public stopPaint As Boolean
    Public stopResize As Boolean 'needs to be added into the clonextoolstrip
    ''' <summary>
    ''' Shared by every instance, so the IDs from nextComponentID keep counting across all items.
    ''' </summary>
    Private Shared mComponentCount As Integer
    ''' <summary>
    ''' Element name that NodeName returns and getSerializeNode uses, unless a subclass overrides
    ''' NodeName.
    ''' </summary>
    Private Const mNodeName As String = "SubComponent"

    ''' <summary>
    ''' A new child control changes what the item shows. So the cached picture is marked stale, the
    ''' canvas revalidates and repaints at once, and the item takes focus. With no canvas, only the
    ''' base handling runs.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As System.Windows.Forms.ControlEventArgs)
        MyBase.OnControlAdded(e)
        If (getCanvas Is Nothing) = False Then
            metaFileValid = False
            getCanvas.validateSettings(False)
            getCanvas.Refresh()
            Me.Focus()
        End If

    End Sub

    Public Overridable Sub onSelected()
    End Sub
    ''' <summary>
    ''' Converts a point value into the current editing units. These fall back to cm while the item
    ''' has no view or no canvas.
    ''' </summary>
    Public Function PointsToUnits(ByVal value As Single) As Single
        Return RulerConverter.PointsToUnits(value, Units)
    End Function

    Public Overridable Sub showPropertyWindow()
    End Sub

    ''' <summary>
    ''' Inverse of PointsToUnits: converts a value in the current editing units back to points.
    ''' </summary>
    Public Function UnitsToPoints(ByVal value As Single) As Single
        Return RulerConverter.UnitsToPoints(value, Units)
    End Function

    ''' <summary>
    ''' The rotating argument tells the setter whether the caller is already turning the view. When
    ''' it is True, the setter records the angle but does not turn the view.
    ''' </summary>
    Default Public Property Angle(ByVal rotating As Boolean) As RotationAngles
        Get
            'readjust angle according to anchor values. 
            If Not ParentAtomView Is Nothing AndAlso ParentAtomView.isLine Then
                ' For a line, the angle follows the opposite corners that its start and end points
                ' are anchored to. For example, start top-left with end bottom-right gives 270.
                ' Any other anchor pair keeps the stored angle.
                With ParentAtomView
                    If .endPoint.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Right) And .startPoint.Anchor = (AnchorStyles.Top Or AnchorStyles.Left) Then
                        mAngle = RotationAngles._270
                    ElseIf .endPoint.Anchor = (AnchorStyles.Top Or AnchorStyles.Left) And .startPoint.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Right) Then
                        mAngle = RotationAngles._90
                    ElseIf .endPoint.Anchor = (AnchorStyles.Top Or AnchorStyles.Right) And .startPoint.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Left) Then
                        mAngle = RotationAngles._0
                    ElseIf .endPoint.Anchor = (AnchorStyles.Bottom Or AnchorStyles.Left) And .startPoint.Anchor = (AnchorStyles.Top Or AnchorStyles.Right) Then
                        mAngle = RotationAngles._180
                    End If
                End With
            End If
            Return mAngle
        End Get


        Set(ByVal value As RotationAngles)
            ' Setting the same angle again does nothing.
            If mAngle <> value Then
                ' A difference of 180 is a half turn, such as 0 to 180 or 270 to 90. Here only a
                ' line view is rotated, by 180. Other views are not rotated, though their picture
                ' is still marked stale.
                If Math.Abs(mAngle - value) = 180 Then
                    mAngle = value
                    If rotating = False And (ParentAtomView Is Nothing) = False Then
                        If ParentAtomView.isLine Then
                            ParentAtomView.rotate(RotationAngles._180, False)
                        End If
                        metaFileValid = False
                    End If
                    ' A line's start and end points are rechecked against the new angle in both
                    ' branches, even when rotating is True.
                    If (ParentAtomView Is Nothing) = False AndAlso ParentAtomView.isLine Then
                        ParentAtomView.verifyStartEndPointsofLine(mAngle)
                    End If
                Else
                    ' Every other change is a difference of 90 or 270, such as 0 to 90 or 0 to
                    ' 270. Each one turns the view by a single 90 step, whichever way the angle
                    ' moved.
                    mAngle = value
                    If rotating = False And (ParentAtomView Is Nothing) = False Then
                        ParentAtomView.rotate(RotationAngles._90, False)
                        metaFileValid = False
                    End If
                    If (ParentAtomView Is Nothing) = False AndAlso ParentAtomView.isLine Then
                        ParentAtomView.verifyStartEndPointsofLine(mAngle)
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Height in points. The getter returns the stored value even when no view is attached.
    ''' </summary>
    Public Property componentHeight() As Single
        Get
            Return exactHeight

        End Get
        Set(ByVal value As Single)
            If Not ParentAtomView Is Nothing Then
                Dim g As Graphics = Me.CreateGraphics
                ' Points become inches, then pixels at the screen's vertical DPI. For example, 72
                ' points at 96 DPI give 96 pixels before zoom.
                Dim dIntPixels As Single = g.DpiY * RulerConverter.PointsToUnits(value, supportedUnits.inch)
                g.Dispose()

                ' The view is resized only if three things hold: its pixel height or the stored
                ' value would change, the value is at least minimumHeight, and it spans at least
                ' one pixel. Otherwise the call is ignored and exactHeight keeps its old value.
                If (ParentAtomView.Height <> (CInt(Math.Round(dIntPixels * Zoom)) + 2 * ParentAtomView.tdd.Height) Or exactHeight <> value) And (value >= minimumHeight) And (dIntPixels >= 1) Then

                    Dim templong As Long
                    Try
                        ' The view's height adds the top border twice, once above and once below.
                        ' For example, 96 pixels at zoom 2 with a 4-pixel border gives 192 + 8 =
                        ' 200. A result that overflows or fails to convert is clamped to
                        ' Int32.MaxValue.
                        templong = CLng(Math.Round(dIntPixels * Zoom)) + 2 * ParentAtomView.tdd.Height
                        If templong > Int32.MaxValue Then templong = Int32.MaxValue
                    Catch ex As Exception
                        templong = Int32.MaxValue
                    End Try

                    ParentAtomView.Height = templong
                    exactHeight = value
                    ' An ordinary item takes the same height as its view, borders included. When
                    ' this item is the canvas itself, its own height is the zoomed pixel height,
                    ' as componentSize gives it.
                    If (getCanvas Is Me) = False Then
                        Me.Height = ParentAtomView.Height
                    Else
                        Try
                            templong = CLng(Math.Round(dIntPixels * Zoom))
                            If templong > Int32.MaxValue Then templong = Int32.MaxValue
                        Catch ex As Exception
                            templong = Int32.MaxValue
                        End Try
                        Me.Height = templong
                    End If
                    metaFileValid = False
                End If
            Else 'both line actually 'must check to see if atomview is a line or not
                ' With no view, only the stored value changes. Nothing is resized and the picture
                ' is not marked stale.
                exactHeight = value
            End If
        End Set

    End Property

    Public Property componentID() As Integer
        Get
            Return mComponentID
        End Get
        Set(ByVal Value As Integer)
            mComponentID = Value
        End Set
    End Property

    ''' <summary>
    ''' Left edge in points. It reads 0 while the item has no view, though the stored value is kept.
    ''' </summary>
    Public Property componentLeft() As Single
        Get
            If ParentAtomView Is Nothing Then
                Return 0
            Else
                Return exactLeft
            End If
        End Get
        Set(ByVal value As Single)
            If Not ParentAtomView Is Nothing Then
                Dim g As Graphics = Me.CreateGraphics
                Dim Templong As Long
                Dim dIntPixels As Single = g.DpiX * RulerConverter.PointsToUnits(value, supportedUnits.inch)
                g.Dispose()
                Try
                    ' The view is placed one left-border width before the zoomed position. For
                    ' example, 36 points at 96 DPI and zoom 1 gives 48 pixels, and a 5-pixel
                    ' border puts the view's Left at 43.
                    Templong = CLng(Math.Round(dIntPixels * Zoom)) - ParentAtomView.ldd.Width
                    If Templong > Int32.MaxValue Then Templong = Int32.MaxValue
                Catch ex As Exception
                    Templong = Int32.MaxValue

                End Try
                ParentAtomView.Left = Templong
                ' Stored unrounded, so reading it back returns the value that was set, not the
                ' pixel position.
                exactLeft = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Moves both axes at once, using the same border offsets as componentLeft and componentTop. An
    ''' overflow on either axis clamps both coordinates to Int32.MaxValue.
    ''' </summary>
    Public Property componentLocation() As exactPoint
        Get
            Return New exactPoint(componentLeft, componentTop)
        End Get
        Set(ByVal value As exactPoint)
            If Not ParentAtomView Is Nothing Then
                Dim g As Graphics = Me.CreateGraphics
                Dim dIntPixelsX As Single = g.DpiX * RulerConverter.PointsToUnits(value.x, supportedUnits.inch)
                Dim dIntPixelsY As Single = g.DpiY * RulerConverter.PointsToUnits(value.y, supportedUnits.inch)
                g.Dispose()
                Dim templongx As Long
                Dim templongy As Long
                Try
                    templongx = CLng(Math.Round(dIntPixelsX * Zoom)) - ParentAtomView.ldd.Width
                    If templongx > Int32.MaxValue Then templongx = Int32.MaxValue
                    templongy = CLng(Math.Round(dIntPixelsY * Zoom)) - ParentAtomView.tdd.Height
                    If templongy > Int32.MaxValue Then templongy = Int32.MaxValue

                Catch ex As Exception
                    templongx = Int32.MaxValue
                    templongy = Int32.MaxValue
                End Try
                ParentAtomView.Location = New Point(templongx, templongy)
                exactLeft = value.x
                exactTop = value.y
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sets width and height together. Unlike componentWidth and componentHeight, it stores nothing
    ''' while the item has no view.
    ''' </summary>
    Public Property componentSize() As exactSize
        Get
            Return New exactSize(componentWidth, componentHeight)
        End Get
        Set(ByVal value As exactSize)
            If Not ParentAtomView Is Nothing Then
                Dim g As Graphics = Me.CreateGraphics
                Dim dIntPixelsX As Single = g.DpiX * RulerConverter.PointsToUnits(value.width, supportedUnits.inch)
                Dim dIntPixelsY As Single = g.DpiY * RulerConverter.PointsToUnits(value.height, supportedUnits.inch)
                g.Dispose()
                ' A size below one pixel is raised to one pixel rather than rejected, unlike in
                ' the single-axis setters.
                If dIntPixelsX < 1 Then dIntPixelsX = 1
                If dIntPixelsY < 1 Then dIntPixelsY = 1
                ' Proceeds when either axis meets its minimum and its view dimension would change.
                ' Both exact values are then stored, even for an axis that failed its minimum. A
                ' change smaller than a pixel is not stored, because only pixel sizes are
                ' compared.
                If ((ParentAtomView.Width <> CInt(Math.Round(dIntPixelsX * Zoom)) + 2 * ParentAtomView.ldd.Width) And value.width >= minimumWidth) Or _
                    ((ParentAtomView.Height <> CInt(Math.Round(dIntPixelsY * Zoom)) + 2 * ParentAtomView.tdd.Height) And value.height >= minimumHeight) Then
                    Dim templongx As Long
                    Dim templongy As Long
                    Dim templocation As Point
                    Dim templocationsize As Size
                    Try
                        templongx = CLng(Math.Round(dIntPixelsX * Zoom)) + 2 * ParentAtomView.ldd.Width
                        If templongx > Int32.MaxValue Then templongx = Int32.MaxValue

                        templongy = CLng(Math.Round(dIntPixelsY * Zoom)) + 2 * ParentAtomView.tdd.Height
                        If templongy > Int32.MaxValue Then templongy = Int32.MaxValue

                    Catch ex As Exception
                        templongx = Int32.MaxValue
                        templongy = Int32.MaxValue
                    End Try
                    templocation = New Point(templongx, templongy)
                    templocationsize = New Size(templocation)
                    ParentAtomView.Size = templocationsize
                    ' The canvas sizes itself to its zoomed content without border padding, as in
                    ' the single-axis setters.
                    If (getCanvas Is Me) = False Then
                        Me.Size = ParentAtomView.Size
                    Else
                        Try
                            templongx = CLng(Math.Round(dIntPixelsX * Zoom))
                            If templongx > Int32.MaxValue Then templongx = Int32.MaxValue

                            templongy = CLng(Math.Round(dIntPixelsY * Zoom))
                            If templongy > Int32.MaxValue Then templongy = Int32.MaxValue

                        Catch ex As Exception
                            templongx = Int32.MaxValue
                            templongy = Int32.MaxValue
                        End Try
                        templocation = New Point(templongx, templongy)
                        templocationsize = New Size(templocation)
                        Me.Size = templocationsize
                    End If
                    exactWidth = value.width
                    exactHeight = value.height
                    metaFileValid = False
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Top edge in points, reading 0 while detached. The view is placed one top-border height above
    ''' the zoomed position.
    ''' </summary>
    Public Property componentTop() As Single
        Get
            If ParentAtomView Is Nothing Then
                Return 0
            Else
                Return exactTop
            End If
        End Get
        Set(ByVal value As Single)
            If Not ParentAtomView Is Nothing Then
                Dim g As Graphics = Me.CreateGraphics
                Dim Templong As Long

                Dim dIntPixels As Single = g.DpiY * RulerConverter.PointsToUnits(value, supportedUnits.inch)
                g.Dispose()
                Try
                    Templong = CLng(Math.Round(dIntPixels * Zoom)) - ParentAtomView.tdd.Height
                    If Templong > Int32.MaxValue Then Templong = Int32.MaxValue

                Catch ex As Exception
                    Templong = Int32.MaxValue
                End Try

                ParentAtomView.Top = Templong
                exactTop = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Width in points, handled like componentHeight but with the horizontal DPI and the left
    ''' border width.
    ''' </summary>
    Public Property componentWidth() As Single
        Get
            Return exactWidth
        End Get
        Set(ByVal value As Single)
            If Not ParentAtomView Is Nothing Then
                Dim g As Graphics = Me.CreateGraphics
                Dim dIntPixels As Single = g.DpiX * RulerConverter.PointsToUnits(value, supportedUnits.inch)
                g.Dispose()

                If (ParentAtomView.Width <> CInt(Math.Round(dIntPixels * Zoom)) + 2 * ParentAtomView.ldd.Width Or exactWidth <> value) And (value >= minimumWidth) And dIntPixels >= 1 Then

                    Dim templong As Long
                    Try
                        templong = CLng(Math.Round(dIntPixels * Zoom)) + 2 * ParentAtomView.ldd.Width
                        If templong > Int32.MaxValue Then templong = Int32.MaxValue
                    Catch ex As Exception
                        templong = Int32.MaxValue
                    End Try

                    ParentAtomView.Width = templong
                    If (getCanvas Is Me) = False Then
                        Me.Width = ParentAtomView.Width
                    Else
                        Try
                            templong = CLng(Math.Round(dIntPixels * Zoom))
                            If templong > Int32.MaxValue Then templong = Int32.MaxValue
                        Catch ex As Exception
                            templong = Int32.MaxValue
                        End Try

                        Me.Width = templong
                    End If
                    exactWidth = value
                    metaFileValid = False
                End If
            Else 'both line actually 'must check to see if atomview is a line or not
                exactWidth = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when no owning label component is set.
    ''' </summary>
    Public Overridable ReadOnly Property getCanvas() As AtomCanvas
        Get
            If OwnerLabelComponent Is Nothing = False Then
                Return OwnerLabelComponent.AtomCanvas1
            End If
        End Get

    End Property

    ''' <summary>
    ''' Largest unzoomed pixel height whose padded, zoomed view height still fits in Int32. It
    ''' inverts the height setter as (Int32.MaxValue − 2 × border) / zoom, and it needs an attached
    ''' view.
    ''' </summary>
    Public ReadOnly Property maxHeightPixels() As Double
        Get
            Dim topmaxnumber As Long = Int32.MaxValue
            Return (topmaxnumber - 2 * ParentAtomView.tdd.Height) / Zoom
        End Get
    End Property

    Public ReadOnly Property maxHeightUnits() As Double
        Get
            Dim g As Graphics = Me.CreateGraphics
            ' Pixels divided by DPI give inches. These are converted to points and then into the
            ' editing units.
            Dim result As Double = RulerConverter.PointsToUnitsDbl(RulerConverter.UnitsToPointsDbl(maxHeightPixels / g.DpiY, supportedUnits.inch), Units)
            g.Dispose()
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Largest unzoomed left position. The setter subtracts the border, so here the border is added
    ''' back before dividing by zoom.
    ''' </summary>
    Public ReadOnly Property maxLeftPixels() As Double
        Get
            Dim leftmaxnumber As Long = Int32.MaxValue
            Return (leftmaxnumber + ParentAtomView.ldd.Width) / Zoom
        End Get
    End Property

    Public ReadOnly Property maxLeftUnits() As Double
        Get
            Dim g As Graphics = Me.CreateGraphics

            Dim result As Double = RulerConverter.PointsToUnitsDbl(RulerConverter.UnitsToPointsDbl(maxLeftPixels / g.DpiX, supportedUnits.inch), Units)
            g.Dispose()
            Return result
        End Get
    End Property

    Public ReadOnly Property maxTopPixels() As Double
        Get
            Dim topmaxnumber As Long = Int32.MaxValue
            ' Same inversion as maxLeftPixels, using the top border height.
            Return (topmaxnumber + ParentAtomView.tdd.Height) / Zoom
        End Get
    End Property

    Public ReadOnly Property maxTopUnits() As Double
        Get
            Dim g As Graphics = Me.CreateGraphics
            Dim result As Double = RulerConverter.PointsToUnitsDbl(RulerConverter.UnitsToPointsDbl(maxTopPixels / g.DpiY, supportedUnits.inch), Units)
            g.Dispose()
            Return result
        End Get
    End Property

    Public ReadOnly Property maxWidthPixels() As Double
        Get
            Dim leftmaxnumber As Long = Int32.MaxValue
            ' Width counterpart of maxHeightPixels, using the left border width.
            Return (leftmaxnumber - 2 * ParentAtomView.ldd.Width) / Zoom
        End Get
    End Property

    Public ReadOnly Property maxWidthUnits() As Double
        Get
            Dim g As Graphics = Me.CreateGraphics
            Dim result As Double = RulerConverter.PointsToUnitsDbl(RulerConverter.UnitsToPointsDbl(maxWidthPixels / g.DpiX, supportedUnits.inch), Units)
            g.Dispose()
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Clearing this flag also clears the canvas's flag, so one stale item makes the whole canvas
    ''' stale. Setting it True never marks the canvas valid.
    ''' </summary>
    Public Property metaFileValid() As Boolean
        Get
            Return bmetaFileValid
        End Get
        Set(ByVal value As Boolean)
            bmetaFileValid = value
            If (getCanvas Is Nothing) = False Then
                If getCanvas.metaFileValid = True And value = False Then getCanvas.metaFileValid = False
            End If
        End Set
    End Property

    Public ReadOnly Property minHeight() As Single
        Get
            Return minimumHeight
        End Get
    End Property

    Public ReadOnly Property minWidth() As Single
        Get
            Return minimumWidth
        End Get
    End Property

    Public Overridable ReadOnly Property NodeName() As String Implements Iserialization.NodeName
        Get
            Return mNodeName
        End Get
    End Property

    ''' <summary>
    ''' The owner decides getCanvas, and through it the Units and Zoom that every conversion uses.
    ''' </summary>
    Public Overridable Property OwnerLabelComponent() As LabelComponent
        Get
            Return mLabelComponent
        End Get
        Set(ByVal Value As LabelComponent)
            mLabelComponent = Value
        End Set
    End Property

    Public Property ParentAtomView() As AtomView
        Get
            Return mParentAtomView
        End Get
        Set(ByVal Value As AtomView)
            mParentAtomView = Value
        End Set

    End Property

    ''' <summary>
    ''' Units used when editing label items (location, size, ...and use to nottation ruler scale when drawing</summary>
    Public Overridable ReadOnly Property Units() As supportedUnits Implements Iserialization.Units
        Get
            ' Following the canvas units needs both a view and a canvas. If either is missing, the
            ' result is cm.
            If ParentAtomView Is Nothing Or getCanvas Is Nothing Then
                Return supportedUnits.cm
            Else
                Return getCanvas.Units
            End If
        End Get
    End Property

    Public ReadOnly Property UnitsName() As String
        Get
            Return RulerConverter.UnitsName(Units)
        End Get
    End Property

#Region " Zoom"
    ''' <summary>
    ''' zoom The zoomfactor used to enlarge or shrink this control</summary>
    Public Overridable ReadOnly Property Zoom() As Single
        Get
            ' Same rule as Units. Without both a view and a canvas, positions are converted at
            ' zoom 1.
            If ParentAtomView Is Nothing Or getCanvas Is Nothing Then
                Return 1
            Else
                Return getCanvas.Zoom
            End If
        End Get
    End Property
#End Region
#Region "Drawing"
    ''' <summary>
    ''' Draws the item with its top left at the offsets, in g's page unit, at its exact size in
    ''' points; g's transform carries any zoom. The base item draws nothing.
    ''' </summary>
    Public Overridable Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
    End Sub

    ''' <summary>
    ''' Draws at the rectangle's top left only; its width and height are not used.
    ''' </summary>
    Public Overridable Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal printerBox As Drawing.RectangleF, ByVal printing As Boolean)
        drawSelf(g, printerBox.X, printerBox.Y, printing)
    End Sub

    ''' <summary>
    ''' Records drawSelf into mMetaFile at the item's size in points.
    ''' </summary>
    Protected Overridable Function updateMetaFile() As System.Drawing.Imaging.Metafile
        ' The previous picture is disposed before it is replaced, so mMetaFile holds at most one
        ' metafile.
        If Not mMetaFile Is Nothing Then mMetaFile.Dispose()
        Dim g As Graphics = Me.CreateGraphics
        ' The control's device context serves only as the reference device for the new metafile,
        ' and it is released right after.
        Dim hdc As IntPtr = g.GetHdc()
        ' The frame is in points, with a floor of 1 on each side, so a zero or negative size still
        ' gives a non-empty frame.
        mMetaFile = New Drawing.Imaging.Metafile(hdc, New RectangleF(0, 0, Math.Max(componentWidth, 1), Math.Max(componentHeight, 1)), Drawing.Imaging.MetafileFrameUnit.Point, Drawing.Imaging.EmfType.EmfPlusDual)
        g.ReleaseHdc(hdc)
        g.Dispose()
        Dim mg As Graphics = Graphics.FromImage(mMetaFile)
        ' Drawing in points at offset 0,0 matches the frame, since drawSelf works in point sizes.
        mg.PageUnit = GraphicsUnit.Point
        drawSelf(mg, 0, 0, False)
        mg.Dispose()
        ' Marking the picture valid here does not mark the canvas valid; see metaFileValid.
        metaFileValid = True
        Return mMetaFile
    End Function

    Public Overridable Sub validateSettings()
        ' Rebuilds the picture only when it is stale. Then it repaints the canvas with its
        ' children, or just this control when there is no canvas.
        If Not metaFileValid Then updateMetaFile()
        If getCanvas Is Nothing Then Me.Invalidate() Else getCanvas.Invalidate(True)
    End Sub

    ''' <summary>
    ''' Each item kind keeps its own window: it is made the first time and reused after, so a new
    ''' window offered later is disposed unused.
    ''' </summary>
    Protected Sub showPropertyWindow(ByRef window As frmPropertyBaseComponent, ByVal newWindow As frmPropertyBaseComponent, ByVal title As String)
        If window Is Nothing Then
            window = newWindow
            ' The window is bound to this item only when it is first created.
            window.myAtomBase = Me
        ElseIf newWindow IsNot window Then
            newWindow.Dispose()
        End If
        window.Text = title
        ' Shown modally, so the call returns only once the window is closed.
        window.ShowDialog()
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

#Region "Serialization"
    ''' <summary>
    ''' Appends this item's node (position, size in points and angle) to parentNode and returns
    ''' it; each kind adds its own attributes after calling this.
    ''' </summary>
    Public Overridable Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        ' XmlConvert writes the values without depending on the current culture. The angle is
        ' written as its integer value.
        Dim node As System.Xml.XmlElement = parentNode.OwnerDocument.CreateElement(NodeName)
        node.SetAttribute("Left", Xml.XmlConvert.ToString(exactLeft))
        node.SetAttribute("Top", Xml.XmlConvert.ToString(exactTop))
        node.SetAttribute("Width", Xml.XmlConvert.ToString(exactWidth))
        node.SetAttribute("Height", Xml.XmlConvert.ToString(exactHeight))
        node.SetAttribute("Angle", CInt(mAngle).ToString)
        parentNode.AppendChild(node)
        Return node
    End Function

    ''' <summary>
    ''' The angle is set first, as turning by 90 swaps the view's width and height.
    ''' </summary>
    Public Overridable WriteOnly Property setSerializeNode() As System.Xml.XmlNode Implements Iserialization.setSerializeNode
        Set(ByVal Value As System.Xml.XmlNode)
            Dim el As System.Xml.XmlElement = CType(Value, System.Xml.XmlElement)
            ' Angle(False) turns the view, since no caller is already rotating it.
            If el.HasAttribute("Angle") Then Me.Angle(False) = CType(CInt(el.GetAttribute("Angle")), RotationAngles)
            ' Width and Height, and Left and Top, are expected together. Each pair is read only
            ' when its first attribute is present.
            If el.HasAttribute("Width") Then componentSize = New exactSize(Xml.XmlConvert.ToSingle(el.GetAttribute("Width")), Xml.XmlConvert.ToSingle(el.GetAttribute("Height")))
            If el.HasAttribute("Left") Then componentLocation = New exactPoint(Xml.XmlConvert.ToSingle(el.GetAttribute("Left")), Xml.XmlConvert.ToSingle(el.GetAttribute("Top")))
            ' Marked stale every time, because componentSize skips invalidation when the pixel
            ' size is unchanged and componentLocation never invalidates.
            metaFileValid = False
        End Set
    End Property
#End Region

    ''' <summary>
    ''' A new ID for each item put on a canvas; the canvas itself is 1.
    ''' </summary>
    Friend Shared Function nextComponentID() As Integer
        ' The count is raised before the return, so the first call gives 2, the next 3, and so on.
        mComponentCount += 1
        Return mComponentCount + 1
    End Function
End Class
