' Wraps the Barcode1 engine control as a label component that draws a barcode. Each property
' setter forwards to Barcode1 and clears metaFileValid, mostly only when the value actually
' changes. validateSettings copies Value into Barcode1.Data, matches the engine's rotation to
' Angle, resizes the component to the engine's image and rebuilds mMetaFile through
' updateMetaFile. drawSelf paints straight from the engine in pixels, and a Value of "NULL"
' suppresses drawing through doNotDrawMe and stopPaint. Serialization stores the engine's own
' settings as XML attributes, and loading them ends with pullAllValuesFromSourceControl, which
' copies them back into the point-based properties.
Option Explicit On 


Imports Welbetor.barcode
Imports Welbetor.windows.forms

Partial Public Class AtomBarcode
    Inherits AtomComponent

#Region "componentMemberVariables"
    ''' <summary>
    ''' Bar height and narrow-bar width are held here in points, while their setters give Barcode1
    ''' the same length in centimetres.
    ''' </summary>
    Private mBarHeight As Single
    Private mBarXDimension As Single
    Private mBarCodeLeftMargin As Single
    Private mBarCodeTopMargin As Single
    Private mBarCodeTextMargins As Single
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Kept between calls and passed, with a new frmPropertyBarcode, to the base
    ''' showPropertyWindow. Nothing opens while the component is hidden.
    ''' </summary>
    Private propertyWindow_AtomBase As frmPropertyBarcode
    Public Overrides Sub showPropertyWindow()
        If Me.Visible Then Me.showPropertyWindow(propertyWindow_AtomBase, New frmPropertyBarcode, Me.Name)
    End Sub


#End Region

#Region "Component variables"
    Private Shared licensekey As String
    Private Const mNodeName As String = "BarCode"
    Dim tmpSymID As Welbetor.Barcode.enumBarType

#End Region

