Public Class StartTests
    <Fact>
    Public Sub StartsAsATrialWhoseAboutBoxSaysSo()
        Assert.False(AppLicencing.chkLicensed())
        Using about As New frmAbout
            about.Show()
            Assert.Contains("(Trial version)", about.lbLicensedUser.Text)
        End Using
    End Sub

    <Fact>
    Public Sub UnitConverterTurnsCmInchAndDisplayIntoPoints()
        Assert.Equal(72.0F, RulerConverter.UnitsToPoints(2.54F, supportedUnits.cm), 3)
        Assert.Equal(72.0F, RulerConverter.UnitsToPoints(1.0F, supportedUnits.inch), 3)
        Assert.Equal(100.0F, RulerConverter.PointsToUnits(72.0F, supportedUnits.display), 3)
    End Sub
    <Fact>
    Public Sub DebugLogKeepsOnlyTheLevelsOfTheThreshold()
        Debugger.debugThreshHold = Debugger.DebugLevels.Errors Or Debugger.DebugLevels.Trace
        Debugger.debugOut("rotating", Debugger.DebugLevels.Rotating)
        Debugger.traceOut("traced")
        Debugger.debugThreshHold = 0
        Dim path As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\WelbetorBarcodeLabel debug.log"
        Using r As New IO.StreamReader(New IO.FileStream(path, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
            Dim log As String = r.ReadToEnd()
            Assert.Contains("8192-traced", log)
            Assert.DoesNotContain("rotating", log)
        End Using
    End Sub
End Class
