' Holds one linked data table for label items, along with the settings that say where its rows
' come from. Settings arrive from the link dialog through setLinkSettings or from a saved document
' through setSerializeNode, and only then does linkExternalData pick a route by type. The routes
' are the in-document DataSet, TextFieldParser for CSV and Text files, or makeConnection plus
' linkData for the OLE DB and ODBC sources. Each route leaves its rows in linkedDataTable; when
' embedding is asked for, the table is also placed in dataSetForEmeddedData so getSerializeNode
' can write it out. Successful links and unlinks end in broadcastChanges, which tells the owning
' set which table ID changed.
Imports System.IO
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class LinkedData
  Implements Iserialization

#Region " Private storage "

  ''' <summary>
  ''' Store for rows kept inside the document; every reader of it treats the last table as the
  ''' linked one.
  ''' </summary>
  Private dataSetForEmeddedData As DataSet = New DataSet("Table")
  ''' <summary>
  ''' True makes connection errors show only OK, and False offers Abort, Retry or Ignore;
  ''' linkExternalData sets it on each call.
  ''' </summary>
  Private GUIMode As Boolean = False
  ''' <summary>
  ''' Set only when the user cancels the "link another datasource" prompt in linkData, and reset at
  ''' the start of every linkExternalData call.
  ''' </summary>
  Public ErrorLinkingExternalData_UserCanceledRequest_FormClose As Boolean = False

  Public Const WelbetorDateFileType As String = "idf"
  Public linkedDataTable As System.Data.DataTable
  Private mExternalDataFileSpec As String
  Private mExternalDataHasHeader As Boolean = True
  Private mExternalTabDelimited As Boolean
  Private mExternalDataTableName As String
  Private mExternalDataType As ExternalDataTypes
  Private mExternalServerName As String
  Private mLinkedDataSet As LinkedDataSet
  Private Const mNodeName As String = "Data"
  ''' <summary>
  ''' Table ID within the owning set, chosen by setOwner and restored by setSerializeNode;
  ''' FriendlyName and broadcastChanges both carry it.
  ''' </summary>
  Private mtableID As String = "1"
  ''' <summary>
  ''' True only while a data adapter is filling the table, so callers polling updating can tell that
  ''' the rows are incomplete.
  ''' </summary>
  Private mUpdating As Boolean = False
  Public Const NumberofProVersionExternalDataTypes As Integer = 10
  Public Const NumberofStandardVersionDataTypes As integer = 6

  Private UserId As String
  Private Password As String
  Private IsIntegrated As Boolean

  ''' <summary>
  ''' Going through setOwner gives the new link an ID that no other link in the owner's set is
  ''' using.
  ''' </summary>
  Public Sub New(ByRef ownerLinkedDataSet As LinkedDataSet)
    Me.setOwner = ownerLinkedDataSet
  End Sub
#End Region

