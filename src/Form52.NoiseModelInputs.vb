' Keeps the design-tab inputs for the VCO and reference noise models, the sync and delay modes,
' and the per-output type, pair and frequency targets in step with the shared settings object.
' Most text controls have an Enter-key handler and a Leave handler that both call one update
' routine. That routine either loads the value from settings, when given a part index or
' getSettings True, or parses, clamps, reformats and writes back the typed text. stuffVCOParams
' and stuffRefParams refresh whole groups from settings. Most handlers exit at once while
' SuspendEvents is set, and the code sets that flag itself around bulk refreshes so that
' programmatic changes do not re-enter the handlers.
Partial Public Class Form52
    Inherits System.Windows.Forms.Form

#Region "VCO Parameters"

    ''' <summary>
    ''' With part at -1 the typed text is committed; with part 0 or more the box only displays a
    ''' stored value. When imported VCO noise is in use and imported parameters exist, the box is
    ''' disabled, shows the imported model's Freq0Lm instead of the per-part one, and the commit
    ''' branch does nothing, so user edits cannot overwrite the imported value.
    ''' </summary>
    Private Sub updateVCOf0Box(Optional ByVal part As Short = -1)

        Dim f0 As Double
        With VCOf0Box
            ' Enabled is recomputed on every call, so both the load path and the commit path keep
            ' the box locked whenever imported parameters are active.
            .Enabled = Not (settings.UseVCONoise And settings.VCONoiseParamsImported)
            If part > -1 Then
                If Not .Enabled Then
                    f0 = settings.VCONoiseParams.Freq0Lm
                Else
                    f0 = settings.VCOparamsA(part).Freq0Lm
                End If
                .Text = stringRound(f0, 5)
            Else
                If .Enabled Then
                    part = settings.PartIndex
                    f0 = parseDbl(Trim(.Text))
                    ' The entry is held between the FVCOMINMHZ and FVCOMAXMHZ values indexed by
                    ' partIndex, then re-shown rounded to 5 digits so the box matches what is
                    ' stored.
                    f0 = limit(f0, dC.FVCOMINMHZ(partIndex), dC.FVCOMAXMHZ(partIndex))
                    .Text = stringRound(f0, 5)
                    settings.VCOparamsA(part).Freq0Lm = f0
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Only Enter commits, so ordinary typing is not interrupted by reformatting.
    ''' </summary>
    Private Sub VCO1fBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VCO1fBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateVCO1fBox()
        End If

    End Sub
    ''' <summary>
    ''' The parameters are Optional so the routine can also be called directly without a sender or
    ''' event arguments.
    ''' </summary>
    Private Sub VCO1fBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles VCO1fBox.Leave
        If SuspendEvents Then Exit Sub
        updateVCO1fBox()
    End Sub
    ''' <summary>
    ''' With part at -1 the text for settings.PartIndex is parsed and clamped to 0 to 1000 kHz;
    ''' otherwise the stored value for the given part is loaded. Both paths rewrite the text to 4
    ''' digits and store the value, then check the 1/f corner against the Lm offset of the same part
    ''' to show or clear the warning tooltip.
    ''' </summary>
    Private Sub updateVCO1fBox(Optional part As Short = -1)
        Dim f1f As Double
        With VCO1fBox
            .Enabled = Not settings.UseVCONoise

            If part > -1 Then
                f1f = settings.VCOparamsA(part).Freq1fKHz
            Else
                part = settings.PartIndex
                f1f = parseDbl(Trim(.Text))
                f1f = limit(f1f, 0.0, 1000.0)
            End If
            .Text = stringRound(f1f, 4)

            Regs6952.AutoRead = False
            settings.VCOparamsA(part).Freq1fKHz = f1f

            ' The same pair is checked from the other side in updateVCOFoffsetBox with <=, so
            ' equality counts as a conflict whichever field is edited. Example: 1/f of 50 kHz and
            ' offset of 50 kHz shows the warning; 1/f of 10 with offset 100 clears it.
            If f1f >= settings.VCOparamsA(part).LmOffsetKHz Then
                ToolTipCPActive.Active = True
                ' The message is the ToolTipCP text set for this box, shown through
                ' ToolTipCPActive at 20, -85 relative to the box for 4000 ms.
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(VCO1fBox), VCO1fBox, 20, -85, 4000)
            Else
                ToolTipCPActive.Active = False
                ToolTipCPActive.SetToolTip(VCO1fBox, "")
            End If

        End With

    End Sub
    Private Sub VCOPnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VCOPnBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateVCOPnBox()
        End If

    End Sub
    Private Sub VCOPnBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles VCOPnBox.Leave
        If SuspendEvents Then Exit Sub
        updateVCOPnBox()
    End Sub
    ''' <summary>
    ''' Same load-or-commit pattern as the 1/f box, for the phase-noise level at the Lm offset;
    ''' values are shown with one decimal.
    ''' </summary>
    Private Sub updateVCOPnBox(Optional part As Short = -1)
        Dim pn As Double
        With VCOPnBox
            .Enabled = Not settings.UseVCONoise

            If part > -1 Then
                pn = settings.VCOparamsA(part).LmDBc
            Else
                part = settings.PartIndex
                pn = parseDbl(Trim(.Text))
                ' Example: typing -250 stores -200 and typing -5 stores -10; a value in range such
                ' as -95.3 passes unchanged.
                pn = limit(pn, -200.0, -10.0)
            End If
            .Text = stringRound(pn, 1, True)
            settings.VCOparamsA(part).LmDBc = pn
        End With

    End Sub
    Private Sub VCOFoffsetBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VCOFoffsetBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateVCOFoffsetBox()
        End If

    End Sub
    Private Sub VCOFoffsetBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles VCOFoffsetBox.Leave
        If SuspendEvents Then Exit Sub
        updateVCOFoffsetBox()
    End Sub
    ''' <summary>
    ''' The offset is clamped to 1 to 9999 kHz. The warning tooltip is anchored on VCO1fBox rather
    ''' than this box, so the conflict message always appears beside the 1/f field.
    ''' </summary>
    Private Sub updateVCOFoffsetBox(Optional part As Short = -1)
        Dim offsetF As Double
        With VCOFoffsetBox
            .Enabled = Not settings.UseVCONoise

            If part > -1 Then
                offsetF = settings.VCOparamsA(part).LmOffsetKHz
            Else
                part = settings.PartIndex
                offsetF = parseDbl(Trim(.Text))
                offsetF = limit(offsetF, 1.0, 9999.0)
            End If
            .Text = stringRound(offsetF, 4)
            settings.VCOparamsA(part).LmOffsetKHz = offsetF

            ' Mirrors the >= test in updateVCO1fBox. Example: offset typed as 0.5 is raised to 1;
            ' if the stored 1/f corner is 1 or more the warning shows.
            If offsetF <= settings.VCOparamsA(part).Freq1fKHz Then
                ToolTipCPActive.Active = True
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(VCO1fBox), VCO1fBox, 20, -85, 4000)
            Else
                ToolTipCPActive.Active = False
                ToolTipCPActive.SetToolTip(VCO1fBox, "")
            End If

        End With

    End Sub
    Private Sub VCONoiseFloorBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VCONoiseFloorBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateVCONoiseFloorBox()
        End If

    End Sub
    Private Sub VCONoiseFloorBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles VCONoiseFloorBox.Leave
        If SuspendEvents Then Exit Sub
        updateVCONoiseFloorBox()
    End Sub
    ''' <summary>
    ''' Noise-floor entry, clamped to -200 to -100 dBc and shown with one decimal. Example: -90
    ''' becomes -100.
    ''' </summary>
    Private Sub updateVCONoiseFloorBox(Optional part As Short = -1)
        Dim lmf As Double
        With VCONoiseFloorBox
            .Enabled = Not settings.UseVCONoise
            If part > -1 Then
                lmf = settings.VCOparamsA(part).LmFloorDBc
            Else
                part = settings.PartIndex
                lmf = parseDbl(Trim(.Text))
                lmf = limit(lmf, -200.0, -100.0)
            End If
            .Text = stringRound(lmf, 1, True)
            Regs6952.AutoRead = False
            settings.VCOparamsA(part).LmFloorDBc = lmf
        End With

    End Sub
    ''' <summary>
    ''' Commits the checkbox state first, then reloads every VCO field because their Enabled states
    ''' depend on UseVCONoise, and finally calls updateCalcFreqs.
    ''' </summary>
    Private Sub VCONoiseCheckBox_Click(sender As Object, e As System.EventArgs) Handles VCONoiseCheckBox.Click
        updateVCONoiseCheckBox()
        stuffVCOParams()
        updateCalcFreqs()
    End Sub
    ''' <summary>
    ''' UseVCONoise can be True only when VCO noise has been imported. With getSetting the stored
    ''' flag is re-checked against that rule; otherwise the checkbox state is taken. Example: box
    ''' checked but nothing imported gives UseVCONoise False and the box is unchecked again, and it
    ''' is also disabled.
    ''' </summary>
    Private Sub updateVCONoiseCheckBox(Optional ByVal getSetting As Boolean = False)

        With settings
            VCONoiseCheckBox.Enabled = .VCONoiseImported
            If getSetting Then
                .UseVCONoise = .UseVCONoise And .VCONoiseImported
                VCONoiseCheckBox.Checked = .UseVCONoise
            Else
                .UseVCONoise = VCONoiseCheckBox.Checked And .VCONoiseImported
                VCONoiseCheckBox.Checked = .UseVCONoise
            End If
        End With

    End Sub

    ''' <summary>
    ''' Loads every VCO control for the current part. The checkbox goes first so UseVCONoise is
    ''' settled before each box derives its Enabled state from it.
    ''' </summary>
    Private Sub stuffVCOParams()

        Dim part As Short
        part = settings.PartIndex
        updateVCONoiseCheckBox(True)
        updateFvcoMaxDsgnBox(part)
        updateFvcoMinDsgnBox(part)
        updateKvcoMaxDsgnBox(part)
        updateKvcoMinDsgnBox(part)
        updateVCO1fBox(part)
        updateVCOf0Box(part)
        updateVCOPnBox(part)
        updateVCOFoffsetBox(part)
        updateVCONoiseFloorBox(part)

    End Sub

#End Region

#Region "Reference Parameters"

    ''' <summary>
    ''' Reference-side handlers follow the VCO pattern, but there is one REFparams record, so the
    ''' update routines take a getSettings flag instead of a part index.
    ''' </summary>
    Private Sub Ref1fBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Ref1fBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateRef1fBox()
        End If

    End Sub
    Private Sub Ref1fBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles Ref1fBox.Leave
        If SuspendEvents Then Exit Sub
        updateRef1fBox()
    End Sub
    ''' <summary>
    ''' getSettings True loads REFparams.Freq1fKHz; otherwise the text is parsed and clamped to 0 to
    ''' 1000 kHz. The value is stored either way and compared with the reference Lm offset to show
    ''' or clear the warning on Ref1fBox.
    ''' </summary>
    Private Sub updateRef1fBox(Optional ByVal getSettings As Boolean = False)
        Dim f1f As Double
        With Ref1fBox
            .Enabled = Not settings.UseRefNoise
            If getSettings Then
                f1f = settings.REFparams.Freq1fKHz
            Else
                f1f = parseDbl(Trim(.Text))
                f1f = limit(f1f, 0.0, 1000.0)
            End If
            .Text = stringRound(f1f, 4)
            settings.REFparams.Freq1fKHz = f1f

            If f1f >= settings.REFparams.LmOffsetKHz Then
                ToolTipCPActive.Active = True
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(Ref1fBox), Ref1fBox, 20, -85, 4000)
            Else
                ToolTipCPActive.Active = False
                ToolTipCPActive.SetToolTip(Ref1fBox, "")
            End If
        End With

    End Sub
    ''' <summary>
    ''' Display only: shows FrefMHz to 4 digits and has no commit path, so this box never writes
    ''' settings.
    ''' </summary>
    Private Sub updateReff0Box()

        With Reff0Box
            .Text = stringRound(settings.FrefMHz, 4, , False)
        End With

    End Sub
    Private Sub RefPnBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RefPnBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateRefPnBox()
        End If

    End Sub
    Private Sub RefPnBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles RefPnBox.Leave
        If SuspendEvents Then Exit Sub
        updateRefPnBox()
    End Sub
    ''' <summary>
    ''' Reference phase-noise level, clamped to -200 to -10 dBc and shown with one decimal, stored
    ''' in both paths.
    ''' </summary>
    Private Sub updateRefPnBox(Optional ByVal getSettings As Boolean = False)
        Dim pn As Double
        With RefPnBox
            .Enabled = Not settings.UseRefNoise
            If getSettings Then
                pn = settings.REFparams.LmDBc
            Else
                pn = parseDbl(Trim(.Text))
                pn = limit(pn, -200.0, -10.0)
            End If
            .Text = stringRound(pn, 1, True)
            settings.REFparams.LmDBc = pn
        End With

    End Sub
    Private Sub RefFoffsetBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RefFoffsetBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateRefFoffsetBox()
        End If

    End Sub
    Private Sub RefFoffsetBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles RefFoffsetBox.Leave
        If SuspendEvents Then Exit Sub
        updateRefFoffsetBox()
    End Sub
    ''' <summary>
    ''' The reference offset range is 0.01 to 999 kHz, narrower at the top and finer at the bottom
    ''' than the VCO offset range. Example: 0.001 becomes 0.01; if the reference 1/f corner is at or
    ''' above the result, the warning shows on Ref1fBox.
    ''' </summary>
    Private Sub updateRefFoffsetBox(Optional ByVal getSettings As Boolean = False)
        Dim offsetF As Double
        With RefFoffsetBox
            .Enabled = Not settings.UseRefNoise
            If getSettings Then
                offsetF = settings.REFparams.LmOffsetKHz
            Else
                offsetF = parseDbl(Trim(.Text))
                offsetF = limit(offsetF, 0.01, 999.0)
            End If
            .Text = stringRound(offsetF, 4)
            settings.REFparams.LmOffsetKHz = offsetF

            If offsetF <= settings.REFparams.Freq1fKHz Then
                ToolTipCPActive.Active = True
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(Ref1fBox), Ref1fBox, 20, -85, 4000)
            Else
                ToolTipCPActive.Active = False
                ToolTipCPActive.SetToolTip(Ref1fBox, "")
            End If

        End With

    End Sub
    Private Sub RefNoiseFloorBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RefNoiseFloorBox.KeyDown
        If SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            updateRefNoiseFloorBox()
        End If

    End Sub
    Private Sub RefNoiseFloorBox_Leave(Optional sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing) Handles RefNoiseFloorBox.Leave
        If SuspendEvents Then Exit Sub
        updateRefNoiseFloorBox()
    End Sub
    ''' <summary>
    ''' Reference noise floor, clamped to -200 to -100 dBc like the VCO floor.
    ''' </summary>
    Private Sub updateRefNoiseFloorBox(Optional ByVal getSettings As Boolean = False)
        Dim lmf As Double
        With RefNoiseFloorBox
            .Enabled = Not settings.UseRefNoise
            If getSettings Then
                lmf = settings.REFparams.LmFloorDBc
            Else
                lmf = parseDbl(Trim(.Text))
                lmf = limit(lmf, -200.0, -100.0)
            End If
            .Text = stringRound(lmf, 1, True)
            settings.REFparams.LmFloorDBc = lmf
        End With

    End Sub
    ''' <summary>
    ''' Commits the checkbox, then reloads the reference group so the boxes pick up their new
    ''' Enabled state.
    ''' </summary>
    Private Sub RefNoiseCheckBox_Click(sender As Object, e As System.EventArgs) Handles RefNoiseCheckBox.Click
        If SuspendEvents Then Exit Sub
        updateRefNoiseCheckBox()
        stuffRefParams()
    End Sub
    ''' <summary>
    ''' Same rule as the VCO checkbox: UseRefNoise stays False unless reference noise was imported,
    ''' and the checkbox is disabled until then.
    ''' </summary>
    Private Sub updateRefNoiseCheckBox(Optional ByVal getSetting As Boolean = False)

        With settings
            RefNoiseCheckBox.Enabled = .RefNoiseImported
            If getSetting Then
                .UseRefNoise = .UseRefNoise And .RefNoiseImported
                RefNoiseCheckBox.Checked = .UseRefNoise
            Else
                .UseRefNoise = RefNoiseCheckBox.Checked And .RefNoiseImported
                RefNoiseCheckBox.Checked = .UseRefNoise
            End If
        End With

    End Sub

    ''' <summary>
    ''' Shows or hides the reference and VCO parameter tabs depending on settings.is52, and when
    ''' they are shown reloads the reference controls from settings. The pages are kept in Static
    ''' locals because once removed from TabPages they could no longer be found there by key; the
    ''' first call caches them while both are still present.
    ''' </summary>
    Private Sub stuffRefParams()
        Static RefTabPage, VCOParamsTabPage As TabPage
        Static pageIndex As Short

        With DesignTabControl.TabPages
            If RefTabPage Is Nothing Then
                RefTabPage = .Item("RefTabPage")
                pageIndex = .IndexOf(RefTabPage)
            End If
            If VCOParamsTabPage Is Nothing Then
                VCOParamsTabPage = .Item("VCOParamsTabPage")
                ' pageIndex ends up as the VCO tab's index, so both pages go back at that position.
                ' Ref is inserted first and VCO at the same index after it, which leaves VCO ahead
                ' of Ref.
                pageIndex = .IndexOf(VCOParamsTabPage)
            End If

            If settings.is52 Then
                ' The Contains checks stop a page from being inserted twice when this runs
                ' repeatedly with is52 True.
                If Not .Contains(RefTabPage) Then .Insert(pageIndex, RefTabPage)
                If Not .Contains(VCOParamsTabPage) Then .Insert(pageIndex, VCOParamsTabPage)

                updateRefNoiseCheckBox(True)
                updateReff0Box()
                updateRef1fBox(True)
                updateRefPnBox(True)
                updateRefFoffsetBox(True)
                updateRefNoiseFloorBox(True)
            Else
                ' Removed pages stay referenced by the Static variables, so a later call with is52
                ' True can insert the same objects again.
                If .Contains(RefTabPage) Then .Remove(RefTabPage)
                If .Contains(VCOParamsTabPage) Then .Remove(VCOParamsTabPage)
            End If
        End With

    End Sub

