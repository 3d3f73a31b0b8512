' Registers the program's document file types and relaxes a machine-wide help-viewer restriction,
' writing directly under HKEY_LOCAL_MACHINE. Both public routines first call isAdmin and return
' silently for other users, so they only take effect when the process runs elevated. Each registry
' key is handled the same way: open it writable, create it if absent, set its values, and close it
' before moving to the next. Failures are caught and passed to Debugger.errorOut and
' Debugger.traceOut rather than raised to the caller, so a registration can stop partway if one
' write fails.
Imports Microsoft.Win32
Partial Public Class WelbetorApp

    ''' <summary>
    ''' Builds two ProgIDs under SOFTWARE\Classes. The .BAL extension maps to
    ''' Welbetor.LabelDocument, which gets an icon and Open and View verbs. The .UDT extension maps
    ''' to Welbetor.StockDefinitions, which gets a View verb. Each run overwrites the same values,
    ''' so repeated calls leave the same result.
    ''' </summary>
    Public Shared Sub verifyFileTypeRegistration()
        Dim iLine As Integer
        Try
            If Not isAdmin() Then
                Exit Sub
            End If
            Dim oRegKey As RegistryKey

            ' OpenSubKey returns Nothing when the key is missing, which is why CreateSubKey
            ' follows as a fallback; passing True requests the write access that SetValue needs.
            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\.BAL", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\.BAL")
            End If
            ' An empty value name sets the key's default value, which links the extension to its
            ' ProgID.
            oRegKey.SetValue("", "Welbetor.LabelDocument")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument")
            End If
            oRegKey.SetValue("EditFlags", 0)
            oRegKey.SetValue("BrowserFlag", 8)
            oRegKey.SetValue("", "Welbetor Barcode Label Document")
            oRegKey.Close()
            Dim AppPath As String
            AppPath = Application.ExecutablePath
            ' Each backslash in the executable path is swapped for the marker '*', which Windows
            ' does not allow in paths, and each marker then becomes a doubled backslash. For
            ' example, C:\App\Label.exe becomes C:*App*Label.exe and then C:\\App\\Label.exe. Each
            ' loop ends once Replace changes nothing, which happens after one pass.
            Do While AppPath <> Replace(AppPath, "\", "*")
                AppPath = Replace(AppPath, "\", "*")
            Loop

            Do While AppPath <> Replace(AppPath, "*", "\\")
                AppPath = Replace(AppPath, "*", "\\")
            Loop

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\DefaultIcon", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\DefaultIcon")
            End If
            ' The ,0 suffix selects the first icon resource inside the executable.
            oRegKey.SetValue("", AppPath + ",0")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell")
            End If
            ' Makes Open the default verb for label documents.
            oRegKey.SetValue("", "Open")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell\\Open\\command", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell\\Open\\command")
            End If
            ' The quotes keep a path with spaces as one argument, for the program and for the
            ' opened file that %1 receives.
            oRegKey.SetValue("", """" + AppPath + """ ""%1""")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell\\View\\command", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.LabelDocument\\shell\\View\\command")
            End If
            ' The View verb hands the file to Internet Explorer at a fixed install path, with %1
            ' quoted as a single argument.
            oRegKey.SetValue("", """c:\\Program Files\\Internet Explorer\\IEXPLORE.EXE"" ""%1""")
            oRegKey.Close()

            '.udt registration
            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\.UDT", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\.UDT")
            End If
            oRegKey.SetValue("", "Welbetor.StockDefinitions")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.StockDefinitions", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.StockDefinitions")
            End If
            oRegKey.SetValue("EditFlags", 0)
            oRegKey.SetValue("BrowserFlag", 8)
            oRegKey.SetValue("", "Welbetor Barcode Label (Paper) Stock Definitions")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.StockDefinitions\\shell", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.StockDefinitions\\shell")
            End If
            ' For stock definition files the default verb is View, since this ProgID registers no
            ' Open command.
            oRegKey.SetValue("", "View")
            oRegKey.Close()

            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Classes\\Welbetor.StockDefinitions\\shell\\View\\command", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Classes\\Welbetor.StockDefinitions\\shell\\View\\command")
            End If
            oRegKey.SetValue("", """c:\\Program Files\\Internet Explorer\\IEXPLORE.EXE"" ""%1""")
            oRegKey.Close()
        Catch ex As Exception
            Debugger.errorOut("mdlMain:verifyFileTypeRegistration " & iLine, False, True)
            Debugger.traceOut("Trapped Error OUT-mdlMain:verifyFileTypeRegistration" & iLine)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' True when the user is an administrator (root on Mono).
    ''' </summary>
    Public Shared Function isAdmin() As Boolean
        ' Checks the current Windows identity against the built-in Administrators group, because
        ' the other routines write under LocalMachine.
        Dim principal As New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent())
        Return principal.IsInRole(System.Security.Principal.WindowsBuiltInRole.Administrator)
    End Function

    ''' <summary>
    ''' Sets MaxAllowedZone so compiled help files can be opened from network shares. This applies
    ''' to HelpFile, whose help.chm path is built from the application's startup folder.
    ''' </summary>
    Public Shared Sub verifyNetworkAccessToCHMFiles()
        Try
            'This is the key of interest for compiled html help files
            'this toggles from the local security restrictions to the local intranet zone
            '1 is the value set to allow chm files from network shares (local intranet)
            'SOFTWARE\\Microsoft\\HTMLHelp\\1.x\\ItssRestrictions 
            'MaxAllowedZone is not per user, it is set for all users of the machine
            Dim oRegKey As RegistryKey
            If Not isAdmin() Then
                Exit Sub
            End If
            oRegKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\Microsoft\\HTMLHelp\\1.x\\ItssRestrictions", True)
            If oRegKey Is Nothing Then
                oRegKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\\Microsoft\\HTMLHelp\\1.x\\ItssRestrictions")
            End If
            ' Guards the case where creation also yields Nothing, leaving the setting untouched
            ' instead of failing on SetValue.
            If oRegKey Is Nothing Then
                Exit Sub
            End If

            oRegKey.SetValue("MaxAllowedZone", 1)
            oRegKey.Close()
        Catch ex As Exception
            ' Uses the same Debugger logging as the registration routine, so errors here are
            ' recorded without reaching the caller.
            Debugger.errorOut("mdlMain:verifyFileTypeRegistration", False, True)
            Debugger.traceOut("Trapped Error OUT-mdlMain:verifyFileTypeRegistration")
        Finally
        End Try
    End Sub


End Class