#Region "Public Methods"

  ''' <summary>
  ''' Sends this table's ID to the owner; LabelComponent's LinkedDataChanged handler compares linked
  ''' item values against that same key and redraws the items that match.
  ''' </summary>
  Public Sub broadcastChanges()
    mLinkedDataSet.broadcastChanges(mtableID)
  End Sub

  Public ReadOnly Property Owner() As LinkedDataSet
    Get
      Return mLinkedDataSet
    End Get
  End Property

  Public Enum ExternalDataTypes

    None = 0
    Embedded = 1
    Access = 2
    Excel = 3
    CSV = 4
    Text = 5
    SQLServer = 6
    Oracle = 7
    ODBC_DSN = 8
    ODBC_FileDSN = 9
  End Enum

  ''' <summary>
  ''' Reverse of DataTypeNameFromType, using the same display strings, such as "SQL Server" with a
  ''' space. An unknown name is logged and then falls through to the function's default value, which
  ''' is None.
  ''' </summary>
  Public Function DataTypeFromName(ByVal edt As String) As ExternalDataTypes
    Select Case edt
      Case "Access" : Return ExternalDataTypes.Access
      Case "Excel" : Return ExternalDataTypes.Excel
      Case "CSV" : Return ExternalDataTypes.CSV
      Case "Text" : Return ExternalDataTypes.Text
      Case "Embedded" : Return ExternalDataTypes.Embedded
      Case "SQL Server" : Return ExternalDataTypes.SQLServer
      Case "Oracle" : Return ExternalDataTypes.Oracle
      Case "ODBC DSN" : Return ExternalDataTypes.ODBC_DSN
      Case "ODBC File DSN" : Return ExternalDataTypes.ODBC_FileDSN
    End Select
    Debugger.debugOut("Error in DataTypeNameFromType: Unknown Data Type " & edt, Debugger.DebugLevels.Errors)
  End Function

  ''' <summary>
  ''' None has no case, so it gets logged as unknown and the function returns Nothing.
  ''' </summary>
  Public Function DataTypeNameFromType(ByVal edt As ExternalDataTypes) As String
    Select Case edt
      Case ExternalDataTypes.Embedded : Return "Embedded"
      Case ExternalDataTypes.Access : Return "Access"
      Case ExternalDataTypes.Excel : Return "Excel"
      Case ExternalDataTypes.CSV : Return "CSV"
      Case ExternalDataTypes.Text : Return "Text"
      Case ExternalDataTypes.SQLServer : Return "SQL Server"
      Case ExternalDataTypes.Oracle : Return "Oracle"
      Case ExternalDataTypes.ODBC_DSN : Return "ODBC DSN"
      Case ExternalDataTypes.ODBC_FileDSN : Return "ODBC File DSN"
    End Select
    Debugger.debugOut("Error in DataTypeNameFromType: Unknown Data Type " & CStr(edt), Debugger.DebugLevels.Errors)
  End Function


  ''' <summary>
  ''' Reads the major and minor parts of the registry version. For "2.70.9030.5", major is 2 and
  ''' minor is 70, so the result is True; "2.50.x" gives False and "3.0.x" gives True. A version
  ''' with no dot, or any exception while parsing, gives False.
  ''' </summary>
  Public Shared Function isValidMDACInstalled() As Boolean
    Try
      Dim strVersion As String = MDACVersion()
      'ex: strVersion = "2.70.9030.5"
      If InStr(strVersion, ".") > 0 Then
        Dim majorVersionNo As Integer
        Dim minorVersionNo As Integer
        Dim strVer() As String
        strVer = Split(strVersion, ".")
        majorVersionNo = CInt(strVer(0)) '2
        minorVersionNo = CInt(strVer(1)) '70

        If majorVersionNo > 2 Then
          Return True
        ElseIf majorVersionNo = 2 Then
          If minorVersionNo >= 60 Then
            Return True
          Else
            Return False
          End If
        Else
          Return False
        End If

      Else
        Return False
      End If
    Catch ex As Exception
      Debugger.errorOut("LinkedData:isValidMDACInstalled()", _
       False, True)
      Return False
    End Try
  End Function

  ''' <summary>
  ''' A Nothing connection means sqlSelection is the path of an XML file. Otherwise the work runs in
  ''' two stages, each with its own retry loop: opening the connection, then filling a fresh table.
  ''' Abort at either stage jumps to linkFailed.
  ''' </summary>
  Private Sub linkData(ByVal sqlSelection As String, ByRef myConnection As genericConnection, ByVal [embed] As Boolean)

    While True
      Try
        If myConnection Is Nothing Then ' this is the embedded case -- the name of the file is sent instead of the sqlSelection
          If dataSetForEmeddedData.Tables.Count > 0 Then 'just in case we are re-linking already tabled data
            dataSetForEmeddedData.Tables.RemoveAt(dataSetForEmeddedData.Tables.Count - 1)
          End If
          ' ReadXml adds the file's tables to the set, so the table removed just above keeps
          ' re-linking from piling up old copies.
          dataSetForEmeddedData.ReadXml(sqlSelection)
          linkedDataTable = dataSetForEmeddedData.Tables(dataSetForEmeddedData.Tables.Count - 1)
          If [embed] Then mExternalDataFileSpec = "Embedded"
          Exit Sub
        End If
        ' Leaving this loop only after a successful Open means the fill loop below always has an
        ' open connection.
        myConnection.Open()
        Exit While
      Catch e As Exception
        Dim buttons As MsgBoxStyle
        If GUIMode Then
          buttons = vbOKOnly + MsgBoxStyle.Critical
        Else
          buttons = vbAbortRetryIgnore
        End If
        Select Case MsgBox("#1057:Unable to connect to external datasource:" & vbCr & e.Message, buttons, "Error")
          ' Giving up at the connect stage keeps the current type and settings, unlike a failure
          ' at the fill stage.
          Case MsgBoxResult.Ok, MsgBoxResult.Ignore
            If Not (myConnection Is Nothing) Then
              myConnection.Close()
            End If
            If Not (linkedDataTable Is Nothing) Then linkedDataTable.Dispose()
            Exit Sub
          Case MsgBoxResult.Abort : GoTo linkFailed
          Case MsgBoxResult.Retry : Continue While
          Case Else : Exit While
        End Select

      End Try
    End While

    ' Each pass, including a Retry, fills a brand new DataTable, so rows from a failed attempt
    ' never mix with the new ones.
    While True
      Try
        Dim dataAdapter As New genericDataAdapter(sqlSelection, myConnection)
        mUpdating = True
        If linkedDataTable Is Nothing Then
          linkedDataTable = New System.Data.DataTable
        Else
          linkedDataTable.Dispose()
          linkedDataTable = New System.Data.DataTable
        End If
        dataAdapter.Fill(linkedDataTable)
        mUpdating = False
        Exit While
      Catch e As Exception
        ' The fill has ended, whatever the user picks below.
        mUpdating = False
        Dim buttons As MsgBoxStyle
        If GUIMode Then
          buttons = vbOKOnly + MsgBoxStyle.Critical
        Else
          buttons = vbAbortRetryIgnore
        End If
        Select Case MsgBox("#1057:Unable to link from external datasource:" & e.Message, buttons, "Error")
          Case MsgBoxResult.Ok, MsgBoxResult.Ignore
            If Not (myConnection Is Nothing) Then
              myConnection.Close()
            End If
            ' Giving up at the fill stage drops the link entirely, and unLinkExternalData also
            ' broadcasts the change.
            unLinkExternalData()
            Exit Sub
          Case MsgBoxResult.Abort : GoTo linkFailed
          Case MsgBoxResult.Retry : Continue While
          Case Else : Exit While
        End Select
      End Try
    End While
    myConnection.Close()

    ' Embedding swaps the filled table in for the last stored table and turns the type into
    ' Embedded. linkExternalData then sets the file spec to "Embedded", which makes
    ' isEmbeddedInDocument true.
    If [embed] Then
      mExternalDataType = ExternalDataTypes.Embedded
      If dataSetForEmeddedData.Tables.Count > 0 Then
        dataSetForEmeddedData.Tables.RemoveAt(dataSetForEmeddedData.Tables.Count - 1)
      End If
      dataSetForEmeddedData.Tables.Add(linkedDataTable)
    End If

    broadcastChanges()
    Exit Sub

