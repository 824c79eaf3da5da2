' Keeps the design-tab controls of the form and the shared settings object in step, one field at a
' time. Each update method takes a getSetting flag: True copies the stored value into the control,
' and False reads the control, clamps or rounds the value, writes it into settings and redisplays
' it in normalized form. Event handlers ignore input while the shared SuspendEvents flag is set.
' The update methods raise that flag around programmatic selection changes so a control's own
' handler does not re-enter. Handlers for per-output controls take the output index from the
' control name, then refresh any dependent field and, for most fields, the calculated frequencies.
Partial Public Class Form52
    Inherits System.Windows.Forms.Form

#Region "Update Fields"
    ''' <summary>
    ''' Reads or writes the digital delay target of one output. The box is enabled only when
    ''' dC.DEL_Enabled accepts the output's type and sync choice, so both must already be in
    ''' settings before this runs. When enabled with unit 0 or 1, the value is clamped to 0..8190
    ''' and shown with three decimals; for example, typing 9000 gives 8190.000.
    ''' </summary>
    Private Sub updateDDlyTargDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim enabled As Boolean = dC.DEL_Enabled(settings.OutTypeTarg(index), settings.SyncTarg(index))
        Dim DDly As Double
        If getSetting Then
            DDly = settings.DDELTarg(index)
        Else
            ' Text is parsed only when the box is enabled; otherwise DDly stays at its default and
            ' is not used.
            If enabled Then DDly = parseDbl(DDlyTargDsgnBoxes(index).Text)
        End If
        With DDlyTargDsgnBoxes(index)
            .Enabled = enabled
            If enabled Then
                ' Both unit choices apply the same range. Any other unit index stores the value as
                ' read and leaves the text as typed.
                Select Case settings.DDELTargUnit
                    Case 0
                        DDly = limit(DDly, 0.0, 8190.0)
                        .Text = stringRound(DDly, 3)
                    Case 1
                        DDly = limit(DDly, 0.0, 8190.0)
                        .Text = stringRound(DDly, 3)
                End Select
                settings.DDELTarg(index) = DDly
            Else
                ' A disabled output has its stored delay forced to 0 and shows "NA" instead of a
                ' number, so the text is not parsed again until the box is enabled.
                settings.DDELTarg(index) = 0
                .Text = "NA"
            End If
        End With
    End Sub
    Private Sub DDlyTargUnitBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DDlyTargUnitBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateDDlyTargUnitBox()
    End Sub
    ''' <summary>
    ''' Copies the delay unit between the combo box and settings.DDELTargUnit. updateDDlyTargDsgnBox
    ''' reads that setting, which is why stuffOutputTargets sets the unit first.
    ''' </summary>
    Private Sub updateDDlyTargUnitBox(Optional ByVal getSetting As Boolean = False)
        With DDlyTargUnitBox
            If getSetting Then
                .SelectedIndex = settings.DDELTargUnit
            Else
                settings.DDELTargUnit = .SelectedIndex
            End If
        End With
    End Sub
    ''' <summary>
    ''' Serves both Leave and KeyDown. A KeyEventArgs runs the update only for Enter, and a plain
    ''' EventArgs from Leave always runs it, so ordinary keystrokes do not commit half-typed text.
    ''' </summary>
    Private Sub ADlyTargDsgnBox_Handler(sender As Object, e As Object) Handles ADlyTargDsgnBox00.Leave, ADlyTargDsgnBox00.KeyDown
        'Code gotten from: "http://www.codeproject.com/Questions/307816/passing-sender-inside-an-event-handler-vb"
        Dim run As Boolean = False
        If SuspendEvents Then Exit Sub
        If e.GetType.Equals(GetType(System.Windows.Forms.KeyEventArgs)) Then
            If e.KeyCode = Keys.Enter Then run = True
        ElseIf e.GetType.Equals(GetType(System.EventArgs)) Then
            run = True
        End If
        If run Then
            Dim senderinfo As TextBox = CType(sender, TextBox)
            Dim senderstr As String = senderinfo.Name
            ' The output index is the last two characters of the control name; for example,
            ' "ADlyTargDsgnBox03" gives 3. Every box in the set must therefore end in a two-digit
            ' index.
            Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
            updateADlyTargDsgnBox(senderint)
        End If
    End Sub
    ''' <summary>
    ''' Clamps the analog delay target of one output to 0..1000 and shows it with three decimals;
    ''' for example, -2 becomes 0.000. Unlike the digital delay, this box is never disabled.
    ''' </summary>
    Private Sub updateADlyTargDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim ADly As Double
        With settings
            If getSetting Then
                ADly = .ADELTarg(index)
            Else
                ADly = parseDbl(ADlyTargDsgnBoxes(index).Text)
            End If
        End With
        With ADlyTargDsgnBoxes(index)
            ADly = limit(ADly, 0, 1000D)
            .Text = stringRound(ADly, 3)
            settings.ADELTarg(index) = ADly
        End With
    End Sub
    Private Sub ADlyTargUnitBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ADlyTargUnitBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateADlyTargUnitBox()
    End Sub
    Private Sub updateADlyTargUnitBox(Optional ByVal getSetting As Boolean = False)
        With ADlyTargUnitBox
            If getSetting Then
                .SelectedIndex = settings.ADELTargUnit
            Else
                settings.ADELTargUnit = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub OInvDsgnTargBox_Click(sender As Object, e As System.EventArgs) Handles OInvDsgnTargBox00.Click
        Dim run As Boolean = False
        If SuspendEvents Then Exit Sub
        Dim senderinfo As CheckBox = CType(sender, CheckBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        updateOInvDsgnTargBox(senderint)
    End Sub
    ''' <summary>
    ''' Stores Checked as a Boolean in settings.OinvTarg, unlike the OINV and SRQEN boxes, which
    ''' keep a numeric 0/1 form.
    ''' </summary>
    Private Sub updateOInvDsgnTargBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        With OInvDsgnTargBoxes(index)
            If getSetting Then
                .Checked = settings.OinvTarg(index)
            Else
                settings.OinvTarg(index) = .Checked
            End If
        End With
    End Sub
    Private Sub SyncTargDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SyncTargDsgnBox00.SelectedIndexChanged
        Dim run As Boolean = False
        If SuspendEvents Then Exit Sub
        Dim senderinfo As ComboBox = CType(sender, ComboBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        updateSyncTargDsgnBox(senderint)
        ' The digital delay's enabled state depends on the sync choice, so it is re-evaluated
        ' right after the sync setting is stored.
        updateDDlyTargDsgnBox(senderint)
    End Sub
    ''' <summary>
    ''' Rebuilds one output's sync choice list to match its output type, then transfers the
    ''' selection. The list is replaced only when its first item differs, or, for the two clock
    ''' types, when the item count also differs, so an unchanged list keeps its selection. The box
    ''' must already hold at least one item, because Items(0) is read in every case.
    ''' </summary>
    Private Sub updateSyncTargDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim NewList As Array = {""}
        ' SuspendEvents is saved and raised so that clearing, refilling and reselecting do not
        ' re-enter SyncTargDsgnBox_SelectedIndexChanged. The saved value is restored at the end
        ' rather than cleared.
        Dim suspend As Boolean = SuspendEvents
        SuspendEvents = True
        With SyncTargDsgnBoxes(index)
            Dim update As Boolean = False
            Select Case settings.OutTypeTarg(index)
                Case OutType.CLOCK
                    ' For the clock types, a list with the same first entry but a different length
                    ' is still replaced.
                    If .Items(0) <> dC.DSGNSYNCLIST0(0) Or (.Items.Count <> dC.DSGNSYNCLIST0.Length) Then
                        update = True
                        .Enabled = True
                        NewList = dC.DSGNSYNCLIST0
                    End If
                Case OutType.JESDCLOCK
                    If .Items(0) <> dC.DSGNSYNCLIST1(0) Or (.Items.Count <> dC.DSGNSYNCLIST1.Length) Then
                        update = True
                        .Enabled = True
                        NewList = dC.DSGNSYNCLIST1
                    End If
                Case OutType.JESDSYSREF
                    If .Items(0) <> dC.DSGNSYNCLIST2(0) Then
                        update = True
                        .Enabled = True
                        NewList = dC.DSGNSYNCLIST2
                    End If
                ' Passthrough outputs get one fixed entry and a disabled box, so their sync
                ' setting ends at index 0.
                Case OutType.PASSTHRU
                    If .Items(0) <> "passthru" Then
                        update = True
                        .Enabled = False
                        NewList = {"passthru"}
                    End If
            End Select
            If update Then
                Dim previousIndex As Int16 = .SelectedIndex
                .Items.Clear()
                .Items.AddRange(NewList)
                ' The previous index survives if the new list is long enough and otherwise resets
                ' to 0; for example, index 3 carried into a two-item list becomes 0.
                If previousIndex < .Items.Count Then .SelectedIndex = previousIndex Else .SelectedIndex = 0
            End If
            ' When loading, the stored index overrides the one just chosen. When saving, the
            ' displayed index becomes the setting.
            If getSetting Then
                .SelectedIndex = settings.SyncTarg(index)
            Else
                settings.SyncTarg(index) = .SelectedIndex
            End If
        End With
        SuspendEvents = suspend
    End Sub
    ''' <summary>
    ''' Loads (True) or saves (False) every output-target control. The unit boxes come first because
    ''' the delay updates read the unit from settings. All output types are set before the pair
    ''' lists and before any sync list, because the sync list and the delay enable depend on the
    ''' output type.
    ''' </summary>
    Private Sub stuffOutputTargets(ByVal getSetting As Boolean)
        Dim i As Int16
        updateDDlyTargUnitBox(getSetting)
        updateADlyTargUnitBox(getSetting)
        ' The bound is inclusive, so MAXOUTPUT + 1 outputs are visited.
        For i = 0 To devConst.MAXOUTPUT
            updateOutTypeDsgnBox(i, getSetting)
        Next
        updatePairDsgnBoxesItems(getSetting)

        For i = 0 To devConst.MAXOUTPUT
            updatePairDsgnBox(i, getSetting)
            updateSyncTargDsgnBox(i, getSetting)
            updateFoutTargDsgnBox(i, getSetting)
            updateDDlyTargDsgnBox(i, getSetting)
            updateADlyTargDsgnBox(i, getSetting)
            updateOInvDsgnTargBox(i, getSetting)
            ' The sync box is processed a second time, after the pair, frequency, delay and
            ' inversion fields of the same output.
            updateSyncTargDsgnBox(i, getSetting)
        Next
    End Sub
    ''' <summary>
    ''' Passes True, the same flag the update methods here use to load a control from settings.
    ''' </summary>
    Private Sub stuffSyncParams()
        updateSyncMDDsngBox(True)
        updateDelMDDsngBox(True)
    End Sub
    ''' <summary>
    ''' Enter commits R and recomputes the derived frequencies and bandwidth, then also runs
    ''' checkBWFreq, which the Leave path does not.
    ''' </summary>
    Private Sub RDsgnBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateRDsgnBox()
            updateCalcFreqs()
            updateBWFreq()
            checkBWFreq()
        End If
    End Sub
    Private Sub RDsgnBox_Leave(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles RDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateRDsgnBox()
        updateCalcFreqs()
        updateBWFreq()
    End Sub
    ''' <summary>
    ''' Parses the R text, clamps it to RMIN..RMAX and truncates it to an integer. settings.R is
    ''' written, and the optimal-bandwidth tool strip box refreshed, only when the value actually
    ''' changed; the refresh is skipped while events are suspended.
    ''' </summary>
    Private Sub updateRDsgnBox(Optional ByVal getSetting As Boolean = False)
        Dim R As Integer
        If getSetting Then
            R = settings.R
        Else
            R = toDec(RDsgnBox.Text, False)
            R = Int(limit(R, devConst.RMIN, devConst.RMAX))
            If settings.R <> R Then
                settings.R = R
                If Not SuspendEvents Then updateOptBWToolStripTextBox(False)
            End If
        End If
        ' In both directions the box is rewritten, so stray characters or out-of-range input are
        ' replaced by the value actually kept.
        RDsgnBox.Text = Format(R, "#0")
    End Sub
    ''' <summary>
    ''' Same Enter-versus-Leave split as the R box: only Enter also runs checkBWFreq.
    ''' </summary>
    Private Sub NDsgnBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles NDsgnBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            updateNDsgnBox()
            updateCalcFreqs()
            updateBWFreq()
            checkBWFreq()
        End If
    End Sub
    Private Sub NDsgnBox_Leave(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles NDsgnBox.Leave
        If SuspendEvents Then Exit Sub
        updateNDsgnBox()
        updateCalcFreqs()
        updateBWFreq()
    End Sub
    ''' <summary>
    ''' Same parse-and-clamp as R, using NDMIN..NDMAX, but settings.N is written every time, even
    ''' when unchanged.
    ''' </summary>
    Private Sub updateNDsgnBox(Optional ByVal getSetting As Boolean = False)
        Dim N As Integer
        If getSetting Then
            N = settings.N
        Else
            N = toDec(NDsgnBox.Text, False)
            N = Int(limit(N, devConst.NDMIN, devConst.NDMAX))
            settings.N = N
        End If
        NDsgnBox.Text = Format(N, "###0")
    End Sub
    ''' <summary>
    ''' Same Leave/Enter dispatch as the analog delay handler, followed by a frequency recalculation
    ''' for the changed divider.
    ''' </summary>
    Private Sub MDsgnBox_Handler(sender As Object, e As Object) Handles MDsgnBox00.Leave, MDsgnBox00.KeyDown
        Dim run As Boolean = False
        If SuspendEvents Then Exit Sub
        If e.GetType.Equals(GetType(KeyEventArgs)) Then
            If e.KeyCode = Keys.Enter Then run = True
        ElseIf e.GetType.Equals(GetType(EventArgs)) Then
            run = True
        End If
        If run Then
            Dim senderinfo As TextBox = CType(sender, TextBox)
            Dim senderstr As String = senderinfo.Name
            Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
            updateMDsgnBox(senderint)
            updateCalcFreqs()
        End If
    End Sub
    ''' <summary>
    ''' Handles one output's M divider, shown as Chr(247), the division sign, followed by the value.
    ''' When loading, the shown value is computed by dC.calcMDivVal from the stored MP and MD pair.
    ''' When saving, the number is clamped to MMIN..MMAX and passed to dC.calcBestMDivs. Its return
    ''' value is what is displayed, and the MPdiv and MDdiv values left after that call are stored
    ''' through settings.setMPMD.
    ''' </summary>
    Public Sub updateMDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim MDdiv, MPdiv As Byte
        Dim newMD As Integer
        With MDsgnBoxes(index)
            If getSetting Then
                With settings
                    newMD = dC.calcMDivVal(.MP(index), .MD(index))
                End With
            Else
                Dim tmp As String = .Text
                ' The text usually still carries the prefix from the last display, so that one
                ' character is removed, when present, before parsing.
                If tmp.Length > 0 AndAlso tmp.Chars(0) = Chr(247) Then tmp = Mid(tmp, 2)
                newMD = toDec(tmp, False)
                newMD = limit(newMD, devConst.MMIN, devConst.MMAX)
                newMD = dC.calcBestMDivs(newMD, MPdiv, MDdiv)
                settings.setMPMD(index, MPdiv, MDdiv)
            End If
            .Text = Chr(247) & Format(newMD, "####0")
        End With
    End Sub
    Private Sub updateMDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT Step 1
            updateMDsgnBox(i, getSetting)
        Next
    End Sub
    ''' <summary>
    ''' A mouse click swaps in the long descriptions so the open dropdown is readable. When the
    ''' dropdown closes, the update restores the short list and commits the choice. The DDEL box is
    ''' refreshed too because its enabled state depends on MODE.
    ''' </summary>
    Private Sub MODEDsgnBox_Handler(sender As Object, e As System.EventArgs) Handles MODEDsgnBox00.Click, MODEDsgnBox00.DropDownClosed
        'Code gotten from: "http://www.codeproject.com/Questions/307816/passing-sender-inside-an-event-handler-vb"
        If SuspendEvents Then Exit Sub
        Dim senderinfo As ComboBox = CType(sender, ComboBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        If e.GetType.Equals(GetType(MouseEventArgs)) Then
            With MODEDsgnBoxes(senderint)
                .Items.Clear()
                .Items.AddRange(dC.MODEListLng)
            End With
        Else
            updateMODEDsgnBox(senderint)
            updateDDELDsgnBox(senderint)
            updateCalcFreqs()
        End If
    End Sub
    ''' <summary>
    ''' A SelectedIndex below 0 means nothing is selected, so the stored MODE is kept instead of
    ''' being overwritten with -1. The list is always refilled with the short names, which also
    ''' undoes the long list shown on click.
    ''' </summary>
    Private Sub updateMODEDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim newMODE As Int16
        With settings
            If getSetting Then
                newMODE = .MODE(index)
            Else
                newMODE = MODEDsgnBoxes(index).SelectedIndex
                If newMODE < 0 Then
                    newMODE = .MODE(index)
                Else
                    .MODE(index) = newMODE
                End If
            End If
        End With
        With MODEDsgnBoxes(index)
            .Items.Clear()
            .Items.AddRange(dC.MODEListShrt)
            Dim suspend As Boolean = SuspendEvents
            SuspendEvents = True
            ' Setting the index on the freshly filled list would otherwise raise selection events
            ' back into the handler.
            .SelectedIndex = newMODE
            SuspendEvents = suspend
        End With
    End Sub
    Private Sub updateMODEDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT
            updateMODEDsgnBox(i, getSetting)
        Next
    End Sub
    Private Sub OINVDsgnBox_Click(sender As Object, e As EventArgs) Handles OINVDsgnBox00.Click
        If SuspendEvents Then Exit Sub
        Dim senderinfo As CheckBox = CType(sender, CheckBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        updateOINVDsgnBox(senderint)
    End Sub
    ''' <summary>
    ''' VB converts True to -1, so negating gives 1 when checked and 0 when unchecked. Loading
    ''' reverses this: a stored 1 becomes -1, which converts to True.
    ''' </summary>
    Private Sub updateOINVDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        With OINVDsgnBoxes(index)
            If getSetting Then
                .Checked = -settings.OINV(index)
            Else
                settings.OINV(index) = -.Checked
            End If
        End With
    End Sub
    Private Sub updateOINVDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT
            updateOINVDsgnBox(i, getSetting)
        Next
    End Sub
    Private Sub SRQENDsgnBox_Click(sender As Object, e As EventArgs) Handles SRQENDsgnBox00.Click
        If SuspendEvents Then Exit Sub
        Dim senderinfo As CheckBox = CType(sender, CheckBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        updateSRQENDsgnBox(senderint)
        ' SRQEN is one of the two conditions for the DDEL enabled state, so that box is
        ' re-evaluated too.
        updateDDELDsgnBox(senderint)
        updateCalcFreqs()
    End Sub
    Private Sub updateSRQENDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        With SRQENDsgnBoxes(index)
            If getSetting Then
                .Checked = -settings.SRQEN(index)
            Else
                settings.SRQEN(index) = -.Checked
            End If
        End With
    End Sub
    Private Sub updateSRQENDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT
            updateSRQENDsgnBox(i, getSetting)
        Next
    End Sub
    ''' <summary>
    ''' Same long-list-on-click, short-list-on-close scheme as the MODE boxes, applied to PD.
    ''' </summary>
    Private Sub PDDsgnBox_Handler(sender As Object, e As System.EventArgs) Handles PDDsgnBox00.Click, PDDsgnBox00.DropDownClosed
        'Code gotten from: "http://www.codeproject.com/Questions/307816/passing-sender-inside-an-event-handler-vb"
        If SuspendEvents Then Exit Sub
        Dim senderinfo As ComboBox = CType(sender, ComboBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        If e.GetType.Equals(GetType(MouseEventArgs)) Then
            With PDDsgnBoxes(senderint)
                .Items.Clear()
                .Items.AddRange(dC.PDListLng)
            End With
        Else
            updatePDDsgnBox(senderint)
            updateCalcFreqs()
        End If
    End Sub
    ''' <summary>
    ''' As with MODE, an empty selection keeps the stored PD, and the short list is rebuilt and
    ''' reselected with events suspended.
    ''' </summary>
    Private Sub updatePDDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim newPD As Int16
        With settings
            If getSetting Then
                newPD = .PD(index)
            Else
                newPD = PDDsgnBoxes(index).SelectedIndex
                If newPD < 0 Then
                    newPD = .PD(index)
                Else
                    .PD(index) = newPD
                End If
            End If
        End With
        With PDDsgnBoxes(index)
            .Items.Clear()
            .Items.AddRange(dC.PDListShrt)
            Dim suspend As Boolean = SuspendEvents
            SuspendEvents = True
            .SelectedIndex = newPD
            SuspendEvents = suspend
        End With
    End Sub
    Private Sub updatePDDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT
            updatePDDsgnBox(i, getSetting)
        Next
    End Sub
    Private Sub DDELDsgnBox_Handler(sender As Object, e As Object) Handles DDELDsgnBox00.Leave, DDELDsgnBox00.KeyDown
        Dim run As Boolean = False
        If SuspendEvents Then Exit Sub
        If e.GetType.Equals(GetType(KeyEventArgs)) Then
            If e.KeyCode = Keys.Enter Then run = True
        ElseIf e.GetType.Equals(GetType(EventArgs)) Then
            run = True
        End If
        If run Then
            Dim senderinfo As TextBox = CType(sender, TextBox)
            Dim senderstr As String = senderinfo.Name
            Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
            updateDDELDsgnBox(senderint)
            updateCalcFreqs()
        End If
    End Sub
    ''' <summary>
    ''' The delay box is enabled only when MODE is not 2 and SRQEN is 1. Even so, the value is
    ''' parsed, clamped to DDELMIN..DDELMAX, truncated and stored whether or not the box is enabled.
    ''' </summary>
    Private Sub updateDDELDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim enabled As Boolean = (settings.MODE(index) <> 2) And settings.SRQEN(index) = 1
        Dim newDDEL As Double
        If getSetting Then
            newDDEL = settings.DDEL(index)
        Else
            newDDEL = toDec(DDELDsgnBoxes(index).Text, False)
            newDDEL = Int(limit(newDDEL, devConst.DDELMIN, devConst.DDELMAX))
            settings.DDEL(index) = newDDEL
        End If
        With DDELDsgnBoxes(index)
            ' Enabled is written only when it differs from the current state.
            If Not enabled And .Enabled Then
                .Enabled = False
            ElseIf enabled And Not .Enabled Then
                .Enabled = True
            End If
            .Text = Format(newDDEL, "###0")
        End With
    End Sub
    Private Sub updateDDELDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT
            updateDDELDsgnBox(i, getSetting)
        Next
    End Sub
    ''' <summary>
    ''' On a click, the long list from dC.createADELlist is loaded and the earlier selection is put
    ''' back. Closing the dropdown or changing the selection commits the choice and recalculates
    ''' frequencies.
    ''' </summary>
    Private Sub ADELDsgnBox_Handler(sender As Object, e As EventArgs) Handles ADELDsgnBox00.Click, ADELDsgnBox00.DropDownClosed, ADELDsgnBox00.SelectedIndexChanged
        'Code gotten from: "http://www.codeproject.com/Questions/307816/passing-sender-inside-an-event-handler-vb"
        If SuspendEvents Then Exit Sub
        Dim senderinfo As ComboBox = CType(sender, ComboBox)
        Dim senderstr As String = senderinfo.Name
        Dim senderint As Int16 = Val(Strings.Right(senderstr, 2))
        If e.GetType.Equals(GetType(MouseEventArgs)) Then
            With ADELDsgnBoxes(senderint)
                Dim previous As Int16 = .SelectedIndex  'record what is selected before refreshing the items list
                .Items.Clear()
                .Items.AddRange(dC.createADELlist)
                ' Events are suspended for the reselect, and afterwards the flag is set to False
                ' rather than restored to its earlier value.
                SuspendEvents = True
                .SelectedIndex = previous
                SuspendEvents = False
            End With
        Else
            updateADELDsgnBox(senderint)
            updateCalcFreqs()
        End If
    End Sub
    ''' <summary>
    ''' Like the MODE and PD updates: an empty selection keeps the stored ADEL, and the list built
    ''' by dC.createADELlist(True) is refilled and reselected with events suspended.
    ''' </summary>
    Private Sub updateADELDsgnBox(ByVal index As Int16, Optional ByVal getSetting As Boolean = False)
        Dim newADEL As Int16
        With settings
            If getSetting Then
                newADEL = .ADEL(index)
            Else
                newADEL = ADELDsgnBoxes(index).SelectedIndex
                If newADEL < 0 Then
                    newADEL = .ADEL(index)
                Else
                    .ADEL(index) = newADEL
                End If
            End If
        End With
        With ADELDsgnBoxes(index)
            .Items.Clear()
            .Items.AddRange(dC.createADELlist(True))
            Dim suspend As Boolean = SuspendEvents
            SuspendEvents = True
            .SelectedIndex = newADEL
            SuspendEvents = suspend
        End With
    End Sub
    Private Sub updateADELDsgnBoxes(Optional ByVal getSetting As Boolean = False)
        Dim i As Int16
        For i = 0 To devConst.MAXOUTPUT
            updateADELDsgnBox(i, getSetting)
        Next
    End Sub
    ''' <summary>
    ''' An RAO change also recalculates frequencies. The other single selection boxes below only
    ''' store their index.
    ''' </summary>
    Private Sub RAODsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RAODsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateRAODsgnBox()
        updateCalcFreqs()
    End Sub
    ''' <summary>
    ''' Loading assigns the stored index directly to SelectedIndex, which raises
    ''' SelectedIndexChanged. The handler returns at once only when the caller has set
    ''' SuspendEvents.
    ''' </summary>
    Private Sub updateRAODsgnBox(Optional ByVal getSetting As Boolean = False)
        With RAODsgnBox
            If getSetting Then
                .SelectedIndex = settings.RAO
            Else
                settings.RAO = .SelectedIndex
            End If
        End With
    End Sub
    ''' <summary>
    ''' FILTR, FILTV, SRQMD, PARSYNC, SYSCT and LKWIN each map a combo box index one-to-one onto a
    ''' settings field, with no clamping and no recalculation.
    ''' </summary>
    Private Sub FILTRDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FILTRDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateFILTRDsgnBox()
    End Sub
    Private Sub updateFILTRDsgnBox(Optional ByVal getSetting As Boolean = False)
        With FILTRDsgnBox
            If getSetting Then
                .SelectedIndex = settings.FILTR
            Else
                settings.FILTR = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub FILTVDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles FILTVDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateFILTVDsgnBox()
    End Sub
    Private Sub updateFILTVDsgnBox(Optional ByVal getSetting As Boolean = False)
        With FILTVDsgnBox
            If getSetting Then
                .SelectedIndex = settings.FILTV
            Else
                settings.FILTV = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub SRQMDDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SRQMDDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateSRQMDDsgnBox()
    End Sub
    Private Sub updateSRQMDDsgnBox(Optional ByVal getSetting As Boolean = False)
        With SRQMDDsgnBox
            If getSetting Then
                .SelectedIndex = settings.SRQMD
            Else
                settings.SRQMD = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub PARSYNCDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles PARSYNCDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updatePARSYNCDsgnBox()
    End Sub
    Private Sub updatePARSYNCDsgnBox(Optional ByVal getSetting As Boolean = False)
        With PARSYNCDsgnBox
            If getSetting Then
                .SelectedIndex = settings.PARSYNC
            Else
                settings.PARSYNC = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub SYSCTDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SYSCTDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateSYSCTDsgnBox()
    End Sub
    Private Sub updateSYSCTDsgnBox(Optional ByVal getSetting As Boolean = False)
        With SYSCTDsgnBox
            If getSetting Then
                .SelectedIndex = settings.SYSCT
            Else
                settings.SYSCT = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub LKWINDsgnBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LKWINDsgnBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateLKWINDsngBox()
    End Sub
    Private Sub updateLKWINDsngBox(Optional ByVal getSetting As Boolean = False)
        With LKWINDsgnBox
            If getSetting Then
                .SelectedIndex = settings.LKWIN
            Else
                settings.LKWIN = .SelectedIndex
            End If
        End With
    End Sub
    Private Sub RDsgnLockBox_Click(sender As Object, e As EventArgs) Handles RDsgnLockBox.Click
        If SuspendEvents Then Exit Sub
        updateRDsgnLockBox()
    End Sub
    ''' <summary>
    ''' The lock boxes copy Checked to and from the Boolean R_Lock, N_Lock, FILTR_Lock and
    ''' FILTV_Lock settings, with no other effect in this file.
    ''' </summary>
    Private Sub updateRDsgnLockBox(Optional ByVal getSetting As Boolean = False)
        With RDsgnLockBox
            If getSetting Then
                .Checked = settings.R_Lock
            Else
                settings.R_Lock = .Checked
            End If
        End With
    End Sub
    Private Sub NDsgnLockBox_Click(sender As Object, e As EventArgs) Handles NDsgnLockBox.Click
        If SuspendEvents Then Exit Sub
        updateNDsgnLockBox()
    End Sub
    Private Sub updateNDsgnLockBox(Optional ByVal getSetting As Boolean = False)
        With NDsgnLockBox
            If getSetting Then
                .Checked = settings.N_Lock
            Else
                settings.N_Lock = .Checked
            End If
        End With
    End Sub
    Private Sub FILTRDsgnLockBox_Click(sender As Object, e As EventArgs) Handles FILTRDsgnLockBox.Click
        If SuspendEvents Then Exit Sub
        updateFILTRDsgnLockBox()
    End Sub
    Private Sub updateFILTRDsgnLockBox(Optional ByVal getSetting As Boolean = False)
        With FILTRDsgnLockBox
            If getSetting Then
                .Checked = settings.FILTR_Lock
            Else
                settings.FILTR_Lock = .Checked
            End If
        End With
    End Sub
    Private Sub FILTvDsgnLockBox_Click(sender As Object, e As EventArgs) Handles FILTVDsgnLockBox.Click
        If SuspendEvents Then Exit Sub
        updateFILTVDsgnLockBox()
    End Sub
    Private Sub updateFILTVDsgnLockBox(Optional ByVal getSetting As Boolean = False)
        With FILTVDsgnLockBox
            If getSetting Then
                .Checked = settings.FILTV_Lock
            Else
                settings.FILTV_Lock = .Checked
            End If
        End With
    End Sub
#End Region
End Class
