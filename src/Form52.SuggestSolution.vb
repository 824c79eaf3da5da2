Partial Public Class Form52
    Inherits Form

#Region "Variable Declarations"

#End Region

#Region "Settings Methods"

    Private Sub updateYscaleGraphBox(Optional ByVal getSetting As Boolean = False)
        ' With getSetting True, settings are copied into the control; with False, the control is
        ' copied into settings. The other update methods follow the same convention.
        Select Case getSetting
            Case True
                Select Case settings.GraphYAuto
                    Case True : YScaleGraphBox.SelectedIndex = 0
                    Case False : YScaleGraphBox.SelectedIndex = 1
                End Select
            Case False
                settings.GraphYAuto = (YScaleGraphBox.SelectedIndex = 0)
        End Select

        ' Index 0 means auto scale. The min, max and divisions boxes are editable only in manual
        ' scale, and ReadOnly is touched only when the state differs.
        If settings.GraphYAuto Then
            If Not YMaxGraphBox.ReadOnly Then
                YMaxGraphBox.ReadOnly = True
                YMinGraphBox.ReadOnly = True
                DivisionsGraphBox.ReadOnly = True
            End If
        Else
            If YMaxGraphBox.ReadOnly Then
                YMaxGraphBox.ReadOnly = False
                YMinGraphBox.ReadOnly = False
                DivisionsGraphBox.ReadOnly = False
            End If
        End If
    End Sub

    Private Sub YMaxGraphBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YMaxGraphBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateYMaxGraphBox(False)
        End If
    End Sub

    Private Sub YMaxGraphBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles YMaxGraphBox.Leave
        If SuspendEvents Then Exit Sub
        updateYMaxGraphBox(False)
    End Sub

    Private Sub updateYMaxGraphBox(Optional ByVal getSettings As Boolean = False)
        Dim temp As Double
        With YMaxGraphBox
            If getSettings Then
                temp = settings.GraphYMax
            Else
                temp = Val(Trim(.Text))
                ' A new max is accepted only above the stored min, then goes through limit with
                ' ±200. A rejected entry redisplays the stored max.
                If temp > settings.GraphYMin Then
                    temp = limit(temp, -200.0#, 200.0#)
                Else
                    MsgBox("Max value must be greater than Min value")
                    temp = settings.GraphYMax
                End If
            End If
            .Text = stringRound(temp, 1, True, True, False)
            settings.GraphYMax = temp
        End With
    End Sub

    Private Sub YMinGraphBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles YMinGraphBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateYMinGraphBox(False)
        End If
    End Sub

    Private Sub YMinGraphBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles YMinGraphBox.Leave
        If SuspendEvents Then Exit Sub
        updateYMinGraphBox(False)
    End Sub

    Private Sub updateYMinGraphBox(Optional ByVal getSettings As Boolean = False)
        Dim temp As Double
        With YMinGraphBox
            If getSettings Then
                temp = settings.GraphYMin
            Else
                temp = Val(Trim(YMinGraphBox.Text))
                ' A new min is accepted only below the stored max, then goes through limit with
                ' ±200. A rejected entry redisplays the stored min.
                If temp < settings.GraphYMax Then
                    temp = limit(temp, -200.0#, 200.0#)
                Else
                    MsgBox("Min value must be less than Max value")
                    temp = settings.GraphYMin
                End If
            End If
            .Text = stringRound(temp, 1, True, True, False)
            settings.GraphYMin = temp
        End With
    End Sub

    Private Sub DivisionsGraphBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DivisionsGraphBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateDivisionsGraphBox(False)
        End If
    End Sub

    Private Sub DivisionsGraphBox_Leave(Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles DivisionsGraphBox.Leave
        If SuspendEvents Then Exit Sub
        Call updateDivisionsGraphBox(False)
    End Sub

    Private Sub updateDivisionsGraphBox(Optional ByVal getSettings As Boolean = False)
        Dim temp As Short
        With DivisionsGraphBox
            If getSettings Then
                temp = settings.GraphYDivisions
            Else
                ' Val gives 0 for non-numeric text before limit with 1-20 is applied, and Int
                ' truncates, so 7.9 gives 7.
                temp = Int(limit(Val(Trim(.Text)), 1.0#, 20.0#))
                settings.GraphYDivisions = temp
            End If
            .Text = Format$(temp, "#0")
        End With
    End Sub

#End Region

#Region "Plot Graph Settings"

    Private Sub OutputPlotListBox_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles OutputPlotListBox.ItemCheck
        If SuspendEvents Then Exit Sub
        updatePlotListBox(False, e)
    End Sub

    Private Sub updatePlotListBox(Optional ByVal getSettings As Boolean = False, Optional ByVal e As ItemCheckEventArgs = Nothing)
        With OutputPlotListBox
            If e IsNot Nothing Then
                ' ItemCheck fires before the check state changes, so the new state comes from
                ' e.NewValue, not GetItemChecked.
                settings.OutputPlotEn(e.Index) = (e.NewValue = CheckState.Checked)
            Else
                Dim I As Short
                For I = 0 To .Items.Count - 1
                    If getSettings Then
                        .SetItemChecked(I, settings.OutputPlotEn(I))
                    Else
                        settings.OutputPlotEn(I) = .GetItemChecked(I)
                    End If
                Next
            End If
        End With
    End Sub

    Private Sub stuffGraphParams()
        ' Handlers exit while SuspendEvents is set, so loading controls from settings does not
        ' write values back. It is set False at the end whatever its value on entry.
        SuspendEvents = True
        updateStartGraphBox(True)
        updateStopGraphBox(True)
        updatePointsGraphBox(True)
        updateXscaleGraphBox(True)
        updateYscaleGraphBox(True)
        updateYMaxGraphBox(True)
        updateYMinGraphBox(True)
        updateDivisionsGraphBox(True)
        updatePlotListBox(True)
        SuspendEvents = False
    End Sub

#End Region

#Region "LO Part Register Configuration Methods"

    Private Sub updateAllLoopBoxes(ByVal readPart As Boolean)
        Dim partByte As Byte
        ' Suspended so that every control refresh below skips its change handler.
        SuspendEvents = True
        If readPart Then
            Regs6952.AutoRead = True
            partByte = Regs6952.PART
        End If
        Call updatePartBox(False)
        Call stuffVCOParams()
        Call stuffRefParams()
        Call stuffFreqsParams(False)
        Call stuffSyncParams()
        Call stuffOutputTargets(True)
        Call stuffPartParams()
        Call updateFilterTypeButton(True)
        Call updatePlotButtons()
        Call stuffLFParams()
        Call stuffGraphParams()
        Call updateCalcFreqs()
        Call updateBWFreq(0.0#, 0.0#)
        SuspendEvents = False
    End Sub

#End Region

#Region "Find Solution"

    ''' <summary>
    '''  Use this procedure to run an automated sequence to determine 
    '''  a complete set of register settings to achieve the requested output
    '''  frequencies, sync, phase delay, and advanced delay.
    ''' </summary>
    ''' <param name="sender">Object that is sender of call.</param>
    ''' <param name="e">EventArgs object of call.</param>
    Private Function SuggestButton_Click(Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing, Optional ByVal doBW As Boolean = True) As Boolean Handles SuggestButton.Click
#Region "Variable Declarations"
        'Variable Declarations
        Dim errMsg As String, fail As Boolean
        Dim tFreq As Double
        Dim I As Integer
        Dim maxFilt As Short
        Dim oscParams As settings.oscSettings
        Dim Marray As New List(Of Byte)
        maxFilt = Val(My.Resources.MaxFilt)
        ' Being Static, filtParams is sized from MaxFilt on the first call only and kept across
        ' calls. The loop below fills indices 1 to maxFilt.
        Static filtParams(maxFilt) As settings.filtSettings
        oscParams = Nothing
        errMsg = ""
        Regs6952.AutoRead = False
        fail = False
#End Region

        With settings
            tFreq = 0.0#
            ToolStripStatusText.Text = "Suggesting Part Parameters..."
            ' Order matters: findSyncSettings sets the SRQEN values that findDlySettings reads.
            ' Each later step runs only if the earlier ones succeeded, and all errors share errMsg
            ' and a single message box.
            fail = findSyncSettings(errMsg)
            If Not fail Then fail = findIntSettings(errMsg)
            If Not fail Then fail = findDlySettings(errMsg)
            If errMsg <> "" Then MsgBox(errMsg)

            If .is52 Then 'Set LOOP Filter setting
                If Not fail Then
                    tFreq = .CalcFpfdMHz
                    If Not .FILTR_Lock Then .FILTR = dC.bestFILTRindex(.FrefMHz)
                    If Not .FILTV_Lock Then .FILTV = dC.bestFILTVindex(.CalcFvcoMHz)
                    If Not .LKWIN_Lock Then .LKWIN = dC.bestLKWINintIndex(tFreq)
                End If
            Else
                If Not .FILTV_Lock Then
                    .FILTV = dC.bestFILTVindex(.FinMHz)
                End If
            End If
            ' Events are suspended so that refreshing the controls does not send their handlers
            ' back into settings.
            SuspendEvents = True
            Call stuffPartParams()
            Call updateCalcFreqs()
            If doBW And Not fail And .is52 Then
                Call updateBWFreq(0.0#, 0.0#)
                Call checkBWFreq(0.0#, 0.0#)
            End If
            SuspendEvents = False

            ' Filter designs for indices 1 to maxFilt feed findOptNoiseBWkHz, and index 0 is not
            ' filled.
            If (Not fail) And .RecBW And .is52 Then ' do filter recommender
                For I = 1 To maxFilt
                    filtParams(I) = settings.FiltParams(I)
                    Call designLoopFilter(100.0#, filtParams(I), I, False)
                Next
                Regs6952.AutoRead = False
                optLBWkHz = plotting.findOptNoiseBWkHz(settings, filtParams)
                If doBW Then displayBWBox(optLBWkHz)
                Call updateOptBWToolStripTextBox(True)
            End If
        End With

        Return fail
    End Function

    ''' <summary>
    ''' Finds the divider settings for all requested output frequencies.
    ''' </summary>
    ''' <returns>TRUE if error encountered; FALSE otherwise.</returns>
    ''' <remarks>If MP/MD values are found and an Fvco is specified as input (non-zero),
    ''' then MDindex will be the only argument that is changed.
    ''' If no MP/MD values are found and an Fvco is specified as input (non-zero),
    ''' then no output values will be changed.
    ''' If no MP/MD values are found and Fvco is specified as input as 0,
    ''' then both MDindex and Fvco will be modified on ouput if a solution (MP/MD
    ''' settings) are found, otherwise none of the output values will be changed.</remarks>
    Private Function findDivSettings(ByRef FoutMHz() As Decimal, ByVal vcoParams As settings.oscSettings, _
                                         ByRef MDindex() As UInt32, ByRef Fvco As Decimal, _
                                         ByRef errMsg As String) As Boolean
        Dim epsilon As Double = 0.001
        Dim Flow As Decimal, Fhigh As Decimal
        Dim I As Short, J As Short, Kout As Short, Kvco1 As Short
        Dim fail As Boolean
        Dim temp As Decimal
        Dim Fvco_List As New List(Of Decimal)
        Dim mTest As Decimal
        Dim tFvco As Decimal
        Dim testArray() As UInt32 = New UInt32(10) {}
        Dim tempList As New List(Of Double)
        Dim Mvals() As Double
        Dim prevM As Short, currentM As Short

        errMsg = ""
        Flow = 1000000000.0#
        Fhigh = 0.0#

        'Get list of all possible divider ratios that might be used
        'based on STRMEN and MDIV settings.
        '(Not absolutely necessary, but will eliminate unnecessary
        'calculations below.)
        prevM = 0
        ' A divider from calcBestMDivs over 1-4096 is recorded only when it differs from the
        ' previous one, in first-seen order. The search below takes the first in-range entry for
        ' each output.
        For I = devConst.MMIN To devConst.MMAX
            currentM = dC.calcBestMDivs(I, 0, 0)
            If currentM <> prevM Then
                tempList.Add(currentM)
                prevM = currentM
            End If
        Next
        Mvals = tempList.ToArray


        'Thsi section provides tests that assure that some solutions are
        'possible.  The real tests for existence of solutions is in the main
        'code below.
        For I = 0 To devConst.MAXOUTPUT
            If FoutMHz(I) > 0.0# Then
                Flow = Math.Min(Flow, FoutMHz(I))
                Fhigh = Math.Max(Fhigh, FoutMHz(I))
                testArray(I) = &HFFFFFFFFUI
            Else
                testArray(I) = 0UI
            End If
        Next

        'Is any output enabled?
        If Fhigh = 0.0# Then
            errMsg = "All outputs powered down." & vbCrLf & vbCrLf & _
                "Solution Not Found."
            Return True
        End If

        'Since Mp/Md must be an integer, the VCO frequency must be sufficient so that
        'MP/MD is at least 1 for the lowest frequency output.
        If Fhigh > vcoParams.FreqMaxMHz Then
            errMsg = "Maximum output frequency exceeds VCO frequency range." & vbCrLf & vbCrLf & _
                "Solution Not Found."
            Return True
        End If

        'Since MP and MD is limited to range 1-4096, if vcoParams.Fvco > 4096*vcoParams.Fall,
        'then no solution can exist for note enough range left in VCO tuning for a second output.
        If Flow > 0.0# Then
            ' MP/MD span at most 4096 with 0.1% slack. Example: Fhigh 1000 and Flow 0.2 give a
            ' ratio of 5000, which is above 4100.1, so it is rejected.
            If Fhigh / Flow > 4096.0# * (1.0# + epsilon) Then
                errMsg = "Maximum versus minimum output frequency span too large." & vbCrLf & vbCrLf & _
                        "Solution Not Found."
                Return True
            End If
        Else
            errMsg = "Minimum specified output frequency = 0." & vbCrLf & vbCrLf & _
                        "Solution Not Found."
            Return True
        End If

        'Now examine possibilities for available divider settings
        fail = True
        errMsg = ""
        ' Each output must lie between FreqMinMHz/4096 and FreqMaxMHz, widened by 0.1% each way;
        ' for example, FreqMinMHz 2400 gives a floor of about 0.585 MHz.
        tFvco = vcoParams.FreqMaxMHz / 1.0# * (1.0# + epsilon)
        temp = vcoParams.FreqMinMHz / 4096.0# / (1.0# + epsilon)
        'check that all possible output frequencies lie withing the VCO's rang
        'That is, for every output frequency, is the highest possible divider ratio high enough
        'so that the VCO freq will meet the VCO's minimum frequency?
        For I = 0 To devConst.MAXOUTPUT
            ' fail is used inverted here: it turns False when any output is out of range, which
            ' triggers the error below.
            If FoutMHz(I) > 0.0# And oobTest(CDbl(FoutMHz(I)), CDbl(temp), CDbl(tFvco)) Then
                fail = False
                errMsg = errMsg & " OUT" & Format(I)
            End If
        Next
        If Not fail Then
            errMsg = "Output frequencies not possible." & vbCrLf & vbCrLf & _
                     "Solution Not Found." & vbCrLf & vbCrLf & _
                     "( Problems: " & errMsg & " )"
            Return True
        End If

        'Here is the main test whether a reasonable solution is possible.
        tFvco = vcoParams.FreqMaxMHz * (1.0# + epsilon)
        temp = vcoParams.FreqMinMHz / (1.0# + epsilon)
        errMsg = ""
        If Fvco > 0.0# Then
            Fvco_List.Add(Fvco)
        Else
            ' With no VCO frequency given, candidates come only from the first enabled output
            ' times each divider in Mvals. Any workable VCO frequency must be such a multiple of
            ' every output, so one output's multiples cover all candidates.
            For I = 0 To devConst.MAXOUTPUT
                If FoutMHz(I) > 0.0# Then
                    For Kvco1 = 0 To Mvals.Length - 1
                        mTest = Mvals(Kvco1)
                        Fvco = FoutMHz(I) * mTest
                        If Not oobTest(Fvco, temp, tFvco) Then
                            Fvco_List.Add(Fvco)
                        Else
                            errMsg = errMsg & " Fvco=" & Format(Fvco)
                        End If
                    Next
                    If Fvco_List.Count = 0 Then
                        errMsg = "VCO frequency range does not cover all output frequency possibilities." & vbCrLf & vbCrLf & _
                                 "Solution Not Found." & vbCrLf & vbCrLf & _
                                 "( Problems: " & errMsg & " )"
                        Return True
                    Else
                        Exit For
                    End If
                End If
            Next
        End If


        'Note, due to the requirement that Fvco be high enough for the lowest
        'output frequency, it is guaranteed that Mmin will be found
        'when testing the lowest output frequency.
        errMsg = ""
        ' Candidates are tried in list order, and the first one for which every enabled output
        ' finds a divider within ±0.1% is accepted. Fvco is left holding the last candidate
        ' examined.
        For Kvco1 = 0 To Fvco_List.Count - 1
            temp = 0.0#
            Fvco = Fvco_List.Item(Kvco1)
            Array.Clear(testArray, 0, testArray.Length - 1)
            For Kout = 0 To devConst.MAXOUTPUT
                If CDbl(FoutMHz(Kout)) > 0.0# Then
                    testArray(Kout) = &HFFFFFFFFUI
                    For J = 0 To Mvals.Length - 1
                        mTest = Mvals(J)
                        temp = FoutMHz(Kout) * mTest
                        'There is a potential problem with TEMPvcoMHz being very large.
                        'So to avoid exponential divergence of root-finding routine,
                        'you could set Mmaxt/Mmin a bit lower than 4096.
                        If Not oobTest(temp, CDbl(Fvco) / (1.0# + epsilon), CDbl(Fvco) * (1.0# + epsilon)) Then
                            testArray(Kout) = mTest
                            Exit For
                            'Exit FOR only exits smallest-"J" FOR command.
                            'continuing below.
                        End If
                    Next
                    ' The all-ones marker still in testArray means no divider fit this output, so
                    ' this candidate is dropped.
                    If testArray(Kout) = &HFFFFFFFFUI Then
                        temp = 0.0#
                        errMsg = errMsg & " [Fvco=" & Format(Fvco) & ",OUT" & Format(Kout) & _
                                    "=" & Format(FoutMHz(Kout)) & "]"
                        Exit For
                    End If
                End If
            Next
            'Exit first time that the minimum output frequency works for all
            'other output frequencies.
            'See note above that Mmin will be found with the lowest frequency
            'output, so don't have to save Mmin values unless full solution
            'is found.
            If temp > 0.0# Then
                ' MDindex receives testArray itself, one entry per output OUT0-OUT10, with 0 for
                ' disabled outputs.
                MDindex = testArray
                Exit For
            End If
        Next
        If temp = 0.0# Then
            errMsg = "MP and MD values not found for all outputs." & vbCrLf & vbCrLf & _
                     "Solution Not Found." & vbCrLf & vbCrLf & _
                     "( Problems: " & errMsg & " )"
            Return True
        End If

        errMsg = ""
        Return False
    End Function

    ''' <summary>
    ''' Findes setting to match all VCO frequency divider input requirements.
    ''' </summary>
    ''' <returns>TRUE is no solution found or error encountered; FALSE if solution found.</returns>
    Private Function findIntSettings(ByRef errMsg As String) As Boolean
        Dim fail, noNmaxError As Boolean
        Dim Tarray(10) As Double, Fpfd As Double
        Dim Marray(10) As UInt32
        Dim tN As Integer, tR As Integer
        Dim vcoParams As settings.oscSettings
        vcoParams = Nothing
        Dim partIndex As Byte = settings.PartIndex
        fail = False
        errMsg = ""
        With settings
            If .UseVCONoise And .VCONoiseParamsImported Then
                vcoParams = .VCONoiseParams
            Else
                vcoParams = .VCOparamsA(partIndex)
            End If

            ' Delay mode 2 forces R to 1 in every branch below.
            noNmaxError = (.DlyMD = 2)
            If Not .is52 Then 'OBDEREN6950 - proceed directly to Md
                Fpfd = .FinMHz
            End If
            ' Fpfd is passed as the ByRef VCO frequency. For OBDEREN6950 it is preset to FinMHz,
            ' so only that frequency is tried. Otherwise it enters as 0 and comes back holding the
            ' chosen VCO frequency, which findRN then uses.
            fail = findDivSettings(.FoutMHzArray, vcoParams, Marray, Fpfd, errMsg)

            If fail Then
                Return fail 'get out now because no solution is possible.
            End If

            ' A tR or tN left at 0 is free for findRN to choose, and zeros that come back are
            ' replaced by the current R and N.
            If .is52 Then
                If .N_Lock And Not .R_Lock Then
                    tN = .N
                    If noNmaxError Then
                        tR = 1
                    Else
                        tR = 0
                    End If
                ElseIf .N_Lock And .R_Lock Then
                    tN = .N
                    If noNmaxError Then
                        tR = 1
                    Else
                        tR = .R
                    End If
                Else
                    If noNmaxError Then
                        tR = 1
                    Else
                        If settings.R_Lock Then tR = .R
                    End If
                End If
                fail = findRN(.FrefMHz, Fpfd, tR, tN, noNmaxError, errMsg)
                If fail Then
                    Return fail 'get out now because no solution is possible.
                End If
                If tR = 0 Then tR = .R
                If tN = 0 Then tN = .N
                .R = tR
                .N = tN
            End If

            .Marray = Marray
        End With
        Return fail
    End Function

    ''' <summary>
    ''' Test whether SYNC and PARSYNC = 1 is possible, and find settings to 
    ''' match all SYNC, output and interdependencies requirements.
    ''' </summary>
    ''' <returns>TRUE is no solution found or error encountered; FALSE if solution found.</returns>
    Private Function findSyncSettings(ByRef errMsg As String) As Boolean
        Dim epsilon As Double = 0.001
        Dim fail As Boolean = False, leaderPresent As Boolean = False
        Dim K As Short, SRQPD As Byte, tempD As Double, tempM As Double
        Dim postDivChoice As Boolean = False
        errMsg = ""
        With settings
            Select Case .DlyMD 'delay mode
                Case 0 '(0) off
                    .RAO = 0
                    .PARSYNC = 0
                Case 1 '(1) frac-N (RAO, or coarse DDEL) 
                    .RAO = 1
                    .PARSYNC = 0
                Case 2 '(2) integer-N (RAO, nmax or coarse DDEL) = LO to REF sync
                    .RAO = 1
                    .PARSYNC = 0
                    postDivChoice = True
                Case 3 '(3) any int, also enable parsync
                    .RAO = 1
                    .PARSYNC = 1
            End Select

            ' SRQPD is reused below, as PD for follower-drivers and as MODE for leaders: sync type
            ' 0 gives 2, and type 1 gives 0.
            Select Case .SuggestChoice 'sync type
                Case 0 '(0) edge flipping sync
                    SRQPD = 2
                    .SRQMD = 0
                Case 1 '(1) use SRQ sync
                    SRQPD = 0
                    .SRQMD = 1
            End Select

            ' Disabled outputs (Fout = 0) get SRQEN 0 and PD 3, and MODE is left unchanged.
            For K = 0 To devConst.MAXOUTPUT
                If .FoutMHz(K) = 0.0# Then 'output disabled
                    .SRQEN(K) = 0
                    .PD(K) = 3
                Else
                    Select Case .OutTypeTarg(K)
                        Case OutType.CLOCK, OutType.JESDCLOCK
                            .MODE(K) = 0
                            .PD(K) = 0
                            Select Case .SyncTarg(K)
                                Case 0 'none
                                    .SRQEN(K) = 0
                                Case 1 'sync with leader
                                    .SRQEN(K) = 1
                                ' Only output types 0 and 1 with a SyncTarg other than 0 or 1 set
                                ' leaderPresent, which the SyncMD = 0 check below requires.
                                Case Else 'assume including all
                                    .SRQEN(K) = 1
                                    leaderPresent = True
                            End Select
                        Case OutType.JESDSYSREF 'Follower-Driver - PD set here
                            .SRQEN(K) = 1
                            .PD(K) = SRQPD
                            Select Case .SyncTarg(K)
                                Case 0 'sync with leader - static sync (and PD=2)
                                    .MODE(K) = 1 '(1) static divider
                                Case 1 '(3) sync with Fvco - EZsync
                                    .MODE(K) = 3
                                Case Else
                                    'do nothing for (2) none, well affects PD, as set above.
                            End Select
                        Case Else 'Leader
                            '(2) Leader Mode
                            .PD(K) = 0
                            .MODE(K) = SRQPD
                            .SRQEN(K) = 1
                    End Select
                    ' Only delay mode 2 requires outputs to be whole multiples of the reference
                    ' (Fref on the 52, Fin otherwise).
                    If postDivChoice Then
                        If .is52 Then
                            tempD = .FoutMHz(K) / .FrefMHz
                        Else
                            tempD = .FoutMHz(K) / .FinMHz
                        End If
                        tempM = tempD - Math.Truncate(tempD)
                        ' In VB, And binds tighter than Or, so this fails when the ratio is below
                        ' 0.999 or its fraction is more than 0.001 from a whole number. Example:
                        ' 122.88/30.72 = 4.0 passes; 100/30.72 = 3.255 fails.
                        If tempD < (1.0# - epsilon) Or tempM > epsilon And tempM < (1 - epsilon) Then
                            fail = True
                            errMsg = "All output frequencies must be" & vbCrLf & "integer multiples of "
                            If .is52 Then
                                errMsg = errMsg & "Fref"
                            Else
                                errMsg = errMsg & "Fin"
                            End If
                            errMsg = errMsg & vbCrLf & " for EZParallelSync." & vbCrLf & vbCrLf & "Solution halted."
                            Return fail
                        End If
                    End If
                End If
            Next

            ' With SyncMD 0, at least one such output must exist, or no solution is reported.
            If .SyncMD = 0 And Not leaderPresent Then
                errMsg = "At least one output must be selected as a Follower-" & vbCrLf & _
                    "Driver when device used as a CONTROLLER." & vbCrLf & vbCrLf & _
                    "Solution not found."
                Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Test whether required time delays are possible, and find settings to 
    ''' match all DDEL, and FLDRVMD requirements.
    ''' </summary>
    ''' <returns>TRUE is no solution found or error encountered; FALSE if solution found.</returns>
    Private Function findDlySettings(ByRef errMsg As String) As Boolean
        Dim DDEL1(10) As Short, DDELi_F As Short, DLleader, DDELmin As Short
        Dim fail As Boolean = False, oldML As Short, Ro As Short
        Dim DplusLmin As Short = 0, DLmax As Short = 0, currentML As Short

        Regs6952.AutoRead = False
        DDELi_F = 0 : DDELmin = 0
        With settings
            ' Tvco is the VCO period. With Fvco in MHz, 1000/Fvco is in ns; for example, 3000 MHz
            ' gives 0.333.
            Dim Tvco As Double = 1000 / .CalcFvcoMHz

            'find Dmax (or designated delay leader)
            '(also compute Lmin assuming all outputs use Din delay differently)
            For Ro = 0 To devConst.MAXOUTPUT
                ' Only enabled follower-drivers (type 2) with SRQEN set contribute. DLmax is the
                ' largest value settings returns for their paired outputs, and a follower-driver
                ' with no pair (PairTarg < 0) stops the search.
                If .FoutMHz(Ro) > 0.0# And .SRQEN(Ro) = 1 And .OutTypeTarg(Ro) = OutType.JESDSYSREF Then
                    If .PairTarg(Ro) >= 0 Then 'has a driver as specified by the user
                        currentML = CShort(settings(.PairTarg(Ro)))
                        If currentML > DLmax Then
                            DLmax = currentML
                            'Ro = output number that has sysref delay configured
                            DLleader = .PairTarg(Ro)
                        End If
                    Else
                        fail = True
                        errMsg = String.Concat("JESD Clock not specified for SYSREF (OUT", Format(Ro), ").", vbCrLf, "Solution not Found.")
                        Return fail
                    End If
                End If
            Next

            For Ro = 0 To devConst.MAXOUTPUT
                If .FoutMHz(Ro) > 0.0# Then
                    If .ADELTarg(Ro) > 0.0# Then 'in VCO ps
                        Select Case .ADELTargUnit '0 period, 1 ps, 2 VCO phase cycles
                            Case 0
                                ' Unit 0 scales a target given in VCO periods by Tvco, and unit 1
                                ' takes a time target directly. Unit 2 leaves ADEL as it was.
                                .ADEL(Ro) = dC.findBestADEL(1000.0# * .ADELTarg(Ro) * Tvco)
                            Case 1
                                .ADEL(Ro) = dC.findBestADEL(1000.0# * .ADELTarg(Ro))
                            Case Else
                        End Select
                    Else
                        .ADEL(Ro) = 0
                    End If

                    If .SRQEN(Ro) = 1 Then
                        Select Case .DDELTargUnit '0 period, 1 ps, 2 VCO phase cycles
                            Case 0
                                DDEL1(Ro) = CShort(2.0# * .DDELTarg(Ro))
                            Case 1
                                ' DDEL counts half VCO periods. Unit 0 doubles a period count.
                                ' Unit 1 divides a time (in Tvco's unit) by Tvco and rounds to the
                                ' nearest half period; for example, 1.0 with Tvco 0.25 gives 8.
                                ' Unit 2 leaves the previous value.
                                DDEL1(Ro) = CShort(Math.Floor(.DDELTarg(Ro) / Tvco * 2.0# + 0.5))
                            Case Else
                        End Select
                        ' Types 1 and 2 are moved up by DLmax, and a type-2 output then subtracts
                        ' its own pair's value, so pairs line up against the largest one.
                        If .OutTypeTarg(Ro) = OutType.JESDCLOCK Or .OutTypeTarg(Ro) = OutType.JESDSYSREF Then
                            DDEL1(Ro) += DLmax
                        End If
                        If .OutTypeTarg(Ro) = OutType.JESDSYSREF Then
                            DDEL1(Ro) -= settings(.PairTarg(Ro))
                        End If
                        Select Case .FlDrv(Ro)
                            Case 0
                                oldML = 0
                            Case Else
                                oldML = CShort(14 * CShort(settings(Ro)))
                        End Select
                        ' DDELi_F is the delay left after removing 14 times settings(Ro) for
                        ' outputs with FlDrv set, and DplusLmin tracks its minimum across synced
                        ' outputs.
                        DDELi_F = DDEL1(Ro) - oldML
                        DplusLmin = Math.Min(DplusLmin, DDELi_F)
                    Else
                        ' -1 marks an output with no sync delay, so the shift below skips it.
                        DDEL1(Ro) = -1
                    End If
                Else
                    DDEL1(Ro) = -1
                    .ADEL(Ro) = 0
                End If
            Next
            'Lmin = Max(-Dmin, -(DRmin + ML*DLmax)
            '    = MAX(-DDELMIN, -DDELp(M)Min)
            DDELmin = Math.Max(0, -DplusLmin)
            For Ro = 0 To devConst.MAXOUTPUT
                If DDEL1(Ro) >= 0 Then
                    DDEL1(Ro) += DDELmin
                    If .SyncMD = 0 AndAlso .FlDrv(Ro) <> 0 Then
                        ' For a follower-driver, settings(Ro) times 16 must stay within 4095.
                        ' Otherwise 14 times that value is taken off here, matching the 14 counted
                        ' as oldML above.
                        If settings(Ro) * 8 * 2 > 4095 Then
                            fail = True
                            errMsg = String.Concat("Frequency for Follower-Driver too low (OUT", Format(Ro), ").", vbCrLf, "Solution not Found.")
                            Return fail
                        Else
                            DDEL1(Ro) -= 2 * CShort(settings(Ro)) * 7
                        End If
                    End If
                End If
                ' Outputs still marked -1 are limited to 0 here, and every value goes through
                ' limit with 0-4095.
                .DDEL(Ro) = CInt(limit(DDEL1(Ro), devConst.DDELMIN, devConst.DDELMAX))
            Next
        End With
        Return fail
    End Function

#End Region

End Class