' Reached only through Abort. Cancel sets the form-close flag, Yes calls linkExternalData(False)
' again with the unchanged settings, and No reports that nothing is attached; both Cancel and No
' broadcast so that listeners refresh.
linkFailed:
    If Not (myConnection Is Nothing) Then
      myConnection.Close()
    End If
    If Not (linkedDataTable Is Nothing) Then linkedDataTable.Dispose()
    Select Case MsgBox("#1057:Do you want to link another datasource?", MsgBoxStyle.YesNoCancel, "Confirmation")
      Case MsgBoxResult.Cancel
        ErrorLinkingExternalData_UserCanceledRequest_FormClose = True
        broadcastChanges()
      Case MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore
      Case MsgBoxResult.Yes
        linkExternalData(False)
      Case MsgBoxResult.No
        MsgBox("#1057:The object is not attached to any datasource.", MsgBoxStyle.Information, "Infomation.")
        broadcastChanges()
    End Select

  End Sub

  ''' <summary>
  ''' Starts an empty three-column embedded table whose columns take ADO.NET's default names Column1
  ''' to Column3. The call does nothing if the type is already Embedded, so existing rows are kept.
  ''' </summary>
  Public Sub makeInternalDataTable()
    If mExternalDataType <> ExternalDataTypes.Embedded Then
      linkedDataTable = New DataTable("row")
      linkedDataTable.Columns.Add()
      linkedDataTable.Columns.Add()
      linkedDataTable.Columns.Add()
      mExternalDataType = ExternalDataTypes.Embedded
      If dataSetForEmeddedData.Tables.Count > 0 Then
        dataSetForEmeddedData.Tables.Clear()
      End If
      dataSetForEmeddedData.Tables.Add(linkedDataTable)
    End If
  End Sub

  ''' <summary>
  ''' The isAdmin parameter is not used; the prompt appears only when isValidMDACInstalled fails.
  ''' </summary>
  Public Shared Sub MDAC_Validation_And_Install(ByVal isAdmin As Boolean)
    If Not isValidMDACInstalled() Then
      If MsgBox("#1057:The application requires MDAC 2.6 or later,would you like to download and install MDAC?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
        Browser.Open("http://www.labelsoftware.example/download.htm", "to access MDAC Redirector to Microsoft's Download page.")
      End If
    End If
  End Sub

  ''' <summary>
  ''' Returns the FullInstallVer registry value, or "Not Installed" if reading the key throws. When
  ''' the key is absent the result stays Nothing, which isValidMDACInstalled treats as invalid.
  ''' </summary>
  Public Shared Function MDACVersion() As String
    Dim strVersion As String
    Try
      Dim rKey As RegistryKey
      ' Newer MDAC versions
      rKey = _
     Registry.LocalMachine.OpenSubKey("Software\\Microsoft\\DataAccess\\", False)
      If Not rKey Is Nothing Then
        ' With the key present but the value missing, the default 0 comes back and converts to
        ' "0", which has no dot and so counts as invalid.
        strVersion = rKey.GetValue _
         ("FullInstallVer", 0)
        rKey.Close()
      End If
    Catch ex As Exception
      strVersion = "Not Installed"
    End Try
    Return strVersion
  End Function

  Public ReadOnly Property ExternalDataFileSpec() As String
    Get
      Return mExternalDataFileSpec
    End Get
  End Property

  Public ReadOnly Property ExternalDataHasHeader() As Boolean
    Get
      Return mExternalDataHasHeader
    End Get
  End Property

  Public ReadOnly Property ExternalDataTableName() As String
    Get
      Return mExternalDataTableName
    End Get
  End Property

  Public ReadOnly Property ExternalDataType() As ExternalDataTypes
    Get
      Return mExternalDataType
    End Get
  End Property

  Public ReadOnly Property ExternalDataTypeName() As String
    Get
      Return Me.DataTypeNameFromType(Me.ExternalDataType)
    End Get
  End Property

  Public ReadOnly Property ExternalServerName() As String
    Get
      Return mExternalServerName
    End Get
  End Property
  Public ReadOnly Property ExternalLoginName() As String
    Get
      Return UserId
    End Get
  End Property
  Public ReadOnly Property ExternalLoginPass() As String
    Get
      Return Password
    End Get
  End Property

  Public ReadOnly Property ExternalLoginIntegrated() As String
    Get
      Return IsIntegrated
    End Get
  End Property

  ''' <summary>
  ''' Builds a display name from the file name, the table name and the ID. For a spec of
  ''' "D:\labels\stock.mdb" with table "Items" and ID 2, the result is "stock.mdb (Items) - 2". With
  ''' no linked table, the result is "Table - " followed by the ID.
  ''' </summary>
  Public ReadOnly Property FriendlyName() As String
    Get
      If linkedDataTable Is Nothing Then
        Return "Table - " & mtableID
      End If
      Dim strPath As String
      strPath = ExternalDataFileSpec
      If ExternalDataFileSpec <> "" Then
        Dim i As Integer
        ' Scans backwards for the last backslash and keeps only what follows it; a spec with no
        ' backslash is used whole.
        For i = Len(ExternalDataFileSpec) To 1 Step -1
          If Mid(ExternalDataFileSpec, i, 1) = "\" Then
            strPath = Right(ExternalDataFileSpec, Len(ExternalDataFileSpec) - i)
            Exit For
          End If
        Next
      End If

      ' The saved table name takes priority over the DataTable's own name; a server source has no
      ' file spec, so it falls through to the table-name cases.
      If strPath <> "" And (ExternalDataTableName <> "" Or linkedDataTable.TableName <> "") Then
        If ExternalDataTableName = "" Then
          Return strPath & " (" & linkedDataTable.TableName & ") - " & mtableID
        Else
          Return strPath & " (" & ExternalDataTableName & ") - " & mtableID
        End If
      End If
      If strPath <> "" Then
        Return strPath & " - " & mtableID
      End If
      If ExternalDataTableName = "" Then
        Return linkedDataTable.TableName & " -" & mtableID
      End If
      If linkedDataTable.TableName = "" Then
        Return ExternalDataTableName & " - " & mtableID
      End If
      Return "Table - " & mtableID
    End Get
  End Property

  Public ReadOnly Property LinkedDataID() As String
    Get
      Return mtableID
    End Get
  End Property

  Public ReadOnly Property NodeName() As String Implements Iserialization.NodeName
    Get
      Return mNodeName
    End Get
  End Property

  Public ReadOnly Property Units() As supportedUnits Implements Iserialization.Units
    Get
      Return supportedUnits.cm
    End Get
  End Property

  ''' <summary>
  ''' Reads the settings back and relinks; embedded rows are read from the node itself.
  ''' </summary>
  Public WriteOnly Property setSerializeNode() As System.Xml.XmlNode Implements Iserialization.setSerializeNode
    Set(ByVal Value As System.Xml.XmlNode)
      ' Every attribute listed here must be present, since ItemOf returns Nothing for a missing
      ' attribute and reading its Value then throws. The relink at the end runs in non-GUI mode,
      ' so errors offer Abort, Retry or Ignore.
      With Value.Attributes
        mtableID = .ItemOf("ID").Value
        mExternalDataType = CInt(.ItemOf("Type").Value)
        mExternalDataFileSpec = .ItemOf("FileSpec").Value
        mExternalServerName = .ItemOf("Server").Value
        mExternalDatabaseName = .ItemOf("Database").Value
        mExternalDataTableName = .ItemOf("Table").Value
        mExternalDataHasHeader = CBool(.ItemOf("HasHeader").Value)
        mExternalTabDelimited = CBool(.ItemOf("TabDelimited").Value)
        UserId = .ItemOf("User").Value
        Password = New SymmetricEncrypt().Decrypto(.ItemOf("Password").Value)
        IsIntegrated = CBool(.ItemOf("Integrated").Value)
      End With
      Dim rows As System.Xml.XmlNode = Value.SelectSingleNode("EmbeddedData")
      If Not rows Is Nothing Then
        dataSetForEmeddedData = New DataSet("Table")
        ' ReadSchema restores the column types written by getSerializeNode, and a new DataSet
        ' replaces any rows held before.
        dataSetForEmeddedData.ReadXml(New StringReader(rows.InnerText), XmlReadMode.ReadSchema)
      End If
      linkExternalData(False)
    End Set
  End Property

  ''' <summary>
  ''' Appends this link's node to parentNode; embedded rows go in with their schema.
  ''' </summary>
  Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
    ' The type is stored as its integer value, and the password goes through SymmetricEncrypt;
    ' appending an empty string turns a Nothing password into an empty one first. Embedded rows
    ' are written with their schema as the text of an EmbeddedData child, which setSerializeNode
    ' reads back.
    Dim node As System.Xml.XmlElement = parentNode.OwnerDocument.CreateElement(mNodeName)
    node.SetAttribute("ID", mtableID)
    node.SetAttribute("Type", CStr(CInt(mExternalDataType)))
    node.SetAttribute("FileSpec", mExternalDataFileSpec)
    node.SetAttribute("Server", mExternalServerName)
    node.SetAttribute("Database", mExternalDatabaseName)
    node.SetAttribute("Table", mExternalDataTableName)
    node.SetAttribute("HasHeader", CStr(mExternalDataHasHeader))
    node.SetAttribute("TabDelimited", CStr(mExternalTabDelimited))
    node.SetAttribute("User", UserId)
    node.SetAttribute("Password", New SymmetricEncrypt().Encrypto(Password & ""))
    node.SetAttribute("Integrated", CStr(IsIntegrated))
    If isEmbeddedInDocument() Then
      Dim sw As New StringWriter
      dataSetForEmeddedData.WriteXml(sw, XmlWriteMode.WriteSchema)
      node.AppendChild(parentNode.OwnerDocument.CreateElement("EmbeddedData")).InnerText = sw.ToString
    End If
    parentNode.AppendChild(node)
    Return node
  End Function

  Public ReadOnly Property numberofRows() As Integer
    Get
      If Me.linkedDataTable Is Nothing Then Return 1000
      Return Me.linkedDataTable.Rows.Count
    End Get
  End Property

  ''' <summary>
  ''' Picks the smallest ID, starting from the count plus one, that no existing link in the set
  ''' uses. With existing IDs "1" and "3", the count is 2, so the search starts at 3, which is
  ''' taken, and ends at "4".
  ''' </summary>
  Public WriteOnly Property setOwner() As LinkedDataSet
    Set(ByVal value As LinkedDataSet)
      mLinkedDataSet = value
      If value Is Nothing Then
        mtableID = "1"
      Else
        'Find out any unique data ID(oldData + 1)
        Dim largestIndex As Integer = value.AllLinkedData.Count + 1
        Dim i As Integer
        For i = 1 To value.AllLinkedData.Count
          If CType(value.AllLinkedData.Item(i), LinkedData).LinkedDataID = CStr(largestIndex) Then
            largestIndex += 1
            ' Setting i to 0 restarts the scan from the first link after each bump, because a
            ' candidate that was passed earlier could still collide with a later one.
            i = 0
          End If
        Next
        mtableID = CStr(largestIndex)
      End If
    End Set
  End Property

  Public ReadOnly Property updating() As Boolean
    Get
      Return mUpdating
    End Get
  End Property

#End Region

  ''' <summary>
  ''' Wraps either an OLE DB or an ODBC connection behind one interface; isOLE, fixed by the chosen
  ''' constructor, decides which field each call uses.
  ''' </summary>
  Public class genericConnection
    Public odbcConn As OdbcConnection
    Public oleConn As OleDbConnection
    Public isOLE As Boolean = False
    Public Sub New(ByVal myConn As OdbcConnection)
      'create me as an odbc connection
      odbcConn = myConn
    End Sub

    Public Sub New(ByVal myConn As OleDbConnection)
      'create me as an ole connection
      isOLE = True
      oleConn = myConn
    End Sub
    Public sub Close()
      if isOLE then
        oleConn.Close
      else
        ODBCConn.Close
      end if
    end sub
    ''' <summary>
    ''' The four OLE DB restrictions are catalog, schema, table name and table type; only the type
    ''' is set, so every user table is listed. ODBC connections show a message and return Nothing,
    ''' which callers must handle.
    ''' </summary>
    Public Function GetDBSchemaTable() As DataTable
      if isOLE then
        dim restrict() as Object
        restrict = New Object(3) {}
        restrict(0) = Nothing
        restrict(1) = Nothing
        restrict(2) = Nothing
        restrict(3) = "Table"
        return oleConn.GetOleDbSchemaTable(Oledb.OleDbSchemaGuid.Tables, restrict)
      else
        MsgBox("1057:This ODBC connection does not support schma",,"Error")
        Return Nothing
      end if
    end function
    Public Sub Open()
      if isOLE then
        oleConn.Open
      else
        ODBCConn.Open
      end if
    end sub
  End Class
  ''' <summary>
  ''' Builds the adapter that matches the connection's kind; Fill returns the number of rows added.
  ''' </summary>
  Public Class genericDataAdapter
    Private isOLE As Boolean
    Private odbcDa As OdbcDataAdapter
    Private oleDa As OledbDataAdapter
    Public Sub New(ByVal sqlSelection As String, ByRef myconn As genericConnection)
      'create a corresponding Data adapter from the Connection
      isOLE = myconn.isOLE
      If isOLE Then
        oleda = New OleDbDataAdapter(sqlSelection, myconn.oleConn)
      Else
        odbcda = New OdbcDataAdapter(sqlSelection, myconn.odbcConn)
      End If
    End Sub
    Public Function Fill(ByRef dt As Datatable) As Integer
      If isOLE then
        Return oleDa.Fill(dt)
      Else
        Return odbcDa.Fill(dt)
      End If
    End Function
  End Class

#Region "Linking"
  Private mExternalDatabaseName As String
  ''' <summary>
  ''' Set from the dialog's embed choice and never serialized; once embedding succeeds, the Embedded
  ''' type and "Embedded" file spec are what persist.
  ''' </summary>
  Private mEmbedData As Boolean

  ''' <summary>
  ''' The settings of the link dialog. The source is the file, or for SQL Server, Oracle and ODBC
  ''' DSN the server or DSN name.
  ''' </summary>
  Public Sub setLinkSettings(ByVal type As ExternalDataTypes, ByVal source As String, ByVal databaseName As String, ByVal tableName As String, ByVal hasHeader As Boolean, ByVal tabDelimited As Boolean, ByVal user As String, ByVal pass As String, ByVal integrated As Boolean, ByVal embed As Boolean)
    ' Server types keep the source as the server or DSN name and clear the file spec, and the
    ' other types do the reverse, so only one of the two is ever set. Nothing links until
    ' linkExternalData runs.
    If isServerType(type) Then
      mExternalServerName = source
      mExternalDataFileSpec = ""
    Else
      mExternalServerName = ""
      mExternalDataFileSpec = source
    End If
    mExternalDataType = type
    mExternalDatabaseName = databaseName
    mExternalDataTableName = tableName
    mExternalDataHasHeader = hasHeader
    mExternalTabDelimited = tabDelimited
    UserId = user
    Password = pass
    IsIntegrated = integrated
    mEmbedData = embed
  End Sub

  Public ReadOnly Property ExternalDatabaseName() As String
    Get
      Return mExternalDatabaseName
    End Get
  End Property

  Public ReadOnly Property ExternalTabDelimited() As Boolean
    Get
      Return mExternalTabDelimited
    End Get
  End Property

  ''' <summary>
  ''' An ODBC File DSN names a file, so it is not in this list and uses the file spec instead.
  ''' </summary>
  Public Shared Function isServerType(ByVal type As ExternalDataTypes) As Boolean
    Return type = ExternalDataTypes.SQLServer Or type = ExternalDataTypes.Oracle Or type = ExternalDataTypes.ODBC_DSN
  End Function

  ''' <summary>
  ''' Rows are written into the document only when all three conditions hold; an Embedded type that
  ''' still points at an XML file writes settings only.
  ''' </summary>
  Private Function isEmbeddedInDocument() As Boolean
    Return mExternalDataType = ExternalDataTypes.Embedded And mExternalDataFileSpec = "Embedded" And dataSetForEmeddedData.Tables.Count > 0
  End Function

  ''' <summary>
  ''' The connection for the OLE DB and ODBC types; the values go in through the connection
  ''' string builders.
  ''' </summary>
  Public Shared Function makeConnection(ByVal type As ExternalDataTypes, ByVal source As String, ByVal databaseName As String, ByVal user As String, ByVal pass As String, ByVal integrated As Boolean, ByVal hasHeader As Boolean) As genericConnection
    If type = ExternalDataTypes.ODBC_DSN Or type = ExternalDataTypes.ODBC_FileDSN Then
      Dim odbcBuilder As New OdbcConnectionStringBuilder
      ' User and password are added only when a user name is given, so a blank user leaves any
      ' credentials to the DSN itself.
      If type = ExternalDataTypes.ODBC_DSN Then odbcBuilder("DSN") = source Else odbcBuilder("FILEDSN") = source
      If user <> "" Then
        odbcBuilder("UID") = user
        odbcBuilder("PWD") = pass
      End If
      Return New genericConnection(New OdbcConnection(odbcBuilder.ConnectionString))
    End If
    Dim oleBuilder As New OleDbConnectionStringBuilder
    oleBuilder.DataSource = source
    Select Case type
      Case ExternalDataTypes.Access : oleBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
      Case ExternalDataTypes.Excel
        oleBuilder.Provider = "Microsoft.Jet.OLEDB.4.0"
        ' With a header row, the result is "Excel 8.0;HDR=Yes", which tells the Jet provider to
        ' use the first row as column names.
        oleBuilder("Extended Properties") = "Excel 8.0;HDR=" & IIf(hasHeader, "Yes", "No")
      Case ExternalDataTypes.SQLServer
        oleBuilder.Provider = "SQLOLEDB"
        oleBuilder("Initial Catalog") = databaseName
      Case ExternalDataTypes.Oracle : oleBuilder.Provider = "MSDAORA"
    End Select
    ' Integrated security wins over a user name, so the password is ignored whenever integrated is
    ' set.
    If integrated Then
      oleBuilder("Integrated Security") = "SSPI"
    ElseIf user <> "" Then
      oleBuilder("User ID") = user
      oleBuilder("Password") = pass
    End If
    Return New genericConnection(New OleDbConnection(oleBuilder.ConnectionString))
  End Function

  ''' <summary>
  ''' Links the table the settings name. GUIMode is True when the link dialog asks.
  ''' </summary>
  Public Sub linkExternalData(ByVal GUIMode As Boolean)
    ' Each call reruns the full link with the current settings; None returns at once without
    ' broadcasting.
    Me.GUIMode = GUIMode
    ErrorLinkingExternalData_UserCanceledRequest_FormClose = False
    Select Case mExternalDataType
      Case ExternalDataTypes.None
        Exit Sub
      Case ExternalDataTypes.Embedded
        ' An "Embedded" spec reuses the rows already held in memory or restored by
        ' setSerializeNode; any other spec is an XML file path read by linkData.
        If mExternalDataFileSpec = "Embedded" Then
          If dataSetForEmeddedData.Tables.Count > 0 Then linkedDataTable = dataSetForEmeddedData.Tables(dataSetForEmeddedData.Tables.Count - 1)
        Else
          linkData(mExternalDataFileSpec, Nothing, mEmbedData)
        End If
        broadcastChanges()
      Case ExternalDataTypes.CSV, ExternalDataTypes.Text
        linkTextFile()
      Case Else
        Dim myConnection As genericConnection
        Dim quote() As String = {"[", "]"}
        ' Access, Excel and SQL Server quote with brackets, while Oracle and ODBC use double
        ' quotes. A closing quote inside the name is doubled, so a table "a]b" becomes SELECT *
        ' FROM [a]]b].
        If mExternalDataType = ExternalDataTypes.Oracle Or mExternalDataType = ExternalDataTypes.ODBC_DSN Or mExternalDataType = ExternalDataTypes.ODBC_FileDSN Then quote = New String() {"""", """"}
        Try
          myConnection = makeConnection(mExternalDataType, IIf(isServerType(mExternalDataType), mExternalServerName, mExternalDataFileSpec), mExternalDatabaseName, UserId, Password, IsIntegrated, mExternalDataHasHeader)
        Catch e As Exception
          MsgBox("#1057:Unable to connect to external datasource:" & vbCr & e.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
          Exit Sub
        End Try
        ' The table name cannot be a parameter, so it goes in as a quoted identifier.
        linkData("SELECT * FROM " & quote(0) & Replace(mExternalDataTableName & "", quote(1), quote(1) & quote(1)) & quote(1), myConnection, mEmbedData)
        ' The spec is set only after a successful embed, because only then has linkData changed
        ' the type to Embedded.
        If mEmbedData And mExternalDataType = ExternalDataTypes.Embedded Then mExternalDataFileSpec = "Embedded"
    End Select
  End Sub

  ''' <summary>
  ''' CSV is comma separated; Text is tab separated when TabDelimited is set. Without a header row
  ''' the columns keep the ADO.NET default names Column1, Column2...
  ''' </summary>
  Private Sub linkTextFile()
    ' A fresh table is filled here and assigned only at the end, so a read error leaves the
    ' previous link and rows untouched and skips the broadcast.
    Dim table As New DataTable(Path.GetFileNameWithoutExtension(mExternalDataFileSpec & ""))
    Try
      Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(mExternalDataFileSpec)
        parser.TextFieldType = FileIO.FieldType.Delimited
        ' Tab is used only for Text with TabDelimited set; CSV, and Text without it, split on
        ' commas.
        parser.SetDelimiters(IIf(mExternalDataType = ExternalDataTypes.Text And mExternalTabDelimited, vbTab, ","))
        Dim firstLine As Boolean = True
        While Not parser.EndOfData
          Dim fields() As String = parser.ReadFields()
          ' Header fields become column names; a duplicate name makes Columns.Add throw, which
          ' ends the whole read with the error message.
          If firstLine And mExternalDataHasHeader Then
            For Each f As String In fields
              table.Columns.Add(f)
            Next
          Else
            ' Columns are added whenever a row has more fields than the table, so the widest row
            ' sets the width; shorter rows fill only the leading columns.
            While table.Columns.Count < fields.Length
              table.Columns.Add()
            End While
            table.Rows.Add(fields)
          End If
          firstLine = False
        End While
      End Using
    Catch e As Exception
      ' The message mentions connecting even for a file read, and the method returns without
      ' touching linkedDataTable.
      MsgBox("#1057:Unable to connect to external datasource:" & vbCr & e.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
      Exit Sub
    End Try
    linkedDataTable = table
    ' Embedding turns a text link into an in-document table, so later relinks read rows from the
    ' document rather than the file.
    If mEmbedData Then
      mExternalDataType = ExternalDataTypes.Embedded
      mExternalDataFileSpec = "Embedded"
      dataSetForEmeddedData.Tables.Clear()
      dataSetForEmeddedData.Tables.Add(linkedDataTable)
    End If
    broadcastChanges()
  End Sub

  ''' <summary>
  ''' Drops the linked table and its settings; the items linked to it fall back to their constants.
  ''' </summary>
  Public Sub unLinkExternalData()
    ' The database name and login settings stay in place; only the table, the embedded rows, the
    ' type, the file spec, the server and the table name are cleared.
    If Not (linkedDataTable Is Nothing) Then linkedDataTable.Dispose()
    linkedDataTable = Nothing
    ' Clearing the embedded set makes isEmbeddedInDocument false, so a later save writes no rows.
    dataSetForEmeddedData.Tables.Clear()
    mExternalDataType = ExternalDataTypes.None
    mExternalDataFileSpec = ""
    mExternalServerName = ""
    mExternalDataTableName = ""
    broadcastChanges()
  End Sub
#End Region

End Class