#Region "component properties"
    Public Overrides ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    ''' <summary>
    ''' Text always reads as empty, and any value assigned to it is discarded.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            ' Empty rather than Nothing: Mono cannot make the control's window with no text.
            Return ""
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' Copies the engine's current settings into this wrapper's properties, converting lengths from
    ''' cm to points. For example, a BarHeight of 1.5 cm becomes 1.5 × 28.34646 = 42.51969 points,
    ''' and the BarHeight setter then writes 42.51969 / 28.34646 = 1.5 back to Barcode1. Setters
    ''' whose value already matches leave the metafile flag alone.
    ''' </summary>
    Public Sub pullAllValuesFromSourceControl()
        With Barcode1
            BarHeight = RulerConverter.UnitsToPoints(CSng(CStr(.BarHeight)), windows.forms.supportedUnits.cm)
            BarXDimension = RulerConverter.UnitsToPoints(CSng(CStr(.NarrowBarWidth)), windows.forms.supportedUnits.cm)
            BarRatioNarrowtoWide = CSng(CStr(.Wide2NarrowRatio))
            BarCodeColor = .ForeColor
            BarCodeBackColor = .BackColor
            SymbologyID = .BarType
            BarCodeCheckCharacter = .CheckDigit
            BarCode_UPCESystem = .UPCESystem
            BarCodeCheckCharacterinText = .ShowCheckCaption
            ' The font name setter rebuilds the font at the current size, and only accepts
            ' installed family names. The size setter keeps the family and ignores sizes outside 1
            ' to 100.
            BarCodeFontName = .Font.Name
            BarCodeFontSize = .Font.Size
            BarCodeTextVisible = .ShowCaption

        End With
    End Sub

    Public Overloads Function drawSymbology(ByVal strData As String, _
        ByVal SymbologyType As Welbetor.Barcode.enumBarType, ByVal md As eMetafileDraw, ByVal g As Graphics, ByVal componentBox As RectangleF) As Drawing.Imaging.Metafile
        drawSymbology = Nothing
    End Function

    ''' <summary>
    ''' Enum.Parse is case-sensitive and throws ArgumentException for a name that is not an
    ''' enumBarType member. The Object it returns is converted to the enum on return.
    ''' </summary>
    Public Function sybologyIDfromName(ByVal strSymbologyName As String) As Welbetor.Barcode.enumBarType
        Return System.Enum.Parse(GetType(Welbetor.Barcode.enumBarType), strSymbologyName)
    End Function

    Public Function symbologyNamefromID(ByVal iSymbologyID As Welbetor.Barcode.enumBarType) As String
        ' Gives Nothing for a value that matches no named member, and that Nothing then becomes
        ' the stored Symbology attribute.
        Return [Enum].GetName(GetType(Welbetor.Barcode.enumBarType), iSymbologyID)
    End Function

    ''' <summary>
    ''' Builds a new EMF+ metafile that uses the control's screen DC as reference, and draws the
    ''' engine's image into it stretched to componentWidth × componentHeight points. The result is
    ''' stored in mMetaFile and also returned. On failure a message box is shown, mMetaFile stays
    ''' Nothing and the function returns Nothing.
    ''' </summary>
    Protected Overrides Function updateMetaFile() As System.Drawing.Imaging.Metafile
        Dim strLine As String
        Dim DoNotDrawMeLoc As Boolean
        Try
            Debugger.debugOut(Me.Name & "(AtomBarcode): updateMetafile", Debugger.DebugLevels.ValidateSettings_Paint_DrawSelf)

            strLine = "If Not mMetaFile Is Nothing Then mMetaFile.Dispose()"
            ' This class owns the previous metafile, so it is released before being replaced; a
            ' failure below then leaves no metafile, not a released one.
            If Not mMetaFile Is Nothing Then mMetaFile.Dispose()
            mMetaFile = Nothing
            Try
                strLine = "If Barcode1.IndependentEMF.Width > 0 Then"
            Catch ex As Exception
                DoNotDrawMeLoc = True
                Me.doNotDrawMe = True
            End Try

            strLine = "Dim newGraphics As Graphics = Me.CreateGraphics()"
            Dim newGraphics As Graphics = Me.CreateGraphics()
            strLine = "Dim hdc As IntPtr = newGraphics.GetHdc()"
            Dim hdc As IntPtr = newGraphics.GetHdc()
            strLine = "Dim metaFile1 As New Metafile(hdc, EmfType.EmfPlusOnly)"
            ' The metafile takes its resolution and reference frame from the screen DC, which
            ' therefore has to stay held until recording is finished.
            Dim metaFile1 As New Drawing.Imaging.Metafile(hdc, Drawing.Imaging.EmfType.EmfPlusOnly)
            strLine = "Dim metaGraphics As Graphics = Graphics.FromImage(metaFile1)"
            Dim metaGraphics As Graphics = Graphics.FromImage(metaFile1)
            strLine = "metaGraphics.PageUnit = GraphicsUnit.Point"
            ' Points match componentWidth and componentHeight, so the image below is drawn at the
            ' component's physical size.
            metaGraphics.PageUnit = GraphicsUnit.Point
            strLine = "If Me.Value = ""NULL"" Or skipImage = False Then"
            ' The engine image is created even when it is not drawn, and it is disposed only after
            ' the new metafile is in place.
            Dim imTmp As Image = Barcode1.CreateMetaFile
            ' With Value "NULL" the metafile is left blank, but it still replaces mMetaFile.
            If Not Me.Value = "NULL" And DoNotDrawMeLoc = False Then
                strLine = "metaGraphics.DrawImage(Barcode1.IndependentEMF , 0, 0, componentWidth, componentHeight)"
                metaGraphics.DrawImage(imTmp, 0, 0, Me.componentWidth, Me.componentHeight)
            End If

            strLine = "metaGraphics.Dispose()"
            ' Disposing the metafile's Graphics ends recording. Only after that is the reference
            ' DC released and the metafile handed out.
            metaGraphics.Dispose()

            strLine = "newGraphics.ReleaseHdc(hdc)"
            newGraphics.ReleaseHdc(hdc)
            strLine = "newGraphics.Dispose()"
            newGraphics.Dispose()
            strLine = "mMetaFile = metaFile1"
            mMetaFile = metaFile1
            strLine = "Return metaFile1"
            updateMetaFile = metaFile1
            imTmp.Dispose()
        Catch ex As Exception
            MsgBox("#1010:Save as metafile failed:" & ex.Message, MsgBoxStyle.Critical, "ERROR")
            Err.Clear()
        End Try
    End Function

    ''' <summary>
    ''' Runs in two phases. First it syncs Barcode1.Data with Value and handles "NULL": it clears
    ''' stopPaint and rebuilds at once when leaving a suppressed state, or sets stopPaint and
    ''' doNotDrawMe and leaves. Second, when a canvas exists, it resizes the component and rebuilds
    ''' the metafile if that is needed.
    ''' </summary>
    Public Overrides Sub validateSettings()
        Try
            If Not Barcode1.Data = MyBase.Value Then
                Barcode1.Data = MyBase.Value
            End If

            If Me.Value <> "NULL" Then
                stopPaint = False
                ' doNotDrawMe is still set from an earlier "NULL" value or failure, so the
                ' metafile is rebuilt here before painting resumes.
                If Me.doNotDrawMe Then
                    Me.doNotDrawMe = False
                    Barcode1.Data = Value
                    Me.metaFileValid = False
                    Me.updateMetaFile()
                Else
                    Me.doNotDrawMe = False
                End If
            Else
                stopPaint = True
                ' On a repeated "NULL" the metafile is just marked valid. On the first "NULL" only
                ' doNotDrawMe is set, and both cases return before any resizing.
                If Me.doNotDrawMe Then
                    Me.metaFileValid = True
                    Exit Sub
                Else
                    Me.doNotDrawMe = True
                End If
                Exit Sub
            End If
        Catch ex As Exception
            ' If anything in the first phase throws, the component is switched to not-drawn once,
            ' and its metafile is rebuilt and refreshed. Later failures, while doNotDrawMe is
            ' already set, return straight away.
            If Not Me.doNotDrawMe Then
                Me.doNotDrawMe = True
                Me.metaFileValid = False
                Me.updateMetaFile()
                Me.metaFileValid = True
                Me.Refresh()
            End If
            Exit Sub
        End Try
        Try
            ' Without a canvas nothing is resized or rebuilt, and stopPaint keeps the value set in
            ' the first phase.
            If getCanvas Is Nothing Then
                Debugger.traceOut("Exit OUT-AtomBarcode:validateSettings")
                Exit Sub
            End If
            Debugger.debugOut(Me.Name & "(AtomBarcode): validateSettings-enter", Debugger.DebugLevels.ValidateSettings_Paint_DrawSelf)
            stopPaint = True

            ' A rebuild is needed when there is no metafile, when it is flagged invalid, or when
            ' Data differs from Value. Or evaluates all three tests.
            If mMetaFile Is Nothing Or Me.metaFileValid = False Or Not Barcode1.Data = Value Then
                With Me
                    Me.metaFileValid = True
                End With

                Dim rotationAspectBarcode As RotationAngles
                ' The Select keeps only the four right angles. Any other angle leaves the variable
                ' at its default, zero.
                Select Case Me.Angle(False)
                    Case RotationAngles._0
                        rotationAspectBarcode = RotationAngles._0
                    Case RotationAngles._90
                        rotationAspectBarcode = RotationAngles._90
                    Case RotationAngles._180
                        rotationAspectBarcode = RotationAngles._180
                    Case RotationAngles._270
                        rotationAspectBarcode = RotationAngles._270
                End Select
                ' The division by 90 turns degrees into a quarter-turn count, for example 270
                ' gives 3, which is then cast to Barcode.enumRotation.
                rotationAspectBarcode /= 90

                If rotationAspectBarcode <> Barcode1.Rotation Then
                    Barcode1.Rotation = CType(rotationAspectBarcode, Barcode.enumRotation)
                End If

                Dim imtmp As Image
                imtmp = Barcode1.CreateMetaFile
                Dim g As Graphics = Me.CreateGraphics
                Dim ncWidth As Single
                Dim ncHeight As Single
                ' Engine pixels divided by screen DPI give inches, which are then turned into
                ' points. For example, 300 px at 96 dpi is 3.125 in, which is 225 pt.
                ncWidth = RulerConverter.UnitsToPoints(imtmp.Width / g.DpiX, supportedUnits.inch)
                ncHeight = RulerConverter.UnitsToPoints(imtmp.Height / g.DpiY, supportedUnits.inch)
                g.Dispose()
                ' The component always takes the barcode's natural size. It is resized only when a
                ' dimension differs, and that happens before updateMetaFile draws at the new size.
                If Not Me.componentWidth = ncWidth Or Not Me.componentHeight = ncHeight Then
                    Me.componentSize = New exactSize(ncWidth, ncHeight)
                End If
                updateMetaFile()

                imtmp.Dispose()
            End If
            Me.metaFileValid = True
            stopPaint = False
            Debugger.debugOut(Me.Name & "(AtomBarcode): validateSettings-exit", Debugger.DebugLevels.ValidateSettings_Paint_DrawSelf)
            Debugger.traceOut("Exit OUT-AtomBarcode:validateSettings")
        Catch ex As Exception
            Debugger.errorOut("AtomBarcode:validateSettings", False, True)
        End Try
    End Sub

    ''' <summary>
    ''' Barcode1.DrawBarcode takes its position in pixels, so the offsets are converted from the
    ''' Graphics' page unit first. For example, 36 pt at 300 dpi is 0.5 in, which is 150 px. Display
    ''' units are hundredths of an inch, so 100 of them at 600 dpi give 600 px. Any other page unit
    ''' shows a message and draws nothing.
    ''' </summary>
    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal xOffset As Single, ByVal yOffset As Single, ByVal printing As Boolean)
        Dim previousGraphicsUnit As GraphicsUnit = g.PageUnit
        Try
            If Me.Value = "NULL" Then Exit Sub
            Debugger.debugOut(Me.Name & "(AtomBarcode): drawSelf", Debugger.DebugLevels.ValidateSettings_Paint_DrawSelf)

            If g.PageUnit = GraphicsUnit.Pixel Then
                'do nothing
            ElseIf g.PageUnit = GraphicsUnit.Point Then
                g.PageUnit = GraphicsUnit.Pixel
                xOffset = RulerConverter.PointsToUnits(xOffset, supportedUnits.inch) * g.DpiX
                yOffset = RulerConverter.PointsToUnits(yOffset, supportedUnits.inch) * g.DpiY
            ElseIf g.PageUnit = GraphicsUnit.Display Then
                g.PageUnit = GraphicsUnit.Pixel
                xOffset = RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(xOffset, supportedUnits.display), supportedUnits.inch) * g.DpiX
                yOffset = RulerConverter.PointsToUnits(RulerConverter.UnitsToPoints(yOffset, supportedUnits.display), supportedUnits.inch) * g.DpiY
            Else
                MsgBox("#1010:Does not support pageUnits of type: " & g.PageUnit, MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End If

            ' Converting the Single offsets to Point rounds away fractions of a pixel.
            Barcode1.DrawBarcode(g, New Point(xOffset, yOffset))
        Catch ex As Exception
            ' On failure the error text is drawn at the offsets in 12-point Arial, in whatever
            ' page unit g has at that moment.
            Using f As New Font("ARIAL", 12), b As New SolidBrush(Color.Black)
                g.DrawString(Err.Description, f, b, xOffset, yOffset)
            End Using
        Finally
            ' Restores the caller's page unit, after a failed draw too, so later drawing on g is
            ' unaffected.
            g.PageUnit = previousGraphicsUnit
        End Try
    End Sub
#End Region

    Public Overrides Sub drawSelf(ByVal g As System.Drawing.Graphics, ByVal printerBox As Drawing.RectangleF, ByVal printing As Boolean)

    End Sub

#Region "Component Proeprties"
#Region "Barcode properties"
    ''' <summary>
    ''' Settings changed directly through this engine object do not clear metaFileValid.
    ''' </summary>
    Public ReadOnly Property BarCode() As Welbetor.Barcode.D1Barcode
        Get
            Return Barcode1
        End Get
    End Property

    Public Property BarCode_UPCESystem() As Byte
        Get
            Return CByte(Barcode1.UPCESystem)
        End Get
        Set(ByVal Value As Byte)
            ' The Byte is cast through Integer to enumUPCESystem, and the metafile is invalidated
            ' only when the value differs.
            If Barcode1.UPCESystem <> Value Then
                Me.metaFileValid = False
                Barcode1.UPCESystem = CType(CInt(Value), Barcode.enumUPCESystem)
            End If
        End Set
    End Property

    Public Property BarCodeBackColor() As Color
        Get
            Return Barcode1.BackColor
        End Get
        Set(ByVal Value As Color)
            ' Colours are compared by ARGB value, so a named colour and an unnamed colour with the
            ' same components do not count as a change.
            If Barcode1.BackColor.ToArgb <> Value.ToArgb Then
                Me.metaFileValid = False
                Barcode1.BackColor = Value
            End If
        End Set
    End Property

    Public Property BarCodeCheckCharacter() As Boolean
        Get
            Return Barcode1.CheckDigit
        End Get
        Set(ByVal Value As Boolean)
            If Barcode1.CheckDigit <> Value Then
                Me.metaFileValid = False
                Barcode1.CheckDigit = Value
            End If
        End Set
    End Property

    Public Property BarCodeCheckCharacterinText() As Boolean
        Get
            ' Reports True only when the check digit itself is also on. The setter stores
            ' ShowCheckCaption regardless of CheckDigit.
            Return Barcode1.ShowCheckCaption And BarCodeCheckCharacter
        End Get
        Set(ByVal Value As Boolean)
            If Barcode1.ShowCheckCaption <> Value Then
                Me.metaFileValid = False
                Barcode1.ShowCheckCaption = Value
            End If
        End Set
    End Property

    Public Property BarCodeColor() As Color
        Get
            Return Barcode1.ForeColor
        End Get
        Set(ByVal Value As Color)
            If Barcode1.ForeColor.ToArgb <> Value.ToArgb Then
                Me.metaFileValid = False
                Barcode1.ForeColor = Value
            End If
        End Set
    End Property

    Public Property BarCodeFont() As Font
        Get
            Return Barcode1.Font
        End Get
        Set(ByVal Value As Font)
            ' Font.Equals compares the font's value rather than its reference, so assigning an
            ' equal font does not invalidate the metafile.
            If Not Barcode1.Font.Equals(Value) Then
                Me.metaFileValid = False
                Barcode1.Font = Value
            End If
        End Set
    End Property

    Public Property BarCodeFontName() As String
        Get
            Return Barcode1.Font.Name
        End Get
        Set(ByVal Value As String)
            Dim fonts As New Drawing.Text.InstalledFontCollection
            Dim bFound As Boolean
            bFound = False
            ' Each installed family is matched by its name in language 0, ignoring case. An
            ' unknown name only shows a message and keeps the current font.
            For Each f As System.Drawing.FontFamily In fonts.Families
                If String.Compare(f.GetName(0), Value, True) = 0 Then
                    bFound = True
                    Exit For
                End If
            Next
            fonts.Dispose()
            If bFound Then
                ' This check is case-sensitive, so a name that differs only in case still creates
                ' a new font and invalidates the metafile.
                If Not Barcode1.Font.FontFamily.Name = Value Then
                    Me.metaFileValid = False
                    ' The new font keeps the current size but takes the regular style.
                    Barcode1.Font = New System.Drawing.Font(Value, Me.BarCodeFontSize)
                End If
            Else
                MsgBox("#1010:Unknow Font:" & Value, MsgBoxStyle.OkOnly, "Error")
            End If
        End Set
    End Property

    Public Property BarCodeFontSize() As Single
        Get
            Return Barcode1.Font.Size
        End Get
        Set(ByVal Value As Single)
            ' Only sizes strictly between 1 and 100 are accepted. Values such as 1 or 100 are
            ' ignored without any message.
            If (Value > 1 And Value < 100) AndAlso Not Barcode1.Font.Size = Value Then
                Me.metaFileValid = False
                Barcode1.Font = New System.Drawing.Font(Barcode1.Font.FontFamily, Value)
            End If
        End Set
    End Property

    Public Property BarCodeLeftMargin() As Single
        Get
            Return mBarCodeLeftMargin
        End Get
        Set(ByVal Value As Single)

            ' The margin is only stored here and invalidates the metafile; it is not passed to
            ' Barcode1.
            If mBarCodeLeftMargin <> Value Then
                Me.metaFileValid = False
                mBarCodeLeftMargin = Value
            End If
        End Set
    End Property

    Public Property BarCodeTextVisible() As Boolean
        Get
            Return Barcode1.ShowCaption
        End Get
        Set(ByVal Value As Boolean)
            If Barcode1.ShowCaption <> Value Then
                Me.metaFileValid = False
                Barcode1.ShowCaption = Value
            End If
        End Set
    End Property

    Public Property BarHeight() As Single
        Get
            Return mBarHeight
        End Get
        Set(ByVal Value As Single)

            If mBarHeight <> Value Then
                Me.metaFileValid = False
                mBarHeight = Value
                ' Dividing points by the factor gives centimetres. For example, 56.69292 pt gives
                ' 2 cm, which passes through its string form on the way to Barcode1.
                Barcode1.BarHeight = CSng(CStr(mBarHeight / UnitConverter.CMtoPoints_ConversionFactor))
            End If
        End Set
    End Property
    Public Property BarRatioNarrowtoWide() As Single
        Get
            Return CSng(CStr(Barcode1.Wide2NarrowRatio))
        End Get
        Set(ByVal Value As Single)
            ' Values are compared by their string forms, so two ratios that print the same count
            ' as equal.
            If Barcode1.Wide2NarrowRatio.ToString <> Value.ToString Then
                Me.metaFileValid = False
                Barcode1.Wide2NarrowRatio = Value.ToString
            End If
        End Set
    End Property

    Public Property BarXDimension() As Single
        Get
            Return mBarXDimension
        End Get
        Set(ByVal Value As Single)
            ' Works like BarHeight: the value is kept in points and Barcode1.NarrowBarWidth gets
            ' it in cm.
            If mBarXDimension <> Value Then
                Me.metaFileValid = False
                mBarXDimension = Value
                Barcode1.NarrowBarWidth = CSng(CStr(mBarXDimension / UnitConverter.CMtoPoints_ConversionFactor))
            End If
        End Set
    End Property

    Public Property SymbologyID() As Welbetor.Barcode.enumBarType
        Get
            Return Barcode1.BarType
        End Get
        Set(ByVal Value As Welbetor.Barcode.enumBarType)
            If Barcode1.BarType <> Value Then
                Me.metaFileValid = False
                Barcode1.BarType = Value
            End If
        End Set
    End Property

    Public Property SupplementType() As Barcode.enumSupplement
        Get
            Return Barcode1.SupplementType
        End Get
        Set(ByVal value As Barcode.enumSupplement)
            ' Unlike the other setters, this one invalidates the metafile even when the supplement
            ' type has not changed.
            Me.metaFileValid = False
            Barcode1.SupplementType = value
        End Set
    End Property
#End Region
#End Region

    Private Sub Barcode1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Barcode1.DoubleClick
        ' A double-click on the barcode opens the property window only while the component is
        ' visible.
        If Me.Visible Then Me.showPropertyWindow()
    End Sub


    ''' <summary>
    ''' The engine's own settings are kept, sizes in its centimetres.
    ''' </summary>
    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        Dim node As System.Xml.XmlElement = MyBase.getSerializeNode(parentNode, copying)
        With Barcode1
            ' The symbology is stored by enum name and read back with Enum.Parse. Lengths are
            ' stored in cm through XmlConvert, so they do not depend on the culture.
            node.SetAttribute("Symbology", symbologyNamefromID(.BarType))
            node.SetAttribute("BarHeight", Xml.XmlConvert.ToString(.BarHeight))
            node.SetAttribute("NarrowBarWidth", Xml.XmlConvert.ToString(.NarrowBarWidth))
            node.SetAttribute("Wide2NarrowRatio", Xml.XmlConvert.ToString(.Wide2NarrowRatio))
            ' ColorTranslator.ToHtml writes known colours by name and others as #RRGGBB, so
            ' transparency is not kept.
            node.SetAttribute("BarColor", ColorTranslator.ToHtml(.ForeColor))
            node.SetAttribute("BackColor", ColorTranslator.ToHtml(.BackColor))
            node.SetAttribute("CheckDigit", .CheckDigit.ToString)
            node.SetAttribute("ShowCheckCaption", .ShowCheckCaption.ToString)
            node.SetAttribute("ShowCaption", .ShowCaption.ToString)
            ' Enum settings are stored as integers and cast back when loaded.
            node.SetAttribute("UPCESystem", CInt(.UPCESystem).ToString)
            node.SetAttribute("Supplement", CInt(.SupplementType).ToString)
            node.SetAttribute("FontName", .Font.Name)
            node.SetAttribute("FontSize", Xml.XmlConvert.ToString(.Font.Size))
        End With
        Return node
    End Function

    ''' <summary>
    ''' The base node is applied first. A node without a Symbology attribute leaves every engine
    ''' setting unchanged. If other attributes are missing, the conversions below fail, because
    ''' GetAttribute gives "" and XmlConvert.ToSingle or CBool rejects it.
    ''' </summary>
    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            MyBase.setSerializeNode = Value
            Dim el As System.Xml.XmlElement = CType(Value, System.Xml.XmlElement)
            If Not el.HasAttribute("Symbology") Then Return
            With Barcode1
                .BarType = sybologyIDfromName(el.GetAttribute("Symbology"))
                .BarHeight = Xml.XmlConvert.ToSingle(el.GetAttribute("BarHeight"))
                .NarrowBarWidth = Xml.XmlConvert.ToSingle(el.GetAttribute("NarrowBarWidth"))
                .Wide2NarrowRatio = Xml.XmlConvert.ToSingle(el.GetAttribute("Wide2NarrowRatio"))
                .ForeColor = ColorTranslator.FromHtml(el.GetAttribute("BarColor"))
                .BackColor = ColorTranslator.FromHtml(el.GetAttribute("BackColor"))
                ' CBool accepts the "True" and "False" text written by getSerializeNode.
                .CheckDigit = CBool(el.GetAttribute("CheckDigit"))
                .ShowCheckCaption = CBool(el.GetAttribute("ShowCheckCaption"))
                .ShowCaption = CBool(el.GetAttribute("ShowCaption"))
                .UPCESystem = CType(CInt(el.GetAttribute("UPCESystem")), Barcode.enumUPCESystem)
                .SupplementType = CType(CInt(el.GetAttribute("Supplement")), Barcode.enumSupplement)
                .Font = New Font(el.GetAttribute("FontName"), Xml.XmlConvert.ToSingle(el.GetAttribute("FontSize")))
            End With
            ' The point-based fields are not written from the XML, so they are refreshed from the
            ' engine here. Clearing metaFileValid forces a rebuild on the next validateSettings.
            pullAllValuesFromSourceControl()
            metaFileValid = False
        End Set
    End Property

End Class
