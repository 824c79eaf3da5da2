' Noise, loop and time plots on the Loop design tab, and copying them, as a user does.
Public Class PlotTests

    ''' <summary>
    ''' Raising OnLeave runs whatever the form does when focus leaves the box, as tabbing out would.
    ''' </summary>
    Private Shared Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        Raise(box, "OnLeave", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub PlotButtonDrawsEachPlotOnTheAxisBoxesRange()
        Dim titles As New List(Of String), ys As New List(Of Double), axes As Double() = Nothing, readOut As String = ""
        Run(Sub()
                Type(Form.StartGraphBox, "1")
                Type(Form.StopGraphBox, "10")
                Type(Form.PointsGraphBox, "100")
                ' With Y max -40, Y min -170 and 13 divisions, the expected Y interval is (-40 +
                ' 170) / 13 = 10.
                Form.YScaleGraphBox.SelectedIndex = 1
                Type(Form.YMaxGraphBox, "-40")
                Type(Form.YMinGraphBox, "-170")
                Type(Form.DivisionsGraphBox, "13")
                ' The plots are drawn in turn, so series 0 afterwards holds only the last one,
                ' total noise, which the point checks use.
                For Each b In {Form.OpenLoopButton, Form.ClosedLoopButton, Form.RefNoiseButton, Form.VCONoiseButton, Form.TotalNoiseButton}
                    b.Checked = True
                    Click(Form.PlotButton)
                    titles.Add(Form.plotChart1.Titles(0).Text.Trim())
                Next
                For Each p In Form.plotChart1.Series(0).Points
                    ys.Add(p.YValues(0))
                Next
                With Form.plotChart1.ChartAreas(0)
                    axes = {.AxisX.Minimum, .AxisX.Maximum, .AxisY.Minimum, .AxisY.Maximum, .AxisY.Interval}
                End With
                ' The form is refreshed first, so the chart has a laid-out image for HitTest to
                ' work on.
                Form.Refresh()
                ' The middle column is scanned top to bottom for the first pixel HitTest calls a
                ' data point, and the click there should fill the "pointText" annotation.
                Dim x = Form.plotChart1.Width \ 2
                For y = 0 To Form.plotChart1.Height
                    If Form.plotChart1.HitTest(x, y).ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
                        Raise(Form.plotChart1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
                        Exit For
                    End If
                Next
                readOut = DirectCast(Form.plotChart1.Annotations("pointText"), DataVisualization.Charting.TextAnnotation).Text
                ' The axis boxes are put back to other values for the tests that follow on the
                ' shared window.
                Form.YScaleGraphBox.SelectedIndex = 0
                Type(Form.StartGraphBox, "0.1")
                Type(Form.StopGraphBox, "100")
                Type(Form.PointsGraphBox, "400")
            End Sub)
        Assert.Equal({"Open Loop Transfer Function", "Closed Loop Transfer Function", "Reference Source Phase Noise",
                      "VCO Phase Noise", "Output Phase Noise Summary"}, titles.ToArray())
        Assert.Equal(100, ys.Count)
        Assert.All(ys, Sub(y) Assert.InRange(y, -200.0, -50.0))
        ' Start 1 and Stop 10 must give an X axis from 1000 to 10000000.
        Assert.Equal({1000.0, 10000000.0, -170, -40, 10}, axes)
        ' The read-out must look like "(x, -n.n)", with one decimal on the level.
        Assert.Matches("^\(.+, -\d+\.\d\)$", readOut)
    End Sub

    <Fact>
    Public Sub TotalNoiseTakesTheReferenceAcrossRAndNAndEachFilterResistor()
        Dim ref, atVco As Double, r, n As UInteger
        Run(Sub()
                With Form.settings
                    ' R is changed to 4 for the two calculations and restored from was afterwards.
                    Dim was = .R
                    .R = 4
                    r = .R : n = .N
                    ' Both plot functions are called with Nothing and False, and the test reads
                    ' the first value of series 0 from the reference and of series 12 from the
                    ' total.
                    ref = CALDANO.plotting.plotRefNoise(Nothing, Form.settings, False).yVals(0)(0)
                    atVco = CALDANO.plotting.plotTotalNoise(Nothing, Form.settings, False).yVals(12)(0)
                    .R = was
                End With
            End Sub)
        ' Well inside the loop bandwidth the reference reaches the VCO times N / R.
        Assert.Equal(ref + 20 * Math.Log10(n / r), atVco, 1)
        ' A pi filter of resistors: the 100 ohm zero resistor feeds (100 + 100) || 200 ohms, so
        ' a quarter of its noise power.
        Dim f As New CALDANO.plotting.filtFunc With {.piFunc = True, .numSecs = 4, .Rsec3 = 100}
        ' Every section gets zero coefficients except the constant terms: a numerator of 200 in
        ' section 4 and 100 in the others, over a denominator of 1.
        For Each s In {f.sec1, f.sec2, f.sec3, f.sec4}
            s.setNumCoeffs(0, 0, 0, 0, If(s Is f.sec4, 200, 100))
            s.setDenomCoeffs(0, 0, 0, 0, 1)
        Next
        ' The parallel combination 200 || 200 is 100 ohms, so the ratio must be 0.25 to six
        ' places.
        Assert.Equal(0.25, f.evalVn2(1000) / f.calcVn2fromR(100), 6)
    End Sub

    <Fact>
    Public Sub TimePlotCursorsFillTheReadOutBoxes()
        Dim boxes As String() = Nothing
        Run(Sub()
                Click(Form.plotTimeButton)
                Form.Refresh()
                ' Both clicks fall on the chart's middle row, at half and at three quarters of its
                ' width.
                Dim w = Form.oscChart.Width, h = Form.oscChart.Height \ 2
                ' The left button sets one cursor and the middle button the other, which fills the
                ' X1 and X2 boxes.
                Raise(Form.oscChart, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, w \ 2, h, 0))
                Raise(Form.oscChart, "OnMouseDown", New MouseEventArgs(MouseButtons.Middle, 1, w * 3 \ 4, h, 0))
                boxes = {Form.oscChartX1Box.Text, Form.oscChartX2Box.Text, Form.oscChartX2X1Box.Text, Form.oscChartFreqBox.Text}
            End Sub)
        Assert.All(boxes, Sub(t) Assert.NotEqual("", t))
        ' The X2-X1 box must equal the difference of the two cursor boxes.
        Assert.Equal(CDbl(boxes(1)) - CDbl(boxes(0)), CDbl(boxes(2)), 3)
        ' The frequency box is 1000 divided by that difference, so a difference of 2 gives 500.
        Assert.Equal(1000 / CDbl(boxes(2)), CDbl(boxes(3)), 2)
    End Sub

    <Fact>
    Public Sub CopyPlotsPutImagesOnTheClipboard()
        Dim held As New List(Of Boolean)
        Run(Sub()
                Click(Form.PlotButton)
                Click(Form.plotTimeButton)
                For Each item In {Form.CopyPlotMenuItem, Form.CopyTimePlotMenuItem}
                    ' The clipboard is cleared before each copy, so ContainsImage can only be true
                    ' because of that copy.
                    Clipboard.Clear()
                    item.PerformClick()
                    ' Mono 6.8 flags the image but cannot hand a Bitmap back (GetImage gives Nothing).
                    held.Add(Clipboard.ContainsImage())
                Next
            End Sub)
        Assert.Equal({True, True}, held.ToArray())
    End Sub

End Class
