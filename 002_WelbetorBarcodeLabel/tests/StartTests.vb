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
End Class
