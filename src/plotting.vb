' Computes phase-locked-loop responses and draws them on a Windows Forms Chart: open- and
' closed-loop transfer functions, reference, VCO and per-output phase noise with rms jitter, a
' time view of the output pulse trains, and a search for the offset where scaled reference noise
' rises above VCO noise. Each plot routine builds a plotData container and lets plotFuncs.genXVals
' lay out the x axis. It then fills the y series from a user noise table, the parametric noise
' model or transfer functions built from complex, xFunc and filtFunc objects, sets the titles and
' hands the container to initFreqPlot or initTimePlot. genXVals must run before any y generator,
' because setting numSeries and numPoints reallocates and clears every y array. The
' transfer-function plots call genPLLFuncs and genLF2VCO_Func first, so the divider, charge-pump
' and filter objects exist before any point is evaluated, and levels stay in dB for display except
' where they are summed or integrated as linear power.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting


''' <summary>
''' Each plot routine creates its own plotFuncs, plotData and filter objects, so interpolation
''' cursors and transfer-function state start fresh on every plot.
''' </summary>
Public Module plotting

#Region "basic functions in dB"

    ''' <summary>
    ''' Turns an amplitude ratio into dB. Zero returns -200 instead of negative infinity, which
    ''' matches the -200 lower bound used when initFreqPlot auto-scales the Y axis. Example: 10
    ''' gives 20 dB and 0.5 gives -6.02 dB; a negative input gives NaN from Log10.
    ''' </summary>
    Public Function dB20(ByVal value As Double) As Double
        If value = 0 Then
            Return -200
        End If
        Return 20 * Log10(value)
    End Function

    ''' <summary>
    ''' Turns a power ratio into dB. There is no zero guard, so Log10(0) yields negative infinity;
    ''' the noise generators add a 1e-21 offset before calling it for that reason. Example: 2 gives
    ''' 3.01 dB.
    ''' </summary>
    Public Function dB10(ByVal value As Double) As Double
        Return 10 * Log10(value)
    End Function

    ''' <summary>
    ''' Inverse of dB10, from dB back to a linear power ratio. Example: -100 gives 1e-10.
    ''' </summary>
    Public Function aLog10(ByVal value As Double) As Double
        Return (10.0 ^ (value / 10.0))
    End Function

    ''' <summary>
    ''' Inverse of dB20, from dB back to an amplitude ratio. Example: -6.02 gives about 0.5.
    ''' </summary>
    Public Function aLog20(ByVal value As Double) As Double
        Return (10.0 ^ (value / 20.0))
    End Function

    ''' <summary>
    ''' Adds two dB levels as uncorrelated powers. Example: -100 and -100 give 2e-10, which is
    ''' -96.99 dB; -100 and -110 give 1.1e-10, which is -99.59 dB.
    ''' </summary>
    Public Function sumPowDB(ByVal dB1 As Double, ByVal dB2 As Double) As Double
        Return dB10(aLog10(dB1) + aLog10(dB2))
    End Function


#End Region


