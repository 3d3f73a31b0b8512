''' <summary>
''' The main MDI window and the program's start.
''' </summary>
Partial Public Class WelbetorApp
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents miFile As MenuItem
    Friend WithEvents miFileNew As MenuItem
    Friend WithEvents miFileOpen As MenuItem
    Friend WithEvents miFileSave As MenuItem
    Friend WithEvents miFileSaveAs As MenuItem
    ''' <summary>
    ''' Holds no items of its own; miFile_Popup rebuilds its submenu on each opening, and its Index
    ''' finds the matching item in a copy of the File menu.
    ''' </summary>
    Friend WithEvents miFileRecent As MenuItem
    Friend WithEvents miFileExportImage As MenuItem
    Friend WithEvents miFilePrint As MenuItem
    Friend WithEvents miFilePrinterSetup As MenuItem
    Friend WithEvents miFileExit As MenuItem
    ''' <summary>
    ''' Undo and Redo are CopiedMenuItem so that updateUndoRedo's enable reaches every copy of them,
    ''' not just the item declared here.
    ''' </summary>
    Friend WithEvents miEditUndo As CopiedMenuItem
    Friend WithEvents miEditRedo As CopiedMenuItem
    Friend WithEvents miInsertText As MenuItem
    Friend WithEvents miInsertImage As MenuItem
    Friend WithEvents miInsertBarcode As MenuItem
    Friend WithEvents miInsertRectangle As MenuItem
    Friend WithEvents miInsertEllipse As MenuItem
    Friend WithEvents miInsertLine As MenuItem
    Friend WithEvents miDataLink As MenuItem
    Friend WithEvents miDataNextLabel As MenuItem
    Friend WithEvents miDataPreviousLabel As MenuItem
    Friend WithEvents miViewZoomIn As MenuItem
    Friend WithEvents miViewZoomOut As MenuItem
    Friend WithEvents miViewGridLines As MenuItem
    Friend WithEvents miViewDebug As MenuItem
    Friend WithEvents miHelpContents As MenuItem
    Friend WithEvents miHelpAbout As MenuItem

    ''' <summary>
    ''' /D=N sets the debug threshold; the first other argument is a document to open.
    ''' </summary>
    Public Shared Sub Main(ByVal args() As String)
        ' Stays empty when no argument names a document. Only the first argument that is not a /D=
        ' switch is kept; for "/D=3 a.lbl b.lbl" the threshold becomes 3, a.lbl opens and b.lbl is
        ' ignored.
        Dim documentPath As String = ""
        Dim level As Integer
        For Each arg As String In args
            If arg.StartsWith("/D=", StringComparison.OrdinalIgnoreCase) Then
                ' A remainder that is not an integer, as in "/D=x", shows the usage text and
                ' leaves the threshold unchanged.
                If Integer.TryParse(arg.Substring(3), level) Then
                    Debugger.debugThreshHold = level
                Else
                    MsgBox(Debugger.DebugUsage(), MsgBoxStyle.OkOnly, "Usage")
                End If
            ElseIf documentPath = "" Then
                documentPath = arg
            End If
        Next
        AppLicencing.chkLicensed()
        verifyFileTypeRegistration()
        verifyNetworkAccessToCHMFiles()
        ' EnableVisualStyles must run before any control is created, so it comes before the main
        ' window is constructed.
        Application.EnableVisualStyles()
        Dim mainWindow As New WelbetorApp
        ' The document is opened before Application.Run, so its window exists as an MDI child
        ' before the main window appears. A file that fails to open is disposed unshown. The
        ' program then starts with no document and, because documentPath is set, without the
        ' wizard either.
        If documentPath <> "" Then mainWindow.openDocument(documentPath)
        ' With no document to open, the program starts on the New Label wizard.
        If documentPath = "" Then AddHandler mainWindow.Shown, Sub() mainWindow.newLabelWizard()
        Application.Run(mainWindow)
    End Sub

    ''' <summary>
    ''' InitializeComponent ends in updateUndoRedo, which needs the menu items already built. With
    ''' no document open yet, both items start disabled.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        miFileNew = New MenuItem("&New...", Nothing, Shortcut.CtrlN)
        miFileOpen = New MenuItem("&Open...", Nothing, Shortcut.CtrlO)
        miFileSave = New MenuItem("&Save", Nothing, Shortcut.CtrlS)
        miFileSaveAs = New MenuItem("Save &As...")
        miFileRecent = New MenuItem("&Recent Files")
        miFileExportImage = New MenuItem("&Export Image...")
        miFilePrint = New MenuItem("&Print...", Nothing, Shortcut.CtrlP)
        miFilePrinterSetup = New MenuItem("Printer Set&up...")
        miFileExit = New MenuItem("E&xit")
        miFile = New MenuItem("&File", New MenuItem() {miFileNew, miFileOpen, miFileSave, miFileSaveAs, New MenuItem("-"), miFileRecent, New MenuItem("-"), miFileExportImage, miFilePrint, miFilePrinterSetup, New MenuItem("-"), miFileExit})
        miEditUndo = New CopiedMenuItem("&Undo", Shortcut.CtrlZ)
        miEditRedo = New CopiedMenuItem("&Redo", Shortcut.CtrlY)
        miInsertText = New MenuItem("&Text")
        miInsertImage = New MenuItem("&Image")
        miInsertBarcode = New MenuItem("&Barcode")
        miInsertRectangle = New MenuItem("&Rectangle")
        miInsertEllipse = New MenuItem("&Ellipse")
        miInsertLine = New MenuItem("&Line")
        miDataLink = New MenuItem("&Link External Data...")
        miDataNextLabel = New MenuItem("&Next Label", Nothing, Shortcut.F8)
        miDataPreviousLabel = New MenuItem("&Previous Label", Nothing, Shortcut.F7)
        miViewZoomIn = New MenuItem("Zoom &In")
        miViewZoomOut = New MenuItem("Zoom &Out")
        miViewGridLines = New MenuItem("&Grid Lines")
        miViewDebug = New MenuItem("&Debug Window")
        miHelpContents = New MenuItem("&Contents", Nothing, Shortcut.F1)
        miHelpAbout = New MenuItem("&About...")
        Dim miWindow As New MenuItem("&Window")
        miWindow.MdiList = True
        Me.Menu = New MainMenu(New MenuItem() {miFile, _
            New MenuItem("&Edit", New MenuItem() {miEditUndo, miEditRedo}), _
            New MenuItem("&Insert", New MenuItem() {miInsertText, miInsertImage, miInsertBarcode, miInsertRectangle, miInsertEllipse, miInsertLine}), _
            New MenuItem("&Data", New MenuItem() {miDataLink, miDataNextLabel, miDataPreviousLabel}), _
            New MenuItem("&View", New MenuItem() {miViewZoomIn, miViewZoomOut, miViewGridLines, miViewDebug}), _
            miWindow, _
            New MenuItem("&Help", New MenuItem() {miHelpContents, miHelpAbout})})
        Me.IsMdiContainer = True
        Me.ClientSize = New System.Drawing.Size(960, 640)
        Me.Controls.Add(Me.StatusBar1)
        Me.Name = "WelbetorApp"
        Me.Text = "Welbetor Barcode Label"
        updateUndoRedo()
    End Sub

    ''' <summary>
    ''' The document window in front, or Nothing.
    ''' </summary>
    Public ReadOnly Property activeDocument() As frmMainDocument
        Get
            ' TryCast gives Nothing both when no child is active and when the active child is not
            ' a document window.
            Return TryCast(Me.ActiveMdiChild, frmMainDocument)
        End Get
    End Property

    ''' <summary>
    ''' True for the menu item or for its copy: while a document is maximised, Mono shows a copy of
    ''' the menu, made once, whose items raise the same handlers.
    ''' </summary>
    Private Shared Function isItem(ByVal sender As Object, ByVal item As MenuItem) As Boolean
        ' Compares Text rather than identity because a copy is a different object. The texts keep
        ' their & marks, as in "Zoom &In". The Insert, Data and Zoom handlers tell their items
        ' apart only by these texts.
        Return CType(sender, MenuItem).Text = item.Text
    End Function

    ''' <summary>
    ''' A menu item whose copies are enabled with it, so Mono's copy of the menu does not keep the
    ''' state it had when it was made.
    ''' </summary>
    Friend Class CopiedMenuItem
        Inherits MenuItem
        ''' <summary>
        ''' One list shared by an item and all its clones. The original is added first, and each
        ''' clone adds itself after it.
        ''' </summary>
        Private ReadOnly copies As List(Of MenuItem)

        Public Sub New(ByVal text As String, ByVal shortcut As Shortcut)
            ' A newly declared item starts a fresh list that holds only itself.
            Me.New(text, shortcut, New List(Of MenuItem))
        End Sub

        Private Sub New(ByVal text As String, ByVal shortcut As Shortcut, ByVal copies As List(Of MenuItem))
            MyBase.New(text, Nothing, shortcut)
            Me.copies = copies
            copies.Add(Me)
        End Sub

        ''' <summary>
        ''' Passing the shared list makes the copy join it. copy.CloneMenu(Me) then copies this
        ''' item's remaining properties onto the copy. Entries are only ever added, never removed.
        ''' </summary>
        Public Overrides Function CloneMenu() As MenuItem
            Dim copy As New CopiedMenuItem(Text, Shortcut, copies)
            copy.CloneMenu(Me)
            Return copy
        End Function

        ''' <summary>
        ''' Sets Enabled on the original and every copy alike. Setting Enabled on one item directly
        ''' would change that object only.
        ''' </summary>
        Public Sub enable(ByVal value As Boolean)
            For Each item As MenuItem In copies
                item.Enabled = value
            Next
        End Sub
    End Class

    Public Sub setStatusMessage(ByVal message As String)
        StatusBar1.Text = message
    End Sub

    ''' <summary>
    ''' Undo and Redo follow the active document's lists.
    ''' </summary>
    Public Sub updateUndoRedo()
        ' With no document in front, both items are disabled. Otherwise each is enabled when the
        ' design space's matching list holds at least one entry.
        Dim doc As frmMainDocument = activeDocument
        miEditUndo.enable(doc IsNot Nothing AndAlso doc.DesignSpace1.undoListCount > 0)
        miEditRedo.enable(doc IsNot Nothing AndAlso doc.DesignSpace1.redoListCount > 0)
    End Sub

    ''' <summary>
    ''' Every document window is shown through here, so each one gets documentClosing. The window is
    ''' returned as the result of newLabelWizard.
    ''' </summary>
    Private Function showDocument(ByVal doc As frmMainDocument) As frmMainDocument
        doc.MdiParent = Me
        AddHandler doc.FormClosing, AddressOf documentClosing
        doc.Show()
        Return doc
    End Function

    ''' <summary>
    ''' A document with unsaved changes asks before it closes, alone or with the program: Yes saves
    ''' it (through Save As when it has no file yet), No closes it, Cancel keeps it open.
    ''' </summary>
    Private Sub documentClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        Dim doc As frmMainDocument = CType(sender, frmMainDocument)
        If doc.allChangesSaved Then Exit Sub
        Select Case MsgBox("Save the changes to " & doc.Text & "?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Save")
            ' When save returns False, Cancel is set and the window stays open. No leaves e.Cancel
            ' as it was, so the window closes without saving.
            Case MsgBoxResult.Yes : e.Cancel = Not doc.save()
            Case MsgBoxResult.Cancel : e.Cancel = True
        End Select
    End Sub

    Public Sub openDocument(ByVal path As String)
        ' Each open gets a fresh window. When openFromFile fails, the window is disposed without
        ' being shown, so it never joins the MDI list.
        Dim doc As New frmMainDocument
        If doc.openFromFile(path) Then
            showDocument(doc)
        Else
            doc.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Undo and Redo reflect only the document in front, so they are refreshed each time another
    ''' document becomes active.
    ''' </summary>
    Private Sub WelbetorApp_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate
        updateUndoRedo()
    End Sub

#Region "File"
    Private Sub miFileNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileNew.Click
        newLabelWizard()
    End Sub

    ''' <summary>
    ''' The New Label wizard: opens an existing document, or creates one on the chosen printer and
    ''' stock whose canvas is the label's size. Nothing when cancelled.
    ''' </summary>
    Public Function newLabelWizard() As frmMainDocument
        Dim fNew As New frmLabelCreationWizardNew
        fNew.ShowDialog(Me)
        If Not fNew.GoNext Then Return Nothing
        If fNew.rbOpenExistingLabel.Checked Then
            ' Goes through the Open handler. The result is the newly opened window, or, if opening
            ' was cancelled or failed, whatever window was already in front (possibly Nothing).
            miFileOpen_Click(Me, EventArgs.Empty)
            Return activeDocument
        End If
        Dim doc As New frmMainDocument
        ' The options form edits the new document's PrintingLayout object directly, which is why
        ' the chosen stock is read from that layout afterwards.
        Dim fOptions As New frmLabelCreationWizardOptions(doc.DesignSpace1.LabelComponent1.PrintingLayout, fNew.Units)
        fOptions.ShowDialog(Me)
        If Not fOptions.GoNext Then
            doc.Dispose()
            Return Nothing
        End If
        doc.DesignSpace1.units = fOptions.Units
        With doc.DesignSpace1.LabelComponent1.PrintingLayout.LabelStockDefinition
            ' The canvas takes the chosen stock's LabelWidth and LabelHeight, so one label fills
            ' the design area.
            doc.DesignSpace1.AtomCanvas1.componentSize = New exactSize(.LabelWidth, .LabelHeight)
        End With
        Return showDocument(doc)
    End Function

    Private Sub miFileOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileOpen.Click
        ' An open that is cancelled or fails disposes the unshown window.
        Dim doc As New frmMainDocument
        If doc.open() Then
            showDocument(doc)
        Else
            doc.Dispose()
        End If
    End Sub

    Private Sub miFileSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileSave.Click
        If activeDocument IsNot Nothing Then activeDocument.save()
    End Sub

    Private Sub miFileSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileSaveAs.Click
        If activeDocument IsNot Nothing Then activeDocument.saveAs()
    End Sub

    ''' <summary>
    ''' Fills the Recent Files of the File menu shown, which is Mono's copy while a document is
    ''' maximised.
    ''' </summary>
    Private Sub miFile_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFile.Popup
        ' sender may be Mono's copy of the File menu. It keeps the original's order, so
        ' miFileRecent.Index picks the right submenu. Clearing first stops entries piling up on
        ' each opening.
        Dim recent As MenuItem = CType(sender, MenuItem).MenuItems(miFileRecent.Index)
        recent.MenuItems.Clear()
        For Each path As String In RecentFiles.getRecentFiles()
            ' Each item's text is the path itself, which miFileRecentDocument_Click passes to
            ' openDocument.
            AddHandler recent.MenuItems.Add(path).Click, AddressOf miFileRecentDocument_Click
        Next
        ' The submenu is disabled when the registry holds no recent paths.
        recent.Enabled = recent.MenuItems.Count > 0
    End Sub

    Private Sub miFileRecentDocument_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        openDocument(CType(sender, MenuItem).Text)
    End Sub

    Private Sub miFileExportImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileExportImage.Click
        If activeDocument IsNot Nothing Then activeDocument.DesignSpace1.exportImage()
    End Sub

    Private Sub miFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFilePrint.Click
        If activeDocument IsNot Nothing Then
            ' The form is given the document's own PrintOptions, so any changes it makes stay with
            ' that document.
            Dim f As New frmPrintOptions(activeDocument.DesignSpace1.LabelComponent1.PrintingLayout)
            f.ShowDialog(Me)
        End If
    End Sub

    Private Sub miFilePrinterSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFilePrinterSetup.Click
        ' Without a document in front, the printer dialog works in centimetres.
        Dim units As supportedUnits = supportedUnits.cm
        If activeDocument IsNot Nothing Then units = activeDocument.DesignSpace1.units
        Dim f As New frmPrinterConfig(units)
        f.ShowDialog(Me)
    End Sub

    Private Sub miFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miFileExit.Click
        ' Close raises FormClosing on each open document first, where any with unsaved changes ask
        ' before closing.
        Me.Close()
    End Sub
#End Region

#Region "Edit and Insert"
    Private Sub miEditUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEditUndo.Click
        If activeDocument IsNot Nothing Then activeDocument.DesignSpace1.AtomCanvas1.undo()
    End Sub

    Private Sub miEditRedo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miEditRedo.Click
        If activeDocument IsNot Nothing Then activeDocument.DesignSpace1.AtomCanvas1.redo()
    End Sub

    ''' <summary>
    ''' Each Insert item runs the active canvas's own add item.
    ''' </summary>
    Private Sub miInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miInsertText.Click, miInsertImage.Click, miInsertBarcode.Click, miInsertRectangle.Click, miInsertEllipse.Click, miInsertLine.Click
        ' Each Insert text matches exactly one canvas item. For example, "&Text" clicks
        ' miAAtomText on the active canvas, and a copy's item routes the same way.
        If activeDocument Is Nothing Then Exit Sub
        With activeDocument.DesignSpace1.AtomCanvas1
            If isItem(sender, miInsertText) Then .miAAtomText.PerformClick()
            If isItem(sender, miInsertImage) Then .miAAtomImage.PerformClick()
            If isItem(sender, miInsertBarcode) Then .miAddBarCode.PerformClick()
            If isItem(sender, miInsertRectangle) Then .miAAtomShapeRectangle.PerformClick()
            If isItem(sender, miInsertEllipse) Then .miAAtomShapeEllipse.PerformClick()
            If isItem(sender, miInsertLine) Then .miAAtomLine.PerformClick()
        End With
    End Sub
