' Handles mouse work on two charts and the design-input boxes that write loop-design values into
' settings. On oscChart, a left click snaps the X cursor to the nearest point of a sweep and a
' middle click draws a second marker as a vertical line in the chart's last series;
' updateOscChartCursorBoxes then reads both positions and shows them, their difference and a
' frequency. The cursor features only act when Series(0) has a non-empty "dTickScale" custom
' property. Each design box has an Enter-key handler and a Leave handler that call its update
' routine, and all of them return early while SuspendEvents is set. Each update routine either
' loads the box from settings (a getSettings flag or a part index) or parses, clamps and checks
' the typed text, reformats it and stores it back into settings.
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports CALDANO.Settings

Partial Public Class Form52
    Inherits System.Windows.Forms.Form

#Region "Plotting"
    ''' <summary>
    ''' On a data point, shows "(x, y)" in the "pointText" annotation and moves both cursors onto
    ''' the point. A click anywhere else hides the annotation and clears both cursors.
    ''' </summary>
    Private Sub plotChart1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles plotChart1.MouseClick
        Dim result As New HitTestResult
        Dim pointTextAnnotation As New TextAnnotation

        With plotChart1
            result = .HitTest(e.X, e.Y)
            With .ChartAreas(0)

                If result.ChartElementType = ChartElementType.DataPoint Then

                    ' Declare local variables
                    Dim dValX As Double
                    Dim dValY As Double
                    Dim dataPoint As DataPoint
                    Dim label As String

                    ' Get the properties of this DataPoint in the chart
                    dataPoint = DirectCast(result.Object, DataPoint)
                    dValX = dataPoint.XValue
                    dValY = dataPoint.YValues(0)

                    ' The label is built from the raw X value before any log conversion, so the
                    ' text shows the data value while the cursor uses the axis position.
                    label = "(" & stringRound(dValX, 4, False, False, True) & ", " _
                                & stringRound(dValY, 4, False, False, False) & ")"

                    ' Transform to linear scale if X axis is logarithmic
                    If .AxisX.IsLogarithmic Then
                        dValX = Log10(dValX)
                    End If

                    .CursorX.SetCursorPosition(dValX)
                    .CursorY.SetCursorPosition(dValY)
                    pointTextAnnotation = DirectCast(plotChart1.Annotations("pointText"), TextAnnotation)
                    pointTextAnnotation.Text = label
                    pointTextAnnotation.Visible = True
                    dataPoint.Dispose()

                Else
                    pointTextAnnotation = DirectCast(plotChart1.Annotations("pointText"), TextAnnotation)
                    pointTextAnnotation.Visible = False
                    .CursorY.SetCursorPosition(Double.NaN)   ' clear the cursor
                    .CursorX.SetCursorPosition(Double.NaN)   ' clear the cursor
                End If

            End With

            ' Forces the cursor and annotation changes to be redrawn at once rather than on the
            ' next paint.
            .UpdateCursor()
            .Invalidate()
            .Update()
        End With
    End Sub
    Private Sub DesignTabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignTabPage.Enter, SettingsTabPage.Enter
        LoopDesignSimTab.SendToBack()
    End Sub
    Private Sub SimTabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimTabPage.Enter
        LoopDesignSimTab.SendToBack()
    End Sub
    Private Sub ScopeTabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScopeTabPage.Enter
        LoopDesignSimTab.BringToFront()
    End Sub
    Private Sub plotTimeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles plotTimeButton.Click
        ' The boxes are refreshed after plotting so they match the newly drawn series and cursor
        ' state.
        plotting.plotTime(oscChart, oscChartNotesBox, settings, True)
        updateOscChartCursorBoxes()
    End Sub
    Private Sub oscChart_AxisViewChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ViewEventArgs) Handles oscChart.AxisViewChanged
        ' The X grid spacing is recomputed whenever zooming or scrolling changes the visible
        ' range.
        plotting.sizeXgrid(oscChart, False)
    End Sub
    ''' <summary>
    ''' Wired to MouseDown, not MouseClick. Needs at least two series: the last series is kept for
    ''' the second marker and the others are sweeps. Buttons other than left and middle are ignored.
    ''' </summary>
    Private Sub oscChart_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles oscChart.MouseDown

        ' Left button sets the X cursor at the nearest data point
        ' Middle button places the second marker at the nearest data point
        ' The cursor boxes then show the positions, their difference and the frequency from it

        Dim iScp As New Integer
        Dim iSweeps As New Integer
        Dim bIsCursorSet As New Boolean
        Dim left As Boolean = False
        Dim middle As Boolean = False
        Dim bIsSweepHit As New Boolean

        middle = e.Button = MouseButtons.Middle
        left = e.Button = MouseButtons.Left

        ' An empty "dTickScale" on Series(0) means no time plot has been drawn, so clicks do
        ' nothing.
        bIsCursorSet = Not oscChart.Series(0).GetCustomProperty("dTickScale") = ""
        If bIsCursorSet And (middle Or left) Then
            ' Sweeps are series 0 to iSweeps-1 and series iSweeps holds the second marker. With a
            ' single series, nothing happens.
            iSweeps = oscChart.Series.Count - 1
            If iSweeps > 0 Then
                Dim dXmax As New Double
                Dim dXmin As New Double
                Dim dYmax As New Double
                Dim dYmin As New Double
                Dim dX As Double
                Dim dY As Double

                With oscChart.ChartAreas(0)
                    dX = .AxisX.PixelPositionToValue(e.X)   ' cursor x position
                    dY = .AxisY.PixelPositionToValue(e.Y)   ' cursor y position
                    ' The click is converted to axis values and compared with the visible view, so
                    ' clicks outside the current zoom window are ignored.
                    dXmin = .AxisX.ScaleView.ViewMinimum   ' define a zoom box to check whether X in on the zoomed screen
                    dXmax = .AxisX.ScaleView.ViewMaximum
                    dYmin = .AxisY.ScaleView.ViewMinimum
                    dYmax = .AxisY.ScaleView.ViewMaximum
                End With

                If dX >= dXmin And dX <= dXmax And dY >= dYmin And dY <= dYmax Then   ' inside the zoom box

                    ' Determine if the click is withing the Y bounds of any sweeps
                    For iScp = 0 To iSweeps - 1
                        With oscChart.Series(iScp)
                            dYmin = Val(.GetCustomProperty("dYmin"))
                            dYmax = Val(.GetCustomProperty("dYmax"))
                            If dY >= dYmin And dY <= dYmax And dYmin <> dYmax Then
                                bIsSweepHit = True
                                Exit For
                            End If
                        End With
                    Next

                    ' After an Exit For, iScp still indexes the hit sweep. Without a hit the loop
                    ' leaves iScp at iSweeps, which is why the flag decides and series 0 is used
                    ' as the fallback.
                    If bIsSweepHit = True Then
                        ' findXvalDataPoint returns NaN for a series with fewer than two points. A
                        ' NaN marker or cursor then counts as unset in the cursor boxes.
                        dX = findXvalDataPoint(dX, oscChart.Series(iScp))
                    Else
                        dX = findXvalDataPoint(dX, oscChart.Series(0))
                    End If

                    ' Set the X-cursor if the left button is pressed
                    If middle Then
                        ' Replaces the marker's points with a vertical segment at dX from 0 to 20.
                        ' updateOscChartCursorBoxes reads X2 from the first of these points.
                        oscChart.Series(iSweeps).Points.Clear()
                        oscChart.Series(iSweeps).Points.AddXY(dX, 0.0)
                        oscChart.Series(iSweeps).Points.AddXY(dX, 20.0)
                    ElseIf left Then   'only the primary sweep has a cursor
                        oscChart.ChartAreas(0).CursorX.Position = dX
                    End If

                End If

                updateOscChartCursorBoxes()
            End If
        End If

    End Sub
    ''' <summary>
    ''' ZoomReset(0) undoes every stored zoom level, not just the last one. The grid is then
    ''' resized, the X1 cursor and the X2 marker points are cleared, and the boxes are refreshed,
    ''' which blanks them.
    ''' </summary>
    Private Sub oscChart_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles oscChart.MouseDoubleClick
        Dim iSweeps As New Integer

        With oscChart.ChartAreas(0)
            With .AxisX.ScaleView
                If .IsZoomed Then
                    .ZoomReset(0)
                End If
            End With
            plotting.sizeXgrid(oscChart, False)
            .CursorX.SetCursorPosition(Double.NaN)
            iSweeps = oscChart.Series.Count - 1
            If iSweeps >= 0 Then
                oscChart.Series(iSweeps).Points.Clear()
            End If
            updateOscChartCursorBoxes()
        End With
    End Sub
    ''' <summary>
    ''' For X values in ascending order, the early stop still finds the nearest point. With X = 0,
    ''' 1, 2, 3 and xVal = 1.4 the distances are 1.4, 0.4 and then 0.6, so the scan stops and
    ''' returns 1. A tie keeps the earlier point: xVal = 1.5 returns 1, because 0.5 is not less than
    ''' 0.5.
    ''' </summary>
    Private Function findXvalDataPoint(ByVal xVal As Double, ByRef series As Series) As Double
        ' Searches from the first data point for the X value nearest to xVal,
        ' stopping as soon as the distance no longer decreases
        ' Returns NaN if the series points collection has fewer than 2 points

        Dim dd As Double
        Dim dXval As Double
        Dim ibin As Integer
        Dim iXvalDPcount As Integer
        Dim dxDiff As Double = Double.MaxValue

        With series.Points
            iXvalDPcount = series.Points.Count

            If iXvalDPcount > 1 Then

                dxDiff = Math.Abs(xVal - .Item(0).XValue)
                dXval = .Item(0).XValue

                For ibin = 1 To iXvalDPcount - 1
                    dd = Math.Abs(xVal - .Item(ibin).XValue)
                    If dd < dxDiff Then
                        dXval = .Item(ibin).XValue
                        dxDiff = dd
                    Else
                        Exit For
                    End If
                Next
                Return dXval

            Else
                Return Double.NaN
            End If
        End With
    End Function
    ''' <summary>
    ''' X1 comes from the chart's X cursor and X2 from the first point of the last series. When
    ''' "dTickScale" is empty, no box is touched.
    ''' </summary>
    Private Sub updateOscChartCursorBoxes()
        Dim dFreq As New Double
        Dim iSweeps As New Integer
        Dim bIsX1set As Boolean = False
        Dim bIsX2set As Boolean = False
        Dim dX1 As Double
        Dim dX2 As Double

        With oscChart
            If .Series(0).GetCustomProperty("dTickScale") <> "" Then

                ' Read X2
                iSweeps = .Series.Count - 1
                If iSweeps >= 0 Then
                    If .Series(iSweeps).Points.Count > 0 Then
                        dX2 = .Series(iSweeps).Points(0).XValue
                        ' When the marker series has no points, dX2 stays 0 and X2 counts as
                        ' unset.
                        bIsX2set = Not Double.IsNaN(dX2)
                    End If
                End If

                ' Read X1
                dX1 = .ChartAreas(0).CursorX.Position
                bIsX1set = Not Double.IsNaN(dX1)

                ' Display X1 and X2
                If bIsX1set Then
                    oscChartX1Box.Text = stringRound(dX1, 3, True, True, False)
                Else
                    oscChartX1Box.Text = ""
                End If

                If bIsX2set Then
                    oscChartX2Box.Text = stringRound(dX2, 3, True, True, False)
                ElseIf Not Double.IsPositiveInfinity(dX2) Then
                    oscChartX2Box.Text = ""
                End If

                ' Store delta time and calculate frequency from delta time if both cursors are set
                If bIsX1set And bIsX2set Then

                    ' The difference is signed, X2 minus X1. The frequency uses its absolute
                    ' value: X1 = 2 and X2 = 7 give a difference of 5 and a frequency of 1000 / 5
                    ' = 200. When the two are equal the frequency box is blanked, which avoids a
                    ' division by zero.
                    oscChartX2X1Box.Text = stringRound(dX2 - dX1, 3, True, True, False)
                    If dX2 - dX1 <> 0 Then
                        dFreq = 1000 / Abs(dX2 - dX1)
                        oscChartFreqBox.Text = stringRound(dFreq, 6, False, True, False)
                    Else
                        oscChartFreqBox.Text = ""
                    End If

                Else
                    oscChartX2X1Box.Text = ""
                    oscChartFreqBox.Text = ""
                End If

            End If
        End With
    End Sub
#End Region

#Region "Design Calculators"

    ' update the design boxes and evaluation board setting boxes with current settings
    Private Sub stuffFreqsParams(Optional ByVal resetBWSuggestions As Boolean = False)

        Static unchanged As New Boolean
        Static currentPartIndex As New Byte

        ' This should be called after changing the part number, so reset the BW suggestions too

        updateFrefDsgnBox(True)
        updateBWToolStrip(True)
        updateOutputsDsgnBox(True)
        updateFoutTargDsgnBoxes(True)

        If currentPartIndex <> settings.PartIndex Then
            resetBWSuggestions = True
            currentPartIndex = settings.PartIndex
        End If

        If Not unchanged Or resetBWSuggestions Then
            updateOptBWToolStripTextBox(False)
            unchanged = True
        End If
    End Sub
    ''' <summary>
    ''' Enter commits the value and recalculates the dependent boxes and frequencies, then runs
    ''' checkBWFreq. Leaving the box does the same without checkBWFreq.
    ''' </summary>
    Private Sub FrefDsgnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FrefDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateFrefDsgnBox()
            updateReff0Box()
            updateCalcFreqs()
            checkBWFreq(0, 0)
        End If
    End Sub
    Private Sub FrefDsgnBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles FrefDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateFrefDsgnBox()
        updateReff0Box()
        updateCalcFreqs()
    End Sub
    ''' <summary>
    ''' The label and limits depend on settings.is52. When it is set, the box is "Fref" with
    ''' reference limits; otherwise it is "Fin" with the VCO limits. Typed values are clamped to 1.0
    ''' up to the maximum but not to the minimum; a value below the minimum is kept and shown in
    ''' bold red. For example, with a minimum of 10, typing 5 keeps 5 and marks it red.
    ''' </summary>
    Private Sub updateFrefDsgnBox(Optional ByVal getSettings As Boolean = False)
        Dim finMin As Double
        Dim finMax As Double
        Dim freqD As Decimal

        If Not settings.is52 Then
            FrefDsgnLabel.Text = "Fin"
            finMax = dC.FVCOMAXMHZ(partIndex)
            finMin = dC.FVCOMINMHZ(partIndex)

            If getSettings Then
                freqD = settings.FinMHz
            Else
                freqD = limit(parseDec(Trim(FrefDsgnBox.Text)), 1.0, finMax)
            End If

        ElseIf settings.is52 Then
            FrefDsgnLabel.Text = "Fref"
            finMax = dC.FREFMAXMHZ(partIndex)
            finMin = dC.FREFMINMHZ(partIndex)

            If getSettings Then
                freqD = settings.FrefMHz
            Else
                freqD = limit(parseDec(Trim(FrefDsgnBox.Text)), 1.0, finMax)
            End If
        End If

        ' update settings and screen
        With FrefDsgnBox
            .Text = stringRound(freqD, 4, True, True, False)

            If Not settings.is52 Then
                ' Settings are written only when the value differs, so reloading with getSettings
                ' does not count as a change.
                If settings.FinMHz <> freqD Then settings.FinMHz = freqD

            ElseIf settings.is52 Then
                ' A changed Fref blanks the optimal-bandwidth suggestion, unless events are
                ' suspended.
                If settings.FrefMHz <> freqD Then
                    settings.FrefMHz = freqD

                    If Not SuspendEvents Then
                        updateOptBWToolStripTextBox(False)
                    End If
                End If

            End If

            ' Change the font to red and bold if the frequency is below the minimum
            If freqD < finMin Then
                .ForeColor = Color.Red
                ' A new Font is built from the current one each time so that only the style
                ' changes.
                .Font = New Font(.Font, FontStyle.Bold)
            Else
                .ForeColor = Color.Black
                .Font = New Font(.Font, FontStyle.Regular)

            End If
        End With
    End Sub
    ' Mono delivers Enter in the drop-down as a Click with plain EventArgs, with no KeyDown.
    Private Sub BWToolStripTextBox_KeyDown_Leave(ByVal sender As Object, ByVal e As Object) Handles BWToolStripTextBox.LostFocus, BWToolStripTextBox.KeyDown, BWToolStripTextBox.Click
        ' e is typed Object, so e.KeyCode is late-bound and only read after the type check.
        ' Matching is on the exact type: a KeyEventArgs commits only on Return, a plain EventArgs
        ' always commits, and any other argument type is ignored.
        Dim isKey As Boolean = False

        If SuspendEvents Then Exit Sub

        'Evaluates whether the event is a keypress or lost focus event
        'Evaluates whether a keypress event had the return key pressed
        If e.GetType.Equals(GetType(KeyEventArgs)) Then
            If e.KeyCode = Keys.Return Then
                isKey = True
            End If
        ElseIf e.GetType.Equals(GetType(EventArgs)) Then
            isKey = True
        End If

        If isKey = True Then
            updateBWToolStrip()
        End If
    End Sub
    ''' <summary>
    ''' Typed values are clamped to 0.01–16700 kHz, so typing 20000 stores 16700. The value is
    ''' written to settings and to the menu caption, shown as the formatted value plus " kHz" and a
    ''' trailing marker character. BWPanel is enabled only when settings.is52 is set.
    ''' </summary>
    Private Sub updateBWToolStrip(Optional ByVal getSettings As Boolean = False)
        Dim kHz As Double
        Dim text As String

        BWPanel.Enabled = settings.is52
        With BWToolStripTextBox
            If getSettings Then
                kHz = settings.BWgoalKHz
            Else
                kHz = parseDbl(Trim(.Text))
                kHz = limit(kHz, 0.01, 16700.0)
            End If

            text = stringRound(kHz, 3, False, True, False)
            .Text = text
            settings.BWgoalKHz = kHz
        End With

        BWMenuItem.Text = text & " kHz " & ChrW(9658)
    End Sub
    ''' <summary>
    ''' Passing False blanks the suggestion to "NA" and sets optLBWkHz to 0, which
    ''' OptBWToolStripTextBox_DoubleClick treats as having no suggestion.
    ''' </summary>
    Private Sub updateOptBWToolStripTextBox(ByVal recBW As Boolean)

        With OptBWToolStripTextBox
            If recBW Then
                .Text = stringRound(optLBWkHz, 3, False, False, False)
            Else
                .Text = "NA"
                optLBWkHz = 0.0
            End If
        End With
    End Sub
    Private Sub OptBWToolStripTextBox_DoubleClick(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles OptBWToolStripTextBox.DoubleClick
        ' Copies the suggested bandwidth into the goal box and commits it through
        ' updateBWToolStrip. Does nothing when RecBW is off or no suggestion exists.
        If Not settings.RecBW Or optLBWkHz = 0.0 Then Exit Sub
        With OptBWToolStripTextBox
            BWToolStripTextBox.Text = Trim(.Text)
            updateBWToolStrip()
        End With
    End Sub
    ''' <summary>
    ''' Created on the first justifyStr call, set to pixel units, and reused on later calls.
    ''' </summary>
    Private g As Graphics
    ''' <summary>
    ''' Pads srcStr with leading spaces until it fills pixSize pixels. When center is set, it puts
    ''' half the padding on each side instead.
    ''' </summary>
    Private Function justifyStr(ByVal srcStr As String, ByVal font As Font, ByVal pixSize As Integer, Optional ByVal center As Boolean = False) As String
        Dim numOfSpacesToPad As Single
        Dim k As Single
        Dim templateStr As String = "  "
        Dim widthStr As Single 'width of srcStr in pixels
        Dim outStr As String
        If g Is Nothing Then
            g = CreateGraphics()
            g.PageUnit = GraphicsUnit.Pixel
        End If

        'Lines below calculate width of space in pixels
        k = g.MeasureString(" !", font).Width - g.MeasureString("!", font).Width
        widthStr = g.MeasureString(srcStr, font).Width

        ' Example: pixSize 100, text width 60 and space width 4 give 10 spaces, or 5 on each side
        ' when centered. CInt rounds the count, and when less than one space would fit the string
        ' is returned unchanged.
        numOfSpacesToPad = (pixSize - widthStr) / k

        If center Then
            numOfSpacesToPad = numOfSpacesToPad / 2
        End If

        If numOfSpacesToPad >= 1.0 Then
            outStr = StrDup(CInt(numOfSpacesToPad), " ") & srcStr
            If center Then
                outStr = outStr & StrDup(CInt(numOfSpacesToPad), " ")
            End If
        Else
            outStr = srcStr
        End If

        Return outStr

    End Function
    Private Sub updateFoutTargDsgnBoxes(Optional ByVal getSettings As Boolean = False)
        Dim index As Short
        ' The loop bound is inclusive, so MAXOUTPUT + 1 outputs are updated, from index 0 to
        ' MAXOUTPUT.
        For index = 0 To devConst.MAXOUTPUT
            updateFoutTargDsgnBox(index, getSettings)
        Next
    End Sub

    Private Sub KvcoMinDsgnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KvcoMinDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateKvcoMinDsgnBox()
            updateKvcoCalcBox()
            updateBWFreq(0, 0)
            checkBWFreq(0, 0)
        End If
    End Sub
    Private Sub KvcoMinDsgnBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles KvcoMinDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateKvcoMinDsgnBox()
        updateKvcoCalcBox()
        updateBWFreq(0, 0)
    End Sub
    ''' <summary>
    ''' A part index of 0 or more only loads the display. It shows the imported VCO noise parameters
    ''' when the box is disabled, and that part's stored parameters otherwise. The default of -1
    ''' commits the typed value to the current part.
    ''' </summary>
    Private Sub updateKvcoMinDsgnBox(Optional ByVal part As Short = -1)
        Dim kvcoMin As Double

        With KvcoMinDsgnBox
            ' The box is read-only while imported VCO noise parameters are in use, and then typed
            ' values are never committed.
            .Enabled = Not (settings.UseVCONoise And settings.VCONoiseParamsImported)

            If part > -1 Then
                If Not .Enabled Then
                    kvcoMin = settings.VCONoiseParams.KvcoMin
                Else
                    kvcoMin = settings.VCOparamsA(part).KvcoMin
                End If

                .Text = stringRound(kvcoMin, 5, False, True, False)
                kvcoMin = settings.VCOparamsA(part).KvcoMin

            Else
                If .Enabled Then
                    part = settings.PartIndex
                    kvcoMin = parseDbl(Trim(.Text))
                    ' Clamped to 0.001–9999.9. A value above the part's KvcoMax is rejected with a
                    ' message and the stored minimum is restored.
                    kvcoMin = limit(kvcoMin, 0.001, 9999.9)
                    Regs6952.AutoRead = False
                    If kvcoMin > settings.VCOparamsA(part).KvcoMax Then
                        MsgBox("Factor must be less than Kvco Max")
                        kvcoMin = settings.VCOparamsA(part).KvcoMin
                    End If
                    .Text = stringRound(kvcoMin, 5, False, True, False)
                    settings.VCOparamsA(part).KvcoMin = kvcoMin  'make sure settings are updated
                End If
            End If
        End With
    End Sub
    Private Sub KvcoMaxDsgnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KvcoMaxDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateKvcoMaxDsgnBox()
            updateKvcoCalcBox()
            updateBWFreq(0, 0)
            checkBWFreq(0, 0)
        End If
    End Sub
    Private Sub KvcoMaxDsgnBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles KvcoMaxDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateKvcoMaxDsgnBox()
        updateKvcoCalcBox()
        updateBWFreq(0, 0)
    End Sub
    ''' <summary>
    ''' Mirrors updateKvcoMinDsgnBox for the maximum. With a stored KvcoMin of 10, typing 5 shows a
    ''' message and the box reverts to the stored maximum.
    ''' </summary>
    Private Sub updateKvcoMaxDsgnBox(Optional ByVal part As Short = -1)
        Dim kvcoMax As Double

        With KvcoMaxDsgnBox
            .Enabled = Not (settings.UseVCONoise And settings.VCONoiseParamsImported)

            If part > -1 Then
                If Not .Enabled Then
                    kvcoMax = settings.VCONoiseParams.KvcoMax
                Else
                    kvcoMax = settings.VCOparamsA(part).KvcoMax
                End If

                .Text = stringRound(kvcoMax, 5, False, True, False)
            Else
                If .Enabled Then
                    part = settings.PartIndex
                    kvcoMax = parseDbl(Trim(.Text))
                    kvcoMax = limit(kvcoMax, 0.001, 9999.9)

                    If kvcoMax < settings.VCOparamsA(part).KvcoMin Then
                        MsgBox("Factor must be greater than Kvco Min")
                        kvcoMax = settings.VCOparamsA(part).KvcoMax
                    End If

                    .Text = stringRound(kvcoMax, 5, False, True, False)
                    settings.VCOparamsA(part).KvcoMax = kvcoMax
                End If
            End If
        End With
    End Sub
    Private Sub FvcoMaxDsgnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FvcoMaxDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateFvcoMaxDsgnBox()

        End If
    End Sub
    Private Sub FvcoMaxDsgnBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles FvcoMaxDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateFvcoMaxDsgnBox()
    End Sub
    ''' <summary>
    ''' Uses the same part-index convention as the Kvco boxes. Its Enter and Leave handlers only
    ''' commit the value and do not recalculate bandwidth.
    ''' </summary>
    Private Sub updateFvcoMaxDsgnBox(Optional ByVal part As Short = -1)
        Dim fMax As Double

        With FvcoMaxDsgnBox
            .Enabled = Not (settings.UseVCONoise And settings.VCONoiseParamsImported)

            If part > -1 Then
                If Not .Enabled Then
                    fMax = settings.VCONoiseParams.FreqMaxMHz
                Else
                    fMax = settings.VCOparamsA(part).FreqMaxMHz
                End If

                .Text = stringRound(fMax, 5, False, True, False)
            Else
                If .Enabled Then
                    part = settings.PartIndex
                    fMax = parseDbl(Trim(.Text))
                    ' The allowed range runs from 90% of the part's VCO minimum to 110% of its
                    ' maximum. For example, limits of 2000 and 4000 MHz allow 1800–4400 MHz.
                    fMax = limit(fMax, 0.9 * dC.FVCOMINMHZ(partIndex), 1.1 * dC.FVCOMAXMHZ(partIndex))

                    ' A maximum below the stored FreqMinMHz is rejected with a message and the
                    ' stored maximum is restored.
                    If fMax < settings.VCOparamsA(part).FreqMinMHz Then
                        MsgBox("Frequency must be greater than Fvco Min")
                        fMax = settings.VCOparamsA(part).FreqMaxMHz
                    End If

                    .Text = stringRound(fMax, 5, False, True, False)
                    settings.VCOparamsA(part).FreqMaxMHz = fMax
                End If
            End If
        End With
    End Sub
    Private Sub FvcoMinDsgnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FvcoMinDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateFvcoMinDsgnBox()

        End If
    End Sub
    Private Sub FvcoMinDsgnBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles FvcoMinDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateFvcoMinDsgnBox()
    End Sub
    ''' <summary>
    ''' Mirrors updateFvcoMaxDsgnBox. It uses the same 90%–110% clamp and rejects a minimum above
    ''' the stored FreqMaxMHz.
    ''' </summary>
    Private Sub updateFvcoMinDsgnBox(Optional ByVal part As Short = -1)
        Dim fMin As Double

        With FvcoMinDsgnBox
            .Enabled = Not (settings.UseVCONoise And settings.VCONoiseParamsImported)

            If part > -1 Then
                If Not .Enabled Then
                    fMin = settings.VCONoiseParams.FreqMinMHz
                Else
                    fMin = settings.VCOparamsA(part).FreqMinMHz
                End If

                .Text = stringRound(fMin, 5, False, True, False)
            Else
                If .Enabled Then
                    part = settings.PartIndex
                    fMin = parseDbl(Trim(.Text))
                    fMin = limit(fMin, 0.9 * dC.FVCOMINMHZ(partIndex), 1.1 * dC.FVCOMAXMHZ(partIndex))

                    If fMin > settings.VCOparamsA(part).FreqMaxMHz Then
                        MsgBox("Frequency must be less than Fvco Max")
                        fMin = settings.VCOparamsA(part).FreqMinMHz
                    End If

                    .Text = stringRound(fMin, 5, False, True, False)
                    settings.VCOparamsA(part).FreqMinMHz = fMin
                End If
            End If
        End With
    End Sub
    Private Sub VCOf0Box_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VCOf0Box.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            ' Passing -1 selects commit mode, the same part convention the other VCO boxes use.
            updateVCOf0Box(-1)
        End If
    End Sub
    Private Sub VCOf0Box_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles VCOf0Box.Leave
        If SuspendEvents Then Exit Sub
        updateVCOf0Box(-1)
    End Sub

#End Region

End Class