#Region "plot results"

    ''' <summary>
    ''' Draws open-loop gain magnitude and phase. genPLLFuncs puts 1/N into complexA and Icp/(2π)
    ''' into complexB, genLF2VCO_Func builds the loop filter plus VCO sections for the selected
    ''' filter type, and genOloopLF2VCOPoints multiplies them point by point into series 0 in dB and
    ''' series 1 in degrees.
    ''' </summary>
    Public Sub plotOpenLoop(ByRef plotChart As Chart, ByRef settings As settingsClass)

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData
        Dim filtFunc As New filtFunc
        Dim complexA As New complex
        Dim complexB As New complex

        plotFuncs.genPLLFuncs(complexA, complexB, settings)
        plotFuncs.genLF2VCO_Func(filtFunc, settings.FiltParams(settings.FiltType), settings.CalcKvcoMHzV)

        With settings
            ' GraphStart is scaled by 1000 and GraphStop by 1e6 to get Hz. Two series are
            ' requested, one for magnitude and one for phase; frequency mode reads only the first
            ' element of the start array.
            plotFuncs.genXVals(plotData, New Double() {.GraphStart * 1000}, .GraphStop * 1000000.0#, .GraphPoints, .GraphLogX, 2)
            ' complexB is passed as Ax and complexA as Bx. The generator only multiplies the two,
            ' so the product Icp/(2πN) is the same in either order.
            plotFuncs.genOloopLF2VCOPoints(plotData, complexB, filtFunc, complexA, .FiltType)
            With plotData
                .titles(0) = "  Open Loop Transfer Function  "
                .titles(1) = "  ( dB , degrees )  "
                .titles(2) = Format(settings.CalcFvcoMHz, "###0.0") & " MHz"
                .titles(3) = ""

                .seriesNames(0) = "Mag"
                .seriesNames(1) = "Phase"
            End With

            ' With plotType 3, initFreqPlot applies no per-output enable checks, and series 2 to
            ' 12 are hidden because numSeries is 2.
            initFreqPlot(plotChart, settings, plotData, 3)
        End With

    End Sub


    ''' <summary>
    ''' Draws the closed-loop magnitude normalised to the divider: the generator forms 1/(1/N +
    ''' 1/A), where A is the charge-pump, filter and VCO product, and scales by 1/N. In band, A is
    ''' much larger than N and the curve sits near 0 dB; out of band it follows A/N downwards.
    ''' </summary>
    Public Sub plotClosedLoop(ByRef plotChart As Chart, ByRef settings As settingsClass)

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData
        Dim filtFunc As New filtFunc
        Dim complexA As New complex
        Dim complexB As New complex

        plotFuncs.genPLLFuncs(complexA, complexB, settings)
        plotFuncs.genLF2VCO_Func(filtFunc, settings.FiltParams(settings.FiltType), settings.CalcKvcoMHzV)

        With settings
            plotFuncs.genXVals(plotData, New Double() {.GraphStart * 1000}, .GraphStop * 1000000.0#, .GraphPoints, .GraphLogX, 1)
            ' Here Ax must be Icp/(2π) and Bx must be 1/N, because the generator inverts Ax and
            ' adds Bx, so the argument order matters, unlike in the open-loop call.
            plotFuncs.genCloopLF2VCOPoints(plotData, complexB, filtFunc, complexA, True)
            With plotData
                .titles(0) = "  Closed Loop Transfer Function  "
                .titles(1) = "  ( dB )  "
                .titles(2) = Format(settings.CalcFvcoMHz, "###0.0") & " MHz"
                .titles(3) = ""

                .seriesNames(0) = "Mag"
            End With

            ' plotType 4 draws only series 0; all the others are cleared and hidden because
            ' numSeries is 1.
            initFreqPlot(plotChart, settings, plotData, 4)
        End With

    End Sub


    ''' <summary>
    ''' Builds the reference phase-noise curve either from the user table RefNoise, interpolated on
    ''' log frequency, or from the parametric model in genYNoise. When paintChart is False nothing
    ''' is drawn and the filled plotData is returned. When the chart is painted the function returns
    ''' Nothing, so a caller that needs the data must pass False.
    ''' </summary>
    Public Function plotRefNoise(ByRef plotChart As Chart, ByRef settings As settingsClass, Optional ByVal paintChart As Boolean = True) As plotData

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData

        With settings
            plotFuncs.genXVals(plotData, New Double() {.GraphStart * 1000}, .GraphStop * 1000000.0#, .GraphPoints, .GraphLogX, 1)
            If settings.UseRefNoise Then
                plotFuncs.interpYNoise(plotData, settings.RefNoise)
            Else
                With .REFparams
                    ' Offsets in kHz become Hz. LmDBc is the level at LmOffsetKHz, Freq1fKHz is
                    ' where the 1/f³ term equals the 1/f² term, and LmFloorDBc is a flat floor
                    ' added as linear power.
                    plotFuncs.genYNoise(plotData, .LmDBc, .LmOffsetKHz * 1000, .Freq1fKHz * 1000, .LmFloorDBc)
                End With
            End If

            With plotData
                .titles(0) = "  Reference Source Phase Noise  "
                .titles(1) = "  ( dBc / Hz )  "
                .titles(2) = Format(settings.FrefMHz, "###0.0") & " MHz"
                .titles(3) = ""

                .seriesNames(0) = "Ref @ Fref"
            End With

            If paintChart Then
                ' plotType 0 makes initFreqPlot show whatever series exist without output enable
                ' checks.
                initFreqPlot(plotChart, settings, plotData, 0)
            Else
                Return plotData
            End If
        End With

        Return Nothing

    End Function


    ''' <summary>
    ''' Same flow as plotRefNoise for the VCO. The parametric branch takes its level from
    ''' settings.CalcVCOLm, read once before entering the parameter block, and the remaining model
    ''' parameters come from the VCOparamsA entry selected by PartIndex.
    ''' </summary>
    Public Function plotVCONoise(ByRef plotChart As Chart, ByRef settings As settingsClass, Optional ByVal paintChart As Boolean = True) As plotData

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData
        Dim CalcVCOLm As Double

        With settings
            CalcVCOLm = .CalcVCOLm

            plotFuncs.genXVals(plotData, New Double() {.GraphStart * 1000}, .GraphStop * 1000000.0#, .GraphPoints, .GraphLogX, 1)
            If settings.UseVCONoise Then
                plotFuncs.interpYNoise(plotData, settings.VCONoise)
            Else
                With .VCOparamsA(.PartIndex)
                    plotFuncs.genYNoise(plotData, CalcVCOLm, .LmOffsetKHz * 1000, .Freq1fKHz * 1000, .LmFloorDBc)
                End With

            End If

            With plotData
                .titles(0) = "  VCO Phase Noise  "
                .titles(1) = "  ( dBc / Hz )  "
                .titles(2) = Format(settings.CalcFvcoMHz, "###0.0") & " MHz"
                .titles(3) = ""
                .seriesNames(0) = "VCO @ Fvco"
            End With

            If paintChart Then
                initFreqPlot(plotChart, settings, plotData, 1)
            Else
                Return plotData
            End If

        End With
        Return Nothing

    End Function


    ''' <summary>
    ''' Produces per-output phase noise and rms jitter. Thirteen series are laid out: outputs 0 to
    ''' MAXOUTPUT, then VCO noise at MAXOUTPUT+1 and reference noise at MAXOUTPUT+2. The noise
    ''' generators and the name assignments below address these as series 11 and 12, so the layout
    ''' lines up only when MAXOUTPUT is 10.
    ''' </summary>
    Public Function plotTotalNoise(ByRef plotChart As Chart, ByRef settings As settingsClass, Optional ByVal paintChart As Boolean = True) As plotData

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData
        Dim xFunc As New xFunc
        Dim filtFunc As New filtFunc
        Dim FpfdHz As Double
        Dim KvcoHz As Double
        Dim CalcVCOLm As Double
        Const numPlotSeries As Short = devConst.MAXOUTPUT
        Dim Mvals(numPlotSeries) As Integer
        Dim VnsqSum(numPlotSeries) As Double
        Dim LmOutFloor(numPlotSeries) As Double
        Dim complexA As New complex
        Dim complexB As New complex
        Dim OutSeries As Short
        Dim rmsJitter_ps As Double
        Dim jitterText As String

        ' Argument order differs from the other plots: complexB receives 1/N and complexA receives
        ' Icp/(2π). This matches the PFDx-then-Nx order that genNoiseCloopPoints expects below.
        plotFuncs.genPLLFuncs(complexB, complexA, settings)
        plotFuncs.genLF2VCO_Func(filtFunc, settings.FiltParams(settings.FiltType), settings.CalcKvcoMHzV)

        With settings
            FpfdHz = .CalcFpfdMHz * 1000000
            KvcoHz = .CalcKvcoMHzV * 1000000.0#
            CalcVCOLm = .CalcVCOLm

            ' Frequency axis with 13 series; every y array is cleared here, so both noise sources
            ' must be generated after this call.
            plotFuncs.genXVals(plotData, New Double() {.GraphStart * 1000}, .GraphStop * 1000000.0#, .GraphPoints, .GraphLogX, 13)
            If settings.UseRefNoise Then
                ' A table-based reference curve goes into the last series and the VCO curve into
                ' the one before it, matching the order genNoiseCloopPoints reads.
                plotFuncs.interpYNoise(plotData, settings.RefNoise, numPlotSeries + 2)
            Else
                With .REFparams
                    plotFuncs.genYNoise(plotData, .LmDBc, .LmOffsetKHz * 1000, .Freq1fKHz * 1000, .LmFloorDBc, numPlotSeries + 2)
                End With
            End If
            If settings.UseVCONoise Then
                plotFuncs.interpYNoise(plotData, settings.VCONoise, numPlotSeries + 1)
            Else
                With .VCOparamsA(.PartIndex)
                    plotFuncs.genYNoise(plotData, CalcVCOLm, .LmOffsetKHz * 1000, .Freq1fKHz * 1000, .LmFloorDBc, numPlotSeries + 1)
                End With
            End If
            ' M divides and output floors are copied into plain arrays, because the generators
            ' index them by output number.
            For OutSeries = 0 To numPlotSeries
                Mvals(OutSeries) = .M(OutSeries)
                LmOutFloor(OutSeries) = .CalcOutLm(OutSeries)
            Next

            ' is52 selects the closed-loop model, which combines reference, phase-detector floor,
            ' 1/f and loop-filter noise. Otherwise only the VCO series is divided by each M and
            ' the reference series keeps its generated values.
            If .is52 Then
                plotFuncs.genNoiseCloopPoints(plotData, complexA, filtFunc, complexB, .RAO, Mvals, .R, FpfdHz, VnsqSum, .LmNorm, .LmNorm1f, LmOutFloor)
            Else
                plotFuncs.genNoiseOloopPoints(plotData, Mvals, VnsqSum, LmOutFloor)
            End If

            jitterText = ""

            ' Each VnsqSum is the trapezoid integral of linear single-sideband noise power over
            ' the plotted offsets. Doubling it and taking the square root gives rms phase in
            ' radians, and dividing by 2π·Fout gives time; with Fout in MHz the 1e-6 factor gives
            ' picoseconds. Example: 0.001 rad at 100 MHz gives 0.001/(2π·100·1e-6) ≈ 1.59 ps.
            For OutSeries = 0 To numPlotSeries
                ' A jitter line is written only for an output with a positive integral, plotting
                ' enabled and PD equal to 0. Other outputs keep the raw integral and are left out
                ' of the text.
                If (VnsqSum(OutSeries) > 0) And (.OutputPlotEn(OutSeries) = True) And (.PD(OutSeries) = 0) Then
                    VnsqSum(OutSeries) = Sqrt(2 * VnsqSum(OutSeries))
                    rmsJitter_ps = VnsqSum(OutSeries) / (TWOPI * .CalcFoutMHz(OutSeries) * 0.000001D)
                    jitterText &= "OUT" & Format(OutSeries, "") & ": "
                    jitterText &= Format(rmsJitter_ps, "###0.000") & " ps" & vbCrLf
                End If
            Next
        End With
        ' titles
        With plotData
            .titles(0) = "  Output Phase Noise Summary  "
            .titles(1) = "  ( dBc / Hz )  "
            .titles(2) = Format(settings.CalcFvcoMHz, "###0.0") & " MHz" & vbCrLf
            ' When no output qualifies, jitterText stays empty and initFreqPlot hides the
            ' statistics group.
            .titles(3) = jitterText
            For OutSeries = 0 To numPlotSeries
                .seriesNames(OutSeries) = "OUT" & Format(OutSeries, "")
            Next
            .seriesNames(11) = "VCO @ Fvco"
            .seriesNames(12) = "Ref @ Fvco"
        End With

        If paintChart Then
            ' plotType 2 makes initFreqPlot hide outputs that are not enabled or that are powered
            ' down, and hide series 12 when is52 is false.
            initFreqPlot(plotChart, settings, plotData, 2)
        Else
            Return plotData
        End If
        Return Nothing

    End Function

    ''' <summary>
    ''' Draws a time view of each output whose PD is at most 1, plus a REF or IN trace and, when
    ''' PARSYNC is 1, a SYNC trace, as square-wave squiggles stacked up the Y axis. It first sizes
    ''' the time window from divides and delays, then builds one x array per trace with genXVals in
    ''' time mode and fills each trace with genYsquiggle. When SRQMD is 1 it also trims the leading
    ''' points and flattens edges outside the synchronised window before drawing.
    ''' </summary>
    Public Sub plotTime(ByRef plotChart As Chart, ByRef plotText As RichTextBox, ByRef settings As settingsClass, Optional ByVal paintChart As Boolean = True)

        Dim IDX0, numEdges As Integer       ' SRQ target edge of 0-divide
        Dim IDY, IDYmax, deltaIDY, deltaIDYmax, IDYs As Double
        Dim row0Max As Double
        Dim row1Max As Integer
        Dim seriesColor As System.Drawing.Color
        Dim seriesDash As DataVisualization.Charting.ChartDashStyle
        Dim showRef As Boolean
        Dim d1 As Boolean = True
        Dim showIn As Boolean
        Dim showSync As Boolean
        Dim SYSCTpulses As Short
        Dim thighEdges As Integer
        Dim text As String
        Dim textColor As System.Drawing.Color
        Dim textDash As DataVisualization.Charting.ChartDashStyle
        Dim textFont, unSYNCTfont As Font
        Dim ITx As Double
        Dim divide0, divide1 As Integer
        Dim state0Divide, state1Divide As Integer
        Dim i, j As Short
        Dim plotIT0() As Double
        Dim plotData1 As plotData
        Dim edgeDir As Short

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData

        ' set default font attribute for results text
        With plotChart.ChartAreas(0).AxisY.LabelStyle.Font
            ' Both fonts take the family of the Y-axis labels, so the chart must already have
            ' ChartAreas(0) configured.
            textFont = New System.Drawing.Font(.Name, 9, FontStyle.Bold, GraphicsUnit.Point)
            unSYNCTfont = New System.Drawing.Font(.Name, 8, FontStyle.Bold, GraphicsUnit.Point)
        End With

        textColor = System.Drawing.Color.Maroon
        seriesColor = textColor
        textDash = DataVisualization.Charting.ChartDashStyle.Solid
        seriesDash = DataVisualization.Charting.ChartDashStyle.Dash

        ' pulse train scaling
        With settings
            ' One x point is half a VCO period in ns. Example: Fvco 2500 MHz gives 0.2 ns per
            ' point, so a divide-by-M output that toggles every M points has a period of M VCO
            ' cycles.
            plotData.dTickScale = 0.5 / .CalcFvcoMHz * 1000

            ' Each trace is 1 unit tall with 0.5 units of gap. Through dYMin, trace k spans 1.5k
            ' to 1.5k+1, so trace 0 is 0 to 1 and trace 1 is 1.5 to 2.5.
            plotData.dYoffset = 0
            plotData.dYScale = 1
            plotData.dYseparation = 0.5

            ' determine last edge times and max pulse width occuring before the last tick on the time axis
            row1Max = 0
            ' These maxima are rebuilt on every call and are filled only from outputs that will be
            ' drawn.
            row0Max = 0
            IDYmax = 0
            numEdges = 0

            ' SYSCTpulses is a table indexed by the current SYSCT setting; its value is the frame
            ' length used for mode 3 outputs below.
            SYSCTpulses = .SYSCTpulses(.SYSCT)
            For i = 0 To devConst.MAXOUTPUT
                ' Outputs with PD 0 or 1 each get a trace and add one edge; larger PD values are
                ' left out of the plot entirely.
                If .PD(i) <= 1 Then
                    numEdges += 1
                    'use width of pulse because max IDX0 could be large and even
                    IDX0 = 2.25 * .M(i)
                    ' The output's delay in ns is turned into tick units by dividing by
                    ' dTickScale; with SRQEN set, half of DDEL is added on top.
                    IDY = .ADELns(i, True) / plotData.dTickScale
                    If .SRQEN(i) > 0 Then
                        IDY += 0.5 * .DDEL(i)
                        If .SRQMD = 1 And .MODE(i) = 1 Then
                            GoTo next1
                        ElseIf .SRQMD = 1 And .MODE(i) = 3 Then
                            ' With SRQMD 1, mode 1 jumps past this widening and keeps 2.25·M,
                            ' while mode 3 widens the window to M·(3 + SYSCTpulses) so the whole
                            ' frame fits.
                            IDX0 = .M(i) * (3 + SYSCTpulses)
                        End If
                    End If
next1:
                    ' IDYmax keeps the largest width-plus-delay over all drawn outputs and later
                    ' sets the number of points.
                    IDYmax = Math.Max(IDX0 + IDY, IDYmax)
                    row0Max = Math.Max(IDY, row0Max)
                    row1Max = Math.Max(IDX0, row1Max)
                End If
            Next

            ' The routine leaves before any chart or data change when every output has PD above 1.
            If numEdges = 0 Then
                MsgBox("All outputs powered down." & vbCrLf & vbCrLf & "Nothing to plot.")
                Exit Sub
            End If

            ' determine ITx
            ITx = 0
            ' ITx collects extra leading clocks for SYNC and for the R counter; those clocks are
            ' added to synchronised delays further down.
            IDYs = 0
            If .is52 Then
                showRef = True
                showIn = False
                ' The REF trace takes one more series slot.
                numEdges += 1

                If .PARSYNC = 1 Then
                    showSync = True
                    numEdges += 1
                    ITx += 1 + .N
                    ' 1000·FrefMHz is the number of REF cycles in 1 ms, rounded up to a multiple
                    ' of R plus one. Example: Fref 100 MHz and R 3 give 3·Ceiling(33333.3)+1 =
                    ' 100003.
                    thighEdges = .R * Ceiling(CDbl(1000 * .FrefMHz) / .R) + 1
                End If
                ' N/R sets how many VCO cycles each REF half-period lasts. Example: N 25 and R 2
                ' give 12.5, so REF is low for 12 and high for 13.
                IDYs = .N / .R
                divide0 = Floor(IDYs)
                divide1 = Ceiling(IDYs)
                ' allow room for 5R counter
                ITx += 8
                IDYmax += ITx
                ' The window is at least 1.25 times the N/R span, so at least part of a REF period
                ' shows even when all outputs are short.
                IDYmax = Math.Max(CInt(1.25 * IDYs), IDYmax)
            Else
                showRef = False
                showIn = True
                showSync = False
                numEdges += 1
                ' The IN trace uses divide 1 for both states, so it toggles on every point, at the
                ' VCO rate.
                IDYs = 1
                divide0 = Floor(IDYs)
                divide1 = Ceiling(IDYs)
                If .PARSYNC = 1 Then
                    ' With PARSYNC set, two extra clocks are reserved ahead of synchronised
                    ' outputs.
                    IDYs = 2
                    showSync = True
                    numEdges += 1
                    ITx += IDYs
                End If
                IDYmax += ITx
            End If
            ' User desired edge at beginning of IT0's
            plotData.d0Tick = divide0
            ' One start time per trace. Only the output slots are filled below; the REF, IN and
            ' SYNC slots stay 0, so genXVals gives them no delay offset.
            ReDim plotIT0(numEdges - 1)

            ' assign time value for each SRQ edge already occurred before start of pulse train
            j = 0
            ' Outputs are walked from the highest number down; the Y-value loop uses the same
            ' order, so index j names the same trace in both loops.
            For i = devConst.MAXOUTPUT To 0 Step -1
                If settings.PD(i) <= 1 Then
                    plotIT0(j) = .ADELns(i, True)
                    j += 1
                End If
            Next
            ' translate topmost start edge to tick 0 location, generate X values
            IDYmax = Ceiling(2 * IDYmax) + plotData.d0Tick
            ' Time mode: numEdges series with IDYmax points each, one x array per trace. The
            ' stop-value argument plays no part in this mode.
            plotFuncs.genXVals(plotData, plotIT0, 1, IDYmax, .GraphLogX, numEdges, False)

        End With

        ' now generate Y values for each edge
        j = 0
        ' Tracks the largest delay given to any trace; the SRQMD trimming below uses it to decide
        ' how many leading points to drop.
        deltaIDYmax = 0
        ' for each series
        For i = devConst.MAXOUTPUT To 0 Step -1
            ' PD 1, and outputs in a nonzero MODE while SRQMD is 0, get divides of 0 together with
            ' a delay of 0.5·IDYmax+1 clocks. The squiggle counter then needs more increments than
            ' there are points before it first toggles, so those traces stay flat.
            If settings.PD(i) <= 1 Then
                ' get divide values for current output
                If settings.PD(i) = 1 Then
                    state0Divide = 0
                    state1Divide = 0
                ElseIf (settings.SRQMD = 0) And (settings.MODE(i) > 0) Then
                    state0Divide = 0
                    state1Divide = 0
                Else
                    ' An active output toggles every M points in both states, giving a 50% duty
                    ' square wave.
                    state0Divide = settings.M(i)
                    state1Divide = state0Divide
                End If

                ' An output without SRQEN is drawn undelayed. A synchronised output is delayed by
                ' half its DDEL plus the ITx lead clocks.
                If settings.SRQEN(i) = 0 Then
                    deltaIDY = 0
                ElseIf settings.PD(i) = 1 Then
                    deltaIDY = 0.5 * IDYmax + 1
                ElseIf (settings.SRQMD = 0) And (settings.MODE(i) > 0) Then
                    deltaIDY = 0.5 * IDYmax + 1
                Else
                    deltaIDY = 0.5 * settings.DDEL(i) + ITx
                End If
                If deltaIDY > deltaIDYmax Then
                    deltaIDYmax = deltaIDY
                End If

                ' OINV equal to 1 makes the trace start high.
                plotFuncs.genYsquiggle(plotData, settings.OINV(i) = 1, state0Divide, state1Divide, deltaIDY, j)

                ' seriesOutput links the trace back to its output pin; REF, IN and SYNC get -1 so
                ' the SRQMD masking below skips them.
                plotData.seriesOutput(j) = i
                With plotData
                    .seriesNames(j) = "OUT" & Format(i, "")
                    ' seriesType carries MODE for synchronised outputs and -1 otherwise; the SRQMD
                    ' masking acts only on types 1 and 3.
                    If (settings.SRQEN(i) > 0) Then
                        plotData.seriesType(j) = settings.MODE(i)
                        .seriesFonts(j) = textFont
                        .seriesColors(j) = textColor
                        .seriesDashStyle(j) = textDash

                    Else
                        plotData.seriesType(j) = -1
                        .seriesNames(j) &= vbCrLf & "NOT SYNCd"
                        .seriesFonts(j) = unSYNCTfont
                        .seriesColors(j) = seriesColor
                        .seriesDashStyle(j) = seriesDash

                    End If
                End With
                j += 1
            End If
        Next

        ' add standalone squiggle for reference or input signal
        With plotData
            ' The REF or IN trace has no delay and alternates between the floor and ceiling of
            ' N/R, or divide 1 for IN.
            If showRef Or showIn Then
                plotFuncs.genYsquiggle(plotData, False, divide0, divide1, 0, j)
                plotData.seriesOutput(j) = -1
                .seriesFonts(j) = textFont
                .seriesColors(j) = textColor
                .seriesDashStyle(j) = textDash

                If showRef Then
                    .seriesNames(j) = "REF"
                    j += 1
                ElseIf showIn Then
                    .seriesNames(j) = "IN"
                    j += 1
                End If
            End If

            If showSync Then
                ' Both divides are Int16.MaxValue, so SYNC starts high because of the invert flag,
                ' toggles once after 0.5·divide1 clocks, and then holds for another 32767 points.
                plotFuncs.genYsquiggle(plotData, True, System.Int16.MaxValue, System.Int16.MaxValue, 0.5 * divide1, j)
                plotData.seriesOutput(j) = -1

                .seriesNames(j) = "SYNC"
                .seriesFonts(j) = textFont
                .seriesColors(j) = textColor
                .seriesDashStyle(j) = textDash
            End If
        End With

        text = ""

        With plotData
            .titles(0) = "SYNC Pin"
            ' Without a SYNC trace, the text only states the timing requirement.
            If showSync = False Then
                .titles(1) = "Timing not critical." & vbCrLf & "Thigh >= 1ms."
            ElseIf showSync = d1 Then
                If settings.is52 Then
                    .titles(1) = "Aligned to REF." & vbCrLf
                    If settings.R = 1 Then
                        .titles(1) &= "Thigh >= 1ms."
                    Else
                        ' thighEdges is shown with thousands separators, for example 100,003.
                        .titles(1) &= "Shown for Thigh = " & Format(thighEdges, "###,###,###") & " REF rising edges."
                    End If
                Else
                    .titles(1) = "Aligned to IN" & vbCrLf
                    .titles(1) &= "Thigh >= 1ms."
                End If
            End If
        End With

        ' With SRQMD 1, the first 2·deltaIDYmax + d0Tick - 1 points are dropped, and the copy's
        ' d0Tick becomes 0. Example: deltaIDYmax 10 and d0Tick 12 keep points from index 31
        ' onward.
        If settings.SRQMD = 1 Then
            plotData1 = New plotData
            With plotData1
                .copyData(plotData, 0, 0, CUShort(2 * deltaIDYmax) + plotData.d0Tick - 1)
            End With
            Dim validData(plotData1.numSeries) As Boolean
            Dim x, lowestX As Integer
            With plotData1
                lowestX = &HFFFF
                For i = 0 To .numSeries - 1
                    ' Only output traces whose MODE is 1 or 3 are masked; REF, IN, SYNC and
                    ' unsynchronised outputs pass through unchanged.
                    If (.seriesOutput(i) >= 0) AndAlso ((.seriesType(i) = 1) Or (.seriesType(i) = 3)) Then
                        validData(i) = True
                        ' find first rising edge, which is the first falling edge if the output is inverted
                        Select Case settings.OINV(.seriesOutput(i))
                            ' A normal output counts rising edges and an inverted one counts
                            ' falling edges; any other OINV value keeps the direction from the
                            ' previous trace.
                            Case 0
                                edgeDir = 1
                            Case 1
                                edgeDir = -1
                        End Select
                        ' Looks for the second active edge from the start of the trimmed data.
                        x = .findEdgeIndex(i, edgeDir, 2)
                        ' An edge at index 0 or at the last point is ignored, so setYVals always
                        ' gets a non-empty range ending before the edge.
                        If (x < (.numPoints - 1)) And (x > 0) Then
                            lowestX = Math.Min(x, lowestX)
                            ' setYVals clamps the value into the trace's band. -1000 with edgeDir
                            ' 1 becomes the bottom line and +1000 with edgeDir -1 becomes the top
                            ' line, so everything before the edge reads as the idle level.
                            .setYVals(i, 0, x - 1, CDbl(-1000D * edgeDir))
                            ' if frame, find subsequent frame ending edge
                            If .seriesType(i) = 3 Then
                                ' For a frame, the SYSCTpulses-th opposite edge is counted from
                                ' the start, and everything after it is flattened to the same idle
                                ' level.
                                x = .findEdgeIndex(i, -edgeDir, SYSCTpulses)
                                If (x < (.numPoints - 2)) And (x > 0) Then
                                    .setYVals(i, x + 1, .numPoints - 1, CDbl(-1000D * edgeDir))
                                End If
                            End If
                        End If
                    End If
                Next

            End With

            ' The trimmed copy is drawn in this mode and the untrimmed data otherwise. With
            ' paintChart False the routine draws nothing and returns no data.
            If paintChart Then
                initTimePlot(plotChart, plotText, settings, plotData1, 2)
            End If
        Else
            If paintChart Then
                initTimePlot(plotChart, plotText, settings, plotData, 2)
            End If
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Finds the lowest offset, in kHz, where reference noise divided down by R and raised by
    ''' 20·log10(N) minus 2.2 dB exceeds the VCO noise. It returns -1 when no offset between 10 Hz
    ''' and 100 MHz qualifies.
    ''' </summary>
    Public Function findOptNoiseBWkHz(ByRef settings As settingsClass, ByRef protoFiltParams() As filtSettings) As Double

        Dim plotFuncs As New plotFuncs
        Dim plotData As New plotData
        Dim xFunc As New xFunc
        Dim filtFunc As New filtFunc
        Dim CalcVCOLm, LmNormFull As Double
        Dim ii As Integer
        Dim refRiseDB As Double
        Dim refFloorDBc As Double
        Dim RdB20 As Double
        Dim maxNoiseBWkHz As Double
        Dim complexA As New complex
        Dim complexB As New complex

        plotFuncs.genPLLFuncs(complexA, complexB, settings)
        maxNoiseBWkHz = 0

        With settings
            CalcVCOLm = .CalcVCOLm

            ' LmNormFull holds a dB level: the normalised floor plus 10·log10(Fpfd).
            LmNormFull = .LmNorm + dB10(CDbl(.CalcFpfdMHz * 1000000))
            ' The reference is lowered by 20·log10(R). Example: R = 4 gives 12.04 dB.
            RdB20 = dB20(.R)

            ' Allowance that lifts the reference curve toward VCO level. Example: N 100 gives 40 -
            ' 2.2 = 37.8 dB.
            refRiseDB = dB20(.N) - 2.2
            ' The divided reference floor is power-summed with the normalised phase-detector
            ' floor, so the parametric model floors at whichever is higher.
            refFloorDBc = sumPowDB(.REFparams.LmFloorDBc - RdB20, LmNormFull)
            ' Runs from 10 Hz to 100 MHz on a log axis with 561 points, that is 560/7 = 80 points
            ' per decade. Series 0 holds the reference curve and series 1 the VCO curve.
            plotFuncs.genXVals(plotData, New Double() {10}, 100000000.0#, 561, True, 3)
            If settings.UseRefNoise Then
                ' A table reference is shifted down by 20·log10(R). LmNormFull is power-added only
                ' if it is negative, because interpYNoise adds that level only for negative
                ' values.
                plotFuncs.interpYNoise(plotData, settings.RefNoise, 0, -RdB20, LmNormFull)
            Else
                With .REFparams
                    plotFuncs.genYNoise(plotData, .LmDBc - RdB20, .LmOffsetKHz * 1000, .Freq1fKHz * 1000, refFloorDBc)
                End With
            End If

            If settings.UseVCONoise Then
                ' Zero shift and zero extra level leave the VCO table values unchanged.
                plotFuncs.interpYNoise(plotData, settings.VCONoise, 1, 0, 0)
            Else
                With .VCOparamsA(.PartIndex)
                    plotFuncs.genYNoise(plotData, CalcVCOLm, .LmOffsetKHz * 1000, .Freq1fKHz * 1000, .LmFloorDBc, 1)
                End With
            End If

        End With
        With plotData
            ' The loop scans upward in frequency; once maxNoiseBWkHz is nonzero the test is
            ' skipped, so the first crossing wins.
            For ii = 0 To .numPoints - 1
                If maxNoiseBWkHz = 0 Then
                    If .yVals(0)(ii) + refRiseDB > .yVals(1)(ii) Then
                        maxNoiseBWkHz = .xVals(0)(ii) / 1000
                    End If
                End If
            Next
        End With
        If maxNoiseBWkHz = 0 Then
            Return -1
        End If
        ' round off maxNoiseBWkHz
        Form52.stringRound(maxNoiseBWkHz, 3)
        Return maxNoiseBWkHz

    End Function

    ' Calculates noise bandwith when loop is closed and cuts off 5 dB above loops high frequency rolloff
    ' seriesCL is the plotData series number corresponding to a closed loop response
    ' seriesResponse is the plotData series number corresponding to a the response of the noise its measured against
    Private Function findFnBW(ByRef plotData As plotData, ByVal ptsDec As Integer, ByVal seriesCL As Integer, _
                              ByVal seriesResponse As Integer, ByVal fo As Double, ByVal fpfd As Double, _
                              Optional ByVal marginDB As Double = 5) As Double

        Dim frequencyIsNewLow As Boolean
        Dim ii, jj, shiftPts As Integer
        Dim yCL, yRefResponse As Double

        ' Starts the shift at minus ptsDec times log10(fpfd/(10·fo)) points. Example: 80 points
        ' per decade, fpfd 100 MHz and fo 100 kHz give -160.
        shiftPts = -CInt(ptsDec * Log10(fpfd / fo / 10))

        ' Each pass moves the closed-loop curve one point higher in frequency and checks whether,
        ' with marginDB added, it still exceeds the response curve anywhere. The loop stops at the
        ' first shift with no excess, or at shift 0.
        Do
            shiftPts += 1
            frequencyIsNewLow = False
            With plotData
                For ii = 0 To .numPoints - 1
                    ' Indexes past either end are clamped to the first or last point, so large
                    ' shifts compare against the edge values.
                    jj = ii + shiftPts
                    If jj < 0 Then
                        jj = 0
                    ElseIf jj > .numPoints - 1 Then
                        jj = .numPoints - 1
                    End If
                    yRefResponse = .yVals(seriesResponse)(ii)
                    yCL = .yVals(seriesCL)(jj) + marginDB
                    ' One excess point is enough to try the next shift. The result is fo scaled by
                    ' 10^(-shift/ptsDec); example: shift -159 at 80 points per decade gives about
                    ' 97·fo.
                    If yCL > yRefResponse Then
                        frequencyIsNewLow = True
                        Exit For
                    End If
                Next
            End With
        Loop While frequencyIsNewLow And shiftPts < 0
        ' reset shift
        Return (10 ^ (-shiftPts / ptsDec)) * fo

    End Function


#Region "init plotting functions"

    ''' <summary>
    ''' Binds each pulse trace to its own x array, stacks the traces on a labelled Y axis, sets the
    ''' X range and grid, and writes titles(0) in bold and underlined plus titles(1) into the side
    ''' text box. Any exception only shows a message box, so the chart may be left partly updated.
    ''' </summary>
    Public Sub initTimePlot(ByRef plotChart As Chart, ByRef plotText As RichTextBox, ByRef settings As settingsClass, ByRef plotData As plotData, ByVal plotType As Short)

        ' set plotchart to use zeroth chartarea and load x,y data

        Static firstTimeRoutine As Boolean = False

        Dim series As Short

        Try
            ' update plotChart series 
            With plotChart
                ' Every chart series is visited; those beyond numSeries are emptied and hidden
                ' from the legend, so the chart must hold at least as many series as traces.
                For series = 0 To .Series.Count - 1
                    With .Series(series)
                        ' set custom property in each series to tell how large tick interval is on time axis
                        .SetCustomProperty("dTickScale", Format(plotData.dTickScale, ""))

                        ' if datasize for current series is not zero, update it. Else set to nothing
                        If series < plotData.numSeries Then
                            ' Each series uses its own x array, unlike the frequency plots,
                            ' because each trace may be offset by its own delay.
                            .Points.DataBindXY(plotData.xVals(series), New System.Collections.IEnumerable() {plotData.yVals(series)})

                            ' color is shared by all series in the same group, so set individually
                            .Color = plotData.seriesColors(series)
                            .BorderDashStyle = plotData.seriesDashStyle(series)
                            ' set custom property in each series to tell what the top line in the pulse squiggle yval is
                            .SetCustomProperty("dYmax", Format(plotData.dYMax(series), ""))
                            ' and what the bottom line is
                            .SetCustomProperty("dYmin", Format(plotData.dYMin(series), ""))

                            If (plotData.seriesNames(series) <> "") Then
                                .LegendText = plotData.seriesNames(series)
                            Else
                                .LegendText = ""
                            End If
                            .IsVisibleInLegend = True
                        Else
                            .Points.Clear()
                            .IsVisibleInLegend = False
                        End If
                    End With
                Next
                ' add labels to series on Y axis 
                With .ChartAreas(0)
                    With .AxisY
                        ' The range runs from the bottom of trace 0 to the top of the last trace.
                        ' Example: four traces on the default layout give 0 to 5.5.
                        .Minimum = plotData.dYMin(0)
                        .Maximum = plotData.dYMax(plotData.numSeries - 1)
                        .Interval = (plotData.dYScale + plotData.dYseparation)
                        ' The offset of half a band plus an interval of 1.5 puts the gridlines at
                        ' band centres: 0.5, 2, 3.5 and so on.
                        .IntervalOffset = 0.5 * (plotData.dYMin(0) + plotData.dYMax(0))

                        .CustomLabels.Clear()
                        For series = 0 To plotData.numSeries - 1
                            ' Each band is labelled with its series name over its own span,
                            ' replacing the numeric labels.
                            .CustomLabels.Add(plotData.dYMin(series), plotData.dYMax(series), plotData.seriesNames(series))
                        Next
                    End With

                    ' in horizontal axis, set Cursor to look like crosshair for grabbing time readings from squiggle

                    .CursorX.IsUserSelectionEnabled = True

                    ' Cursor selection snaps to whole ticks, that is half VCO periods.
                    .CursorX.Interval = 1 * plotData.dTickScale

                    With .AxisX
                        ' The X range comes from the last series, which in plotTime is REF, IN or
                        ' SYNC, whose x values carry no delay offset.
                        .Minimum = plotData.xVals(plotData.numSeries - 1)(0)
                        .Maximum = (plotData.xVals(plotData.numSeries - 1)(plotData.numPoints - 1))
                        .Title = " Time (ns) "
                        .TitleFont = (New System.Drawing.Font(Drawing.FontFamily.GenericSansSerif, 9, FontStyle.Bold, GraphicsUnit.Point))
                    End With

                    ' at lowest view zoom set separation on X axis to 4 X dTick. Do not set separation smaller than that    
                    sizeXgrid(plotChart, True)
                End With
                .PerformLayout()
            End With

            ' results text
            With plotText
                ' Starting with an empty Text discards any formatting left from the previous plot.
                .AcceptsTab = True
                .Text = ""

                If plotData.titles(0) <> "" Then
                    .Text = plotData.titles(0) & vbCrLf
                    ' Only titles(0) is selected, so only it takes the bold, underlined, centred
                    ' style; titles(1) is appended after it.
                    .Select(0, .TextLength)
                    .SelectionFont = New Font(.Font, FontStyle.Bold Or FontStyle.Underline)
                    .SelectionAlignment = HorizontalAlignment.Center

                End If

                If plotData.titles(1) <> "" Then
                    .AppendText(plotData.titles(1))
                End If
            End With

        Catch ex As Exception
            ' Catches any failure from binding, axes or text and reports it as out-of-range data.
            MsgBox("Unable to plot.  Data out of range.")
        End Try


    End Sub

    ''' <summary>
    ''' Picks the time grid spacing as a power-of-two multiple of the starting spacing so that the
    ''' visible span holds 6 to 12 divisions. Example: span 100 ns and dTick 0.2 start at 0.8 ns
    ''' (125 divisions) and double to 12.8 ns, which gives 7.
    ''' </summary>
    Public Sub sizeXgrid(ByRef plotChart As Chart, Optional ByVal newChart As Boolean = False)

        ' dTick is set for Y Values in plot data structure.  However, x values are completely
        ' separate from y values, so difference between total displayed time and number of x values may be 
        ' slightly less than one dtick
        Dim XminSepPre, xSep, xMin As Double
        Dim numSeps As Integer
        Dim dTick As Double
        Const maxSeps = 12      ' 25% greater than XGridLinePairs as to jump to next number of seps
        Const minSeps = 6       ' 33% less than XGridLinePairs as to jump to next number of seps
        ' gets from any series, tick time is in custom property of series

        With plotChart.Series(0)
            ' Series 0 stands in for all series, since initTimePlot writes the same dTickScale
            ' into each.
            dTick = Val(.GetCustomProperty("dTickScale"))
        End With


        With plotChart.ChartAreas(0).AxisX
            ' if the user just turned the timePulseSpan on, reset Zoom so graph returns to as-loaded setting
            If newChart And .ScaleView.IsZoomed Then
                .ScaleView.ZoomReset(0)
            End If

            ' When zoomed, the visible window is measured, so the grid adapts as the user zooms.
            If .ScaleView.IsZoomed Then
                With .ScaleView
                    xSep = .Size
                    xMin = .ViewMinimum
                End With
            Else
                xSep = .Maximum - .Minimum
                xMin = .Minimum
            End If

            If newChart = True Then
                ' A new chart starts from four ticks; otherwise the current interval is the
                ' starting point, so repeated calls stay on the same power-of-two ladder.
                XminSepPre = 4 * dTick
            Else
                XminSepPre = .Interval
            End If

            numSeps = CInt(Floor(xSep / XminSepPre))
            If numSeps > maxSeps Then
                ' Doubling stops at 2048 ticks even if more than 12 divisions remain.
                Do Until numSeps <= maxSeps Or XminSepPre >= (2048 * dTick)
                    XminSepPre *= 2
                    numSeps = CInt(Floor(xSep / XminSepPre))
                Loop
            ElseIf numSeps < minSeps Then
                ' Halving stops at 2 ticks, so very small spans may show fewer than 6 divisions.
                Do Until numSeps >= minSeps Or XminSepPre <= (2 * dTick)
                    XminSepPre = XminSepPre / 2
                    numSeps = CInt(Floor(xSep / XminSepPre))
                Loop
            End If

            .Interval = XminSepPre

            'move grid so 0 is on left edge

            If xMin < 0 Then
                ' A negative view start shifts the gridlines so one falls on time zero.
                .IntervalOffset = -xMin
            Else
                .IntervalOffset = 0
            End If

        End With
    End Sub


    ''' <summary>
    ''' Binds up to 13 series to the shared frequency axis, hides series that are absent or
    ''' disabled, auto-scales or fixes the Y axis in dB, and sets a log or linear X axis with decade
    ''' labels. It also shows titles(2) and titles(3) in the statFreq and statData annotations.
    ''' </summary>
    Public Sub initFreqPlot(ByRef plotChart As Chart, ByRef settings As settingsClass, ByRef plotData As plotData, ByVal plotType As Short)


        Dim Ysep, minFreqY, maxFreqY As Double

        Dim series As Short
        Dim disabled As Boolean
        Dim statLabel As TextAnnotation
        Dim statGroup As AnnotationGroup

        Static firstTimeRoutine As Boolean = False

        Try
            With plotChart
                ' Seeds the range search with extreme values, so the first visible series replaces
                ' them.
                maxFreqY = -1000000.0#
                minFreqY = 1000000.0#

                .SuspendLayout()

                ' update plotChart series 
                For series = 0 To 12
                    ' The chart must hold at least 13 series besides the axisX label series.
                    With .Series(series)
                        disabled = False
                        ' For plotType 2, a series is hidden when its output is not enabled for
                        ' plotting, when an output is powered down, or when it is the reference
                        ' series and is52 is false. Other plot types hide only series beyond
                        ' numSeries.
                        If (series >= plotData.numSeries) Then
                            disabled = True
                        ElseIf (plotType = 2) Then
                            If Not settings.OutputPlotEn(series) Then
                                disabled = True
                            ElseIf (series <= devConst.MAXOUTPUT) Then
                                If (settings.PD(series) > 0) Then
                                    disabled = True
                                End If
                            ElseIf (series = 12) And Not settings.is52 Then
                                disabled = True
                            End If
                        End If
                        If disabled Then
                            .Points.Clear()
                            .IsVisibleInLegend = False
                        Else
                            ' All series share xVals(0), because frequency plots use a common x
                            ' axis.
                            .Points.DataBindXY(plotData.xVals(0), New System.Collections.IEnumerable() {plotData.yVals(series)})
                            ' The visible minimum and maximum feed the auto Y scaling; hidden
                            ' series do not affect them.
                            Dim pointMax = .Points.FindMaxByValue()
                            If pointMax.YValues(0) > maxFreqY Then
                                maxFreqY = pointMax.YValues(0)
                            End If

                            Dim pointMin = .Points.FindMinByValue()
                            If pointMin.YValues(0) < minFreqY Then
                                minFreqY = pointMin.YValues(0)
                            End If

                            If plotData.seriesNames(series) <> "" Then
                                .LegendText = plotData.seriesNames(series)
                            Else
                                .LegendText = ""
                            End If
                            .IsVisibleInLegend = True
                        End If
                    End With
                Next


                ' The first call creates the title and enables the legend; later calls only change
                ' the text.
                If plotChart.Titles.Count = 0 Then
                    plotChart.Titles.Add("title0")
                    With .Titles(0)
                        .Font = New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 10, FontStyle.Bold, GraphicsUnit.Point)
                    End With
                    .Legends(0).Enabled = True
                End If
                .Legends(0).Position.Auto = True
                .Titles(0).Text = (plotData.titles(0))

                ' assumptions: placement is upper left of chart area, labels are inside chartarea, scaling = dB
                With .ChartAreas(0)

                    With .AxisY
                        .IsLogarithmic = False
                        ' The interval is 20 dB when the data spans 140 dB or more, 10 dB above 80
                        ' dB, and 5 dB otherwise. Example: -163 to -80 spans 83, so the interval
                        ' is 10.
                        If settings.GraphYAuto Then
                            Ysep = maxFreqY - minFreqY
                            If Ysep >= 140 Then
                                .Interval = 20
                            ElseIf Ysep > 80 Then
                                .Interval = 10
                            Else
                                .Interval = 5
                            End If
                            ' The lower bound lies on the -200 grid at least half an interval
                            ' below the data. Example: (-163+200)/10 - 0.5 = 3.2, floored to 3,
                            ' giving -170.
                            .Minimum = -200 + (.Interval * Floor(((minFreqY + 200) / .Interval) - 0.5))
                            If .Minimum < -200 Then
                                .Minimum = -200
                            End If
                            ' The upper bound leaves at least 0.2 of an interval above the data.
                            ' Example: (-80+170)/10 + 0.2 = 9.2, ceiled to 10, giving -70.
                            .Maximum = .Minimum + (.Interval * Ceiling(((maxFreqY - .Minimum) / .Interval) + 0.2))
                            If .Maximum < (.Minimum + .Interval) Then
                                .Maximum = .Minimum + .Interval
                            End If
                        Else
                            ' Fixed scaling divides the user range into GraphYDivisions equal
                            ' steps.
                            .Minimum = settings.GraphYMin
                            .Maximum = settings.GraphYMax
                            .Interval = (.Maximum - .Minimum) / (settings.GraphYDivisions)

                        End If
                        .Title = (plotData.titles(1))
                        .TitleFont = (New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold, GraphicsUnit.Point))

                    End With
                    With .AxisX
                        Dim minX, maxX As Double

                        ' On a log axis the limits are rounded out to whole decades. Example: 1
                        ' kHz to 20 MHz becomes 1 kHz to 100 MHz.
                        .IsLogarithmic = settings.GraphLogX
                        If (settings.GraphLogX) Then
                            minX = Log10(plotData.xVals(0)(0))
                            maxX = Log10(plotData.xVals(0)(plotData.numPoints - 1))
                            .Minimum = (10 ^ Math.Floor(minX))
                            .Maximum = (10 ^ Ceiling(maxX))
                            ' Decade labels come from points on the axisX series rather than from
                            ' the axis itself; that series is hidden on a linear axis.
                            genLogXLabels(plotChart.Series("axisX"), .Minimum, .Maximum)
                            plotChart.Series("axisX").Enabled = True
                            .MinorGrid.Enabled = True
                            .MinorGrid.Interval = 1
                        Else
                            plotChart.Series("axisX").Enabled = False
                            .Minimum = plotData.xVals(0)(0)
                            .Maximum = plotData.xVals(0)(plotData.numPoints - 1)
                            .MinorGrid.Enabled = False
                        End If
                        .Title = (" Offset Frequency (Hz) ")
                        .TitleFont = (New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold, GraphicsUnit.Point))
                    End With
                End With

                ' move on to the textLabels 

                ' Show or hide top 2 lines of stats label
                statGroup = CType(.Annotations("statGroup"), AnnotationGroup)
                ' The chart must contain annotations named statGroup and statFreq, and the group
                ' must hold statData, or the cast or access fails into the catch.
                statLabel = CType(.Annotations("statFreq"), TextAnnotation)
                ' An empty titles(2) hides the frequency line and an empty titles(3) hides the
                ' whole statistics group.
                If plotData.titles(2) = "" Then
                    statLabel.Visible = False
                Else
                    statLabel.Visible = True
                    statLabel.Text = (plotData.titles(2))
                End If


                If plotData.titles(3) = "" Then
                    statGroup.Visible = False
                Else
                    statGroup.Visible = True
                    statLabel = CType(statGroup.Annotations("statData"), TextAnnotation)
                    statLabel.Text = (plotData.titles(3))
                End If

                .ResumeLayout()
                .PerformLayout()
                ' The owning form also lays out again so panels sized around the chart follow the
                ' new legend and labels.
                Form52.PerformLayout()
            End With

        Catch ex As Exception
            MsgBox("Unable to plot.  Data out of range.")
        End Try

    End Sub

    ''' <summary>
    ''' Fills the label series with one point per decade from minX upward and gives each point a
    ''' short text label. Example: 10 Hz to 100 MHz gives 8 labels: 10, 100, 1k, 10k, 100k, 1M, 10M,
    ''' 100M.
    ''' </summary>
    Public Sub genLogXLabels(ByRef series As Series, ByVal minX As Double, ByVal maxX As Double)

        Dim NumTicks As Integer
        Dim tickFreq As Double
        Dim tickString As String
        Dim i As Integer

        ' CInt rounds the decade count, so limits that are powers of ten, as initFreqPlot passes,
        ' give an exact count.
        NumTicks = CInt(Math.Log10(maxX / minX)) + 1
        With series
            .Points.Clear()
            For i = 0 To NumTicks - 1
                tickFreq = 10 ^ (i) * minX
                ' Points sit at -300, below the -200 floor the auto Y scale never goes under, so
                ' only their axis labels show.
                .Points.AddXY(tickFreq, -300)
                If tickFreq >= 1000000000 Then
                    ' The backslash makes the suffix a literal. Example: 2e6 formats as 2M.
                    tickString = Format(tickFreq / 1000000000, "#\G")
                ElseIf tickFreq >= 1000000 Then
                    tickString = Format(tickFreq / 1000000, "#\M")
                ElseIf tickFreq >= 1000 Then
                    tickString = Format(tickFreq / 1000, "#\k")
                Else
                    tickString = Format(tickFreq, "#")
                End If
                .Points(i).AxisLabel = tickString
            Next
        End With

    End Sub

#End Region


#Region "data structures"
    ''' <summary>
    ''' Holds x and y data for a set of series plus display details: names, fonts, colours, dash
    ''' styles, titles and the tick and band geometry used for time plots. Setting numSeries or
    ''' numPoints reallocates the arrays, so data is written only after both are set, with numSeries
    ''' first.
    ''' </summary>
    <Serializable()> Public Class plotData
        ''' <summary>
        ''' The counts change only through the numSeries and numPoints properties, whose setters
        ''' reallocate the arrays.
        ''' </summary>
        Private pNumPoints, pNumSeries As Integer
        ''' <summary>
        ''' When True, only xVals(0) is allocated and all series share it; time plots set it False
        ''' to give each trace its own x array.
        ''' </summary>
        Public commonXaxis As Boolean
        Public xVals()() As Double = New Double(-1)() {}      ' x is common to all y values
        Public yVals()() As Double = New Double(-1)() {}      ' first index is n-th series, 2nd index is n-th point within each series
        Public seriesNames() As String                  'series label to display below trace
        Public seriesOutput() As Short                 'OUTPUT PIN
        Public seriesType() As Short                    ' -1 = trace that is not synchronized
        Public seriesFonts() As System.Drawing.Font
        Public seriesColors() As System.Drawing.Color
        Public seriesDashStyle() As System.Windows.Forms.DataVisualization.Charting.ChartDashStyle

        ''' <summary>
        ''' Four entries: the chart title, the Y title or side text, the statFreq line and the
        ''' statData block.
        ''' </summary>
        Public titles(3) As String
        ''' <summary>
        ''' Time in ns between successive points of a time plot.
        ''' </summary>
        Public dTickScale As Double
        ''' <summary>
        ''' Number of points placed before time zero; genXVals and genYsquiggle both subtract it so
        ''' edges line up at tick 0.
        ''' </summary>
        Public d0Tick As Integer
        Public dYScale As Double
        Public dYoffset As Double 'number of dY lengths to move each successive traces on y axis
        Public dYseparation As Double 'number of dY lengths to add between successive traces on y axis

        ''' <summary>
        ''' Starts with one series of one point, so every array exists before any caller resizes it.
        ''' </summary>
        Public Sub New()
            commonXaxis = True
            pNumPoints = 1
            pNumSeries = 1
            setSeries()
            setPoints()
        End Sub

        Public Sub setPoints()
            Dim i As Short
            For i = 0 To pNumSeries - 1
                ' And binds tighter than Or here, so with a shared axis only xVals(0) is resized,
                ' and otherwise every series gets its own array.
                If commonXaxis And (i = 0) Or ((Not commonXaxis)) Then
                    ReDim xVals(i)(0 To pNumPoints - 1)
                End If
            Next
            ' y arrays are re-created empty at the new length, discarding earlier y data.
            dimSeries()
        End Sub

        Public Sub setSeries()

            ' A shared axis keeps xVals(0) through ReDim Preserve; separate axes start from empty
            ' slots that setPoints fills.
            If Not commonXaxis Then
                ReDim xVals(0 To (pNumSeries - 1))
            Else
                ReDim Preserve xVals(0 To (pNumSeries - 1))
            End If
            ReDim yVals(0 To (pNumSeries - 1))

            dimSeries()

            ' Names, output links, types, fonts, colours and dash styles are re-created empty on
            ' every series change.
            ReDim seriesNames(0 To (pNumSeries - 1))
            ReDim seriesOutput(0 To (pNumSeries - 1))
            ReDim seriesType(0 To pNumSeries - 1)
            ReDim seriesFonts(0 To pNumSeries - 1)
            ReDim seriesColors(0 To pNumSeries - 1)
            ReDim seriesDashStyle(0 To pNumSeries - 1)
        End Sub

        Private Sub dimSeries()
            Dim i As Short

            For i = 0 To pNumSeries - 1
                ReDim yVals(i)(0 To (pNumPoints - 1))
            Next
        End Sub

        Public Property numPoints As Integer
            Get
                Return pNumPoints
            End Get
            Set(value As Integer)
                ' Reallocates x per the commonXaxis rule and clears all y data.
                pNumPoints = value
                setPoints()
            End Set
        End Property

        Public Property numSeries As Integer
            Get
                Return pNumSeries
            End Get
            Set(value As Integer)
                ' Clears y data and per-series details; setPoints must follow when separate x axes
                ' are used, because their slots are left empty.
                pNumSeries = value
                setSeries()
            End Set
        End Property

        ''' <summary>
        ''' Bottom of a series' band. Example: offset 0, scale 1 and separation 0.5 give 3.0 for
        ''' index 2; the Default keyword lets an index on the object read this value.
        ''' </summary>
        Default Public ReadOnly Property dYMin(ByVal index As Short) As Double
            Get
                Return (dYoffset + index * (dYseparation + dYScale))
            End Get
        End Property

        Public ReadOnly Property dYMax(ByVal index As Short) As Double
            Get
                Return (dYMin(index) + dYScale)
            End Get
        End Property

        ''' <summary>
        ''' Copies all or part of another plotData. numSeries and numPoints override the source
        ''' sizes when positive; a positive startIndex copies from that point to the end and resets
        ''' d0Tick to 0, since the kept points no longer have any before time zero.
        ''' </summary>
        Public Sub copyData(ByRef srcData As plotData, Optional ByVal numPoints As Short = 0, Optional ByVal numSeries As Short = 0, _
                            Optional ByVal startIndex As UShort = 0)
            Dim j As Short

            With srcData
                commonXaxis = .commonXaxis
                'how wide should the data set be?
                If numSeries > 0 Then
                    Me.numSeries = numSeries
                Else
                    Me.numSeries = .numSeries
                End If

                ' startIndex takes priority over numPoints. Example: a 93-point source with
                ' startIndex 31 keeps 62 points.
                If startIndex > 0 Then
                    If startIndex < .numPoints - 1 Then
                        Me.numPoints = .numPoints - startIndex
                    Else
                        ' When startIndex is at or past the source's last point, the routine
                        ' returns after resizing the series but before copying data, titles or
                        ' geometry.
                        Exit Sub
                    End If
                ElseIf numPoints > 0 Then
                    Me.numPoints = numPoints
                Else
                    Me.numPoints = .numPoints
                End If

                dTickScale = .dTickScale
                d0Tick = .d0Tick
                dYScale = .dYScale
                dYoffset = .dYoffset
                dYseparation = .dYseparation

                For j = 0 To Me.numSeries - 1

                    'now copy data
                    If startIndex > 0 Then
                        If (j = 0) Or ((j > 0) And Not (.commonXaxis)) Then
                            ' The x array is copied for series 0 and, with separate axes, for
                            ' every series; the y array is always copied.
                            Array.ConstrainedCopy(.xVals(j), startIndex, xVals(j), 0, Me.numPoints)
                        End If
                        Array.ConstrainedCopy(.yVals(j), startIndex, yVals(j), 0, Me.numPoints)

                        'shift array start point to 0 from startIndex
                        Me.d0Tick = 0
                    Else
                        If (j = 0) Or ((j > 0) And Not (.commonXaxis)) Then
                            ' Without an offset, copying starts at index 0 and takes Me.numPoints
                            ' elements, so a numPoints larger than the source length raises an
                            ' exception.
                            Array.Copy(.xVals(j), xVals(j), Me.numPoints)
                        End If
                        Array.Copy(.yVals(j), yVals(j), Me.numPoints)
                    End If

                    seriesNames(j) = .seriesNames(j)
                    seriesOutput(j) = .seriesOutput(j)
                    seriesType(j) = .seriesType(j)
                    seriesFonts(j) = .seriesFonts(j)
                    seriesColors(j) = .seriesColors(j)
                    seriesDashStyle(j) = .seriesDashStyle(j)
                Next

                ' Titles are copied in full, including the side text used by initTimePlot.
                For j = 0 To titles.Length - 1
                    titles(j) = .titles(j)
                Next
            End With

        End Sub

        ''' <summary>
        ''' Returns the index of the edgeNum-th crossing of the series' bottom line in the given
        ''' direction, counted after startIndex. dir above 0 counts rising crossings, below 0
        ''' falling ones, and 0 counts both; -1 means the series, start or count is invalid or there
        ''' are too few edges.
        ''' </summary>
        Public Function findEdgeIndex(ByVal seriesNum As UShort, ByVal dir As Short, ByVal edgeNum As UShort, Optional ByVal startIndex As UShort = 0) As Integer

            If seriesNum > (numSeries - 1) Then
                Return -1
            End If
            If startIndex > (numPoints - 2) Then
                Return -1
            End If
            If edgeNum = 0 Then
                Return -1
            End If

            Dim thisEdge As UInt16 = 0
            Dim returnVal As Integer = -1
            Dim i As Integer
            Dim above, lastAbove As Boolean
            Dim yMin, yMax As Double

            yMin = Me.dYMin(seriesNum)
            yMax = Me.dYMax(seriesNum)
            With Me
                ' A point counts as high when it lies strictly above the band bottom, so a trace
                ' at yMin reads as low.
                lastAbove = (.yVals(seriesNum)(startIndex) > yMin)
                For i = (startIndex + 1) To (numPoints - 1)
                    above = (.yVals(seriesNum)(i) > yMin)
                    If above <> lastAbove Then
                        Select Case above
                            Case False
                                If dir <= 0 Then
                                    thisEdge += 1
                                End If
                            Case True
                                If dir >= 0 Then
                                    thisEdge += 1
                                End If
                        End Select
                        lastAbove = above
                        ' Example: a trace low, high, low, high with dir 1 and edgeNum 2 returns
                        ' the index of the second rise.
                        If thisEdge = edgeNum Then
                            Return i
                        End If
                    End If
                Next
            End With
            Return returnVal
        End Function

        ''' <summary>
        ''' Writes one value over an inclusive index range of a series, clamped into that series'
        ''' band. The range must be inside the data and end after it starts, or nothing is written.
        ''' </summary>
        Public Function setYVals(ByVal seriesNum As UShort, ByVal startIndex As UShort, ByVal endIndex As UShort, ByVal value As Double)

            Dim returnVal = -1
            Dim i As UShort
            Dim thisEdge As UInt16 = 0
            Dim yMin, yMax As Double

            yMin = Me.dYMin(seriesNum)
            yMax = Me.dYMax(seriesNum)

            If seriesNum > (Me.numSeries - 1) Then
                Return -1
            End If
            If startIndex > (Me.numPoints - 1) Then
                Return -1
            End If
            If endIndex > (Me.numPoints - 1) Then
                Return -1
            End If
            If (endIndex <= startIndex) Then
                Return -1
            End If

            ' The clamp lets callers pass ±1000 to mean the bottom or top line without knowing
            ' where the band sits.
            If value < yMin Then
                value = yMin
            End If
            If value > yMax Then
                value = yMax
            End If
            With Me
                For i = startIndex To endIndex
                    .yVals(seriesNum)(i) = value
                Next
            End With
            Return returnVal
        End Function

    End Class
#End Region

#Region "plot functions"
    ' the plotFuncs compute X or Y values and put them in the plotData structure

    Public Class plotFuncs
        ''' <summary>
        ''' Search cursor shared by successive interpPoints calls on this instance; it assumes
        ''' lookups arrive in rising x order and is reset when the caller's newSrch flag is True.
        ''' </summary>
        Private pDataStart, pDataStop As Short

#Region "x,y axis population"
        ' @ entry, plotData.xVals() contains an array of points for each series on x axis, 
        'identical or different at each series
        Public Sub genXVals(ByRef plotData As plotData, ByVal startX() As Double, ByVal stopX As Double, ByVal points As Integer, ByVal logX As Boolean, _
            Optional ByVal numSeries As Short = 1, Optional ByVal freqPoints As Boolean = True)

            ' for time points, x values = n*dTick
            Dim t10 As Double
            ' In frequency mode, only startX(0) is used and all series share the x array.
            Dim xstart As Double
            Dim x, i, j As Integer, incr As Double


            With plotData
                If freqPoints Then

                    ' numSeries is set before numPoints so the shared x array and every y array
                    ' exist at the final size; both calls clear earlier data.
                    .commonXaxis = True
                    .numSeries = numSeries
                    .numPoints = points

                    xstart = startX(0)

                    If logX Then
                        ' Log spacing puts (points - 1)/decades points per decade. Example: 10 to
                        ' 1e8 with 561 points gives 80 per decade, so point 80 is 100 Hz.
                        t10 = Log10(stopX / xstart)
                        incr = (points - 1) / t10
                    Else
                        ' Linear spacing includes both ends. Example: 0 to 1000 with 11 points
                        ' steps by 100.
                        incr = (stopX - xstart) / (points - 1)
                    End If
                    For i = 0 To (points - 1)
                        If logX Then
                            .xVals(0)(i) = xstart * (10 ^ (i / incr))
                        Else
                            .xVals(0)(i) = xstart + (incr * i)
                        End If
                    Next

                    Exit Sub

                Else
                    ' Time mode gives each series its own x array, offset by that series' start
                    ' value.
                    .commonXaxis = False
                    .numSeries = numSeries
                    .numPoints = points
                    ' for each trace
                    For j = 0 To (numSeries - 1)
                        ' A delayed trace keeps its first point at -d0Tick·dTick, the undelayed
                        ' start, and the rest run from its delay. Example: delay 2 ns, dTick 0.2
                        ' and d0Tick 12 put point 1 at -0.2 ns.
                        If startX(j) <> 0 Then
                            .xVals(j)(0) = (.dTickScale * (0 - .d0Tick))
                            x = 1
                        Else
                            x = 0
                        End If

                        For i = x To (points - 1)
                            .xVals(j)(i) = startX(j) + (.dTickScale * (i - .d0Tick))
                        Next
                    Next

                    Exit Sub
                End If
            End With

        End Sub

        ' generates a pulse train: the state toggles each time the counter reaches the divide of the current state
        ' delayClocks shifts the start of the pulse train
        Public Sub genYsquiggle(ByRef plotData As plotData, ByVal invert As Boolean, ByVal state0Divide As Short, ByVal state1Divide As Short, ByVal delayClocks As Double, _
            ByVal series As Short, Optional ByVal numPulses As UShort = 32767)

            Dim i As Integer
            Dim counter As Short
            Dim bottomY, topY As Double
            Dim isHigh As Boolean
            Dim startSense As Boolean
            Dim divide As Short
            Dim pulseCount As Short

            ' Always True, so every high point is drawn on the top line.
            startSense = True

            With plotData

                ' The starting state and its divide depend on invert: an inverted trace starts
                ' high and counts state1Divide first.
                If invert Then
                    isHigh = True
                    divide = state1Divide
                Else
                    isHigh = False
                    divide = state0Divide
                End If
                ' delayClocks are float or double for SYNCT edge fractional times

                counter = (-2 * delayClocks) - .d0Tick + divide - 1
                topY = .dYMax(series)
                bottomY = .dYMin(series)
                pulseCount = 0

                ' The counter starts at divide - 1 - d0Tick - 2·delayClocks, rounded to Short, so
                ' the first toggle lands on tick d0Tick plus the delay. Example: divide 4, d0Tick
                ' 0 and no delay toggle at points 0, 4, 8 and so on, giving 4 points low and 4
                ' high.
                For i = 0 To (.numPoints - 1)
                    ' After 2·numPulses toggles the counter freezes and the last level holds to
                    ' the end.
                    If pulseCount < (2 * numPulses) Then
                        counter += 1
                        ' A divide of 0 or less toggles on every point once the counter passes
                        ' zero.
                        If (counter >= divide) Then

                            isHigh = Not isHigh
                            counter = 0
                            pulseCount += 1
                            Select Case isHigh
                                Case True
                                    divide = state1Divide
                                Case False
                                    divide = state0Divide
                            End Select
                        End If
                    End If

                    ' Each point is put on the band's top or bottom line according to the state.
                    If isHigh = False Then
                        .yVals(series)(i) = bottomY
                    ElseIf isHigh = startSense Then
                        .yVals(series)(i) = topY
                    End If
                Next
            End With

        End Sub

        ''' <summary>
        ''' Parametric noise in dBc/Hz: Pn at Foffset on a 1/f² slope, plus a 1/f³ term equal to it
        ''' at F1f, plus a flat floor, all summed as linear power on series 0's x values. Example:
        ''' Pn -100 at 10 kHz with F1f 1 kHz and floor -160 gives about -99.6 at 10 kHz.
        ''' </summary>
        Public Sub genYNoise(ByRef plotData As plotData, ByVal Pn As Double, ByVal Foffset As Double, ByVal F1f As Double, ByVal Pfloor As Double, Optional ByVal series As Short = 0)

            Dim i As Integer
            Dim PnFloor, Kmin, Kmax As Double
            ' Kmin is chosen so Kmin/f² equals the Pn power at f = Foffset.
            PnFloor = aLog10(Pfloor)
            Kmin = (Foffset * Foffset) * aLog10(Pn)
            Kmax = Kmin * F1f

            With plotData

                For i = 0 To (.numPoints - 1)
                    ' An x value of 0 would divide by zero; frequency axes here start above 0.
                    .yVals(series)(i) = dB10(((Kmin / (.xVals(0)(i) ^ 2)) + (Kmax / (.xVals(0)(i) ^ 3))) + PnFloor)
                Next
            End With
        End Sub

        ''' <summary>
        ''' Replaces one series with values interpolated from a table, shifted by offset dB.
        ''' addPNdBc is power-added to each point only when it is negative.
        ''' </summary>
        Public Sub interpYNoise(ByRef plotData As plotData, ByRef srcData As plotData, Optional ByVal series As Short = 0, _
            Optional ByVal offset As Double = 0, Optional ByVal addPNdBc As Double = 0)

            Dim point As Integer
            Dim startNewSearch As Boolean = True
            Dim addLm As Boolean

            ' collect interpolated value of each point and substitute it onto the y values for this trace

            addLm = addPNdBc < 0

            With plotData
                For point = 0 To (.numPoints - 1)
                    ' startNewSearch is True only for the first point, so the search cursor resets
                    ' once and then moves forward with the rising x values.
                    .yVals(series)(point) = interpPoints(srcData, .xVals(0)(point), startNewSearch) + offset
                    If addLm Then
                        .yVals(series)(point) = sumPowDB(.yVals(series)(point), addPNdBc)
                    End If
                Next
            End With

        End Sub


        ' given the x value, find out the y value of the source srcData
        Public Function interpPoints(ByRef srcData As plotData, ByRef xLookup As Double, ByRef newSrch As Boolean) As Double

            ' The table's x and y are read from its series 0; y is taken in dB, and the slope is
            ' in dB per 20·log10 of frequency ratio, so -1 means -20 dB/decade.
            Dim j As Short
            Dim mDB As Double   ' slope in dB/ dB
            Dim x0, x1 As Double ' offset frequency
            Dim y0, y1 As Double

            ' only speed up search on first time through (start search at lowest freq data point
            With srcData
                ' The cursor starts at index 1 so a bracket of j-1 and j is always valid.
                If newSrch Then
                    pDataStop = .numPoints - 1
                    pDataStart = 1
                    newSrch = False
                End If

                ' Below the table, the curve is extrapolated from point 0 with the slope toward
                ' the first point at least 1.5 times higher. The slope is passed through
                ' Form52.limit with bounds -1.5 and 0.
                If xLookup < .xVals(0)(0) Then
                    ' go to right until source X greater than 1.5 times the first source X
                    For j = 1 To pDataStop
                        If .xVals(0)(j) >= 1.5 * .xVals(0)(0) Then
                            Exit For
                        End If
                    Next
                    x0 = .xVals(0)(0)
                    y0 = .yVals(0)(0)
                    x1 = .xVals(0)(j)
                    y1 = .yVals(0)(j)
                    mDB = Form52.limit((y1 - y0) / dB20(x1 / x0), -1.5, 0)
                ElseIf xLookup >= .xVals(0)(pDataStop) Then

                    ' Above the table, the cursor is parked at the end and the slope comes from
                    ' the last point back to one at or below 0.667 times its x, passed through
                    ' Form52.limit with bounds -1 and 0.
                    pDataStart = pDataStop

                    ' go to left until source X less than 0.667 times the last source X
                    For j = pDataStop To 0 Step -1
                        If .xVals(0)(j) <= 0.667 * .xVals(0)(pDataStop) Then
                            Exit For
                        End If
                    Next
                    x0 = .xVals(0)(j)
                    y0 = .yVals(0)(j)

                    x1 = .xVals(0)(pDataStop)
                    y1 = .yVals(0)(pDataStop)

                    mDB = Form52.limit((y1 - y0) / dB20(x1 / x0), -1, 0)

                Else
                    ' else keeping searching up xVals from highest last-used point
                    If xLookup = .xVals(0)(0) Then
                        ' An exact match on the first point returns its value and rewinds the
                        ' cursor.
                        pDataStart = 1
                        Return .yVals(0)(0)
                    Else
                        ' Searches forward from the last bracket for the first table x above the
                        ' lookup.
                        For j = pDataStart To pDataStop
                            If .xVals(0)(j) > xLookup Then
                                Exit For
                            End If
                        Next

                        ' offscale, set j to pDataStop
                        ' which is also the highest usable data point in a plot
                        If j > pDataStop Then
                            ' When the loop runs past the end, j is pulled back so the last
                            ' interval is used.
                            j = pDataStop
                        End If
                        pDataStart = j

                        ' The bracket is j-1 to j; an exact hit on the lower point returns it
                        ' without interpolation.
                        x0 = .xVals(0)(j - 1)
                        y0 = .yVals(0)(j - 1)
                        If x0 = xLookup Then
                            Return y0
                        End If
                        x1 = .xVals(0)(j)
                        y1 = .yVals(0)(j)
                        ' Example: (1 kHz, -100) to (10 kHz, -120) gives slope -20/20 = -1, and a
                        ' lookup at 3.162 kHz gives -100 + 10·(-1) = -110.
                        mDB = (y1 - y0) / dB20(x1 / x0)
                    End If
                End If
            End With
            ' Shared by all three cases: the slope is applied from x0 in 20·log10 units of
            ' frequency ratio.
            Return y0 + (dB20(xLookup / x0) * mDB)

        End Function
#End Region

#Region "PLL TF functions"

        ''' <summary>
        ''' Fills Nx with the divider gain 1/N and PFDx with the charge-pump gain Icp/(2π); both are
        ''' real-only. RAO does not change the result, because both branches call the same builder.
        ''' </summary>
        Public Sub genPLLFuncs(ByRef Nx As complex, ByRef PFDx As complex, ByRef settings As settingsClass)

            With settings
                Select Case .RAO
                    Case 0
                        genNdivComplex(Nx, .N)
                    Case Else
                        genNdivComplex(Nx, .N)
                End Select
                ' ICPmA is in mA and is scaled to A.
                genPFDComplex(PFDx, .ICPmA * 0.001)
            End With
        End Sub


        ' transfer function for the VCO
        Public Sub genVCOFunc(ByRef func As xFunc, ByVal Kvco As Double)
            ' 2π·Kvco/s: numerator s⁰ = 2πKvco and denominator s¹ = 1.
            func.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
            func.setDenomCoeffs(0, 0, 0, 1, 0)
        End Sub

        ''' <summary>
        ''' (1 + s·Rz·Ci)/(s·(Ci+Cp) + s²·Rz·Ci·Cp), the impedance of Rz in series with Ci, all
        ''' parallel with Cp. The caller's reference is replaced with a new xFunc.
        ''' </summary>
        Public Sub genLF1_Func(ByRef func As xFunc, ByVal Rz As Double, ByVal Ci As Double, ByVal Cp As Double)
            func = New xFunc
            func.setNumCoeffs(0, 0, 0, Rz * Ci, 1.0#)
            func.setDenomCoeffs(0, 0, Rz * Ci * Cp, Ci + Cp, 0.0#)
        End Sub

        ' transfer function for loop filter
        Public Sub genLF2VCO_Func_old(ByRef func As filtFunc, ByVal Rz As Double, ByVal Ci As Double, ByVal Cp As Double, _
            ByVal R1 As Double, ByVal C2 As Double, ByVal L1 As Double, ByVal Kvco As Double, ByVal filtType As Short)
            ' creates the LF and VCO TF. Does NOT yet evaluate them

            func.filtType = filtType
            ' Impedance sections: sec1 is Rz in series with Ci, as (1 + s·Rz·Ci)/(s·Ci), and sec2
            ' is 1/(s·Cp).
            func.sec1.setNumCoeffs(0, 0, 0, Rz * Ci, 1)
            func.sec1.setDenomCoeffs(0, 0, 0, Ci, 0)

            func.sec2.setNumCoeffs(0, 0, 0, 0, 1)
            func.sec2.setDenomCoeffs(0, 0, 0, Cp, 0)

            func.Rsec1 = Rz
            func.Rsec2 = 0
            func.Rsec3 = 0
            func.Rgain = 0

            ' Type 1 uses plain 2πKvco/s; types 2 and 3 add sec3 and roll-off poles in the gain;
            ' type 4 folds the extra stage into the gain with R1 as its noise resistor.
            Select Case filtType
                Case 1
                    func.gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                    func.gain.setDenomCoeffs(0, 0, 0, 1, 0)
                    func.numSecs = 2
                Case 2
                    func.sec3.setNumCoeffs(0, 0, 0, (R1 * C2), 1)
                    func.sec3.setDenomCoeffs(0, 0, 0, C2, 0)
                    func.gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                    func.gain.setDenomCoeffs(0, 0, (R1 * C2), 1, 0)
                    func.numSecs = 3
                    func.Rsec3 = R1
                Case 3
                    func.sec3.setNumCoeffs(0, 0, (L1 * C2), (R1 * C2), 1)
                    func.sec3.setDenomCoeffs(0, 0, 0, C2, 0)
                    func.gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                    func.gain.setDenomCoeffs(0, (L1 * C2), (R1 * C2), 1, 0)
                    func.numSecs = 3
                    func.Rsec3 = R1
                Case 4
                    func.gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                    func.gain.setDenomCoeffs(0, (L1 * C2), (R1 * C2), 1, 0)
                    func.numSecs = 2
                    func.Rgain = R1
            End Select

        End Sub

        ''' <summary>
        ''' Builds the loop-filter and VCO sections for the selected filter type from part values in
        ''' ohms, nF and µH. Types 1 and 4 are evaluated as parallel sections; types 2 and 3 use the
        ''' pi form with four sections. Setting each resistor also precomputes its thermal noise.
        ''' </summary>
        Public Sub genLF2VCO_Func(ByRef func As filtFunc, ByRef fP As filtSettings, KvcoMHzV As Double)

            Dim Rz, CpF, CiF, C2F, C3F, R1, R2, L1H, Kvco As Double

            Rz = fP.RzOhms
            R1 = fP.R1Ohms
            R2 = fP.R2Ohms
            ' Unit conversions: nF times 1e-9 gives F, µH times 1e-6 gives H, and MHz/V times 1e6
            ' gives Hz/V.
            CiF = fP.CiNF * 0.000000001
            CpF = fP.CpNF * 0.000000001
            C2F = fP.C2NF * 0.000000001
            C3F = fP.C3NF * 0.000000001
            L1H = fP.L1UH * 0.000001
            Kvco = KvcoMHzV * 1000000.0

            With func
                .filtType = fP.FiltType
                ' reset secondary resistors so that unused ones do not count
                .Rsec3 = 0
                ' Each case then sets only the resistors it uses, so values from an earlier filter
                ' type cannot add noise.
                .Rsec4 = 0
                .Rgain = 0
                .Rpregain = 0

                Select Case .filtType
                    ' Rz in series with Ci, parallel with Cp, then 2πKvco/s. Only Rz adds noise.
                    Case 1
                        .piFunc = False
                        .numSecs = 2

                        .sec1.setNumCoeffs(0, 0, 0, Rz * CiF, 1)
                        .sec1.setDenomCoeffs(0, 0, 0, CiF, 0)
                        .Rsec1 = Rz

                        .sec2.setNumCoeffs(0, 0, 0, 0, 1)
                        .sec2.setDenomCoeffs(0, 0, 0, CpF, 0)
                        .Rsec2 = 0
                        .gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                        .gain.setDenomCoeffs(0, 0, 0, 1, 0)

                    ' Pi form: sec1 is C2 to ground, sec2 is the series R1, sec3 is Rz with Ci,
                    ' sec4 is Cp. R1 and Rz add noise.
                    Case 2
                        .piFunc = True
                        .numSecs = 4

                        .sec1.setNumCoeffs(0, 0, 0, 0, 1)
                        .sec1.setDenomCoeffs(0, 0, 0, C2F, 0)
                        .Rsec1 = 0

                        .sec2.setNumCoeffs(0, 0, 0, 0, R1)
                        .sec2.setDenomCoeffs(0, 0, 0, 0, 1)
                        .Rsec2 = R1

                        .sec3.setNumCoeffs(0, 0, 0, Rz * CiF, 1)
                        .sec3.setDenomCoeffs(0, 0, 0, CiF, 0)
                        .Rsec3 = Rz

                        .sec4.setNumCoeffs(0, 0, 0, 0, 1)
                        .sec4.setDenomCoeffs(0, 0, 0, CpF, 0)
                        .Rsec4 = 0

                        .gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                        .gain.setDenomCoeffs(0, 0, 0, 1, 0)
                    ' Same as type 2 except sec2 is R1 + s·L1.
                    Case 3
                        .piFunc = True
                        .numSecs = 4


                        .sec1.setNumCoeffs(0, 0, 0, 0, 1)
                        .sec1.setDenomCoeffs(0, 0, 0, C2F, 0)
                        .Rsec1 = 0

                        .sec2.setNumCoeffs(0, 0, 0, L1H, R1)
                        .sec2.setDenomCoeffs(0, 0, 0, 0, 1)
                        .Rsec2 = R1

                        .sec3.setNumCoeffs(0, 0, 0, Rz * CiF, 1)
                        .sec3.setDenomCoeffs(0, 0, 0, CiF, 0)
                        .Rsec3 = Rz

                        .sec4.setNumCoeffs(0, 0, 0, 0, 1)
                        .sec4.setDenomCoeffs(0, 0, 0, CpF, 0)
                        .Rsec4 = 0

                        .gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                        .gain.setDenomCoeffs(0, 0, 0, 1, 0)

                    ' Same sections as type 1, but the gain also carries a pole 1/(1 + s·R2·C3),
                    ' and R2 adds noise at the gain stage.
                    Case 4
                        .piFunc = False
                        .numSecs = 2

                        .sec1.setNumCoeffs(0, 0, 0, Rz * CiF, 1)
                        .sec1.setDenomCoeffs(0, 0, 0, CiF, 0)
                        .Rsec1 = Rz

                        .sec2.setNumCoeffs(0, 0, 0, 0, 1)
                        .sec2.setDenomCoeffs(0, 0, 0, CpF, 0)
                        .Rsec2 = 0
                        .gain.setNumCoeffs(0, 0, 0, 0, Kvco * 2 * PI)
                        .gain.setDenomCoeffs(0, 0, R2 * C3F, 1, 0)
                        .Rgain = R2


                        ' s·C2/(1 + s·R1·C2 + s²·L1·C2). A nonzero denominator order makes the
                        ' evaluators include this stage; R1 noise is weighted through it.
                        .pregain.setNumCoeffs(0, 0, 0, C2F, 0)
                        .pregain.setDenomCoeffs(0, 0, L1H * C2F, C2F * R1, 1)

                        .Rpregain = R1
                End Select
            End With

        End Sub

#End Region

#Region "complex conversions"

        ''' <summary>
        ''' Real-only 1/N. Example: N 100 gives 0.01.
        ''' </summary>
        Public Sub genNdivComplex(ByRef Nx As complex, ByVal Nval As Double)
            Nx.put(1 / Nval, 0)
        End Sub


        ''' <summary>
        ''' Real-only Icp/(2π). Example: 5 mA gives 7.96e-4 A/rad.
        ''' </summary>
        Public Sub genPFDComplex(ByRef PFDx As complex, ByVal Icp As Double)
            PFDx.put(Icp / (2 * PI), 0)
        End Sub

#End Region

#Region "x,y TF evaluation"

        ''  A1 is the transfer function for the filter
        ''  A2 is the transfer function for the VCO (A2=2*PI*Kvco/S)
        Public Sub genOloopLF2Points(ByRef plotData As plotData, ByRef Ax As complex, ByRef A1 As filtFunc, _
                    ByRef A2 As xFunc, ByRef Bx As complex, ByVal filtType As Short)

            ' The product of filter and VCO at each frequency becomes dB magnitude in series 0 and
            ' degrees in series 1.
            Dim F1x As New complex
            Dim F2x As New complex
            Dim i As Integer
            Dim freq As Double
            Dim vcoFunc As New xFunc

            ' Bx is changed in place to Ax·Bx, and A2 is the same object as vcoFunc, so its
            ' numerator is scaled permanently; callers see both changes.
            Bx.multiply(Ax)             'N/S
            vcoFunc = A2
            vcoFunc.scaleNum(Bx.Re)

            With plotData
                For i = 0 To (.numPoints - 1)
                    freq = .xVals(0)(i)
                    ' Each eval result is a fresh reference for this point and is consumed before
                    ' the next call.
                    F1x = A1.eval(freq)
                    F2x = vcoFunc.eval(freq)
                    F1x.multiply(F2x)
                    .yVals(0)(i) = dB20(F1x.Mag)
                    .yVals(1)(i) = F1x.Degrees
                Next
            End With

        End Sub

        ''' <summary>
        ''' Open-loop gain: the filter-and-VCO impedance form times Icp/(2πN) from the two
        ''' constants. Series 0 is 20·log10 magnitude and series 1 is Atan-based phase in degrees.
        ''' </summary>
        Public Sub genOloopLF2VCOPoints(ByRef plotData As plotData, ByRef Ax As complex, ByRef A1 As filtFunc, _
            ByRef Bx As complex, ByVal filtType As Short)

            Dim F2x As New complex
            Dim VCOx As New complex
            Dim i As Integer
            Dim freq As Double

            ' The product is built in a separate object, so the caller's Ax and Bx stay unchanged.
            VCOx.copy(Bx)
            VCOx.multiply(Ax)
            With plotData
                For i = 0 To (.numPoints - 1)
                    freq = .xVals(0)(i)
                    ' False asks for the transfer form, filter impedance times VCO gain, rather
                    ' than its inverse.
                    F2x = A1.eval(freq, False)
                    F2x.multiply(VCOx)
                    .yVals(0)(i) = dB20(F2x.Mag)
                    .yVals(1)(i) = F2x.Degrees
                Next
            End With
        End Sub

        ''' <summary>
        ''' Closed-loop response: at each frequency it forms 1/(1/(A·Z·G) + Bx) and scales by Bx,
        ''' which equals T/(1+T) with T = A·Z·G·Bx. The result goes to the given series in dB or as
        ''' a linear magnitude.
        ''' </summary>
        Public Sub genCloopLF2VCOPoints(ByRef plotData As plotData, ByRef Ax As complex, ByRef A1 As filtFunc, _
            ByRef Bx As complex, Optional ByVal inDB As Boolean = True, Optional series As Integer = 0)

            Dim F2x As New complex
            Dim i As Integer
            Dim freq, dBscaleFactor As Double
            Dim VCOx As New complex

            ' dB20 of 1/N. Example: N 100 gives -40 dB, which cancels the in-band gain of N.
            dBscaleFactor = dB20(Bx.Re)

            VCOx.copy(Ax)
            ' 1/Ax turns the charge-pump constant into 2π/Icp.
            VCOx.invert()               'R1/V1

            With plotData
                For i = 0 To (.numPoints - 1)
                    freq = .xVals(0)(i)

                    ' True returns the inverse of filter times VCO gain, so after the multiply F2x
                    ' is 1/(loop gain without the divider).
                    F2x = A1.eval(freq, True)
                    F2x.multiply(VCOx)          'H*R1/V1
                    F2x.add(Bx)
                    ' After inversion, in band the value approaches N and out of band it
                    ' approaches the open-loop gain.
                    F2x.invert()

                    If inDB Then
                        .yVals(series)(i) = (dB20(F2x.Mag) + dBscaleFactor)
                    Else
                        ' The linear form applies the same 1/N scaling as a factor.
                        .yVals(series)(i) = F2x.Mag * Bx.Re
                    End If
                Next

            End With

        End Sub

        ''' <summary>
        ''' Closed-loop output noise per output divide. At each offset, the reference (series 12,
        ''' divided by R) and the phase-detector floor and 1/f terms are shaped by the in-band gain,
        ''' while VCO noise (series 11) plus filter resistor noise is shaped by 1/|1+T|². The total
        ''' is divided by M² with the output floor added, written in dBc/Hz to series 0..MAXOUTPUT,
        ''' and integrated per output into Vn2sum.
        ''' </summary>
        Public Sub genNoiseCloopPoints(ByRef plotData As plotData, ByRef PFDx As complex, ByRef fLF2VCO As filtFunc, ByRef Nx As complex, _
                    ByVal RAO As Byte, ByVal Mvals() As Integer, ByVal Rval As Integer, ByVal Fpfd As Double, ByRef Vn2sum() As Double, ByVal LmNorm As Double, _
                    ByVal LmNorm1f As Double, ByRef LmOutFloor() As Double)

            Dim LoopGain As New complex
            Dim Divisor1 As New complex
            Dim Divisor2 As New complex
            Dim D1Sq, D2Sq, Offset, Ffull, FfullPrev As Double
            Dim LmNormFull, RdivDB, FvcoHz As Double
            Dim MvalSq(devConst.MAXOUTPUT) As Double
            Dim MvalDB(devConst.MAXOUTPUT) As Object
            Dim VnsqNum(devConst.MAXOUTPUT) As Double
            Dim VnsqFloor(devConst.MAXOUTPUT) As Double
            Dim VnsqPrev(devConst.MAXOUTPUT) As Double
            Dim PreviousVnSum(devConst.MAXOUTPUT) As Double
            Dim VnsqRef, VnsqRdiv, VnsqVCO, VnsqLoopFilter, VnsqNorm As Double
            Dim LmNorm1fSlope, VnsqN1fSlope, VnsqN1f, VnTotal As Double
            Dim MvalIndex, PointNum As Integer

            ' 1e-21 (-210 dB) keeps dB10 away from log of zero.
            Offset = 10 ^ -21
            RdivDB = dB20(Rval)
            ' Nx holds 1/N, so this is Fpfd·N.
            FvcoHz = Fpfd / Nx.Re

            For MvalIndex = 0 To devConst.MAXOUTPUT
                PreviousVnSum(MvalIndex) = 0
                MvalSq(MvalIndex) = Mvals(MvalIndex) * Mvals(MvalIndex)
                MvalDB(MvalIndex) = dB20(Mvals(MvalIndex))
                ' The output floor is raised by 20·log10(M) here so that the later division by M²
                ' leaves it at its stated level.
                VnsqFloor(MvalIndex) = aLog10(LmOutFloor(MvalIndex) + MvalDB(MvalIndex))
            Next

            ' Converts the normalised floor to full level by adding 10·log10(Fpfd).
            LmNormFull = LmNorm + dB10(Fpfd)
            VnsqNorm = aLog10(LmNormFull)
            ' The 1/f reference level is taken at Fvco and divided by N², so dividing by the
            ' offset gives a 1/f term at PFD level.
            LmNorm1fSlope = 10 ^ ((LmNorm1f + dB20(FvcoHz)) / 10) * Nx.Re * Nx.Re

            With plotData

                For PointNum = 0 To (.numPoints - 1)
                    Ffull = .xVals(0)(PointNum)
                    ' LoopGain is the filter-and-VCO product times Icp/(2π); Divisor1 becomes 1 +
                    ' LoopGain/N.
                    LoopGain = fLF2VCO.eval(Ffull)
                    LoopGain.multiply(PFDx)
                    Divisor1.copy(LoopGain)
                    Divisor2.copy(LoopGain)
                    Divisor1.multiply(Nx)
                    Divisor1.Re = Divisor1.Re + 1.0#
                    ' Divisor2 = LoopGain/(1 + LoopGain/N). In band, where LoopGain is much larger
                    ' than N, D1Sq is about N²; out of band D2Sq is about 1, so VCO noise passes
                    ' unchanged.
                    Divisor2.divide(Divisor1)   'H=1/(1+V1/V2)
                    D1Sq = Divisor2.MagSquared  ' (MH)^2
                    D2Sq = Divisor1.MagSquared  ' (NF)^2

                    ' Series 12 is read as input and then overwritten with the reference at VCO
                    ' level. Example: N 100 and R 1 raise it by about 40 dB in band.
                    VnsqRef = aLog10(.yVals(12)(PointNum) - RdivDB)
                    VnsqRdiv = VnsqRef * D1Sq
                    .yVals(12)(PointNum) = dB10(VnsqRdiv + Offset)

                    VnsqLoopFilter = fLF2VCO.evalVn2(Ffull)
                    ' Filter resistor noise is added to VCO noise before the loop suppression.
                    VnsqVCO = (VnsqLoopFilter + aLog10(.yVals(11)(PointNum))) / D2Sq

                    VnsqN1fSlope = LmNorm1fSlope / Ffull
                    ' The phase-detector floor and 1/f term share the same in-band shaping as the
                    ' reference.
                    VnsqN1f = (VnsqNorm + VnsqN1fSlope) * D1Sq

                    VnTotal = VnsqRdiv + VnsqVCO + VnsqN1f

                    For MvalIndex = 0 To devConst.MAXOUTPUT
                        ' Dividing by M² lowers VCO-level noise by 20·log10(M) while the output
                        ' floor stays as set. Example: M 4 lowers it by 12.04 dB.
                        VnsqNum(MvalIndex) = (VnTotal + Offset + VnsqFloor(MvalIndex)) / MvalSq(MvalIndex)
                        .yVals(MvalIndex)(PointNum) = dB10(VnsqNum(MvalIndex))

                        ' update rms integrated noise values
                        If PointNum > 0 Then
                            ' Trapezoid rule in linear power. Example: 1e-12 at 1 kHz and 1e-13 at
                            ' 2 kHz add 0.5·1.1e-12·1000 = 5.5e-10.
                            PreviousVnSum(MvalIndex) += (0.5 * (VnsqNum(MvalIndex) + VnsqPrev(MvalIndex)) * (Ffull - FfullPrev))
                        End If
                        VnsqPrev(MvalIndex) = VnsqNum(MvalIndex)
                    Next
                    FfullPrev = Ffull
                Next

            End With

            ' now determine rms jitter per series
            For MvalIndex = 0 To devConst.MAXOUTPUT
                Vn2sum(MvalIndex) = PreviousVnSum(MvalIndex)
            Next

        End Sub


        ''' <summary>
        ''' Open-loop variant: only VCO noise from series 11 reaches the outputs, divided by M² with
        ''' each output floor added, written to series 0..MAXOUTPUT and integrated into Vn2sum with
        ''' the same trapezoid rule.
        ''' </summary>
        Public Sub genNoiseOloopPoints(ByRef plotData As plotData, ByVal Mvals() As Integer, ByRef Vn2sum() As Double, ByRef LmOutFloor() As Double)

            Dim MvalSq(devConst.MAXOUTPUT) As Double
            Dim MvalDB(devConst.MAXOUTPUT) As Object
            Dim VnsqNum(devConst.MAXOUTPUT) As Double
            Dim VnsqFloor(devConst.MAXOUTPUT) As Double
            Dim VnsqPrev(devConst.MAXOUTPUT) As Double
            Dim PreviousVnSum(devConst.MAXOUTPUT) As Double
            Dim Offset, VnsqVCO, Ffull, FfullPrev As Double
            Dim MvalIndex As Integer
            Dim PointNum As Integer

            Offset = 10 ^ -21

            For MvalIndex = 0 To devConst.MAXOUTPUT
                PreviousVnSum(MvalIndex) = 0
                MvalSq(MvalIndex) = Mvals(MvalIndex) * Mvals(MvalIndex)
                MvalDB(MvalIndex) = dB20(Mvals(MvalIndex))
                VnsqFloor(MvalIndex) = aLog10(LmOutFloor(MvalIndex) + MvalDB(MvalIndex))
            Next

            With plotData
                For PointNum = 0 To (.numPoints - 1)
                    Ffull = .xVals(0)(PointNum)
                    ' Series 11 is read in dBc/Hz and converted to linear power.
                    VnsqVCO = aLog10(.yVals(11)(PointNum))  'convert dB to V^2/Hz
                    For MvalIndex = 0 To devConst.MAXOUTPUT

                        ' Same floor handling as the closed-loop case, so both totals are
                        ' comparable.
                        VnsqNum(MvalIndex) = (VnsqVCO + Offset + VnsqFloor(MvalIndex)) / MvalSq(MvalIndex)
                        .yVals(MvalIndex)(PointNum) = dB10(VnsqNum(MvalIndex))

                        ' update rms integrated noise values
                        If PointNum > 0 Then
                            PreviousVnSum(MvalIndex) += (0.5 * (VnsqNum(MvalIndex) + VnsqPrev(MvalIndex)) * (Ffull - FfullPrev))
                        End If
                        VnsqPrev(MvalIndex) = VnsqNum(MvalIndex)
                    Next
                    FfullPrev = Ffull
                Next
            End With

            ' now determine rms jitter per series
            For MvalIndex = 0 To devConst.MAXOUTPUT
                Vn2sum(MvalIndex) = PreviousVnSum(MvalIndex)
            Next

        End Sub


#End Region

    End Class

#End Region

#Region "complex number functions"
    ''' <summary>
    ''' Mutable complex number; the arithmetic methods change the instance in place, so callers copy
    ''' a value first when the original is still needed.
    ''' </summary>
    Public Class complex
        Private pReal As Double     ' real component
        Private pImag As Double     ' imaginary component

        Public Sub New()
            pReal = 0
            pImag = 0
        End Sub

        Public Sub put(ByVal Re As Double, ByVal Im As Double)
            'real and imaginary components
            pReal = Re
            pImag = Im
        End Sub

        ''' <summary>
        ''' Copies the two parts, so later changes to either object do not affect the other.
        ''' </summary>
        Public Sub copy(ByVal value As complex)
            pReal = value.Re
            pImag = value.Im
        End Sub
        Public Property Re As Double
            Get
                Return pReal
            End Get
            Set(value As Double)
                pReal = value
            End Set
        End Property

        Public Property Im As Double
            Get
                Return pImag
            End Get
            Set(value As Double)
                pImag = value
            End Set
        End Property

        'magnitude of complex number
        ReadOnly Property Mag As Double
            Get
                ' Example: 3+4j gives 5.
                Return Sqrt((pImag * pImag) + (pReal * pReal))
            End Get
        End Property
        ReadOnly Property MagSquared As Double
            Get
                Return ((pImag * pImag) + (pReal * pReal))
            End Get
        End Property

        ' Angle in radians
        ReadOnly Property Rads As Double
            Get
                If pReal = 0 Then
                    If pImag = 0 Then
                        Return Atan(1)
                    Else
                        Return Atan(pImag / 1.0E+28)
                    End If
                Else
                    Return Atan(pImag / pReal)
                End If
            End Get
        End Property

        ' angle in degrees
        ReadOnly Property Degrees As Double
            Get
                ' Phase from Atan(Im/Re) scaled to degrees. Example: 1+1j gives 45.
                Const greaterPrecision As Double = 180 / PI
                If pReal = 0 Then
                    If pImag = 0 Then
                        Return greaterPrecision * Atan(0)
                    Else
                        Return greaterPrecision * Atan(pImag / 1.0E+20)
                    End If
                Else
                    Return greaterPrecision * Atan(pImag / pReal)
                End If
            End Get
        End Property

        Public Sub add(ByVal value As complex)
            pReal = pReal + value.Re
            pImag = pImag + value.Im
        End Sub

        Public Sub subtract(ByVal value As complex)
            pReal = pReal - value.Re
            pImag = pImag - value.Im
        End Sub

        Public Sub negate()
            pReal = -pReal
            pImag = -pImag
        End Sub

        ''' <summary>
        ''' The new real part is held in a temporary because the imaginary update still needs the
        ''' old real part. Example: (1+2j)·(3+4j) gives -5+10j.
        ''' </summary>
        Public Sub multiply(ByVal value As complex)
            Dim newReal As Double = (pReal * value.Re) - (pImag * value.Im)
            pImag = (pReal * value.Im) + (pImag * value.Re)
            pReal = newReal
        End Sub

        ''' <summary>
        ''' Division by zero does not throw; the value is multiplied by 1e28 instead.
        ''' </summary>
        Public Sub divide(ByVal value As complex)
            Dim scale, newReal As Double
            scale = value.MagSquared
            If scale = 0 Then
                scale = 1.0E+28
                pImag = pImag * scale
                pReal = pReal * scale
            Else
                ' Multiplies by the conjugate and divides by |value|². Example: (1+2j)/(1+1j)
                ' gives 1.5+0.5j.
                newReal = ((pReal * value.Re) + (pImag * value.Im)) / scale
                pImag = ((pImag * value.Re) - (pReal * value.Im)) / scale
                pReal = newReal
            End If
        End Sub

        ''' <summary>
        ''' Impedances in parallel. Example: 100 in parallel with 100 gives 50.
        ''' </summary>
        Public Sub parallel(ByVal value As complex)
            ' 1/(1/z1 + 1/z2), the argument is left as it is
            Dim inverse As New complex
            inverse.copy(value)
            inverse.invert()
            Me.invert()
            Me.add(inverse)
            Me.invert()
        End Sub

        ''' <summary>
        ''' Reciprocal through the conjugate. Zero stays zero because both parts are divided by
        ''' 1e-28. Example: 2j becomes -0.5j.
        ''' </summary>
        Public Sub invert()
            ' divide real and negative imaginary components by the magnitude squared

            Dim scale As Double = Me.MagSquared
            If scale = 0 Then
                scale = 1.0E-28
            End If
            pReal = pReal / scale
            pImag = (-pImag) / scale
        End Sub

        Public Sub scale(ByVal value As Double)
            pReal = pReal * value
            pImag = pImag * value
        End Sub
    End Class

#End Region

#Region "function classes"

    ' allow a filter function to be a cascade of one or more transfer functions
    Public Class filtFunc
        ''' <summary>
        ''' Sections combined by eval as parallel or pi networks, the VCO gain stage, and an
        ''' optional pregain stage. Each is an xFunc whose eval result is overwritten on that
        ''' section's next evaluation.
        ''' </summary>
        Public sec1 As New xFunc
        Public sec2 As New xFunc
        Public sec3 As New xFunc
        Public sec4 As New xFunc
        Public gain As New xFunc
        Public pregain As New xFunc

        ''' <summary>
        ''' Resistances set through the R properties; each setter refreshes the matching noise
        ''' voltage and noise-squared fields.
        ''' </summary>
        Private pRsec1 As Double
        Private pRsec2 As Double
        Private pRsec3 As Double
        Private pRsec4 As Double
        Private pRgain As Double
        Private pRpregain As Double

        ''' <summary>
        ''' Noise density in V/√Hz for each resistor; evalVn2 uses these to decide which
        ''' contributions exist and as source amplitudes.
        ''' </summary>
        Private pVnRsec1 As Double
        Private pVnRsec2 As Double
        Private pVnRsec3 As Double
        Private pVnRsec4 As Double
        Private pVnRgain As Double
        Private pVnRpregain As Double


        ''' <summary>
        ''' Noise power in V²/Hz for each resistor.
        ''' </summary>
        Private pVn2Rsec1 As Double
        Private pVn2Rsec2 As Double
        Private pVn2Rsec3 As Double
        Private pVn2Rsec4 As Double
        Private pVn2Rgain As Double
        Private pVn2Rpregain As Double

        Private pFiltType As Short
        Private pPiFunc As Boolean
        Private pNumSecs As Short


        ''' <summary>
        ''' Defaults to a unity gain stage and one section.
        ''' </summary>
        Public Sub New()
            gain.setNumCoeffs(0, 0, 0, 0, 1)
            gain.setDenomCoeffs(0, 0, 0, 0, 1)

            pFiltType = 1
            pPiFunc = False
            pNumSecs = 1

            pRsec1 = 0
            pRsec2 = 0
            pRsec3 = 0
            pRsec4 = 0
            pRgain = 0
            pRpregain = 0

            pVnRsec1 = 0
            pVnRsec2 = 0
            pVnRsec3 = 0
            pVnRsec4 = 0
            pVnRgain = 0
            pVnRpregain = 0

            pVn2Rsec1 = 0
            pVn2Rsec2 = 0
            pVn2Rsec3 = 0
            pVn2Rsec4 = 0
            pVn2Rgain = 0
            pVn2Rpregain = 0

        End Sub

        Public Property filtType As Short
            Get
                Return pFiltType
            End Get

            Set(value As Short)
                pFiltType = value
            End Set
        End Property

        Public Property piFunc As Boolean
            Get
                Return pPiFunc
            End Get

            Set(value As Boolean)
                pPiFunc = value
            End Set
        End Property

        Public Property numSecs As Short
            Get
                Return pNumSecs
            End Get

            Set(value As Short)
                pNumSecs = value
            End Set
        End Property

        Public Property Rsec1 As Double
            Get
                Return pRsec1
            End Get

            Set(value As Double)
                ' Also refreshes noise voltage squared and noise voltage. Example: 1000 Ω gives
                ' 1.65678e-17 V²/Hz, about 4.07 nV/√Hz; zero or negative gives 0.
                pRsec1 = value
                pVn2Rsec1 = calcVn2fromR(value)
                pVnRsec1 = Sqrt(pVn2Rsec1)
            End Set
        End Property

        Public Property Rsec2 As Double
            Get
                Return pRsec2
            End Get

            Set(value As Double)
                pRsec2 = value
                pVn2Rsec2 = calcVn2fromR(value)
                pVnRsec2 = Sqrt(pVn2Rsec2)
            End Set
        End Property

        Public Property Rsec3 As Double
            Get
                Return pRsec3
            End Get

            Set(value As Double)
                pRsec3 = value
                pVn2Rsec3 = calcVn2fromR(value)
                pVnRsec3 = Sqrt(pVn2Rsec3)
            End Set
        End Property

        Public Property Rsec4 As Double
            Get
                Return pRsec4
            End Get

            Set(value As Double)
                pRsec4 = value
                pVn2Rsec4 = calcVn2fromR(value)
                pVnRsec4 = Sqrt(pVn2Rsec4)
            End Set
        End Property

        Public Property Rgain As Double
            Get
                Return pRgain
            End Get

            Set(value As Double)
                pRgain = value
                pVn2Rgain = calcVn2fromR(value)
                pVnRgain = Sqrt(pVn2Rgain)
            End Set
        End Property


        Public Property Rpregain As Double
            Get
                Return pRpregain
            End Get

            Set(value As Double)
                pRpregain = value
                pVn2Rpregain = calcVn2fromR(value)
                pVnRpregain = Sqrt(pVn2Rpregain)
            End Set
        End Property


        ''' <summary>
        ''' Example: 50 Ω gives about 0.91 nV/√Hz.
        ''' </summary>
        Public Function calcVnfromR(ByVal Rs As Double) As Double
            ' Vnsq/Rs = 4*k*t
            ' k (boltzmann constant) = 1.3806503 * 10^-23j/k
            ' t (room temp in kelvin) = 296.15

            If Rs > 0 Then
                Return Sqrt(1.65678E-20 * Rs)
            End If
            Return 0.0#
        End Function


        Public Function calcVn2fromR(ByVal Rs As Double) As Double
            ' Vnsq/Rs = 4*k*t
            ' k (boltzmann constant) = 1.3806503 * 10^-23j/k
            ' t (room temp in kelvin) = 296.15

            If Rs > 0 Then
                ' Zero and negative resistances give no noise, so unused sections drop out of
                ' evalVn2.
                Return (1.65678E-20 * Rs)
            End If
            Return 0.0#
        End Function

        ' evaluate the transfer function at a particular frequency 
        Public Function eval(ByVal freq As Double, Optional ByVal Admittance As Boolean = False) As complex
            ' piFunc selects the network form; otherwise sections are summed as admittances.
            If pPiFunc Then
                Return evalPi(freq, Admittance)
            End If
            Return evalPar(freq, Admittance)

        End Function

        ''' <summary>
        ''' Parallel form: with one section it returns sec1 times gain; otherwise the sections'
        ''' admittances are summed, optionally multiplied by the pregain denominator, and the gain
        ''' is divided by that total or, as an admittance, multiplied by it.
        ''' </summary>
        Private Function evalPar(ByVal freq As Double, ByVal Admittance As Boolean) As complex

            Dim num2Part As New complex
            Dim num As complex


            If (pNumSecs = 1) Then
                num = sec1.eval(freq, Admittance)
                num.multiply(gain.eval(freq, Admittance))
            Else
                ' The admittance of sec1 is sec1's own internal result object, so the additions
                ' change it in place; it is recalculated on its next eval.
                num2Part = sec1.eval(freq, True)
                num2Part.add(sec2.eval(freq, True))
                If (pNumSecs = 3) Then
                    num2Part.add(sec3.eval(freq, True))
                End If
                num = gain.eval(freq, Admittance)
                ' A pregain with a nonzero denominator order loads the node, scaling the total
                ' admittance by its denominator.
                If pregain.DenomOrder <> 0 Then
                    num2Part.multiply(pregain.evalDenom(freq))
                End If
                ' Admittance mode gives the inverse of the normal result: gain inverse times
                ' admittance instead of gain times impedance.
                If Admittance Then
                    num.multiply(num2Part)
                Else
                    num.divide(num2Part)
                End If

            End If
            Return num
        End Function

        ''' <summary>
        ''' Pi form: Num3 is sec3, or sec3 parallel with sec4, and the transfer through sec2 into
        ''' sec1 is Z1·Z3/(Z1 + Z2 + Z3), multiplied by the gain, or the inverse in admittance mode.
        ''' </summary>
        Private Function evalPi(ByVal freq As Double, ByVal Admittance As Boolean) As complex
            Dim cascade As New complex
            Dim denom As New complex
            Dim num3Part As New complex
            Dim num2 As New complex
            Dim Num3 As New complex
            Dim corner As complex
            Dim num As complex

            ' With fewer than three sections, the pi form returns a fixed 1e9, or 0 as an
            ' admittance, without evaluating anything.
            If pNumSecs < 3 Then
                num = New complex
                If Admittance = False Then
                    num.put(1000000000.0#, 0)
                Else
                    num.put(0, 0)
                End If
            Else
                ' Four sections combine sec3 and sec4 by summing admittances and inverting.
                If pNumSecs = 3 Then
                    Num3 = sec3.eval(freq, False)
                Else
                    Num3 = sec3.eval(freq, True)
                    num3Part = sec4.eval(freq, True)
                    Num3.add(num3Part)
                    Num3.invert()
                End If
                ' sec1 and sec2 are taken as impedances; sec1 appears in both numerator and
                ' denominator of the divider.
                corner = sec1.eval(freq, False)
                num2 = sec2.eval(freq, False)
                cascade.copy(corner)
                cascade.multiply(Num3)
                denom.copy(corner)
                denom.add(num2)
                denom.add(Num3)
                num = gain.eval(freq, Admittance)

                If pregain.DenomOrder <> 0 Then
                    denom.multiply(pregain.evalDenom(freq))
                End If

                ' The divider ratio is formed after the optional pregain loading is applied to the
                ' denominator.
                cascade.divide(denom)

                ' Admittance mode divides the inverse gain by the divider, giving the exact
                ' inverse of the normal result.
                If Admittance Then
                    num.divide(cascade)
                Else
                    num.multiply(cascade)
                End If
            End If
            Return num
        End Function


        ' noise voltage squared of the filter resistors referred to the VCO input
        Public Function evalVn2(ByVal freq As Double) As Double

            ' Sums each filter resistor's noise power as it appears across the VCO input, then
            ' weights it by the gain stage and adds the pregain resistor's share. With one
            ' section, the result is Rsec1's raw noise power before the gain weighting.
            Dim N1, N2 As New complex
            Dim N3, N4 As New complex
            Dim D1, D2, D3, D4 As New complex
            Dim pt1, pt2 As New complex
            Dim sum12, Ng As New complex
            Dim Vsrc As New complex
            Dim Vn2 As Double
            Dim Hgain As Double
            Dim Hpregain As Double

            If pNumSecs = 1 Then
                If pVn2Rsec1 > 0 Then
                    Vn2 = pVn2Rsec1
                Else
                    Vn2 = 0
                End If

            Else
                Vn2 = 0
                ' Section impedances and their admittances are evaluated once for this frequency
                ' and shared by all contributions.
                N1 = sec1.eval(freq)
                N2 = sec2.eval(freq)
                D1.copy(N1)
                D1.invert()
                D2.copy(N2)
                D2.invert()

                If pNumSecs > 2 Then
                    N3 = sec3.eval(freq)
                    D3.copy(N3)
                    D3.invert()
                End If
                If pNumSecs > 3 Then
                    N4 = sec4.eval(freq)
                    D4.copy(N4)
                    D4.invert()
                End If

                If pPiFunc Then

                    ' Pi function
                    pt1.copy(N3)
                    If pNumSecs > 3 Then
                        pt1.parallel(N4)
                    End If
                    ' In the pi form a series resistor's noise reaches the node through Z3/(Z1 +
                    ' Z2 + Z3), written here as 1/(1 + (Z1+Z2)/Z3).
                    If pVnRsec1 > 0 Or pVnRsec2 > 0 Then
                        pt2.copy(N1)
                        pt2.add(N2) ' D1+D2
                        pt2.divide(pt1)
                        ' Adding 1 to the real part completes the divider denominator.
                        pt2.Re = pt2.Re + 1 ' D1+D2/D3|| D4
                        If pVnRsec1 > 0 Then
                            Vsrc.put(pVnRsec1, 0)
                            Vsrc.divide(pt2)
                            Vn2 = Vsrc.MagSquared
                        Else
                            Vn2 = 0
                        End If
                        If pVnRsec2 > 0 Then
                            Vsrc.put(pVnRsec2, 0)
                            Vsrc.divide(pt2)
                            Vn2 = Vn2 + Vsrc.MagSquared
                        End If
                    End If

                    ' resistors in series with inverting inputs
                    If pVnRsec3 > 0 Or pVnRsec4 > 0 Then
                        ' Rsec3's noise is divided by 1 + Z3 over the rest of the network.
                        sum12.copy(N1)
                        sum12.add(N2) ' D1+D2
                        If pVnRsec3 > 0 Then
                            pt2.copy(N3)
                            Ng.copy(sum12)
                            If pNumSecs > 3 Then
                                Ng.parallel(N4)
                            End If
                            pt2.divide(Ng)
                            pt2.Re = pt2.Re + 1
                            Vsrc.put(pVnRsec3, 0)
                            Vsrc.divide(pt2)
                            Vn2 = Vn2 + Vsrc.MagSquared
                        End If
                        If pVnRsec3 > 0 And pNumSecs > 3 Then
                            pt2.copy(N4)
                            Ng.copy(sum12)
                            Ng.parallel(N3)
                            pt2.divide(Ng)
                            pt2.Re = pt2.Re + 1
                            Vsrc.put(pVnRsec4, 0)
                            Vsrc.divide(pt2)
                            Vn2 = Vn2 + Vsrc.MagSquared
                        End If
                    End If
                Else
                    ' Par functions
                    If pVnRsec1 > 0 Then
                        ' In the parallel form, each resistor's noise is divided by 1 +
                        ' Z_own·Y_others. Example: with two sections this is Vn·Z2/(Z1+Z2).
                        Vsrc.put(pVnRsec1, 0)
                        pt2.copy(N1)
                        If pNumSecs = 2 Then
                            pt2.multiply(D2)
                        Else
                            Ng.copy(D2)
                            Ng.add(D3)
                            pt2.multiply(Ng)
                        End If
                        ' Completes 1 + Z·Y before the division.
                        pt2.Re = pt2.Re + 1
                        Vsrc.divide(pt2)
                        Vn2 = Vsrc.MagSquared
                    End If
                    If pVnRsec2 > 0 Then
                        Vsrc.put(pVnRsec2, 0)
                        pt2.copy(N2)
                        If pNumSecs = 2 Then
                            pt2.multiply(D1)
                        Else
                            Ng.copy(D1)
                            Ng.add(D3)
                            pt2.multiply(Ng)
                        End If
                        pt2.Re = pt2.Re + 1
                        Vsrc.divide(pt2)
                        Vn2 = Vn2 + (Vsrc.MagSquared)
                    End If
                    If pVnRsec3 > 0 And pNumSecs > 2 Then
                        Vsrc.put(pVnRsec3, 0)
                        pt2.copy(N3)
                        Ng.copy(D1)
                        Ng.add(D2)
                        pt2.multiply(Ng)
                        pt2.Re = pt2.Re + 1
                        Vsrc.divide(pt2)
                        Vn2 = Vn2 + (Vsrc.MagSquared)
                    End If
                End If
            End If
            ' now go up the cascade and evaluate gain and pregain
            If pVn2Rgain > 0 Then
                ' Gain-stage resistor noise is added before the gain weighting, so it is shaped by
                ' the same |gain|².
                Vn2 = Vn2 + pVn2Rgain
            End If


            ' Weights all contributions so far by the gain stage's power response at this
            ' frequency.
            Hgain = gain.eval(freq).MagSquared
            Vn2 = Vn2 * Hgain
            If (pVn2Rpregain > 0) Then

                ' Pregain resistor noise goes through the pregain response and then the whole
                ' filter, so it uses both squared magnitudes.
                Hpregain = pVn2Rpregain * (pregain.eval(freq).MagSquared)
                Hgain = eval(freq).MagSquared
                Vn2 = Vn2 + (Hgain * Hpregain)
            End If

            Return Vn2

        End Function

    End Class

    ''' <summary>
    ''' Rational function of s with coefficients up to s⁴, evaluated at s = j2πf, with optional
    ''' inverse (admittance) results and a z-domain form. Results are returned in shared internal
    ''' objects, so each eval replaces the previous result.
    ''' </summary>
    Public Class xFunc
        Private pNumOrder As Short
        Private pDenomOrder As Short
        ''' <summary>
        ''' The index is the power of s: pNumC(1) is the s¹ coefficient.
        ''' </summary>
        Private pNumC(4) As Double    'as s4, s3, s2, s1, s0
        Private pDenomC(4) As Double   ' as s4, s3, s2, s1, s0
        ''' <summary>
        ''' Sample frequency for evalZ; defaults to 2π, so the digital angle then equals the
        ''' frequency argument.
        ''' </summary>
        Private pFs As Double
        ''' <summary>
        ''' These are the returned objects; a caller holding one sees it change on the next
        ''' evaluation of this xFunc.
        ''' </summary>
        Private pNum As New complex
        Private pDenom As New complex

        ''' <summary>
        ''' Defaults to the constant 0/1.
        ''' </summary>
        Public Sub New()
            pDenomC(0) = 1
            pNumC(0) = 0
            pDenomOrder = 0
            pNumOrder = 0
            pFs = 6.28318530717959
        End Sub

        ''' <summary>
        ''' Highest nonzero coefficient index, or -1 when all are zero. Example: (0,0,0,Rz·Ci,1)
        ''' gives 1.
        ''' </summary>
        Private Function getNumOrder() As Short
            Dim order As Short

            order = 4
            Do
                If pNumC(order) <> 0 Then
                    Exit Do
                End If
                order -= 1
            Loop While order >= 0
            pNumOrder = order
            Return order

        End Function

        Public ReadOnly Property NumOrder As Short
            Get
                Return pNumOrder
            End Get
        End Property

        Private Function getDenomOrder() As Short
            Dim order As Short

            order = 4
            Do
                If pDenomC(order) <> 0 Then
                    Exit Do
                End If
                order -= 1
            Loop While order >= 0
            pDenomOrder = order
            Return order
        End Function


        Public ReadOnly Property DenomOrder As Short
            Get
                Return pDenomOrder
            End Get
        End Property


        Public Property Fs As Double
            Get
                Return pFs
            End Get
            Set
                ' Zero or negative values are ignored and the previous Fs is kept.
                If (Value > 0) Then
                    pFs = Value
                End If
            End Set
        End Property


        ''' <summary>
        ''' Returns and replaces the live array. NumOrder is not recalculated, so callers should use
        ''' setNumCoeffs when the order may change.
        ''' </summary>
        Public Property NumCoeffs As Double()
            Get
                Return pNumC
            End Get
            Set(ByVal value As Double())
                pNumC = value
            End Set
        End Property

        Public Sub setNumCoeffs(ByVal N4 As Double, ByVal N3 As Double, ByVal N2 As Double, ByVal N1 As Double, ByVal N0 As Double)
            pNumC(4) = N4
            pNumC(3) = N3
            pNumC(2) = N2
            pNumC(1) = N1
            pNumC(0) = N0

            ' Keeps NumOrder in step with the new coefficients, which eval uses to skip terms.
            getNumOrder()
        End Sub

        Public Sub getNumCoeffs(ByRef N4 As Double, ByRef N3 As Double, ByRef N2 As Double, ByRef N1 As Double, ByRef N0 As Double)
            N4 = pNumC(4)
            N3 = pNumC(3)
            N2 = pNumC(2)
            N1 = pNumC(1)
            N0 = pNumC(0)
        End Sub


        Public Property DenomCoeffs As Double()
            Get
                Return pDenomC
            End Get
            Set(ByVal value As Double())
                pDenomC = value
            End Set
        End Property


        Public Sub setDenomCoeffs(ByVal D4 As Double, ByVal D3 As Double, ByVal D2 As Double, ByVal D1 As Double, ByVal D0 As Double)
            pDenomC(4) = D4
            pDenomC(3) = D3
            pDenomC(2) = D2
            pDenomC(1) = D1
            pDenomC(0) = D0

            ' Keeps DenomOrder in step; evalPar and evalPi test it to decide whether to apply the
            ' pregain.
            getDenomOrder()
        End Sub

        Public Sub getDenomCoeffs(ByRef D4 As Double, ByRef D3 As Double, ByRef D2 As Double, ByRef D1 As Double, ByRef D0 As Double)
            D4 = pDenomC(4)
            D3 = pDenomC(3)
            D2 = pDenomC(2)
            D1 = pDenomC(1)
            D0 = pDenomC(0)
        End Sub


        ''' <summary>
        ''' Swaps numerator and denominator with their orders, turning H into 1/H.
        ''' </summary>
        Public Sub invertFunc()
            Dim i As Short
            Dim coeff As Double

            For i = 0 To 4
                coeff = pDenomC(i)
                pDenomC(i) = pNumC(i)
                pNumC(i) = coeff
            Next

            i = pNumOrder

            pNumOrder = pDenomOrder
            pDenomOrder = i
        End Sub

        ' scale factor = value * current numerator's coefficient

        Public Sub scaleNum(ByVal value As Double)
            Dim i As Short

            ' Only indexes up to the current order are scaled; those above are zero anyway. An
            ' order of -1 leaves everything unchanged.
            For i = 0 To pNumOrder
                pNumC(i) = value * pNumC(i)
            Next
        End Sub


        ' scale factor = value * current denominator's coefficient
        Public Sub scaleDenom(ByVal value As Double)
            Dim i As Short

            ' Same rule for the denominator.
            For i = 0 To pDenomOrder
                pDenomC(i) = value * pDenomC(i)
            Next
        End Sub

        ' evaluate the transfer function at a particular frequency 
        Public Function eval(ByVal frequency As Double, Optional ByVal Admittance As Boolean = False) As complex
            ' Uses s = jω with ω = 2πf: the real part is c0 - c2ω² and the imaginary part is c1ω -
            ' c3ω³.
            Dim w, w2, w3 As Double
            w = 6.28318530717959 * frequency
            w2 = w * w
            w3 = w * w2

            pNum.Re = pNumC(0)
            If pNumOrder > 1 Then
                pNum.Re = pNum.Re - (pNumC(2) * w2)
            End If

            pNum.Im = pNumC(1) * w
            If pNumOrder > 2 Then
                pNum.Im = pNum.Im - (pNumC(3) * w3)
            End If
            'num.real = n0 - (n2 * w2)
            'num.imag = (n1 * w) - (n3 * w3)

            ' denom.real = d0 - (d2 * w2)
            ' denom.imag = (d1 * w) - (d3 * w3)

            pDenom.Re = pDenomC(0)
            If pDenomOrder > 1 Then
                pDenom.Re = pDenom.Re - (pDenomC(2) * w2)
            End If

            pDenom.Im = pDenomC(1) * w
            If pDenomOrder > 2 Then
                pDenom.Im = pDenom.Im - (pDenomC(3) * w3)
            End If
            ' Admittance mode returns denominator over numerator in pDenom; otherwise numerator
            ' over denominator in pNum.
            If Admittance = True Then
                pDenom.divide(pNum)
                Return pDenom
            Else
                pNum.divide(pDenom)
                Return pNum
            End If
        End Function

        ' evaluate the numerator at a particular frequency 

        Public Function evalNum(ByVal frequency As Double) As complex
            ' Numerator only, at s = j2πf, returned in the shared pNum object.
            Dim w, w2, w3 As Double

            w = 6.28318530717959 * frequency
            w2 = w * w
            w3 = w * w2

            pNum.Re = pNumC(0)
            If pNumOrder > 1 Then
                pNum.Re = pNum.Re - (pNumC(2) * w2)
            End If
            pNum.Im = pNumC(1) * w
            If pNumOrder > 2 Then
                pNum.Im = pNum.Im - (pNumC(3) * w3)
            End If

            Return pNum
        End Function


        ' evaluate the denominator at a particular frequency 
        Public Function evalDenom(ByVal frequency As Double) As complex
            ' Denominator only; the filter functions use it to scale node admittance by the
            ' pregain loading.
            Dim w, w2, w3 As Double

            w = 6.28318530717959 * frequency
            w2 = w * w
            w3 = w * w2

            pDenom.Re = pDenomC(0)
            If pDenomOrder > 1 Then
                pDenom.Re = pDenom.Re - (pDenomC(2) * w2)
            End If
            pDenom.Im = pDenomC(1) * w
            If pDenomOrder > 2 Then
                pDenom.Im = pDenom.Im - (pDenomC(3) * w3)
            End If
            'denom.re = (d0) - (d2 * w2)
            'denom.im = (d1 * w) - (d3 * w3)
            Return pDenom
        End Function

        ' evaluate the transfer function in z with sample frequency Fs
        Public Function evalZ(ByVal frequency As Double) As complex
            ' Evaluates H(z) with z⁻ⁱ = e^(-jiW) and W = 2πf/Fs, on the same coefficient arrays
            ' used in the s form.
            Dim i As Double
            Dim ReX(4), ImZ(4) As Double
            Dim Wfs As Double

            Wfs = 6.28318530717959 * frequency / pFs

            ReX(0) = 1
            ImZ(0) = 1
            ' Precomputes the powers z⁻¹ to z⁻⁴ as cosine and sine pairs.
            For i = 1 To 4
                ReX(i) = Math.Cos(-i * Wfs)
                ImZ(i) = Math.Sin(-i * Wfs)
            Next

            pNum.Re = pNumC(0)
            pNum.Im = 0

            If pNumOrder > 0 Then
                For i = 1 To pNumOrder
                    pNum.Re = pNum.Re + (pNumC(i) * ReX(i))
                    pNum.Im = pNum.Im + (pNumC(i) * ImZ(i))
                Next
            End If


            pDenom.Re = pDenomC(0)
            pDenom.Im = 0

            If pDenomOrder > 0 Then
                For i = 1 To pDenomOrder
                    pDenom.Re = pDenom.Re + (pDenomC(i) * ReX(i))
                    pDenom.Im = pDenom.Im + (pDenomC(i) * ImZ(i))
                Next
            End If
            ' Division by a zero denominator follows complex.divide and scales by 1e28 instead of
            ' failing.
            pNum.divide(pDenom)
            Return pNum

        End Function

        ' return magnitude of full h(w)
        Public Function Mag(ByVal frequency As Double) As Double

            ' These helpers evaluate afresh on each call, so each returns a value for its own
            ' frequency.
            Return eval(frequency).Mag

        End Function

        Public Function MagSquared(ByVal frequency As Double) As Double
            Return eval(frequency).MagSquared

        End Function

        ' Angle in degrees
        Public Function Degrees(ByVal frequency As Double) As Double

            Return eval(frequency).Degrees

        End Function


        ' angle in radians
        Public Function Rads(ByVal frequency As Double) As Double

            Return eval(frequency).Rads

        End Function

    End Class

#End Region

End Module
