Partial Class frmLinkExternalSource
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblSourcePath As System.Windows.Forms.Label
    Friend WithEvents myHelpProvider1 As myHelpProvider
    Friend WithEvents ckIntegrate As System.Windows.Forms.CheckBox
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents lblDataBaseName As System.Windows.Forms.Label
    Friend WithEvents btnTesting As System.Windows.Forms.Button
    Friend WithEvents OleDbConnection1 As System.Data.OleDb.OleDbConnection
    Friend WithEvents tbPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmboSourceTable As System.Windows.Forms.ComboBox
    Friend WithEvents cmboDataSourceType As System.Windows.Forms.ComboBox
    Friend WithEvents ckHeaderRow As System.Windows.Forms.CheckBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents ckTabDelimited As System.Windows.Forms.CheckBox
    Friend WithEvents tbUserId As System.Windows.Forms.TextBox
    Friend WithEvents ckEmbedData As System.Windows.Forms.CheckBox
    Friend WithEvents butClose As System.Windows.Forms.Button
    Friend WithEvents lblUserId As System.Windows.Forms.Label
    Friend WithEvents butRemoveLink As System.Windows.Forms.Button
    Friend WithEvents lblSourceTable As System.Windows.Forms.Label
    Friend WithEvents butFindData As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txDataBaseName As System.Windows.Forms.TextBox
    Friend WithEvents txSourcePath As System.Windows.Forms.TextBox
    Friend WithEvents butLinkData As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLinkExternalSource))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmboDataSourceType = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckTabDelimited = New System.Windows.Forms.CheckBox()
        Me.btnTesting = New System.Windows.Forms.Button()
        Me.tbPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserId = New System.Windows.Forms.Label()
        Me.ckIntegrate = New System.Windows.Forms.CheckBox()
        Me.lblDataBaseName = New System.Windows.Forms.Label()
        Me.ckHeaderRow = New System.Windows.Forms.CheckBox()
        Me.lblSourceTable = New System.Windows.Forms.Label()
        Me.cmboSourceTable = New System.Windows.Forms.ComboBox()
        Me.lblSourcePath = New System.Windows.Forms.Label()
        Me.txSourcePath = New System.Windows.Forms.TextBox()
        Me.butFindData = New System.Windows.Forms.Button()
        Me.txDataBaseName = New System.Windows.Forms.TextBox()
        Me.tbUserId = New System.Windows.Forms.TextBox()
        Me.ckEmbedData = New System.Windows.Forms.CheckBox()
        Me.butLinkData = New System.Windows.Forms.Button()
        Me.butRemoveLink = New System.Windows.Forms.Button()
        Me.butClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.CaptionText = "Nothing to link"
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(8, 224)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(453, 192)
        Me.DataGrid1.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(29, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 17)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "External Data Type"
        '
        'cmboDataSourceType
        '
        Me.cmboDataSourceType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboDataSourceType.Location = New System.Drawing.Point(182, 17)
        Me.cmboDataSourceType.Name = "cmboDataSourceType"
        Me.cmboDataSourceType.Size = New System.Drawing.Size(212, 20)
        Me.cmboDataSourceType.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckTabDelimited)
        Me.GroupBox1.Controls.Add(Me.btnTesting)
        Me.GroupBox1.Controls.Add(Me.tbPassword)
        Me.GroupBox1.Controls.Add(Me.lblPassword)
        Me.GroupBox1.Controls.Add(Me.lblUserId)
        Me.GroupBox1.Controls.Add(Me.ckIntegrate)
        Me.GroupBox1.Controls.Add(Me.lblDataBaseName)
        Me.GroupBox1.Controls.Add(Me.ckHeaderRow)
        Me.GroupBox1.Controls.Add(Me.lblSourceTable)
        Me.GroupBox1.Controls.Add(Me.cmboSourceTable)
        Me.GroupBox1.Controls.Add(Me.lblSourcePath)
        Me.GroupBox1.Controls.Add(Me.txSourcePath)
        Me.GroupBox1.Controls.Add(Me.butFindData)
        Me.GroupBox1.Controls.Add(Me.txDataBaseName)
        Me.GroupBox1.Controls.Add(Me.tbUserId)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 43)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(454, 133)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Access"
        Me.GroupBox1.Visible = False
        '
        'ckTabDelimited
        '
        Me.ckTabDelimited.Location = New System.Drawing.Point(32, 56)
        Me.ckTabDelimited.Name = "ckTabDelimited"
        Me.ckTabDelimited.Size = New System.Drawing.Size(104, 17)
        Me.ckTabDelimited.TabIndex = 32
        Me.ckTabDelimited.Text = "Tab Delimited"
        '
        'btnTesting
        '
        Me.btnTesting.Location = New System.Drawing.Point(232, 80)
        Me.btnTesting.Name = "btnTesting"
        Me.btnTesting.Size = New System.Drawing.Size(168, 23)
        Me.btnTesting.TabIndex = 31
        Me.btnTesting.Text = "Test Connection"
        '
        'tbPassword
        '
        Me.tbPassword.Location = New System.Drawing.Point(288, 53)
        Me.tbPassword.Name = "tbPassword"
        Me.tbPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tbPassword.Size = New System.Drawing.Size(112, 21)
        Me.tbPassword.TabIndex = 30
        Me.tbPassword.Text = ""
        Me.tbPassword.Visible = False
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(230, 58)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(61, 11)
        Me.lblPassword.TabIndex = 29
        Me.lblPassword.Text = "Password"
        Me.lblPassword.Visible = False
        '
        'lblUserId
        '
        Me.lblUserId.Location = New System.Drawing.Point(32, 54)
        Me.lblUserId.Name = "lblUserId"
        Me.lblUserId.Size = New System.Drawing.Size(53, 15)
        Me.lblUserId.TabIndex = 27
        Me.lblUserId.Text = "User ID"
        Me.lblUserId.Visible = False
        '
        'ckIntegrate
        '
        Me.ckIntegrate.Location = New System.Drawing.Point(274, 31)
        Me.ckIntegrate.Name = "ckIntegrate"
        Me.ckIntegrate.Size = New System.Drawing.Size(144, 17)
        Me.ckIntegrate.TabIndex = 26
        Me.ckIntegrate.Text = "Integrated Security"
        '
        'lblDataBaseName
        '
        Me.lblDataBaseName.Location = New System.Drawing.Point(10, 78)
        Me.lblDataBaseName.Name = "lblDataBaseName"
        Me.lblDataBaseName.Size = New System.Drawing.Size(105, 17)
        Me.lblDataBaseName.TabIndex = 25
        Me.lblDataBaseName.Text = "DataBase Name"
        Me.lblDataBaseName.Visible = False
        '
        'ckHeaderRow
        '
        Me.ckHeaderRow.Location = New System.Drawing.Point(144, 56)
        Me.ckHeaderRow.Name = "ckHeaderRow"
        Me.ckHeaderRow.Size = New System.Drawing.Size(88, 17)
        Me.ckHeaderRow.TabIndex = 8
        Me.ckHeaderRow.Text = "Header Row"
        '
        'lblSourceTable
        '
        Me.lblSourceTable.Location = New System.Drawing.Point(10, 102)
        Me.lblSourceTable.Name = "lblSourceTable"
        Me.lblSourceTable.Size = New System.Drawing.Size(96, 17)
        Me.lblSourceTable.TabIndex = 10
        Me.lblSourceTable.Text = "Linked Table"
        '
        'cmboSourceTable
        '
        Me.cmboSourceTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmboSourceTable.ItemHeight = 12
        Me.cmboSourceTable.Location = New System.Drawing.Point(115, 102)
        Me.cmboSourceTable.Name = "cmboSourceTable"
        Me.cmboSourceTable.Size = New System.Drawing.Size(288, 20)
        Me.cmboSourceTable.TabIndex = 11
        '
        'lblSourcePath
        '
        Me.lblSourcePath.Location = New System.Drawing.Point(10, 26)
        Me.lblSourcePath.Name = "lblSourcePath"
        Me.lblSourcePath.Size = New System.Drawing.Size(86, 17)
        Me.lblSourcePath.TabIndex = 8
        Me.lblSourcePath.Text = "Source Path"
        '
        'txSourcePath
        '
        Me.txSourcePath.Enabled = False
        Me.txSourcePath.Location = New System.Drawing.Point(115, 26)
        Me.txSourcePath.Name = "txSourcePath"
        Me.txSourcePath.Size = New System.Drawing.Size(144, 21)
        Me.txSourcePath.TabIndex = 7
        Me.txSourcePath.Text = ""
        '
        'butFindData
        '
        Me.butFindData.Location = New System.Drawing.Point(296, 51)
        Me.butFindData.Name = "butFindData"
        Me.butFindData.Size = New System.Drawing.Size(96, 26)
        Me.butFindData.TabIndex = 9
        Me.butFindData.Text = "&Browse"
        '
        'txDataBaseName
        '
        Me.txDataBaseName.Location = New System.Drawing.Point(115, 78)
        Me.txDataBaseName.Name = "txDataBaseName"
        Me.txDataBaseName.Size = New System.Drawing.Size(117, 21)
        Me.txDataBaseName.TabIndex = 10
        Me.txDataBaseName.Text = ""
        Me.txDataBaseName.Visible = False
        '
        'tbUserId
        '
        Me.tbUserId.Location = New System.Drawing.Point(115, 53)
        Me.tbUserId.Name = "tbUserId"
        Me.tbUserId.Size = New System.Drawing.Size(117, 21)
        Me.tbUserId.TabIndex = 28
        Me.tbUserId.Text = ""
        Me.tbUserId.Visible = False
        '
        'ckEmbedData
        '
        Me.ckEmbedData.Location = New System.Drawing.Point(320, 328)
        Me.ckEmbedData.Name = "ckEmbedData"
        Me.ckEmbedData.Size = New System.Drawing.Size(116, 17)
        Me.ckEmbedData.TabIndex = 12
        Me.ckEmbedData.Text = "Embed Data"
        '
        'butLinkData
        '
        Me.butLinkData.Location = New System.Drawing.Point(16, 184)
        Me.butLinkData.Name = "butLinkData"
        Me.butLinkData.Size = New System.Drawing.Size(96, 26)
        Me.butLinkData.TabIndex = 13
        Me.butLinkData.Text = "&View Data"
        '
        'butRemoveLink
        '
        Me.butRemoveLink.Location = New System.Drawing.Point(120, 184)
        Me.butRemoveLink.Name = "butRemoveLink"
        Me.butRemoveLink.Size = New System.Drawing.Size(96, 26)
        Me.butRemoveLink.TabIndex = 14
        Me.butRemoveLink.Text = "Remove Link"
        Me.butRemoveLink.Visible = False
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(368, 184)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(96, 26)
        Me.butClose.TabIndex = 15
        Me.butClose.Text = "OK"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1500
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(272, 184)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 26)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "&Cancel"
        '
        'frmLinkExternalSource
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(466, 415)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.butClose)
        Me.Controls.Add(Me.butRemoveLink)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmboDataSourceType)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ckEmbedData)
        Me.Controls.Add(Me.butLinkData)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLinkExternalSource"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Link External Data"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