#End Region

#Region "Sync, DelMd Modes , Output and Output Types Controls"

    Private Sub SyncMDDsgnBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SyncMDDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateSyncMDDsngBox()
    End Sub
    ''' <summary>
    ''' The combo index maps one-to-one onto settings.SyncMD in both directions.
    ''' </summary>
    Private Sub updateSyncMDDsngBox(Optional ByVal getSetting As Boolean = False)

        With SyncMDDsgnBox
            If getSetting Then
                .SelectedIndex = settings.SyncMD
            Else
                settings.SyncMD = .SelectedIndex
            End If
        End With

    End Sub
    Private Sub DelMdDsgnBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DelMdDsgnBox.SelectedIndexChanged

        If SuspendEvents Then Exit Sub
        updateDelMDDsngBox()

    End Sub
    ''' <summary>
    ''' The last list entry is a help item, not a mode. Choosing it shows the SYNC pin explanation
    ''' and then restores the previous index from DlyMD, so DlyMD is never set to the last index.
    ''' Example: with five entries, picking index 4 shows the message and reselects the stored mode;
    ''' picking 2 stores 2.
    ''' </summary>
    Private Sub updateDelMDDsngBox(Optional ByVal getSetting As Boolean = False)

        Dim msg As String
        Dim crlf = vbCrLf
        With DelMdDsgnBox
            If getSetting Then
                .SelectedIndex = settings.DlyMD
            Else
                If .SelectedIndex = .Items.Count - 1 Then
                    msg = StrDup(28, " ") & "Select SYNC Pin functionality:" + crlf + StrDup(70, "_") + crlf + crlf + _
                    "EZSync->  Conforms to EZSync timing requirements." + crlf + _
                    "          Easy SYNC pin timing.  Use for single OBDEREN6952 systems." + crlf + crlf + _
                   "EZSync REF Aligned-> EZSync timing, outputs aligned to REF input." + crlf + _
                    "          Easy SYNC pin timing.  Use for single OBDEREN6952 systems." + crlf + crlf + _
                    "EZParallelSync-> EZSync timing, outputs aligned to REF input." + crlf + _
                    "          Easy SYNC pin timing.  Multiple OBDEREN6952s may be aligned" + crlf + _
                    "          with repeatable output phase only for R divider = 1." + crlf + _
                    "          Output first edges will not be the same." + crlf + crlf + _
                    "ParallelSync-> REF timing, outputs aligned to REF input." + crlf + _
                    "          SYNC pin must be timed to REF input.  Multiple OBDEREN6952s" + crlf + _
                    "          may be aligned with repeatable output phase. Output first" + crlf + _
                    "          edges will be aligned with repeatable latency to REF."
                    MsgBox(msg)
                    ' Setting SelectedIndex raises SelectedIndexChanged again. The restored index
                    ' is not the last, so that second pass only stores the same value and then
                    ' sets an unchanged index, which ends the chain.
                    .SelectedIndex = settings.DlyMD
                Else
                    settings.DlyMD = .SelectedIndex
                    .SelectedIndex = settings.DlyMD
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' SuspendEvents is held while the target boxes are reloaded so their own change handlers do
    ''' not fire for programmatic updates.
    ''' </summary>
    Private Sub OutputsDsgnBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutputsDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        SuspendEvents = True
        updateOutputsDsgnBox()
        updateFoutTargDsgnBoxes(True)
        SuspendEvents = False
    End Sub
    Private Sub updateOutputsDsgnBox(Optional ByVal getSetting As Boolean = False)

        With OutputsDsgnBox
            If getSetting Then
                .SelectedIndex = settings.OutputDsgnSel
            Else
                settings.OutputDsgnSel = .SelectedIndex
            End If
        End With

    End Sub
    ''' <summary>
    ''' The output number comes from the last two characters of the sender's name, for example
    ''' "OutTypeDsgnBox07" gives 7. The pair lists are rebuilt before the pair box is updated
    ''' because which outputs can be paired depends on the output types just stored.
    ''' </summary>
    Private Sub OutTypeDsgnBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles OutTypeDsgnBox00.SelectedIndexChanged
        Dim verbose As Boolean = False
        If SuspendEvents Then Exit Sub
        Dim obj As ComboBox
        obj = DirectCast(sender, ComboBox)
        Dim Name As String
        Dim value As Short
        Name = obj.Name
        value = Val(Microsoft.VisualBasic.Right(Name, 2))
        updateOutTypeDsgnBox(value)
        updatePairDsgnBoxesItems()
        updatePairDsgnBox(value)
        updateFoutTargDsgnBoxes(True)
        updateSyncTargDsgnBox(value)
        updateDDlyTargDsgnBox(value)
    End Sub
    Private Sub updateOutTypeDsgnBox(ByVal index As Short, Optional ByVal getSetting As Boolean = False)

        With OutTypeDsgnBoxes(index)
            If getSetting Then
                .SelectedIndex = settings.OutTypeTarg(index)
            Else
                settings.OutTypeTarg(index) = .SelectedIndex
            End If
        End With

    End Sub
    Private Sub PairDsgnBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PairDsgnBox00.SelectedIndexChanged
        Dim verbose As Boolean = False
        If SuspendEvents Then Exit Sub
        Dim obj As ComboBox
        obj = DirectCast(sender, ComboBox)
        Dim Name As String
        Dim value As Short
        Name = obj.Name
        value = Val(Microsoft.VisualBasic.Right(Name, 2))
        updatePairDsgnBox(value)
    End Sub
    ''' <summary>
    ''' Pair selection is enabled only for JESDSYSREF outputs. With getSetting the item whose text
    ''' equals the formatted PairTarg is selected; otherwise PairTarg becomes -1 with no selection,
    ''' or the numeric value of the selected item. Example: selecting "3" stores 3.
    ''' </summary>
    Private Sub updatePairDsgnBox(ByVal index As Short, Optional ByVal getSetting As Boolean = False)
        Dim otype As Byte

        otype = settings.OutTypeTarg(index)
        If otype = OutType.JESDSYSREF Then
            PairDsgnBoxes(index).Enabled = True
        Else
            PairDsgnBoxes(index).Enabled = False
        End If

        With PairDsgnBoxes(index)
            If getSetting Then
                .SelectedItem = Format(settings.PairTarg(index))
            Else
                If .SelectedIndex < 0 Then
                    settings.PairTarg(index) = -1
                Else
                    settings.PairTarg(index) = Val(PairDsgnBoxes(index).SelectedItem)
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' Builds the list of output numbers, 0 to MAXOUTPUT inclusive, whose type is JESDCLOCK and
    ''' puts it in every pair box, keeping each box's selection if that entry still exists. Example:
    ''' outputs 1 and 4 are clocks, so each list becomes "1" and "4"; a box that had "2" loses its
    ''' selection and updatePairDsgnBox then records -1 when getSetting is False. When no clocks
    ''' exist, the lists are only cleared and PairTarg is left as it was.
    ''' </summary>
    Private Sub updatePairDsgnBoxesItems(Optional ByVal getSetting As Boolean = False)
        Dim itemsEmpty As Boolean
        Dim List As New List(Of String)
        Dim ItemArray() As String = {}
        Dim selected As Object

        With settings
            For i As Byte = 0 To devConst.MAXOUTPUT
                If .OutTypeTarg(i) = OutType.JESDCLOCK Then List.Add(Format(i))
            Next
        End With

        If List.Count > 0 Then
            ReDim ItemArray(List.Count - 1)
            List.CopyTo(ItemArray)
            itemsEmpty = False
        Else
            itemsEmpty = True
        End If

        For i As Byte = 0 To devConst.MAXOUTPUT
            With PairDsgnBoxes(i)
                If itemsEmpty Then
                    .Items.Clear()
                Else
                    selected = .SelectedItem
                    .Items.Clear()
                    .Items.AddRange(ItemArray)
                    ' Assigning the old item back works only if that string is still in the new
                    ' list; otherwise SelectedItem stays Nothing.
                    .SelectedItem = selected
                    If .SelectedItem Is Nothing Then updatePairDsgnBox(i, getSetting)
                End If
            End With
        Next
    End Sub
    ''' <summary>
    ''' One handler covers Leave, KeyDown and SelectedIndexChanged, so e is typed Object and the
    ''' exact runtime type decides the path. KeyEventArgs acts only on Enter, with KeyCode read
    ''' late-bound, while plain EventArgs from Leave or a selection change commits at once. When
    ''' OutputDsgnSel is 0 and output 0 changes, all targets are reloaded so the others follow
    ''' output 0.
    ''' </summary>
    Private Sub FoutTargDsgnBox_Handler(ByVal sender As Object, ByVal e As Object) Handles FoutTargDsgnBox00.Leave, FoutTargDsgnBox00.KeyDown, FoutTargDsgnBox00.SelectedIndexChanged
        Dim verbose As Boolean = False
        If SuspendEvents Then Exit Sub
        Dim index As Short
        Dim obj As ComboBox
        If e.GetType.Equals(GetType(KeyEventArgs)) Then
            If e.KeyCode = Keys.Enter Then
                obj = DirectCast(sender, ComboBox)
                Dim Name As String
                Name = obj.Name
                index = Val(Microsoft.VisualBasic.Right(Name, 2))
                updateFoutTargDsgnBox(index)
                If settings.OutputDsgnSel = 0 AndAlso index = 0 Then
                    SuspendEvents = True
                    updateFoutTargDsgnBoxes(True)
                    SuspendEvents = False
                End If
            End If
        ElseIf e.GetType.Equals(GetType(EventArgs)) Then
            obj = DirectCast(sender, ComboBox)
            Dim Name As String
            Name = obj.Name
            index = Val(Microsoft.VisualBasic.Right(Name, 2))
            updateFoutTargDsgnBox(index)
            If settings.OutputDsgnSel = 0 AndAlso index = 0 Then
                SuspendEvents = True
                updateFoutTargDsgnBoxes(True)
                SuspendEvents = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' In load mode 0, all outputs follow output 0: only box 0 stays enabled and each other output
    ''' copies FoutMHz(0) unless it is 0. Mode 1 keeps each output independent. On commit, any
    ''' selected list entry is stored as 0 and typed text is clamped to 0.1 up to FOUTMAXMHZ for
    ''' partIndex. Example: mode 0 with FoutMHz(0) = 100 and index 3 sets FoutMHz(3) to 100 and
    ''' disables box 3.
    ''' </summary>
    Private Sub updateFoutTargDsgnBox(ByVal index As Short, Optional ByVal getSettings As Boolean = False)
        Dim value, foutMax As Double
        Dim txt As String

        With settings
            If getSettings Then
                Select Case .OutputDsgnSel
                    Case 0
                        value = .FoutMHz(0)
                        If index = 0 Then
                            FoutTargDsgnBoxes(index).Enabled = True
                        Else
                            If value <> 0 Then .FoutMHz(index) = value
                            FoutTargDsgnBoxes(index).Enabled = False
                        End If
                    Case 1
                        value = .FoutMHz(index)
                        FoutTargDsgnBoxes(index).Enabled = True
                End Select
            Else
                foutMax = dC.FOUTMAXMHZ(partIndex)

                With FoutTargDsgnBoxes(index)
                    If .SelectedIndex >= 0 Then
                        value = 0
                    Else
                        value = parseTextLimit(.Text, 0.1, foutMax)
                    End If
                End With
            End If
        End With
        With FoutTargDsgnBoxes(index)
            ' A value of 0 is shown as the first list item's text; any other value clears the
            ' selection and is shown to 7 digits.
            If value = 0 Then
                .SelectedIndex = 0
                txt = CType(.Items.Item(0), String)
            Else
                .SelectedIndex = -1
                txt = stringRound(value, 7)
            End If

            ' Text that already begins with a space is left as is; other text goes through
            ' justifyStr with the box font and drop-down width before display.
            If Microsoft.VisualBasic.Left(txt, 1) <> " " Then txt = justifyStr(txt, .Font, .DropDownWidth)
            FoutTargDsgnBoxes(index).Text = txt
        End With
        settings.FoutMHz(index) = value

    End Sub

#End Region

    ''' <summary>
    ''' Same dispatch on the runtime type of e as the frequency handler, for delay TextBoxes: Enter
    ''' or Leave commits the output named by the last two characters of the control name, with no
    ''' group refresh afterward.
    ''' </summary>
    Private Sub DDlyTargDsgnBox_Handler(ByVal sender As Object, ByVal e As Object) Handles DDlyTargDsgnBox00.Leave, DDlyTargDsgnBox00.KeyDown

        Dim verbose As Boolean = False
        If SuspendEvents Then Exit Sub
        Dim index As Short
        Dim obj As TextBox
        If e.GetType.Equals(GetType(KeyEventArgs)) Then
            If e.KeyCode = Keys.Enter Then
                obj = DirectCast(sender, TextBox)
                Dim Name As String
                Name = obj.Name
                index = Val(Microsoft.VisualBasic.Right(Name, 2))
                updateDDlyTargDsgnBox(index)
            End If
        ElseIf e.GetType.Equals(GetType(EventArgs)) Then
            obj = DirectCast(sender, TextBox)
            Dim Name As String
            Name = obj.Name
            index = Val(Microsoft.VisualBasic.Right(Name, 2))
            updateDDlyTargDsgnBox(index)
        End If

    End Sub

End Class
