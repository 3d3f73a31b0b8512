Public Class StartTests
    <Fact>
    Public Sub StartsAsATrial()
        Assert.False(AppLicencing.chkLicensed())
        Assert.Equal("", AppLicencing.smainame & "")
    End Sub

    <Fact>
    Public Sub UnitConverterTurnsCmInchAndDisplayIntoPoints()
        Assert.Equal(72.0F, RulerConverter.UnitsToPoints(2.54F, supportedUnits.cm), 3)
        Assert.Equal(72.0F, RulerConverter.UnitsToPoints(1.0F, supportedUnits.inch), 3)
        Assert.Equal(100.0F, RulerConverter.PointsToUnits(72.0F, supportedUnits.display), 3)
    End Sub
End Class
