' An MDI child form that holds one DesignSpace and tracks whether its content has been saved.
' open, openFromFile, save and saveAs hand the work to DesignSpace1 and then read its filename: a
' non-empty name counts as success, so the title and recent-files list are updated. Events from
' DesignSpace1 flow outward: state changes clear the saved flag and refresh the parent's undo and
' redo, and action and label events become parent status messages.
Option Strict Off
Option Explicit On
Partial Public Class frmMainDocument

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        docCount += 1
        myID = docCount
    End Sub

    ''' <summary>
    ''' Shared by all instances and only ever incremented here, so IDs are not reused while the
    ''' program runs.
    ''' </summary>
    Private Shared docCount As Integer
    'Current form's ID
    Private myID As Integer
    ''' <summary>
    ''' Starts False. It is set True by open and openFromFile and by a save that ends with a file
    ''' name.
    ''' </summary>
    Private bAllChangesSaved As Boolean


    Private Sub DesignSpace1_ActionOccured(ByVal actionDescription As String) Handles DesignSpace1.ActionOccured
        setMDIStatusPanelMessage(actionDescription)
    End Sub

    Public Function open() As Boolean

        Me.Cursor = Cursors.WaitCursor

        DesignSpace1.openDesignSpace()


        ' An empty filename after the call is taken as failure, leaving the title and saved flag
        ' as they were.
        If DesignSpace1.filename <> "" Then
            Me.Text = DesignSpace1.shortFileName
            ' The cursor is reset on both branches so the wait cursor does not stay after either
            ' outcome.
            Me.Cursor = Cursors.Default
            RecentFiles.makeRecentDocument(DesignSpace1.filename)
            bAllChangesSaved = True
            Return True
        Else
            Me.Cursor = Cursors.Default
            Return False
        End If
    End Function
    Public Function openFromFile(ByVal filename As String) As Boolean

        Me.Cursor = Cursors.WaitCursor

        DesignSpace1.loadFromFile(filename)

        ' The flag is set before the filename check, so it is True even when this function returns
        ' False.
        bAllChangesSaved = True

        If DesignSpace1.filename <> "" Then
            Me.Text = DesignSpace1.shortFileName
            Me.Cursor = Cursors.Default
            RecentFiles.makeRecentDocument(DesignSpace1.filename)
            Return True
        Else
            Me.Cursor = Cursors.Default
            Return False
        End If
    End Function

    Public Function save() As Boolean
        ' Differs from saveAs only in the argument passed to saveDesignSpace.
        DesignSpace1.saveDesignSpace(False)
        If DesignSpace1.filename <> "" Then
            Me.Text = DesignSpace1.shortFileName
            bAllChangesSaved = True
            RecentFiles.makeRecentDocument(DesignSpace1.filename)
            Return True
        Else
            Return False
        End If
    End Function
    Public Function saveAs() As Boolean
        DesignSpace1.saveDesignSpace(True)
        If DesignSpace1.filename <> "" Then
            Me.Text = DesignSpace1.shortFileName
            bAllChangesSaved = True
            RecentFiles.makeRecentDocument(DesignSpace1.filename)
            Return True
        Else
            Return False
        End If
    End Function

    Public Sub setMDIStatusPanelMessage(ByVal actionDescription As String)
        ' TypeOf is False when there is no MDI parent, so the message is then dropped rather than
        ' raising an error.
        If TypeOf Me.MdiParent Is WelbetorApp Then CType(Me.MdiParent, WelbetorApp).setStatusMessage(actionDescription)
    End Sub

    Public ReadOnly Property allChangesSaved() As Boolean
        Get
            Return bAllChangesSaved
        End Get

    End Property

    Private Sub DesignSpace1_MouseMovingInCanvas(ByVal objName As String, ByVal x As Single, ByVal y As Single, ByVal hovingComponentLeft As Single, ByVal hovingComponentTop As Single, ByVal hovingComponentWidth As Single, ByVal hovingComponentHeight As Single, ByVal onSubAtomView As Boolean) Handles DesignSpace1.MouseMovingInCanvas
        ' Six decimal places, e.g. 1.5 shows as "X: 1.500000".
        sbPnlCursorLocationX.Text = "X: " & Format(x, "0.000000")
        sbPnlCursorLocationY.Text = "Y: " & Format(y, "0.000000")
        sbPnlObjName.Text = "Object Name: " & objName
        sbPnlCursorLeft.Text = "Left: " & Format(hovingComponentLeft, "0.000000")
        sbPnlCursorTop.Text = "Top: " & Format(hovingComponentTop, "0.000000")
        sbPnlObjWidth.Text = "Width: " & Format(hovingComponentWidth, "0.000000")
        sbPnlObjHeight.Text = "Height: " & Format(hovingComponentHeight, "0.000000")
    End Sub

    ''' <summary>
    ''' The design space fills the window above the status bar.
    ''' </summary>
    Private Sub frmMainDocument_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Top is kept, and Math.Max stops a negative height: if the status bar top is 20 and the
        ' design space top is 30, the height becomes 1 instead of -10.
        DesignSpace1.SetBounds(0, DesignSpace1.Top, Me.ClientSize.Width, Math.Max(StatusBar1.Top - DesignSpace1.Top, 1))
    End Sub

    Private Sub DesignSpace1_LabelNumberChanged() Handles DesignSpace1.LabelNumberChanged
        ' Produces a message such as "Label 3".
        setMDIStatusPanelMessage("Label " & DesignSpace1.AtomCanvas1.currentLabelNumber)
    End Sub

    ''' <summary>
    ''' Any change leaves the document unsaved, and the main window's Undo and Redo follow it.
    ''' </summary>
    Private Sub DesignSpace1_StateChanged() Handles DesignSpace1.StateChanged
        bAllChangesSaved = False
        If TypeOf Me.MdiParent Is WelbetorApp Then CType(Me.MdiParent, WelbetorApp).updateUndoRedo()
    End Sub

End Class
