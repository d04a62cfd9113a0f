Imports Xunit
Imports ESPRITRenroRaAddin
Imports EspritConstants

Public Class ChipControlCalculatorTests

    ' The chip-control job: a new stepover percent gives the stepover from the tool diameter.
    <Fact>
    Public Sub StepoverPercentSetsStepoverFromToolDiameter()
        Dim cc As New ChipControlCalculator(espUnitType.espMetric)
        cc.InitializeParameterValues("1000", "0", "0", "0", "0", "0", 10.0, 4, espUnitType.espMetric)

        Assert.True(cc.UpdateParameter("ccStepoverPercent", "", "", "", "", "", "40", 10.0, 4, espUnitType.espMetric))

        Assert.Equal(4.0, cc.GetParameterAsDouble("ccStepover"), 6)
        Assert.Equal("40", cc.GetParameter("ccStepoverPercent"))
    End Sub

    ' In a metric document the spindle speed comes from a surface speed in metres per minute, also one with a
    ' fraction: 150.5 (taken as 150) on a 10 mm tool gives 1000 * 150 / (pi * 10) = 4775 rpm.
    <Fact>
    Public Sub MetricSurfaceSpeedGivesSpindleSpeed()
        Dim cc As New ChipControlCalculator(espUnitType.espMetric)
        cc.InitializeParameterValues("0", "150.5", "0", "0", "0", "0", 10.0, 4, espUnitType.espMetric)

        Assert.True(cc.ComputeSpeedRPM())

        Assert.Equal(4775, cc.GetParameterAsInteger("ccCutSpeedRPM"))
    End Sub

End Class
