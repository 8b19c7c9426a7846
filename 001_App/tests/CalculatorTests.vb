Public Class CalculatorTests

    <Fact>
    Public Sub AnalysisLogsTheThermalSag()
        TestHost.Reset()
        Using calc As New frmCalculator With {.InputSpan = 15}
            calc.Show()
            calc.CrossSectionBox.Text = "46.883"
            calc.SelfWeightBox.Text = "1.521"
            calc.ElasticModulusBox.Text = "15946"
            calc.ThermalCoefficientBox.Text = "0.000023"
            calc.InitTemperatureBox.Text = "15"
            calc.FinalTemperatureBox.Text = "71.2"
            calc.IceLoadBox.Text = "0"
            calc.InitTensionBox.Text = "1000"
            calc.CalculateButton.PerformClick()
            ' Worked out apart from the code: the change-of-state cubic in stress gives a final tension of
            ' 259.0538 N, and 15^2 * 1.521 / (8 * 259.0538) = 0.16513 m.
            Dim log = calc.LogBox.Text
            Dim start = log.LastIndexOf(My.Resources.tx_thermal_sag) + My.Resources.tx_thermal_sag.Length
            Dim sag = Val(log.Substring(start))
            Assert.InRange(sag, 0.1651, 0.1652)
        End Using
    End Sub

    <Fact>
    Public Sub CommaDecimalLocaleKeepsTheFractions()
        TestHost.Reset()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Using first As New frmCalculator
                first.Show()
                first.CrossSectionBox.Text = "50.5"
                first.OkButton.PerformClick()
            End Using
            Using calc As New frmCalculator
                calc.SetInputSpan(New Point3d(0, 0, 0), New Point3d(15500, 0, 0))
                calc.Show()
                Assert.Equal(50.5, Val(calc.CrossSectionBox.Text))
                Assert.Contains(My.Resources.tx_span & "15,5000", calc.LogBox.Text)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
