Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class frmLinkExternalSource
    Inherits System.Windows.Forms.Form

#Region "Private Members"
    ''' <summary>
    ''' The LinkedData this dialog edits. It is set once in the constructor, and every button writes
    ''' its settings and link state through it.
    ''' </summary>
    Private externalData As LinkedData
    ''' <summary>
    ''' Remember the path, database name and type index last passed to fillTables, so Test
    ''' Connection only refills the table list when one of them changes.
    ''' </summary>
    Private lastdbName As String
    Private lastPopulatedName As String
    ''' <summary>
    ''' Holds the raw 0-based SelectedIndex, which is also what btnTesting_Click compares it with.
    ''' </summary>
    Private lastPopulatedtype As Integer

#End Region


#Region "private methods"

    ''' <summary>
    ''' OK saves the settings and relinks without refreshing the grid. If no type is selected,
    ''' linkedExternalData does nothing, but the dialog still closes with OK.
    ''' </summary>
    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        ' View Data passes True; OK passes False before closing.
        linkedExternalData(False)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' View Data saves the settings, relinks, then rebinds the grid so the user sees the rows the
    ''' current settings produce.
    ''' </summary>
    Private Sub butLinkData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butLinkData.Click
        linkedExternalData(True)
    End Sub


    Private Sub ckIntegrate_CheckedChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckIntegrate.CheckedChanged
        If ckIntegrate.Checked Then
            ' Turning on integrated security only disables the credential boxes; their text is
            ' kept.
            tbPassword.Enabled = False
            tbUserId.Enabled = False
        Else
            ' Unchecking turns the user id and password boxes back on, with whatever text they
            ' kept.
            tbPassword.Enabled = True
            tbUserId.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Test Connection is visible only for Oracle and ODBC, the same types matched below. Access
    ''' and Excel list their tables through Find Data instead.
    ''' </summary>
    Private Sub btnTesting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTesting.Click
        Dim sourceType As Integer
        ' The 1-based type; no selection (-1) gives 0, which matches no case.
        sourceType = cmboDataSourceType.SelectedIndex + 1
        Select Case sourceType
            Case LinkedData.ExternalDataTypes.Oracle, LinkedData.ExternalDataTypes.ODBC_DSN, LinkedData.ExternalDataTypes.ODBC_FileDSN
                ' Compares the raw SelectedIndex, not the 1-based type.
                If lastPopulatedName <> Me.txSourcePath.Text Or lastdbName <> Me.txDataBaseName.Text Or lastPopulatedtype <> Me.cmboDataSourceType.SelectedIndex Then
                    lastPopulatedName = Me.txSourcePath.Text
                    lastdbName = Me.txDataBaseName.Text
                    lastPopulatedtype = Me.cmboDataSourceType.SelectedIndex
                    ' The remembered values are stored before fillTables runs. A repeat click with
                    ' unchanged fields therefore skips the refill, whatever the previous attempt
                    ' did.
                    Me.fillTables(txSourcePath.Text, Me.txDataBaseName.Text)
                End If
        End Select
    End Sub
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel returns No, not Cancel, so callers must test for No.
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
    ''' <summary>
    ''' Links with the dialog's settings; View Data (showRows) also shows the rows in DataGrid1.
    ''' </summary>
    Private Sub linkedExternalData(ByVal showRows As Boolean)
        ' With no type selected nothing is saved or linked. Under View Data the grid also keeps
        ' its old contents.
        If cmboDataSourceType.SelectedIndex < 0 Then Exit Sub
        ' Every dialog field is passed, including fields hidden for the chosen type. The typed or
        ' picked table name comes from cmboSourceTable.Text.
        externalData.setLinkSettings(CType(cmboDataSourceType.SelectedIndex + 1, LinkedData.ExternalDataTypes), txSourcePath.Text, txDataBaseName.Text, cmboSourceTable.Text, ckHeaderRow.Checked, ckTabDelimited.Checked, tbUserId.Text, tbPassword.Text, ckIntegrate.Checked, ckEmbedData.Checked)
        ' Always passes True, whichever button called.
        externalData.linkExternalData(True)
        If showRows Then showLinkedData()
    End Sub

    Private Sub showLinkedData()
        ' The grid is bound even when the table is Nothing, so an unlinked source clears it.
        DataGrid1.DataSource = externalData.linkedDataTable
        If externalData.linkedDataTable Is Nothing Then
            DataGrid1.CaptionText = "Nothing to link"
        Else
            DataGrid1.CaptionText = externalData.FriendlyName
        End If
        ' Remove Link is offered only while a linked table exists.
        butRemoveLink.Visible = Not externalData.linkedDataTable Is Nothing
    End Sub

    ''' <summary>
    ''' Lists the source's tables in cmboSourceTable. ODBC gives no schema: its table name is typed.
    ''' </summary>
    Private Sub fillTables(ByVal path As String, ByVal dbName As String)
        ' The list is cleared first, so a failed connection leaves it empty.
        cmboSourceTable.Items.Clear()
        Try
            ' The connection uses the current credential, integrated-security and header boxes,
            ' even when they are hidden for this type.
            Dim myConnection As LinkedData.genericConnection = LinkedData.makeConnection(CType(cmboDataSourceType.SelectedIndex + 1, LinkedData.ExternalDataTypes), path, dbName, tbUserId.Text, tbPassword.Text, ckIntegrate.Checked, ckHeaderRow.Checked)
            myConnection.Open()
            ' The schema DataTable is still read after the connection is closed on the next line.
            Dim schema As DataTable = myConnection.GetDBSchemaTable()
            myConnection.Close()
            If schema Is Nothing Then Exit Sub
            For Each r As DataRow In schema.Rows
                ' Each schema row adds the value of its TABLE_NAME column.
                cmboSourceTable.Items.Add(r("TABLE_NAME"))
            Next
            ' Selecting the first table gives cmboSourceTable.Text a value, so linking works
            ' without another choice.
            If cmboSourceTable.Items.Count > 0 Then cmboSourceTable.SelectedIndex = 0
        Catch e As Exception
            ' Any failure to open the connection or read the schema ends here and shows the
            ' exception text under a numbered message.
            MsgBox("#1057:Unable to connect to external datasource:" & vbCr & e.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the type list, copies the stored link settings into the controls, then shows the
    ''' current linked rows.
    ''' </summary>
    Public Sub New(ByVal data As LinkedData)
        MyBase.New()
        InitializeComponent()
        externalData = data
        ' The designer places Embed Data over the grid, behind it.
        ckEmbedData.BringToFront()
        ' Items are added in enum value order. The rest of the form converts between item index
        ' and type with an offset of one.
        For i As Integer = LinkedData.ExternalDataTypes.Embedded To LinkedData.NumberofProVersionExternalDataTypes - 1
            cmboDataSourceType.Items.Add(data.DataTypeNameFromType(i))
        Next
        ' The path box holds the server name for server types and the file spec for file types.
        If LinkedData.isServerType(data.ExternalDataType) Then txSourcePath.Text = data.ExternalServerName Else txSourcePath.Text = data.ExternalDataFileSpec
        txDataBaseName.Text = data.ExternalDatabaseName
        ckHeaderRow.Checked = data.ExternalDataHasHeader
        ckTabDelimited.Checked = data.ExternalTabDelimited
        tbUserId.Text = data.ExternalLoginName
        tbPassword.Text = data.ExternalLoginPass
        ckIntegrate.Checked = CBool(data.ExternalLoginIntegrated)
        ' Embed Data starts checked only when the stored file spec is the literal "Embedded".
        ckEmbedData.Checked = (data.ExternalDataFileSpec = "Embedded")
        ' Setting the index fires cmboDataSourceType_SelectedIndexChanged, which arranges the
        ' fields for the stored type.
        If data.ExternalDataType <> LinkedData.ExternalDataTypes.None Then cmboDataSourceType.SelectedIndex = data.ExternalDataType - 1
        ' The saved table is shown as the only item, so no connection is needed to open the
        ' dialog.
        If data.ExternalDataTableName <> "" Then
            cmboSourceTable.Items.Add(data.ExternalDataTableName)
            cmboSourceTable.SelectedIndex = 0
        End If
        showLinkedData()
    End Sub

    ''' <summary>
    ''' Shows the fields the chosen type uses; SelectedIndex + 1 is the type.
    ''' </summary>
    Private Sub cmboDataSourceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboDataSourceType.SelectedIndexChanged
        ' After Remove Link sets the index to -1, t is the value 0.
        Dim t As LinkedData.ExternalDataTypes = CType(cmboDataSourceType.SelectedIndex + 1, LinkedData.ExternalDataTypes)
        Dim server As Boolean = LinkedData.isServerType(t)
        Dim odbc As Boolean = (t = LinkedData.ExternalDataTypes.ODBC_DSN Or t = LinkedData.ExternalDataTypes.ODBC_FileDSN)
        GroupBox1.Visible = (t <> LinkedData.ExternalDataTypes.None)
        GroupBox1.Text = cmboDataSourceType.Text
        ' ODBC_DSN labels the box DSN. Every other server type labels it Server.
        If server Then lblSourcePath.Text = IIf(t = LinkedData.ExternalDataTypes.ODBC_DSN, "DSN", "Server") Else lblSourcePath.Text = "Source Path"
        ' Only server types take a typed path. File types fill it through Find Data, which is
        ' shown for them instead.
        txSourcePath.Enabled = server
        butFindData.Visible = Not server
        ' Visible reads False until the dialog shows, so each flag is set from these values.
        Dim table As Boolean = Not (t = LinkedData.ExternalDataTypes.Embedded Or t = LinkedData.ExternalDataTypes.CSV Or t = LinkedData.ExternalDataTypes.Text)
        lblUserId.Visible = server
        tbUserId.Visible = server
        lblPassword.Visible = server
        tbPassword.Visible = server
        ' Integrated security and the database name apply only to SQL Server.
        ckIntegrate.Visible = (t = LinkedData.ExternalDataTypes.SQLServer)
        lblDataBaseName.Visible = (t = LinkedData.ExternalDataTypes.SQLServer)
        txDataBaseName.Visible = (t = LinkedData.ExternalDataTypes.SQLServer)
        btnTesting.Visible = (t = LinkedData.ExternalDataTypes.Oracle Or odbc)
        ' The header option is offered for Excel, CSV and Text; only Text adds the tab-delimited
        ' choice.
        ckHeaderRow.Visible = (t = LinkedData.ExternalDataTypes.Excel Or t = LinkedData.ExternalDataTypes.CSV Or t = LinkedData.ExternalDataTypes.Text)
        ckTabDelimited.Visible = (t = LinkedData.ExternalDataTypes.Text)
        lblSourceTable.Visible = table
        cmboSourceTable.Visible = table
        ' Server and ODBC sources allow a typed table name. File sources are limited to the listed
        ' tables, so an Access file can only link a table that fillTables found.
        If server Or odbc Then cmboSourceTable.DropDownStyle = ComboBoxStyle.DropDown Else cmboSourceTable.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    ''' <summary>
    ''' A file dialog for the file types; Access and Excel then list their tables.
    ''' </summary>
    Private Sub butFindData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFindData.Click
        ' Each file type gets its own filter first, so it is the default in the dialog.
        Select Case CType(cmboDataSourceType.SelectedIndex + 1, LinkedData.ExternalDataTypes)
            Case LinkedData.ExternalDataTypes.Embedded : OpenFileDialog1.Filter = "XML data (*.xml;*." & LinkedData.WelbetorDateFileType & ")|*.xml;*." & LinkedData.WelbetorDateFileType
            Case LinkedData.ExternalDataTypes.Access : OpenFileDialog1.Filter = "Access (*.mdb)|*.mdb"
            Case LinkedData.ExternalDataTypes.Excel : OpenFileDialog1.Filter = "Excel (*.xls)|*.xls"
            Case LinkedData.ExternalDataTypes.CSV : OpenFileDialog1.Filter = "CSV (*.csv)|*.csv"
            Case LinkedData.ExternalDataTypes.Text : OpenFileDialog1.Filter = "Text (*.txt;*.tab)|*.txt;*.tab"
            Case LinkedData.ExternalDataTypes.ODBC_FileDSN : OpenFileDialog1.Filter = "File DSN (*.dsn)|*.dsn"
        End Select
        ' "All files" is appended to every filter.
        OpenFileDialog1.Filter &= "|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        txSourcePath.Text = OpenFileDialog1.FileName
        ' Only Access and Excel have tables to list. CSV and Text hide the table choice.
        If cmboDataSourceType.SelectedIndex + 1 = LinkedData.ExternalDataTypes.Access Or cmboDataSourceType.SelectedIndex + 1 = LinkedData.ExternalDataTypes.Excel Then
            fillTables(txSourcePath.Text, "")
        End If
    End Sub

    ''' <summary>
    ''' Unlinks, then clears the path, table and embed inputs so they cannot relink the old source.
    ''' </summary>
    Private Sub butRemoveLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveLink.Click
        externalData.unLinkExternalData()
        txSourcePath.Text = ""
        cmboSourceTable.Items.Clear()
        cmboSourceTable.Text = ""
        ckEmbedData.Checked = False
        ' Setting -1 raises SelectedIndexChanged, which rearranges the fields for the empty type.
        cmboDataSourceType.SelectedIndex = -1
        ' The grid and the Remove Link button then follow whatever linkedDataTable holds after
        ' unlinking.
        showLinkedData()
    End Sub

    Private Sub ckEmbedData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckEmbedData.CheckedChanged
        ' The tooltip is updated on every change, including the one made by Remove Link.
        If ckEmbedData.Checked Then
            ToolTip1.SetToolTip(ckEmbedData, "The rows are kept in the label document.")
        Else
            ToolTip1.SetToolTip(ckEmbedData, "The label document reads the rows from the source.")
        End If
    End Sub

End Class
