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

End Class
