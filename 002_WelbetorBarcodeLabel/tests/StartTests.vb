''' <summary>
''' Checks start-up behaviour on the machine the tests run on: the licence state and the About box,
''' the file-type registry entry, error reporting, unit conversion and the debug log. The
''' error-report and debug-log tests change shared settings (the tracker address and the log
''' threshold) and set them back afterwards.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartsAsATrialWhoseAboutBoxSaysSo()
        Assert.False(AppLicencing.chkLicensed())
        Using about As New frmAbout
            about.Show()
            Assert.Contains("(Trial version)", about.lbLicensedUser.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The Open command quotes the document's path, which may hold spaces.
    ''' </summary>
    <Fact>
    Public Sub FileTypeRegistrationQuotesTheOpenedDocument()
        WelbetorApp.verifyFileTypeRegistration()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell\\Open\\command")
            Assert.EndsWith(" ""%1""", CStr(key.GetValue("")))
        End Using
    End Sub

    ''' <summary>
    ''' An error report reaches the bug tracker (here a listener on this machine) once the e-mail
    ''' box, closed as it shows, is answered.
    ''' </summary>
    <Fact>
    Public Sub AnErrorReportIsPostedToTheBugTracker()
        ' Binding to port 0 lets the system pick a free port. The listener is stopped at once so
        ' the HttpListener can take that port.
        Dim port As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        port.Start()
        Dim address As String = "http://localhost:" & CType(port.LocalEndpoint, Net.IPEndPoint).Port & "/bugTracker/"
        port.Stop()
        Dim tracker As New Net.HttpListener
        tracker.Prefixes.Add(address)
        tracker.Start()
        Dim method As String = Nothing
        ' The callback handles the one request the report makes and records its Method query
        ' value, which should be the source name passed to errorOut.
        tracker.BeginGetContext(Sub(r)
                                    Dim c As Net.HttpListenerContext = tracker.EndGetContext(r)
                                    method = c.Request.QueryString("Method")
                                    c.Response.Close()
                                End Sub, Nothing)
        Dim before As String = Debugger.bugTrackerLocation
        Debugger.bugTrackerLocation = address
        ' The closer is queued before errorOut so the timer can close the "Error" form while that
        ' form is showing.
        StockTests.whenShown(Of Form)(Sub(f) f.Close(), "Error")
        Try
            Throw New InvalidOperationException("no stock")
        Catch ex As InvalidOperationException
            Debugger.errorOut("StartTests", False, True)
        End Try
        Debugger.bugTrackerLocation = before
        tracker.Stop()
        Assert.Equal("StartTests", method)
    End Sub

    <Fact>
    Public Sub UnitConverterTurnsCmInchAndDisplayIntoPoints()
        ' 2.54 cm is one inch, or 72 points, and 72 points is 100 display units. The last argument
        ' is the number of decimal places compared.
        Assert.Equal(72.0F, RulerConverter.UnitsToPoints(2.54F, supportedUnits.cm), 3)
        Assert.Equal(72.0F, RulerConverter.UnitsToPoints(1.0F, supportedUnits.inch), 3)
        Assert.Equal(100.0F, RulerConverter.PointsToUnits(72.0F, supportedUnits.display), 3)
    End Sub
    <Fact>
    Public Sub DebugLogKeepsOnlyTheLevelsOfTheThreshold()
        ' The threshold is a flag mask that leaves out Rotating, so only the traced line should
        ' reach the log.
        Debugger.debugThreshHold = Debugger.DebugLevels.Errors Or Debugger.DebugLevels.Trace
        Debugger.debugOut("rotating", Debugger.DebugLevels.Rotating)
        Debugger.traceOut("traced")
        Debugger.debugThreshHold = 0
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\WelbetorBarcodeLabel debug.log"
        ' ReadWrite sharing lets the file be read even while the logger still has it open for
        ' writing.
        Using r As New IO.StreamReader(New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            Dim log As String = r.ReadToEnd()
            Assert.Contains("8192-traced", log)
            Assert.DoesNotContain("rotating", log)
        End Using
    End Sub
End Class
