''' <summary>The rules the dialog and the calculator rest on, through their own handlers and shared members.</summary>
Public Class DialogRuleTests

    Public Sub New()
        TestHost.Reset()
    End Sub

    <Fact>
    Public Sub OtherPointsOutsideTheSpanOrAboveTheChordAreRefused()
        SagLengthForm.SpanPoints = New List(Of Point3d) From {New Point3d(0, 10, 0), New Point3d(50, 12, 0)}
        SagLengthForm.RecomputeSpan()
        Using f As New SagLengthForm
            f.Show()
            TestHost.Feed("60,5", "25,20", "25,5", "")
            f.Pick3rdPointsButton.PerformClick()
            Assert.Equal(2, TestHost.Messages.Count)
        End Using
        Assert.Equal(New Point3d(25, 5, 0), Assert.Single(SagLengthForm.OtherPoints))
    End Sub

    <Fact>
    Public Sub OtherPointOfA3DSpanKeepsItsTrueDistances()
        Dim pick As New Point3d(20, 10, 8)
        SagLengthForm.SpanPoints = New List(Of Point3d) From {New Point3d(0, 0, 10), New Point3d(30, 40, 12)}
        SagLengthForm.OtherPoints = New List(Of Point3d) From {pick}
        SagLengthForm.OtherSourcePoints = New List(Of Point3d) From {pick}
        SagLengthForm.RecomputeSpan()
        Assert.Equal(pick, Assert.Single(SagLengthForm.OtherSourcePoints))
        Dim placed = Assert.Single(SagLengthForm.OtherPoints)
        Assert.Equal(Math.Sqrt(504), placed.DistanceTo(New Point3d(0, 10, 0)), 9)
        Assert.Equal(Math.Sqrt(1016), placed.DistanceTo(New Point3d(50, 12, 0)), 9)
        Assert.True(placed.Y < 10.8) ' the lower crossing, below the chord
    End Sub

    <Fact>
    Public Sub OnlyEndsWithElevationAreUnfolded()
        Dim raised As New List(Of Point3d) From {New Point3d(0, 0, 0.002), New Point3d(30, 40, 0)}
        SagLengthForm.SpanPoints = raised
        SagLengthForm.RecomputeSpan()
        Assert.Same(raised, SagLengthForm.SourcePoints)
        Assert.Equal({New Point3d(0, 0.002, 0), New Point3d(50, 0, 0)}, SagLengthForm.SpanPoints)

        Dim flat As New List(Of Point3d) From {New Point3d(0, 0, 0.0005), New Point3d(30, 40, 0)}
        SagLengthForm.SpanPoints = flat
        SagLengthForm.RecomputeSpan()
        Assert.Null(SagLengthForm.SourcePoints)
        Assert.Equal(flat, SagLengthForm.SpanPoints)
    End Sub

    <Fact>
    Public Sub OkRefusesAShortLengthNoLinesAndNoOtherPoints()
        SagLengthForm.SpanPoints = New List(Of Point3d) From {New Point3d(0, 10, 0), New Point3d(50, 12, 0)}
        SagLengthForm.RecomputeSpan()
        Using f As New SagLengthForm
            f.Show()
            f.ArgumentValueBox.Text = "49"
            f.OkButton.PerformClick()
            Assert.Equal(1, TestHost.Messages.Count)
            f.ArgumentValueBox.Text = "51"
            f.CountBox.Text = "0"
            f.OkButton.PerformClick()
            Assert.Equal(2, TestHost.Messages.Count)
            TestHost.Feed()
            f.Pick3rdPointsButton.PerformClick()
            f.OkButton.PerformClick()
            Assert.Equal(3, TestHost.Messages.Count)
            Assert.True(f.Visible)
            Assert.Equal(DialogResult.None, f.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub ThermalSagGoesOutAsInclineSagWithTheCalculatedSag()
        Dim span = ""
        TestHost.WhenShown(Of frmCalculator)(
            Sub(calc)
                span = calc.SpanBox.Text
                calc.ThermalCoefficientBox.Text = "0.000023"
                calc.InitTensionBox.Text = "1000"
                calc.OkButton.PerformClick()
            End Sub)
        TestHost.WhenShown(Of SagLengthForm)(
            Sub(f)
                f.PickPointsButton.PerformClick()
                f.Pick3rdPointsButton.PerformClick()
                f.ThermalSagRadio.Checked = True
                f.OkButton.PerformClick()
            End Sub)
        Dim result = TestHost.Run("(l+GetCatenaryInput nil nil)", "0,0,10", "9000,12000,500", "20000,12000,400", "", "4500,6000,100", "")
        Assert.Equal("15.0000", span)
        ' 0.16513 m from the calculator (see CalculatorTests), in drawing units.
        Dim m = Text.RegularExpressions.Regex.Match(result, "^\(\(\(0\.0 10\.0 0\.0\) \(15000\.0 500\.0 0\.0\)\) \(\) 2 ([\d.]+) .* \(\(0\.0 0\.0 10\.0\) \(9000\.0 12000\.0 500\.0\)\) \(\) ")
        Assert.True(m.Success, result)
        Assert.InRange(Val(m.Groups(1).Value), 165.1, 165.2)
        My.Settings.Reload()
        Assert.Equal(5, My.Settings.ArgumentType)
    End Sub

    <Fact>
    Public Sub CalculatorRestoresItsSavedInputs()
        Using first As New frmCalculator
            first.Show()
            first.CrossSectionBox.Text = "50.5"
            first.InitTensionBox.Text = "1200"
            first.OkButton.PerformClick()
        End Using
        Using second As New frmCalculator
            second.Show()
            Assert.Equal(50.5, Val(second.CrossSectionBox.Text))
            Assert.Equal(1200.0, Val(second.InitTensionBox.Text))
        End Using
    End Sub

    <Fact>
    Public Sub CalculatorKeepsItsValuesWhenTheSavedInputsAreUnreadable()
        My.Settings.ThermalArgs = "{not json"
        Using calc As New frmCalculator
            calc.Show()
            Assert.Equal(1, TestHost.Messages.Count)
            Assert.Equal("46.883", calc.CrossSectionBox.Text)
        End Using
    End Sub

    <Fact>
    Public Sub NextDialogOpensWithTheSavedInput()
        TestHost.WhenShown(Of SagLengthForm)(
            Sub(f)
                f.PickPointsButton.PerformClick()
                f.ArgumentValueBox.Text = "60"
                f.CountBox.Text = "3"
                f.IncrementBox.Text = "1.5"
                f.DiameterBox.Text = "2.5"
                f.OkButton.PerformClick()
            End Sub)
        TestHost.Run("(l+GetCatenaryInput nil nil)", "0,0,0", "48,0,0", "")
        Dim boxes = ""
        TestHost.WhenShown(Of SagLengthForm)(
            Sub(f)
                boxes = String.Join("|", f.ArgumentValueBox.Text, f.CountBox.Text, f.IncrementBox.Text, f.DiameterBox.Text, f.LengthRadio.Checked)
                f.CancelButton.PerformClick()
            End Sub)
        TestHost.Run("(l+GetCatenaryInput nil T)")
        Assert.Equal("5'-0""|3|1 1/2""|2.50|True", boxes)
    End Sub

End Class
