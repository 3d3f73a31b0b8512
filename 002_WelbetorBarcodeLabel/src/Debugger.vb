' Writes debug and error logs to the desktop, and can report an error with a screenshot to a web
' endpoint. debugOut writes a message only when its level's bits are all set in debugThreshHold,
' and traceOut feeds it at Trace level. errorOut reads the pending VB Err state, appends a report
' from produceErrorMessage to the error log through writeErrorOut, then mirrors the message to the
' debug log. Unless silent, it captures the screen with ScreenCapture, optionally saves the image,
' and posts the report and image. Failures during reporting are collected and sent along instead
' of stopping the report.
Imports System.Drawing.Imaging
Imports System.Reflection

Partial Public Class Debugger

#Region "Public and Private CONSTANTS/modGlobal Variables(Properties)"

    ''' <summary>
    ''' Switches read by errorOut: with these values the screenshot is uploaded but never saved to
    ''' the desktop.
    ''' </summary>
    Public Const SAVESCREENSHOTWITHERROR As Boolean = False
    Public Const SENDSCREENSHOTWITHERROR As Boolean = True

    ''' <summary>
    ''' Each value is a single bit, so levels combine by adding them. debugThreshHold is such a sum.
    ''' </summary>
    Public Enum DebugLevels
        None = 0
        [Errors] = 1
        ComponentCreationDeletion = 2
        MouseEvents = 4
        Rotating = 8
        CopyPaste = 16
        OtherMajorAction = 32
        Unused1 = 64
        ValidateSettings_Paint_DrawSelf = 128
        StretchGrabRelease = 256
        OtherMinorActions = 512
        Unused2 = 1024
        MoveSelected = 2048
        OtherHelpers = 4096
        Trace = 8192
    End Enum

    ''' <summary>
    ''' Base address for error reports; errorOut adds every detail as an escaped query parameter.
    ''' </summary>
    Public Shared bugTrackerLocation As String = "http://www.Welbetor.example/LabelSoftware/bugTracker.aspx"
    ''' <summary>
    ''' Opened on the first message that passes the threshold and kept open for the rest of the
    ''' process.
    ''' </summary>
    Private Shared debugFile As System.IO.StreamWriter
    ''' <summary>
    ''' Bit mask of enabled DebugLevels. At the default 0, only messages logged at level None pass
    ''' the test in debugOut.
    ''' </summary>
    Public Shared debugThreshHold As Integer = 0
    ''' <summary>
    ''' Set once on the first reported error and reused to name the screenshot file.
    ''' </summary>
    Private Shared firstErrorTime As String

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' A message passes only if every bit of its level is also in the threshold. With threshold
    ''' 8193, Trace (8192) gives 8192 And 8193 = 8192 and is written. MouseEvents (4) gives 0 and is
    ''' dropped.
    ''' </summary>
    Public Shared Sub debugOut(ByVal mesg As String, ByVal level As DebugLevels)
        If Not (level = (level And debugThreshHold)) Then Exit Sub
        If debugFile Is Nothing Then
            ' The desktop folder may not exist yet (a new account, or a desktop without one).
            IO.Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
            ' CreateText replaces any log left by an earlier run, so each run's log starts empty.
            debugFile = IO.File.CreateText(System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\" + Application.ProductName + " debug.log")
            ' Each line reaches the file at once, so the log is complete even when the program ends abruptly.
            debugFile.AutoFlush = True
        End If
        ' CStr of the enum gives its number, so a trace line reads "8192-message".
        debugFile.WriteLine(CStr(level) + "-" + mesg)
    End Sub

    ''' <summary>
    ''' Help text listing the level values and example /D masks, with lines separated by carriage
    ''' returns only.
    ''' </summary>
    Public Shared Function DebugUsage() As String
        Dim sRet As String = "DebugTypes:"
        sRet = sRet + Chr(13) + "        None = 0"
        sRet = sRet + Chr(13) + "        Errors = 1"
        sRet = sRet + Chr(13) + "        ComponentCreationDeletion = 2"
        sRet = sRet + Chr(13) + "        MouseEvents = 4"
        sRet = sRet + Chr(13) + "        Rotating = 8"
        sRet = sRet + Chr(13) + "        CopyPaste = 16"
        sRet = sRet + Chr(13) + "        OtherMajorAction = 32"
        sRet = sRet + Chr(13) + "        Unused1 = 64"
        sRet = sRet + Chr(13) + "        ValidateSettings_Paint_DrawSelf = 128"
        sRet = sRet + Chr(13) + "        StretchGrabRelease = 256"
        sRet = sRet + Chr(13) + "        OtherMinorActions = 512"
        sRet = sRet + Chr(13) + "        Unused2 = 1024"
        sRet = sRet + Chr(13) + "        MoveSelected = 2048"
        sRet = sRet + Chr(13) + "        OtherHelpers = 4096"
        sRet = sRet + Chr(13) + "        Trace = 8192"
        sRet = sRet + Chr(13) + "ex /D=8193 [reports Errors(1) and Trace(8192)] "
        sRet = sRet + Chr(13) + "ex /D=16382 [reports everything]"
        Return sRet
    End Function

    Public Shared Sub errorOut(ByVal headerMesg As String, Optional ByVal silent As Boolean = False, Optional ByVal DisplaySendOption As Boolean = True)
        Dim bPreviouslyWroteToFile As Boolean
        Try
            ' With no pending error in Err there is nothing to report, so the call does nothing.
            If Err.GetException Is Nothing Then
                Exit Sub
            End If

            Dim sErrHandlingMessage As String = ""
            ' All Err details are read here because Err.Clear below erases them.
            Dim sStackTrace As String = Err.GetException.StackTrace.ToString()
            Dim message As String = Err.GetException.Message

            Dim src As String = Err.Source
            Dim eNumber As String = CStr(Err.Number)
            Dim report As String = produceErrorMessage(Err.GetException, eNumber, headerMesg)
            Err.Clear()
            ' A Nothing string compares equal to "", so this runs on the first error only. Slashes
            ' and colons are replaced because Windows file names cannot contain them.
            If firstErrorTime = "" Then
                firstErrorTime = Replace(Now.ToString(), "/", "-")
                firstErrorTime = Replace(firstErrorTime, ":", ".")
            End If
            ' Remembered so the outer catch knows whether it can still fall back to the log file
            ' instead of a message box.
            bPreviouslyWroteToFile = writeErrorOut(report)
            debugOut(message, DebugLevels.[Errors])
            ' Silent errors are logged only: no screenshot, prompt or upload.
            If silent Then Exit Sub

            Dim ident As String
            Dim bViaWebService As Boolean = SENDSCREENSHOTWITHERROR
            Try
                ' DoEvents processes pending window messages before the screen is captured. A
                ' failure here is recorded and reporting continues.
                Application.DoEvents()
            Catch ex As Exception
                sErrHandlingMessage = sErrHandlingMessage + Chr(13) + Chr(10) + produceErrorMessage(ex, "none", "Debugger:errorOut(displaying Error Message)")
                writeErrorOut(produceErrorMessage(ex, "none", "Debugger:errorOut(displaying Error Message)"))
            End Try

            ' Without the send option, the error stays in the logs and nothing is captured or
            ' sent.
            If Not DisplaySendOption Then Exit Sub
            ' Holds the JPEG that both the desktop save and the upload read from.
            Dim screenShot As New System.IO.MemoryStream
            Dim bCaptureSuccess As Boolean = True
            Dim bSaveScreenshot As Boolean = SAVESCREENSHOTWITHERROR
            Try
                ' The Using block disposes the captured image once it has been encoded into the
                ' memory stream.
                Using screen As System.Drawing.Image = ScreenCapture.CaptureScreen
                    screen.Save(screenShot, ImageFormat.Jpeg)
                End Using
            Catch ex As Exception
                ' Without an image there is nothing to save, and the upload switches to the plain
                ' request below.
                bSaveScreenshot = False
                bCaptureSuccess = False
                sErrHandlingMessage = sErrHandlingMessage + Chr(13) + Chr(10) + produceErrorMessage(ex, "none", "Debugger:errorOut(capturing screenshot)")
                writeErrorOut(produceErrorMessage(ex, "none", "Debugger:errorOut(capturing screenshot)"))
            End Try
            Try

                If bSaveScreenshot Then
                    ' CreateNew fails if the file exists. Because the name uses firstErrorTime, a
                    ' second save in the same run throws, and the catch records it.
                    Dim imgFile As New System.IO.FileStream(System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop) + "\" + Application.ProductName + "error(" + firstErrorTime + ").jpg", IO.FileMode.CreateNew)
                    ' GetBuffer can return more bytes than were written, so Length limits the copy
                    ' to the JPEG data.
                    imgFile.Write(screenShot.GetBuffer, 0, CInt(screenShot.Length))
                    imgFile.Close()
                End If

            Catch ex As Exception
                sErrHandlingMessage = sErrHandlingMessage + Chr(13) + Chr(10) + produceErrorMessage(ex, "none", "Debugger:errorOut(saving screenshot)")
                writeErrorOut(produceErrorMessage(ex, "none", "Debugger:errorOut(saving screenshot)"))
            End Try

            Try

                If Not bViaWebService Then Exit Sub
                ' InputBox returns an empty string on Cancel, so the report is still sent with an
                ' empty address.
                ident = InputBox("Please input email address, so that we can contact you.", "Error")
                Dim typeFileVer As AssemblyFileVersionAttribute
                ' If the assembly has no file-version attribute, reading Version throws and the
                ' send ends through this block's catch.
                typeFileVer = CType(Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyFileVersionAttribute)), AssemblyFileVersionAttribute)

                ' The report details travel in the query string, each value escaped, and the body
                ' carries only the screenshot. Line feeds in the stack trace are turned into
                ' carriage returns.
                Dim url As String = bugTrackerLocation + _
                "?ApplicationName=" + Uri.EscapeDataString(Application.ProductName) + _
                "&ApplicationVersion=" + Uri.EscapeDataString(Application.ProductVersion + _
                " (" + typeFileVer.Version + ")") + _
                "&OperatingSystem=" + Uri.EscapeDataString(System.Environment.OSVersion.ToString) + _
                "&dotNetFramework=" + Uri.EscapeDataString(System.Environment.Version.ToString) + _
                "&Source=" + Uri.EscapeDataString(src) + _
                "&ErrorNumber=" + Uri.EscapeDataString(eNumber) + _
                "&ErrorDescription=" + Uri.EscapeDataString(message) + _
                "&Method=" + Uri.EscapeDataString(headerMesg) + _
                "&StaceTrace=" + Uri.EscapeDataString(Replace(sStackTrace, Chr(10), Chr(13))) + _
                "&ErrorsDuringReporing=" + Uri.EscapeDataString(sErrHandlingMessage) + _
                "&EmailAddress=" + Uri.EscapeDataString(ident)

                ' When capture failed, the report is sent as a POST with an empty body, carried by
                ' the query string alone.
                If Not bCaptureSuccess Then
                    Dim plainRequest As System.Net.WebRequest
                    plainRequest = System.Net.WebRequest.Create(url)
                    plainRequest.Method = "POST"
                    ' Closing the request stream without writing anything sends a zero-length
                    ' body.
                    plainRequest.GetRequestStream.Close()
                    ' The report is sent and answered only once the response is read.
                    plainRequest.GetResponse.Close()
                    Exit Sub
                End If

                Dim request As System.Net.WebRequest
                request = System.Net.WebRequest.Create(url)
                ' 300000 milliseconds gives the upload five minutes.
                request.Timeout = 300000
                ' A GUID without dashes gives a 32-character boundary that the JPEG bytes are
                ' unlikely to contain.
                Dim boundary As String = Guid.NewGuid.ToString.Replace("-", "")
                request.ContentType = "multipart/form-data; boundary=" + boundary

                request.Method = "POST"
                Dim stream As New IO.MemoryStream

                Dim writer As New IO.StreamWriter(stream)
                writer.Write("--" + boundary + Chr(13) + Chr(10))
                writer.Write("Content-Disposition: form-data; name=""upload""; filename=""screenshot.jpg""" & Chr(13) & Chr(10))
                writer.Write("Content-Type: image/jpeg " & Chr(13) & Chr(10) & Chr(13) & Chr(10))
                ' The writer buffers text, so it must be flushed before the raw image bytes go
                ' straight into the stream, or the part header would land after them.
                writer.Flush()

                stream.Write(screenShot.GetBuffer, 0, CInt(screenShot.Length))

                ' The CRLF ends the image part and the closing "--boundary--" ends the multipart
                ' body. The final flush pushes both into the stream before its length is taken.
                writer.Write(Chr(13) & Chr(10))
                writer.Write("--" + boundary + "--" + Chr(13) + Chr(10))
                writer.Flush()
                ' ContentLength has to be set before GetRequestStream; the whole body was built in
                ' memory so its length is known.
                request.ContentLength = stream.Length
                Dim requestStream As System.IO.Stream = request.GetRequestStream()
                stream.WriteTo(requestStream)
                stream.Close()
                requestStream.Close()
                request.GetResponse.Close()

            Catch ex As Exception
                sErrHandlingMessage = sErrHandlingMessage + Chr(13) + Chr(10) + produceErrorMessage(ex, "none", "Debugger:errorOut(sending report)")
                writeErrorOut(produceErrorMessage(ex, "none", "Debugger:errorOut(sending report)"))
            End Try

        Catch ex As Exception
            ' When the log file worked earlier, a failure in error handling goes there quietly;
            ' otherwise the user sees it in a message box.
            If bPreviouslyWroteToFile Then
                writeErrorOut(produceErrorMessage(ex, "none", "errorOut(sending report)"))
            Else
                Dim errSendMesg As String = "An error occurred:" + ex.Message
                MsgBox(errSendMesg, MsgBoxStyle.Critical, "Error")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Appends the report to the error log beside the debug log; True when it was written.
    ''' </summary>
    Public Shared Function writeErrorOut(ByVal report As String) As Boolean
        Try
            Dim folder As String = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            ' CreateDirectory does nothing when the folder already exists.
            IO.Directory.CreateDirectory(folder)
            IO.File.AppendAllText(folder + "\" + Application.ProductName + " error.log", report + Chr(13) + Chr(10))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the report through the function's return variable: environment details, then source,
    ''' number, description and method, then the stack trace. Dashed rules separate the sections and
    ''' every line ends in CRLF.
    ''' </summary>
    Private Shared Function produceErrorMessage(ByVal e As Exception, ByVal errNumber As String, ByVal MethodName As String) As String
        Dim typeFileVer As AssemblyFileVersionAttribute

        typeFileVer = CType(Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyFileVersionAttribute)), AssemblyFileVersionAttribute)
        produceErrorMessage = "Application Name: " + Application.ProductName + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "Application Version:  " + Application.ProductVersion + " (" + typeFileVer.Version + ")" + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "Operating System: " + System.Environment.OSVersion.ToString + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + ".Net Framework: " + System.Environment.Version.ToString + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "----------------------------------------------------------------------------" + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "Source: " + e.Source + Chr(13) + Chr(10) + "Error Number: " + errNumber + Chr(13) + Chr(10) + "Error Description: " + e.Message + Chr(13) + Chr(10) + "Method: " + MethodName + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "----------------------------------------------------------------------------" + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "Stack Trace" + Chr(13) + Chr(10) + e.StackTrace.ToString + Chr(13) + Chr(10)
        produceErrorMessage = produceErrorMessage + "----------------------------------------------------------------------------" + Chr(13) + Chr(10)
    End Function

    ''' <summary>
    ''' Logged only when debugThreshHold includes the Trace bit (8192).
    ''' </summary>
    Public Shared Sub traceOut(ByVal mesg As String)
        debugOut(mesg, DebugLevels.Trace)
    End Sub

#End Region

    '''<summary>Takes a screenshot of the whole desktop.</summary>
    Private Class ScreenCapture

        ''' <summary>
        ''' GDI functions with handles passed as Integer; BitBlt copies a block of pixels from one
        ''' device context to another.
        ''' </summary>
        Private Declare Function BitBlt Lib "GDI32" (ByVal hDestDC As Integer, _
            ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, _
            ByVal nHeight As Integer, ByVal hSrcDC As Integer, ByVal xSrc As Integer, _
            ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
        Private Declare Function CreateCompatibleBitmap Lib "GDI32" (ByVal hDC As Integer, _
            ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
        Private Declare Function CreateCompatibleDC Lib "GDI32" (ByVal hDC As Integer) As Integer
        Private Declare Function CreateDC Lib "gdi32" Alias "CreateDCA" (ByVal lpDriverName As String, _
            ByVal lpDeviceName As String, _
            ByVal lpOutput As String, _
            ByVal lpInitData As String) As Integer

        Private Declare Function DeleteDC Lib "GDI32" (ByVal hDC As Integer) As Integer
        Private Declare Function DeleteObject Lib "GDI32" (ByVal hObj As Integer) As Integer
        Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
        Private Declare Function SelectObject Lib "GDI32" (ByVal hDC As Integer, ByVal hObject As Integer) As Integer
        Private Const SRCCOPY As Integer = &HCC0020

        ''' <summary>
        ''' Makes a display device context and a memory context, selects a screen-sized bitmap into
        ''' the memory context, and copies the screen into it. It then releases the GDI objects and
        ''' returns a managed copy of the bitmap, which the caller must dispose.
        ''' </summary>
        Public Shared Function CaptureScreen() As System.Drawing.Image
            Dim scrWidth As Integer
            Dim scrHeight As Integer
            Dim memDC As Integer
            Dim hBMP As Integer
            Dim hBMPOld As Integer
            Dim rVal As Integer
            Dim deshDC As Integer
            Dim sDriverName As String = "DISPLAY"
            Dim sDEVICE As String = ""     '<-- ByRef
            Dim sOutput As String = ""     '<-- ByRef
            Dim sInitdata As String = ""   '<-- ByRef
            ' A device context for the "DISPLAY" driver covers the whole screen.
            deshDC = CreateDC(sDriverName, sDEVICE, sOutput, sInitdata)
            memDC = CreateCompatibleDC(deshDC)

            ' The bitmap size comes from the display context's device capabilities, so the copy
            ' spans the full screen.
            scrWidth = Debugger.ScreenCapture.GetDeviceCaps(deshDC, 8)
            scrHeight = Debugger.ScreenCapture.GetDeviceCaps(deshDC, 10)

            hBMP = Debugger.ScreenCapture.CreateCompatibleBitmap(deshDC, scrWidth, scrHeight)
            ' The original bitmap of the memory context is kept so it can be restored before
            ' cleanup.
            hBMPOld = Debugger.ScreenCapture.SelectObject(memDC, hBMP)
            rVal = Debugger.ScreenCapture.BitBlt(memDC, 0, 0, scrWidth, scrHeight, deshDC, 0, 0, Debugger.ScreenCapture.SRCCOPY)
            ' Selecting the original bitmap back returns the captured one and frees it from the
            ' context; GDI does not delete a bitmap still selected into one.
            hBMP = Debugger.ScreenCapture.SelectObject(memDC, hBMPOld)
            ' Both contexts are deleted before conversion, since only the bitmap handle is still
            ' needed.
            rVal = Debugger.ScreenCapture.DeleteDC(deshDC)
            rVal = Debugger.ScreenCapture.DeleteDC(memDC)

            ' FromHbitmap copies the bitmap, so the GDI bitmap itself is deleted afterwards.
            Dim screen As System.Drawing.Image = System.Drawing.Image.FromHbitmap(New System.IntPtr(hBMP))
            rVal = Debugger.ScreenCapture.DeleteObject(hBMP)
            Return screen
        End Function


    End Class

End Class
