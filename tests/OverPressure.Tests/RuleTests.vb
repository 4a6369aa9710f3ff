Imports OverPressure

''' <summary>
''' The lookup, interpolation, parsing and display rules that the jobs rest on.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' The arguments are read as x, y pairs into table points, so an even count is required.
    ''' </summary>
    Private Shared Function Table(ParamArray xy() As Double) As List(Of BlastProperties.XY)
        Dim points As New List(Of BlastProperties.XY)
        For i = 0 To xy.Length - 1 Step 2
            points.Add(New BlastProperties.XY With {.X = xy(i), .Y = xy(i + 1)})
        Next
        Return points
    End Function

    <Fact>
    Sub LinterpInterpolatesInsideAndExtrapolatesOutside()
        Dim r = Table(1, 10, 2, 20, 4, 40)
        ' Inside the table, x = 3 lies between (2, 20) and (4, 40), giving 20 + 1 × 10 = 30. A hit
        ' on x = 2 returns 20 exactly.
        Assert.Equal(30.0, Linterp_Standard_Binary_Search(r, 3))
        Assert.Equal(20.0, Linterp_Standard_Binary_Search(r, 2))
        ' Outside the table, the end segment is extended. At 0.5 the result is 10 − 0.5 × 10 = 5,
        ' and at 5 it is 40 + 1 × 10 = 50. A one-point table gives 0.
        Assert.Equal(5.0, Linterp_Standard_Binary_Search(r, 0.5))
        Assert.Equal(50.0, Linterp_Standard_Binary_Search(r, 5))
        Assert.Equal(0.0, Linterp_Standard_Binary_Search(Table(1, 10), 1))
    End Sub

    <Fact>
    Sub BinarySearchGivesHitIndexOrNegatedInsertionIndex()
        Dim r = Table(1, 10, 2, 20, 4, 40)
        ' The value 4 is found at index 2. The value 3 is missing, and would be inserted at index
        ' 2, so the result is −2.
        Assert.Equal(2, BinarySearch(r, 4, 0, 2))
        Assert.Equal(-2, BinarySearch(r, 3, 0, 2))
    End Sub

    <Fact>
    Sub LinearInterpolator2DBlendsTheTwoBracketingCurves()
        Dim low As New BlastProperties With {.Value = 10, .Points = Table(0, 2, 90, 1)}
        Dim high As New BlastProperties With {.Value = 20, .Points = Table(0, 4, 90, 1)}
        Dim top As New BlastProperties With {.Value = 50, .Points = Table(0, 8, 90, 1)}
        Dim curves As New List(Of BlastProperties) From {low, high, top}
        ' Value 15 lies halfway between the curves for 10 and 20. At 0 degrees (2 + 4) / 2 = 3,
        ' and at 45 degrees (1.5 + 2.5) / 2 = 2. Value 35 lies halfway between 20 and 50: (4 + 8)
        ' / 2 = 6.
        Assert.Equal(3.0, LinearInterpolator2D(curves, 15, 0))
        Assert.Equal(2.0, LinearInterpolator2D(curves, 15, 45))
        Assert.Equal(6.0, LinearInterpolator2D(curves, 35, 0))
    End Sub

    <Fact>
    Sub LoadDataReadsTitlesThenPoints()
        ' The culture is restored in Finally so the other tests keep their own culture.
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        ' in a culture whose decimal separator is a comma too
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Using form = OpenForm()
                Dim bp = CType(Hidden(form, "LoadData", "Pso", "Incident Pressure", "Incident"), BlastProperties)
                Assert.Equal("Scaled Distance Z (ft/lb⅓)", bp.XTitle)
                Assert.Equal("Incident Pressure Pso (psi)", bp.YTitle)
                Assert.Equal("Incident", bp.DisplayName)
                Assert.Equal(48, bp.Points.Count)
                ' Under de-DE the value 0.45 is still read as 0.45, so the data file is parsed
                ' independently of the thread culture.
                Assert.Equal(0.45, bp.Points(0).X)
                Assert.Equal(100.0, bp.Points.Last.X)
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    <Fact>
    Sub WrappersMarkMissingValuesAndConvertToMetric()
        Dim bp As New clsBlastParameters(frmMain.Units.USCustomary) With {
            .W = 220.462, .R = 32.8084, .Z = 10, .Pso = 14.503773773020923, .PsNeg = -1, .IrNeg = -1, .toNeg = 12.345}
        Assert.Equal("220.5", bp.W_Wrapper)
        Assert.Equal("14.50", bp.Pso_Wrapper)
        ' −1 marks a missing value, which shows as "N/A".
        Assert.Equal("N/A", bp.PsNeg_Wrapper)
        Assert.Equal("N/A", bp.IrNeg_Wrapper)

        bp.Units = frmMain.Units.Metric
        ' Metric wrappers convert from the stored US values. 220.462 lb shows as 100.0 kg, 32.8084
        ' ft as 10.0 m, and Z = 10 as 4.0. Time is not converted: 12.345 only rounds to "12.35".
        Assert.Equal("100.0", bp.W_Wrapper)
        Assert.Equal("10.0", bp.R_Wrapper)
        Assert.Equal("4.0", bp.Z_Wrapper)
        Assert.Equal("100.00", bp.Pso_Wrapper)
        Assert.Equal("12.35", bp.toNeg_Wrapper)
        Assert.Equal("N/A", bp.PsNeg_Wrapper)
    End Sub

End Class
