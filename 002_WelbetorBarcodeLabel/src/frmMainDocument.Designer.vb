Partial Public Class frmMainDocument
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DesignSpace1 = New Welbetor.BarcodeLabel.DrawingPanel
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.sbPnlCursorLocationX = New System.Windows.Forms.StatusBarPanel
        Me.sbPnlCursorLocationY = New System.Windows.Forms.StatusBarPanel
        Me.sbPnlCursorLeft = New System.Windows.Forms.StatusBarPanel
        Me.sbPnlObjHeight = New System.Windows.Forms.StatusBarPanel
        Me.sbPnlObjWidth = New System.Windows.Forms.StatusBarPanel
        Me.sbPnlObjName = New System.Windows.Forms.StatusBarPanel
        Me.sbPnlObjName.Width += 40
        Me.sbPnlCursorTop = New System.Windows.Forms.StatusBarPanel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.sbPnlCursorLocationX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlCursorLocationY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlCursorLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlObjWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlObjHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlObjName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPnlCursorTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DesignSpace1
        '
        Me.DesignSpace1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.DesignSpace1.Location = New System.Drawing.Point(0, 43)
        Me.DesignSpace1.Name = "DesignSpace1"
        Me.DesignSpace1.Size = New System.Drawing.Size(662, 276)
        Me.DesignSpace1.TabIndex = 0
        Me.DesignSpace1.units = Welbetor.BarcodeLabel.supportedUnits.cm
        Me.DesignSpace1.Zoom = 1.0!
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 387)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbPnlCursorLocationX, Me.sbPnlCursorLocationY, Me.sbPnlObjName, Me.sbPnlCursorLeft, Me.sbPnlCursorTop, Me.sbPnlObjWidth, Me.sbPnlObjHeight})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(921, 23)
        Me.StatusBar1.TabIndex = 1
        Me.StatusBar1.Text = "StatusBar1"
        '
        'sbPnlCursorLocationX
        '
        Me.sbPnlCursorLocationX.MinWidth = 50
        Me.sbPnlCursorLocationX.Text = "X: 0.000000"
        '
        'sbPnlCursorLocationY
        '
        Me.sbPnlCursorLocationY.MinWidth = 50
        Me.sbPnlCursorLocationY.Text = "Y: 0.000000"
        '
        'sbPnlCursorLeft
        '
        Me.sbPnlCursorLeft.MinWidth = 50
        Me.sbPnlCursorLeft.Text = "Left: 0.000000"
        '
        'sbPnlObjName
        '
        Me.sbPnlObjName.MinWidth = 100
        Me.sbPnlObjName.Text = "Object Name:"
        '
        'sbPnlObjWidth
        '
        Me.sbPnlObjWidth.MinWidth = 50
        Me.sbPnlObjWidth.Text = "Width: 0.000000"
        '
        'sbPnlObjHeight
        '
        Me.sbPnlObjHeight.MinWidth = 50
        Me.sbPnlObjHeight.Text = "Height: 0.000000"
        '
        'sbPnlCursorTop
        '
        Me.sbPnlCursorTop.MinWidth = 50
        Me.sbPnlCursorTop.Text = "Top:  0.000000"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'frmMainDocument
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(921, 410)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.DesignSpace1)
        Me.Name = "frmMainDocument"
        Me.Text = "Document - Welbetor Barcode Label Software"
        Me.TransparencyKey = System.Drawing.Color.DarkRed
        CType(Me.sbPnlCursorLocationX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlCursorLocationY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlCursorLeft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlCursorTop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlObjWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlObjHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPnlObjName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents DesignSpace1 As Welbetor.BarcodeLabel.DrawingPanel
    Friend WithEvents sbPnlObjWidth As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlObjHeight As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlObjName As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlCursorLeft As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlCursorLocationX As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlCursorLocationY As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sbPnlCursorTop As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
