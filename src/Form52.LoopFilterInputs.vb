' Lets the user edit the loop-filter design values, lock flags, filter-suggestion choice and graph
' range, and shows the calculated frequencies, delays and power. Each input control has the same
' pairing. Its event handler returns at once while SuspendEvents is True and otherwise calls an
' update routine. With getSetting True, that routine copies the stored setting into the control.
' With getSetting False, it reads the control, clamps the value, stores it and rewrites the text.
' stuffPartParams and stuffLFParams set SuspendEvents around batches of getSetting True calls, so
' these reloads do not feed back through the handlers. Filter component values live in
' settings.FiltParams(settings.FiltType), so changing FiltType changes which value set every box
' edits.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports CALDANO.OBDEREN6952

Partial Public Class Form52
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on every click of the lock box. It is ignored during a batch reload, because a reload
    ''' changes Checked itself and must not write that value back into settings.
    ''' </summary>
    Private Sub LKWINDsgnLockBox_Click(sender As Object, e As EventArgs) Handles LKWINDsgnLockBox.Click
        ' Flag: Loop Bandwidth Lock Box Checked
        If SuspendEvents Then
            Exit Sub
        End If

        updateLKWINDsgnLockBox()
    End Sub

    ''' <summary>
    ''' Shared direction rule for every update routine here: True loads the control from settings,
    ''' and the default False saves the control into settings.
    ''' </summary>
    Private Sub updateLKWINDsgnLockBox(Optional getSetting As Boolean = False)
        ' Flag: Loop Bandwidth Lock Box Checked
        If getSetting Then
            LKWINDsgnLockBox.Checked = settings.LKWIN_Lock
        Else
            settings.LKWIN_Lock = LKWINDsgnLockBox.Checked
        End If
    End Sub

    Private Sub SuggestChoiceBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SuggestChoiceBox.SelectedIndexChanged
        If SuspendEvents Then
            Exit Sub
        End If

        updateSuggestChoiceBox()
    End Sub

    Private Sub updateSuggestChoiceBox(Optional getSetting As Boolean = False)
        With settings
            If getSetting Then
                ' Clamps the stored choice to the last valid item before assigning it, because
                ' SelectedIndex rejects an index beyond the list. For example, with 4 items a
                ' stored 6 becomes 3, and the clamped value is also written back to settings.
                If .SuggestChoice > SuggestChoiceBox.Items.Count - 1 Then .SuggestChoice = SuggestChoiceBox.Items.Count - 1
                SuggestChoiceBox.SelectedIndex = .SuggestChoice

            Else
                .SuggestChoice = SuggestChoiceBox.SelectedIndex
            End If
        End With
    End Sub

    ''' <summary>
    ''' Reloads the part-level controls from settings in one pass. SuspendEvents stays True
    ''' throughout, so every SelectedIndexChanged, Click or Leave handler fired by these assignments
    ''' exits without saving.
    ''' </summary>
    Private Sub stuffPartParams()
        SuspendEvents = True
        updateRDsgnBox(True)
        updateNDsgnBox(True)
        updateSRQMDDsgnBox(True)
        updatePARSYNCDsgnBox(True)
        updateSYSCTDsgnBox(True)
        updateRAODsgnBox(True)
        updateSRQENDsgnBoxes(True)
        updatePDDsgnBoxes(True)
        updateMDsgnBoxes(True)
        updateMODEDsgnBoxes(True)
        updateDDELDsgnBoxes(True)
        updateADELDsgnBoxes(True)
        updateOINVDsgnBoxes(True)
        updateFILTRDsgnBox(True)
        updateFILTVDsgnBox(True)
        updateLKWINDsngBox(True)
        updateRDsgnLockBox(True)
        updateNDsgnLockBox(True)
        updateFILTRDsgnLockBox(True)
        updateFILTVDsgnLockBox(True)
        updateLKWINDsgnLockBox(True)
        updateSuggestChoiceBox(True)
        SuspendEvents = False
    End Sub

    ''' <summary>
    ''' Shows the calculated Kvco to 4 digits for a 52 part and "NA" otherwise.
    ''' </summary>
    Private Sub updateKvcoCalcBox()
        With Regs6952                       ' ObderenRegs
            .AutoRead = False
            If settings.is52 Then
                KvcoCalcBox.Text = stringRound(CDec(settings.CalcKvcoMHzV), 4, False, False)
            Else
                KvcoCalcBox.Text = "NA"
            End If
        End With
    End Sub

    ''' <summary>
    ''' The order matters. The new charge-pump index is stored first so that updateCalcFreqs,
    ''' updateBWFreq and checkBWFreq all read the new current, and only then does the bandwidth
    ''' check run, which may warn.
    ''' </summary>
    Private Sub IcpDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IcpDsgnBox.SelectedIndexChanged
        If SuspendEvents Then
            Exit Sub
        End If

        updateIcpDsngBox()
        updateCalcFreqs()
        updateBWFreq()
        checkBWFreq()
    End Sub

    ''' <summary>
    ''' CP is the combo index. ICPmA is looked up from dC.CPList at that same index, so the combo
    ''' items and CPList must stay in the same order.
    ''' </summary>
    Private Sub updateIcpDsngBox(Optional getSetting As Boolean = False)
        ' find our settings
        With settings
            If getSetting Then
                IcpDsgnBox.SelectedIndex = .CP
            Else
                .CP = IcpDsgnBox.SelectedIndex
                ' An index of -1 (no selection) would be passed straight into the CPList lookup.
                .ICPmA = dC.CPList(.CP)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Enter commits Rz and also runs the bandwidth warning. Leave below commits without the
    ''' warning, so tabbing away never raises a message box.
    ''' </summary>
    Private Sub RzDsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles RzDsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateRzDsgnBox()
            stuffLFParams()
            updateBWFreq()
            checkBWFreq()
        End If
    End Sub

    ''' <summary>
    ''' The Optional parameters let this handler be called directly with no arguments.
    ''' </summary>
    Private Sub RzDsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles RzDsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateRzDsgnBox()
        stuffLFParams()
        updateBWFreq()
    End Sub

    ''' <summary>
    ''' Rz belongs to the filter-type set currently selected. Any other filter type keeps its own
    ''' Rz.
    ''' </summary>
    Private Sub updateRzDsgnBox(Optional getSetting As Boolean = False)
        With settings         ' get our settings
            With .FiltParams(.FiltType)
                If getSetting Then
                    RzDsgnBox.Text = stringRound(CDec(.RzOhms), 3, False, True)
                Else
                    .RzOhms = parseDbl(Trim(RzDsgnBox.Text))
                    ' Rz is clamped to 1..10000, so typing 0 stores 1 and typing 25000 stores
                    ' 10000. Rewriting the text afterwards makes the box show exactly what was
                    ' stored.
                    .RzOhms = limit(.RzOhms, 1, 10000)
                    RzDsgnBox.Text = stringRound(CDec(.RzOhms), 3, False, True)
                End If
            End With
        End With
    End Sub

    ''' <summary>
    ''' After a commit, stuffLFParams reloads the whole loop-filter panel from settings, which
    ''' re-applies the ReadOnly states and refreshes the summary text.
    ''' </summary>
    Private Sub R1DsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles R1DsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateR1DsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub R1DsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles R1DsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateR1DsgnBox()
        stuffLFParams()
    End Sub

    ''' <summary>
    ''' R1 is read-only for filter type 1, matching updateLFTextBox, which lists R1 only for types
    ''' above 1. ReadOnly is re-applied on every call in both directions.
    ''' </summary>
    Private Sub updateR1DsgnBox(Optional getSetting As Boolean = False)
        With settings
            If .FiltType = 1 Then
                R1DsgnBox.ReadOnly = True
            Else
                R1DsgnBox.ReadOnly = False
            End If

            With .FiltParams(.FiltType)
                If getSetting Then
                    R1DsgnBox.Text = stringRound(CDec(.R1Ohms), 3, False, True)
                Else
                    .R1Ohms = parseDbl(Trim(R1DsgnBox.Text))
                    ' Unlike Rz, R1 may be 0; the range is 0..10000.
                    .R1Ohms = limit(.R1Ohms, 0, 10000)
                    R1DsgnBox.Text = stringRound(CDec(.R1Ohms), 3, False, True)
                End If
            End With
        End With

    End Sub

    Private Sub CiDsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles CiDsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateCiDsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub CiDsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles CiDsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateCiDsgnBox()
        stuffLFParams()
    End Sub

    Private Sub updateCiDsgnBox(Optional getSetting As Boolean = False)
        With settings
            With .FiltParams(.FiltType)
                If getSetting Then
                    CiDsgnBox.Text = stringRound(CDec(.CiNF), 3, False, True)
                Else
                    .CiNF = parseDbl(Trim(CiDsgnBox.Text))
                    ' Ci is kept within 0.05..100000, in the nF units the summary labels with "n".
                    .CiNF = limit(.CiNF, 0.05, 100000)
                    CiDsgnBox.Text = stringRound(CDec(.CiNF), 3, False, True)
                End If
            End With
        End With

    End Sub

    Private Sub CpDsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles CpDsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateCpDsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub CpDsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles CpDsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateCpDsgnBox()
        stuffLFParams()
    End Sub

    Private Sub updateCpDsgnBox(Optional getSetting As Boolean = False)
        With settings
            With .FiltParams(.FiltType)
                If getSetting Then
                    CpDsgnBox.Text = stringRound(CDec(.CpNF), 3, False, True)
                Else
                    ' Val reads only the leading number, so "4.7n" gives 4.7, and text with no
                    ' leading number gives 0, which the next line raises to 0.02.
                    .CpNF = Val(Trim(CpDsgnBox.Text))
                    ' Cp range is 0.02..10000.
                    .CpNF = limit(.CpNF, 0.02, 10000)
                    CpDsgnBox.Text = stringRound(CDec(.CpNF), 3, False, True)
                End If
            End With
        End With
    End Sub

    Private Sub C2DsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles C2DsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateC2DsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub C2DsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles C2DsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateC2DsgnBox()
        stuffLFParams()
    End Sub

    Private Sub updateC2DsgnBox(Optional getSetting As Boolean = False)
        With settings
            ' C2 follows the same filter-type rule as R1: read-only for type 1.
            If .FiltType = 1 Then
                C2DsgnBox.ReadOnly = True
            Else
                C2DsgnBox.ReadOnly = False
            End If
            With .FiltParams(.FiltType)
                If getSetting Then
                    C2DsgnBox.Text = stringRound(CDec(.C2NF), 3, False, True)
                Else
                    .C2NF = parseDbl(Trim(C2DsgnBox.Text))
                    ' C2 may be 0; the range is 0..10000.
                    .C2NF = limit(.C2NF, 0, 10000)
                    C2DsgnBox.Text = stringRound(CDec(.C2NF), 3, False, True)
                End If
            End With
        End With

    End Sub

    Private Sub L1DsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles L1DsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateL1DsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub L1DsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles L1DsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateL1DsgnBox()
        stuffLFParams()
    End Sub

    Private Sub updateL1DsgnBox(Optional getSetting As Boolean = False)
        With settings
            ' L1 is editable only for filter type 3 and above, matching the summary, which adds L1
            ' only when FiltType is above 2.
            If .FiltType >= 3 Then
                L1DsgnBox.ReadOnly = False
            Else
                L1DsgnBox.ReadOnly = True
            End If
            With .FiltParams(.FiltType)
                If getSetting Then
                    L1DsgnBox.Text = stringRound(CDec(.L1UH), 3, False, True)
                Else
                    ' Val is used as for Cp, so trailing unit letters are ignored and text without
                    ' a leading number gives 0.
                    .L1UH = Val(Trim(L1DsgnBox.Text))
                    ' L1 range is 0..1000, shown with a "u" suffix in the summary.
                    .L1UH = limit(.L1UH, 0, 1000)
                    L1DsgnBox.Text = stringRound(CDec(.L1UH), 3, False, True)
                End If
            End With
        End With

    End Sub


    Private Sub L1DsgnLockBox_Click(sender As Object, e As EventArgs) Handles L1DsgnLockBox.Click
        ' Flag: L1 Lock Box Checked
        If SuspendEvents Then
            Exit Sub
        End If

        updateL1DsgnLockBox()
    End Sub

    ''' <summary>
    ''' Same get/set convention as the other lock boxes, applied to settings.L1_Lock.
    ''' </summary>
    Private Sub updateL1DsgnLockBox(Optional getSetting As Boolean = False)
        If getSetting Then
            L1DsgnLockBox.Checked = settings.L1_Lock
        Else
            settings.L1_Lock = L1DsgnLockBox.Checked
        End If
    End Sub

    Private Sub C3DsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles C3DsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateC3DsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub C3DsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles C3DsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateC3DsgnBox()
        stuffLFParams()
    End Sub

    Private Sub updateC3DsgnBox(Optional getSetting As Boolean = False)
        With settings
            ' C3 is editable only for filter type 4, the only type whose summary lists C3 and R2.
            If .FiltType = 4 Then
                C3DsgnBox.ReadOnly = False
            Else
                C3DsgnBox.ReadOnly = True
            End If

            With .FiltParams(.FiltType)
                If getSetting Then
                    C3DsgnBox.Text = stringRound(CDec(.C3NF), 3, False, True)
                Else
                    .C3NF = parseDbl(Trim(C3DsgnBox.Text))
                    ' C3 range is 0..10000.
                    .C3NF = limit(.C3NF, 0, 10000)
                    C3DsgnBox.Text = stringRound(CDec(.C3NF), 3, False, True)
                End If

            End With
        End With
    End Sub

    Private Sub R2DsgnBox_KeyDown(sender As Object, e As KeyEventArgs) Handles R2DsgnBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Enter Then
            updateR2DsgnBox()
            stuffLFParams()
        End If
    End Sub

    Private Sub R2DsgnBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles R2DsgnBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If

        updateR2DsgnBox()
        stuffLFParams()
    End Sub

    Private Sub updateR2DsgnBox(Optional getSetting As Boolean = False)
        With settings
            ' R2 uses the same type-4-only rule as C3.
            If .FiltType = 4 Then
                R2DsgnBox.ReadOnly = False
            Else
                R2DsgnBox.ReadOnly = True
            End If

            With .FiltParams(.FiltType)
                If getSetting Then
                    R2DsgnBox.Text = stringRound(CDec(.R2Ohms), 3, False, True)
                Else
                    .R2Ohms = parseDbl(Trim(R2DsgnBox.Text))
                    ' R2 range is 0..10000.
                    .R2Ohms = limit(.R2Ohms, 0, 10000)
                    R2DsgnBox.Text = stringRound(CDec(.R2Ohms), 3, False, True)
                End If
            End With
        End With
    End Sub

    ''' <summary>
    ''' Builds the summary from the boxes' current text, not from settings, so it must run after the
    ''' boxes are reloaded; stuffLFParams calls it last. For example, FiltType 2 gives five lines:
    ''' Rz, Ci, Cp, R1 and C2.
    ''' </summary>
    Private Sub updateLFTextBox()
        Dim s As String
        s = ""
        s = s & " Rz:" & vbTab & RzDsgnBox.Text & vbCrLf
        s = s & " Ci:" & vbTab & CiDsgnBox.Text & "n" & vbCrLf
        s = s & " Cp:" & vbTab & CpDsgnBox.Text & "n"
        If settings.FiltType > 1 Then
            s = s & vbCrLf & " R1:" & vbTab & R1DsgnBox.Text
            s = s & vbCrLf & " C2:" & vbTab & C2DsgnBox.Text & "n"
        End If
        If settings.FiltType > 2 Then
            s = s & vbCrLf & " L1: " & vbTab & L1DsgnBox.Text & "u"
        End If
        If settings.FiltType > 3 Then
            s = s & vbCrLf & " R2:" & vbTab & R2DsgnBox.Text
            s = s & vbCrLf & " C3:" & vbTab & C3DsgnBox.Text & "n"
        End If

        With FiltValsTextBox
            ' SelectionTabs only affects selected text, so the text is set first, then everything
            ' is selected, then one tab stop at 30 is applied. This lines up every value that
            ' follows a vbTab.
            .AcceptsTab = True
            .Text = s
            .SelectAll()
            .SelectionTabs = {30}
        End With
    End Sub


    ''' <summary>
    ''' Reloads every loop-filter control from settings with events suspended. The group box is
    ''' enabled only for a 52 part. Each component routine also resets its box's ReadOnly state for
    ''' the current FiltType.
    ''' </summary>
    Private Sub stuffLFParams()
        SuspendEvents = True
        LoopFilterGroupBox.Enabled = settings.is52
        updateIcpDsngBox(True)
        updateRzDsgnBox(True)
        updateCiDsgnBox(True)
        updateCpDsgnBox(True)
        updateC2DsgnBox(True)
        updateR1DsgnBox(True)
        updateL1DsgnBox(True)
        updateL1DsgnLockBox(True)
        updateC3DsgnBox(True)
        updateR2DsgnBox(True)
        updateLFTextBox()
        SuspendEvents = False
    End Sub

    Private Sub CalcFreqUpdateButton_Click(sender As Object, e As EventArgs) Handles CalcFreqUpdateButton.Click
        With settings
            ' The design, tab switch and plot steps run only when SuggestButton_Click, called with
            ' False, returns False.
            If Not SuggestButton_Click(Nothing, Nothing, False) Then
                OptBWToolStripTextBox_DoubleClick(Nothing, Nothing)
                ' PerformClick runs the buttons' own Click handlers, so the design runs before the
                ' plot.
                LoopDesignButton.PerformClick()
                LoopDesignSimTab.SelectTab(SimTabPage)
                PlotButton.PerformClick()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Refreshes the calculated readouts: Fpfd, Fvco, the half-period step, each output's frequency
    ''' and delay, and power. Out-of-range values are marked in red. SuspendLayout and ResumeLayout
    ''' bracket the many text and colour changes.
    ''' </summary>
    Private Sub updateCalcFreqs()
        Dim thisWasABadIdea As Boolean
        Dim p3v3, pSync3v3 As Double

        Dim indx As Byte = settings.PartIndex
        Dim BBstring As String = ""
        Dim calcFpfd, calcFvco, calcFout As Decimal
        Dim oobFont, normalFont As Font

        normalFont = New System.Drawing.Font(FpfdCalcBox.Font, FontStyle.Regular)
        ' Both fonts are Regular, so an out-of-range value is marked only by its red colour.
        oobFont = New System.Drawing.Font(FpfdCalcBox.Font, FontStyle.Regular)
        Me.SuspendLayout()

        If settings.is52 Then
            calcFpfd = settings.CalcFpfdMHz
            calcFvco = settings.CalcFvcoMHz
        Else
            ' A part that is not a 52 has no Fpfd, and its VCO frequency is taken as the input
            ' frequency.
            calcFpfd = 0
            calcFvco = settings.FinMHz
        End If

        Dim FvcoMinMHz, FvcoMaxMHz, Tdcalc, vIcp As Double

        With FpfdCalcBox
            If settings.is52 Then
                ' selectUnits also returns "kHz" or "MHz" through BBstring, and that unit becomes
                ' the Fpfd label.
                .Text = selectUnits(calcFpfd, 8, BBstring)
                If oobTest(calcFpfd, 0, devConst.FPFDMAXMHZ) Then
                    .Font = oobFont
                    .ForeColor = Color.Red
                Else
                    .Font = normalFont
                    .ForeColor = Color.Black
                End If

                FpfdDsgnLabel.Text = BBstring

            Else
                .Font = normalFont
                .ForeColor = Color.Black
                .Text = "NA"
            End If
        End With

        With settings
            ' The VCO limits come from the imported noise parameters only when both flags are set.
            ' Otherwise they come from the entry for this part in VCOparamsA.
            If .UseVCONoise And .VCONoiseParamsImported Then
                FvcoMinMHz = .VCONoiseParams.FreqMinMHz
                FvcoMaxMHz = .VCONoiseParams.FreqMaxMHz
            Else
                FvcoMinMHz = .VCOparamsA(indx).FreqMinMHz
                FvcoMaxMHz = .VCOparamsA(indx).FreqMaxMHz
            End If
        End With

        With FvcoCalcBox

            .Text = stringRound(calcFvco, 8, False)

            If oobTest(calcFvco, FvcoMinMHz, FvcoMaxMHz) Then
                .Font = oobFont
                .ForeColor = Color.Red
            Else
                .Font = normalFont
                .ForeColor = Color.Black
            End If

        End With

        If calcFvco > 0 Then
            ' The step is half a VCO period in picoseconds: 500000 / FvcoMHz. For example, 2500
            ' MHz gives 200. When Fvco is 0 the division is skipped and Tdcalc stays 0.
            Tdcalc = 500000 / CDbl(calcFvco)
        End If

        With TdstepCalcBox
            .Text = stringRound(Tdcalc, 6, False, False)
        End With

        ' The bounds are inclusive, so MAXOUTPUT + 1 outputs are processed, each with its own
        ' frequency box and delay box.
        For j As Int16 = 0 To devConst.MAXOUTPUT        ' for each postscaler
            Dim Pcalcbox As TextBox
            Pcalcbox = FoutCalcBoxes(j)
            calcFout = settings.CalcFoutMHz(j)

            Pcalcbox.Text = ""

            ' PD selects the display. Mode 0 shows a plain frequency, red above the part's
            ' FOUTMAXMHZ. Modes 1 and 2 prefix "M" or "PD". Mode 3 shows "PwrDwn" in blue.
            Select Case settings.PD(j)

                Case 0 ' Normal
                    If calcFout > dC.FOUTMAXMHZ(indx) Then
                        Pcalcbox.Font = oobFont
                        Pcalcbox.ForeColor = Color.Red
                    Else
                        Pcalcbox.Font = normalFont
                        Pcalcbox.ForeColor = Color.Black
                    End If
                Case 1
                    Pcalcbox.ForeColor = Color.MediumOrchid
                    Pcalcbox.Font = normalFont
                    Pcalcbox.Text = "M"
                Case 2
                    Pcalcbox.ForeColor = Color.MediumOrchid
                    Pcalcbox.Font = normalFont
                    Pcalcbox.Text = "PD"
                Case 3
                    Pcalcbox.ForeColor = Color.Blue
                    Pcalcbox.Font = normalFont

            End Select

            If settings.PD(j) = 3 Then
                Pcalcbox.Text = "PwrDwn"
            Else
                ' The digit count shrinks by the length of the prefix so every box stays about the
                ' same width. For example, "M" leaves 6 digits, "PD" leaves 5, and a normal output
                ' gets 7.
                Pcalcbox.Text &= stringRound(calcFout, (7 - Pcalcbox.Text.Length), False)
            End If

            If calcFvco > 0 Then

                ' The delay starts from the ADEL index at this output frequency, divided by 1000
                ' for the ns display. When SRQEN is 1, DDEL half-VCO periods are added. For
                ' example, DDEL 4 at 2500 MHz adds 500 * 4 / 2500 = 0.8 ns.
                Tdcalc = dC.getTdpsFromIndex(settings.ADEL(j), CDbl(calcFout)) / 1000
                If settings.SRQEN(j) = 1 Then
                    Tdcalc += 500 * settings.DDEL(j) / CDbl(calcFvco)
                End If

                Dim temp1 As UInt16 = settings.ADEL(j)
                ' An ADEL index above the maximum for this output frequency replaces the delay
                ' text with a warning.
                thisWasABadIdea = temp1 > dC.getMaxADELIndex(CDbl(calcFout))

            Else
                Tdcalc = 0
            End If

            With TdCalcBoxes(j)
                If thisWasABadIdea Then
                    .Text = "ADEL too Hi!"
                Else
                    .Text = Format(Tdcalc) & " ns"
                End If
            End With
        Next

        ' The results are shown with "#0", which rounds each value to a whole number.
        settings.calcPower(p3v3, pSync3v3, vIcp, True)
        P3v3CalcBox.Text = Format(p3v3, "#0")
        PSync3v3CalcBox.Text = Format(pSync3v3, "#0")
        VIcpCalcBox.Text = Format(vIcp, "#0")

        updateKvcoCalcBox()

        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Values below 1 MHz are shown in kHz. For example, 0.5 MHz with labelStr set to "kHz" is
    ''' displayed as 500, rounded to displayDigits.
    ''' </summary>
    Private Function selectUnits(freqMHz As Decimal, displayDigits As Int16, ByRef labelStr As String) As String
        Dim multiplier As Decimal
        If freqMHz < 1 Then
            labelStr = "kHz"
            multiplier = 1000
        Else
            labelStr = "MHz"
            multiplier = 1
        End If
        Return stringRound(freqMHz * multiplier, displayDigits, False)
    End Function



    ''' <summary>
    ''' Shows the calculated bandwidth to 3 digits for a 52 part and "NA" otherwise. BWkHz is set
    ''' only in the 52 case, and the function returns True on every path.
    ''' </summary>
    Private Function updateBWFreq(Optional ByRef BWkHz As Double = 0, Optional ByRef FpfdKHz As Double = 0) As Boolean

        Dim indx As UInt16 = settings.PartIndex

        If settings.is52 Then

            BWkHz = settings.CalcBWkHz
            BWCalcBox.Text = stringRound(CDec(BWkHz), 3, False, True)

        Else
            BWCalcBox.Text = "NA"
        End If

        Return True
    End Function

    ''' <summary>
    ''' Warns when Fpfd is less than about ten times the loop bandwidth. For example, Fpfd 10 MHz
    ''' (10000 kHz) with BW 1200 kHz gives a ratio of 8.33, so a warning suggests staying below
    ''' 1000.00 kHz. BW 1004 gives 9.96 and passes, because the threshold is 9.95 rather than 10.
    ''' </summary>
    Private Function checkBWFreq(Optional ByRef BWkHz As Double = 0, Optional ByRef FpfdKHz As Double = 0) As Boolean
        Dim message As String
        Dim retVal As Boolean
        BWkHz = settings.CalcBWkHz
        FpfdKHz = 1000 * settings.CalcFpfdMHz
        ' This is Double division, so a bandwidth of 0 gives Infinity (or NaN when Fpfd is also
        ' 0). Neither is below 9.95, so the check passes without a message.
        If (FpfdKHz / BWkHz) < 9.95 Then

            message = "    Calculated Loop Bandwidth Too High!!!"
            message &= StrDup(2, vbCrLf) & "Lower Loop Bandwidth to less than "
            message &= Format((FpfdKHz / 10), "####0.00") & " kHz"

            MsgBox(message)

            retVal = False
        Else
            retVal = True
        End If

        Return retVal
    End Function

    Private Sub StopGraphBox_KeyDown(sender As Object, e As KeyEventArgs) Handles StopGraphBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            updateStopGraphBox()
        End If
    End Sub

    Private Sub StopGraphBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles StopGraphBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If
        updateStopGraphBox()
    End Sub

    ''' <summary>
    ''' Stop is compared with Start after multiplying Stop by 1000, so the two boxes hold values a
    ''' thousand times apart in scale. For example, Start 100 with Stop typed as 0.05 gives 50 &lt;=
    ''' 100, which shows the message and restores the stored Stop. Accepted values are clamped to
    ''' 0.001..999999.
    ''' </summary>
    Private Sub updateStopGraphBox(Optional getSettings As Boolean = False)
        Dim value As Double
        With StopGraphBox
            If getSettings Then
                value = settings.GraphStop
            Else
                value = parseDbl(Trim(.Text))
                If value * 1000 <= settings.GraphStart Then
                    MsgBox("Stop value must be greater than Start value")
                    value = settings.GraphStop
                Else
                    value = limit(value, 0.001, 999999)
                End If
            End If
            ' Both directions end by rewriting the text and storing the value, so a rejected entry
            ' also puts the previous Stop back into the box.
            .Text = stringRound(CDec(value), 5, False, True)
            settings.GraphStop = value
        End With
    End Sub

    Private Sub StartGraphBox_KeyDown(sender As Object, e As KeyEventArgs) Handles StartGraphBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            updateStartGraphBox()
        End If
    End Sub

    Private Sub StartGraphBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles StartGraphBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If
        updateStartGraphBox()
    End Sub

    Private Sub updateStartGraphBox(Optional getSettings As Boolean = False)
        Dim value As Double
        With StartGraphBox
            If getSettings Then
                value = settings.GraphStart
            Else
                value = parseDbl(Trim(.Text))
                ' This is the mirror of the Stop check. Start must be below Stop * 1000, otherwise
                ' the stored Start is restored. Accepted values are clamped to 0.001..99999.9.
                If value >= settings.GraphStop * 1000 Then
                    MsgBox("Start value must be less than Stop value")
                    value = settings.GraphStart
                Else
                    value = limit(value, 0.001, 99999.9)
                End If
            End If
            .Text = stringRound(CDec(value), 5, False, True)
            settings.GraphStart = value
        End With
    End Sub

    Private Sub PointsGraphBox_KeyDown(sender As Object, e As KeyEventArgs) Handles PointsGraphBox.KeyDown
        If SuspendEvents Then
            Exit Sub
        End If
        If e.KeyCode = Keys.Enter Then
            updatePointsGraphBox()
        End If
    End Sub

    Private Sub PointsGraphBox_Leave(Optional sender As Object = Nothing, Optional e As EventArgs = Nothing) Handles PointsGraphBox.Leave
        If SuspendEvents Then
            Exit Sub
        End If
        updatePointsGraphBox()
    End Sub

    Private Sub updatePointsGraphBox(Optional getSettings As Boolean = False)
        Dim value As Integer
        With PointsGraphBox
            If getSettings Then
                value = settings.GraphPoints
            Else
                ' Val, then clamping to 10..999, then Int truncation: "250.7" gives 250, and text
                ' without a leading number gives 0, raised to 10.
                value = Int(limit(Val(Trim(.Text)), 10, 999))
            End If
            .Text = Format(value, "#0")
            settings.GraphPoints = value
        End With
    End Sub

    Private Sub XscaleGraphBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles XscaleGraphBox.SelectedIndexChanged
        If SuspendEvents Then
            Exit Sub
        End If

        updateXscaleGraphBox()
    End Sub

    Private Sub updateXscaleGraphBox(Optional getSetting As Boolean = False)
        ' get and set are the same for combo boxes;  get sets it, set reads it.
        Const TRUE_ = True ' Boolean I added to get rid of constant warning
        If getSetting Then
            Select Case settings.GraphLogX
                Case False
                    XscaleGraphBox.SelectedIndex = 0
                Case TRUE_
                    XscaleGraphBox.SelectedIndex = 1
            End Select
        Else
            ' Only index 1 sets GraphLogX True. Index 0, or no selection (-1), stores False.
            settings.GraphLogX = XscaleGraphBox.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guard as the X-scale handler, then hands the change to updateYscaleGraphBox.
    ''' </summary>
    Private Sub YScaleGraphBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles YScaleGraphBox.SelectedIndexChanged
        If SuspendEvents Then
            Exit Sub
        End If
        updateYscaleGraphBox()
    End Sub

End Class