#End Region

#Region "Data"
    Private Sub miDataLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDataLink.Click
        If activeDocument Is Nothing Then Exit Sub
        ' The data access components are checked for, and installed if needed, before the link
        ' dialog opens. The flag from isAdmin is passed to that check.
        LinkedData.MDAC_Validation_And_Install(isAdmin())
        Dim dataSet As LinkedDataSet = activeDocument.DesignSpace1.LabelComponent1.externalDataSet
        ' An empty set is given one LinkedData first, so dataSet(1) always exists. The Item
        ' property is 1-based.
        If dataSet.AllLinkedData.Count = 0 Then dataSet.AllLinkedData.Add(New LinkedData(dataSet))
        Dim f As New frmLinkExternalSource(dataSet(1))
        f.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The label number stays within 1 and the linked table's rows.
    ''' </summary>
    Private Sub miDataStepLabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDataNextLabel.Click, miDataPreviousLabel.Click
        If activeDocument Is Nothing Then Exit Sub
        With activeDocument.DesignSpace1.AtomCanvas1
            Dim rows As Integer = 1
            ' rows is 1 when nothing is linked. For example, with 5 linked rows, Next at label 5
            ' gives 6 and Previous at label 1 gives 0; both are ignored.
            If .externalDataSet.AllLinkedData.Count > 0 Then rows = .externalData().numberofRows
            Dim n As Integer = .currentLabelNumber + IIf(isItem(sender, miDataNextLabel), 1, -1)
            If n >= 1 And n <= rows Then .currentLabelNumber = n
        End With
    End Sub
#End Region

#Region "View and Help"
    Private Sub miViewZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miViewZoomIn.Click, miViewZoomOut.Click
        If activeDocument Is Nothing Then Exit Sub
        With activeDocument.DesignSpace1
            ' Each click doubles or halves the zoom, for example 1 to 2 to 4. No bound is applied
            ' here.
            If isItem(sender, miViewZoomIn) Then .Zoom = .Zoom * 2 Else .Zoom = .Zoom / 2
        End With
    End Sub

    Private Sub miViewGridLines_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miViewGridLines.Click
        If activeDocument Is Nothing Then Exit Sub
        With activeDocument.DesignSpace1.AtomCanvas1
            ' The check mark is set on the item that was clicked, following the active canvas's
            ' new state.
            .showGridLines = Not .showGridLines
            CType(sender, MenuItem).Checked = .showGridLines
        End With
    End Sub

    Private Sub miViewDebug_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miViewDebug.Click
        If activeDocument IsNot Nothing Then
            ' The debug window is modeless and is given the document in front when it opens.
            Dim f As New frmDebug(activeDocument)
            f.Show()
        End If
    End Sub

    Private Sub miHelpContents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHelpContents.Click
        HelpFile.Open()
    End Sub

    Private Sub miHelpAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miHelpAbout.Click
        Dim f As New frmAbout
        f.ShowDialog(Me)
    End Sub
#End Region
End Class
