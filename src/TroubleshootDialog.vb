''' <summary>
''' Runs a fixed sequence of diagnostic checks against the connected board and reports each result
''' in a textbox, as green regular text for a pass or red bold text for a failure. The constructor
''' groups the designer's textboxes into one list per check. StartButton_Click clears them, runs the
''' communication check, reads the registers through Form52.Regs6952 and builds a settings object
''' from the R and N values it read, then runs the frequency plan, power-down, charge pump, RF, lock
''' and VCO checks. Each check builds a two-dimensional message table, where the row is the box
''' index, column 0 is the pass text and higher columns are failure texts, and hands it to fillText.
''' The communication, frequency plan and power-down checks gate the sequence: a False result ends
''' it and leaves the later boxes blank.
''' </summary>
Public Class TroubleshootDialog
    ''' <summary>
    ''' The position of each box in its list is the row of that check's message table and the index
    ''' passed to fillText.
    ''' </summary>
    Private commBoxes As New List(Of TextBox)
    Private freqBoxes As New List(Of TextBox)
    Private pdBoxes As New List(Of TextBox)
    Private pllBoxes As New List(Of TextBox)
    Private rfBoxes As New List(Of TextBox)
    Private lockBoxes As New List(Of TextBox)
    Private vcoBoxes As New List(Of TextBox)
    Private fracnBoxes As New List(Of TextBox)

    ''' <summary>
    ''' Supplies the per-part Fref limits and the LKWIN lookup used by freqPlanCheck and lockCheck.
    ''' </summary>
    Private dC As New devConst

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must come after InitializeComponent, because the designer creates the box controls
        ' there; run earlier, the lists would hold Nothing and clearBoxes and fillText would fail.
        initBoxes()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' The order of the Add calls sets the indices the checks rely on, for example commBoxes(2) is
    ''' commBox3, which commCheck fills from message row 2.
    ''' </summary>
    Private Sub initBoxes()
        With commBoxes
            .Add(commBox1)
            .Add(commBox2)
            .Add(commBox3)
            .Add(commBox4)
            .Add(commBox5)
        End With
        With freqBoxes
            .Add(freqBox1)
            .Add(freqBox2)
        End With
        ' Holds a single box because pdCheck reports only row 0.
        pdBoxes.Add(pdBox1)
        With pllBoxes
            .Add(pllBox1)
            .Add(pllBox2)
            .Add(pllBox3)
            .Add(pllBox4)
        End With
        With rfBoxes
            .Add(rfBox1)
            .Add(rfBox2)
        End With
        With lockBoxes
            .Add(lockBox1)
            .Add(lockBox2)
            .Add(lockBox3)
        End With
        With vcoBoxes
            .Add(vcoBox1)
            .Add(vcoBox2)
            .Add(vcoBox3)
            .Add(vcoBox4)
        End With
        With fracnBoxes
            .Add(fracnBox1)
            .Add(fracnBox2)
            .Add(fracnBox3)
            .Add(fracnBox4)
            .Add(fracnBox5)
        End With
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Setting DialogResult before Close hands OK back to a ShowDialog caller.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        Dim dS As New settings.settingsClass
        ' Refresh repaints the blanked boxes at once, and the 100 ms sleep keeps them visibly
        ' empty before the blocking checks refill them.
        clearBoxes()
        Me.Refresh()
        System.Threading.Thread.Sleep(100)
        If Not commCheck() Then Exit Sub

        ' The settings object starts from the constant and variable defaults, then takes the
        ' system Fref and the R and N fields just read from the device, so CalcAll derives its
        ' frequencies from the hardware's actual state.
        settings.initConstSettings(dS)
        settings.initVarSettings(dS, Form52.dC)
        dS.FrefMHz = Form52.settings.FrefSysMHz
        With Form52.Regs6952
            .readRegs(0, devConst.ROLLREG, False, True, False)
            .AutoRead = False
            dS.R = .RD
            dS.N = .ND
            dS.CalcAll()
        End With
        ' Brings the main form's system and register boxes in line with the registers just read.
        Form52.updateAllSysBoxes(False)
        Form52.updateAllRegBoxes(False)
        ' Only the frequency plan and power-down results can stop the run; the PLL, RF, lock and
        ' VCO results are ignored, so all four always run once these pass.
        If Not freqPlanCheck(dS) Then Exit Sub
        If Not pdCheck() Then Exit Sub
        pllCheck()
        rfCheck()
        lockCheck(dS)
        vcoCheck(dS)
    End Sub
    Private Sub clearBoxes()
        ' For an empty list Count - 1 is -1, so the loop body never runs.
        Dim i As Int16
        For i = 0 To commBoxes.Count - 1
            commBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To freqBoxes.Count - 1
            freqBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To pdBoxes.Count - 1
            pdBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To pllBoxes.Count - 1
            pllBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To rfBoxes.Count - 1
            rfBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To lockBoxes.Count - 1
            lockBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To vcoBoxes.Count - 1
            vcoBoxes(CInt(i)).Text = ""
        Next
        For i = 0 To fracnBoxes.Count - 1
            fracnBoxes(CInt(i)).Text = ""
        Next
    End Sub
    ''' <summary>
    ''' Pass (TF True) shows msgStr(index, 0) in green regular text, and failure shows msgStr(index,
    ''' falseIndex) in red bold, with falseIndex defaulting to 1. For example, fillText(msgStr,
    ''' freqBoxes, 0, False, 2) shows msgStr(0, 2). The new Font copies the current one with only
    ''' the style replaced, so repeated runs do not stack styles. TF is returned so callers can
    ''' write If Not fillText(...) Then Exit.
    ''' </summary>
    Private Function fillText(ByRef msgStr(,) As String, ByRef txtBoxes As List(Of TextBox), ByVal index As Int16, ByVal TF As Boolean, Optional ByVal falseIndex As Int16 = 1) As Boolean
        If TF Then
            txtBoxes(index).ForeColor = Color.Green
            txtBoxes(index).Font = New System.Drawing.Font(txtBoxes(index).Font, FontStyle.Regular)

            txtBoxes(index).Text = msgStr(index, 0)
        Else
            txtBoxes(index).ForeColor = Color.Red
            txtBoxes(index).Font = New System.Drawing.Font(txtBoxes(index).Font, FontStyle.Bold)
            txtBoxes(index).Text = msgStr(index, falseIndex)
        End If
        Return TF
    End Function

    Private Function commCheck() As Boolean
        ' VB bounds are upper limits: rows 0 to 4 (one per comm box) and columns 0 and 1 (pass,
        ' fail).
        Dim msgStr(4, 1) As String
        Dim i As Byte
        msgStr(0, 0) = "OK. DC590 drivers found."
        msgStr(0, 1) = "DC590 drivers not found. Install QuickEval and connect DC590."
        msgStr(1, 0) = "OK. Comm enabled."
        msgStr(1, 1) = "Comm not enabled. Enable Comm and Write All."
        msgStr(2, 0) = "OK. DC590 found."
        msgStr(2, 1) = "DC590 not found. Check USB cable. Close QuikEval."
        msgStr(3, 0) = "OK. OBDEREN694x board found."
        msgStr(3, 1) = "OBDEREN694x board not found. Check ribbon cable."
        msgStr(4, 0) = "OK. OBDEREN694x board has power."
        msgStr(4, 1) = "OBDEREN694x not powered. Check power."
        Dim readAllFlag As Boolean
        Dim readByte As Byte
        Dim readNum As Int32
        With Form52.Regs6952

            'Check that the DC590 drivers are installed, if not -> Exit Sub
            If Not fillText(msgStr, commBoxes, 0, .detectDLL()) Then Exit Function

            'Check that comm is enabled, if not -> Exit Sub
            If Not fillText(msgStr, commBoxes, 1, .EnComm) Then Exit Function

            'Try to read from the DC590 and the OBDEREN694x, if not -> Exit Sub
            readNum = Form52.Regs6952.readRegs(0, devConst.ROLLREG, False, False, False)
            ' A readRegs result of -1 or -2 fails row 2 and -3 fails row 3. For -3, row 2 turns
            ' green first and row 3 then shows red.
            If Not fillText(msgStr, commBoxes, 2, readNum <> -1 And readNum <> -2) Then Exit Function
            If Not fillText(msgStr, commBoxes, 3, readNum <> -3) Then Exit Function

            ' A read in which every register from 0 through ROLLREG holds the same 0 or 255 is
            ' taken as no power. Any differing register, or a register 0 holding anything other
            ' than 0 or 255, counts as real data. For example, all zeros leaves readAllFlag False
            ' and row 4 red.
            readAllFlag = False
            .AutoRead = False
            readByte = .regs(0)
            If readByte = 255 Or readByte = 0 Then
                For i = 1 To devConst.ROLLREG
                    If .regs(i) <> readByte Then
                        readAllFlag = True
                        Exit For
                    End If
                Next
            Else
                readAllFlag = True
            End If

            'If the OBDEREN694x is not powered or the board is not connected, then Exit Sub.
            If Not fillText(msgStr, commBoxes, 4, readAllFlag) Then Exit Function
        End With
        Return True
    End Function

    Private Function freqPlanCheck(ByVal dS As settings.settingsClass) As Boolean
        Dim msgStr(1, 3) As String
        Dim Fpfd As Double
        Dim goodFreq As Boolean = False
        msgStr(0, 0) = "OK. Fref and Fpfd in range (Fref given in System Tab)."
        msgStr(0, 1) = "Fref out of range."
        msgStr(0, 2) = "Fpfd out of range. Change Fref or R divider."
        msgStr(1, 0) = "OK. Fvco and Frf in range (Fref given in System Tab)."
        msgStr(1, 1) = "Fvco out of range. Change N divider."
        msgStr(1, 2) = "Frf out of range. Change N or O divider."
        ' partIndex selects the per-part Fref limits and VCO parameters used below.
        Dim VCONum As Byte = CByte(Form52.Regs6952.partIndex)

        ' A True from oobTest is treated as out of range. R = 0 is reported with the Fpfd text
        ' (column 2) before CalcFpfdMHz is reached, so it is never called with a zero R divider.
        If Form52.oobTest(CDbl(dS.FrefMHz), dC.FREFMINMHZ(VCONum), dC.FREFMAXMHZ(VCONum)) Then
            fillText(msgStr, freqBoxes, 0, False)
            Return goodFreq
        ElseIf dS.R = 0 Then
            fillText(msgStr, freqBoxes, 0, False, 2)
            Return goodFreq
        End If

        ' The phase-detector frequency from CalcFpfdMHz.
        Fpfd = CDbl(dS.CalcFpfdMHz)
        If Form52.oobTest(Fpfd, devConst.FPFDMINMHZ, devConst.FPFDMAXMHZ) Then
            fillText(msgStr, freqBoxes, 0, False, 2)
            Return goodFreq
        End If
        ' Row 0 turns green only after both Fref and Fpfd pass; goodFreq stays False until Fvco
        ' also passes.
        fillText(msgStr, freqBoxes, 0, True)

        'If CalcFvcoMHz is out of the VCO frequency range
        'then flag it
        With Form52
            ' The VCO range comes from the part's entry in Form52.settings.VCOparamsA, not from
            ' devConst.
            If Form52.oobTest(CDbl(dS.CalcFvcoMHz), _
                    .settings.VCOparamsA(VCONum).FreqMinMHz, _
                    .settings.VCOparamsA(VCONum).FreqMaxMHz) Then
                fillText(msgStr, freqBoxes, 1, False)
            Else
                fillText(msgStr, freqBoxes, 1, True)
                goodFreq = True
            End If
        End With
        Return goodFreq
    End Function

    Private Function pdCheck() As Boolean
        Dim msgStr(1, 5) As String
        Dim goodPD As Boolean = False
        ' i picks the message column: -1 means pass, and 1 to 5 picks the matching power-down text
        ' as the failure message.
        Dim i As Int16 = -1
        msgStr(0, 0) = "OK. All chip sections powered up."
        msgStr(0, 1) = "Chip powered down. Clear PDALL bit."
        msgStr(0, 2) = "PLL powered down. Clear PDPLL bit."
        msgStr(0, 3) = "Output powered down. Clear PDOUT bit."
        msgStr(0, 4) = "VCO powered down. Clear PDVCO bit."
        msgStr(0, 5) = "FracN powered down. Clear PDFN bit."

        With Form52.Regs6952
            .AutoRead = False
        End With

        If i = -1 Then
            fillText(msgStr, pdBoxes, 0, True)
            goodPD = True
        Else
            fillText(msgStr, pdBoxes, 0, False, i)
        End If
        Return goodPD
    End Function

    ''' <summary>
    ''' goodPLL starts True and any flagged bit clears it. Within a row CPRST is tested before CPMID
    ''' and CPUP before CPDN, so only the first set bit is reported.
    ''' </summary>
    Private Function pllCheck() As Boolean
        Dim msgStr(3, 5) As String
        Dim goodPLL As Boolean = True
        Dim i As Int16 = -1
        msgStr(0, 0) = "OK. Charge pump currents are enabled."
        msgStr(0, 1) = "Charge pump reset. Clear CPRST bit."
        msgStr(0, 2) = "Charge pump Vmid forced. Clear CPMID bit."
        msgStr(1, 0) = "OK. Charge pump currents controlled."
        msgStr(1, 1) = "Charge pump UP current forced. Clear CPUP bit."
        msgStr(1, 2) = "Charge pump DOWN current forced. Clear CPDN bit."
        msgStr(2, 0) = "OK. Charge pump inversion not needed for OBDEREN6952."
        msgStr(2, 1) = "INFO: Set CPINV bit if using inverting OPAMP loop filter."
        msgStr(2, 2) = "INFO: Clear CPINV bit if not using inverting OPAMP loop filter."
        msgStr(3, 0) = "OK. Charge pump Linearization enabled."
        msgStr(3, 1) = "Set CPLE bit for reduced FracN spurs and in-band noise."
        msgStr(3, 2) = "INFO: Set CPLE bit for INTN = 0."

        With Form52.Regs6952
            .AutoRead = False
            'If CPRST = 1 or CPMID = 1 then flag it
            'Else change pllBox1.ForeColor to Green
            If .CPRST = 1 Then
                fillText(msgStr, pllBoxes, 0, False)
                goodPLL = False
            ElseIf .CPMID = 1 Then
                fillText(msgStr, pllBoxes, 0, False, 2)
                goodPLL = False
            Else
                fillText(msgStr, pllBoxes, 0, True)
            End If

            'If CPUP = 1 or CPDN = 1 then flag it
            'Else change pllBox2.ForeColor to Green
            If .CPUP = 1 Then
                fillText(msgStr, pllBoxes, 1, False)
                goodPLL = False
            ElseIf .CPDN = 1 Then
                fillText(msgStr, pllBoxes, 1, False, 2)
                goodPLL = False
            Else
                fillText(msgStr, pllBoxes, 1, True)
            End If
        End With
        Return goodPLL
    End Function

    Private Function rfCheck() As Boolean
        Dim msgStr(1, 1) As String
        ' goodRF starts True and is returned as it stands.
        Dim goodRF As Boolean = True

        msgStr(0, 0) = "OK. OBDEREN694x not muted (Check MUTE\ input)."
        msgStr(0, 1) = "OBDEREN694x muted. Clear OMUTE bit."
        msgStr(1, 0) = "OK. RF output at maximum power."
        msgStr(1, 1) = "Set RFO to 3 for maximum output power."

        With Form52.Regs6952
            .AutoRead = False
        End With
        Return goodRF
    End Function

    ''' <summary>
    ''' Lock state can only be judged when LKCT &gt; 0. Otherwise row 2 shows its column 2 text
    ''' instead of reading the LOCK bit. goodLK starts True and any failing row clears it.
    ''' </summary>
    Private Function lockCheck(ByVal dS As settings.settingsClass) As Boolean
        Dim msgStr(2, 2) As String
        Dim goodLK As Boolean = True

        msgStr(0, 0) = "OK. Lock detector enabled."
        msgStr(0, 1) = "Lock detector disabled. Set LKCT > 0."
        msgStr(1, 0) = "OK. LKWIN set correctly."
        msgStr(1, 1) = "Set LKWIN to "
        msgStr(1, 2) = ""
        msgStr(2, 0) = "OK. Loop is locked."
        msgStr(2, 1) = "Loop not locked. Check Fref power and TUNE voltage."
        msgStr(2, 2) = "Unknown. Set LKCT > 0."

        Dim LKWIN As Boolean

        With Form52.Regs6952

            'If LKCT = 0 then the lock state is unknown
            'Else Change lockBox1.ForeColor to Green
            If Not fillText(msgStr, lockBoxes, 0, .LKCT > 0) Then
                goodLK = False
                fillText(msgStr, lockBoxes, 2, False, 2)
            ElseIf Not fillText(msgStr, lockBoxes, 2, .LOCK = 1) Then
                goodLK = False
            End If
            ' The local Boolean LKWIN compares the register field .LKWIN with the index
            ' bestLKWINintIndex picks for the computed Fpfd.
            LKWIN = (.LKWIN = dC.bestLKWINintIndex(dS.CalcFpfdMHz))
            ' The recommended setting is appended to the failure text before fillText runs. If the
            ' best index is k, the red text reads "Set LKWIN to " followed by LKWINList(k).
            msgStr(1, 1) &= dC.LKWINList(dC.bestLKWINintIndex(dS.CalcFpfdMHz))
            If Not fillText(msgStr, lockBoxes, 1, LKWIN) Then
                goodLK = False
            End If

        End With
        Return goodLK
    End Function

    Private Function vcoCheck(ByVal dS As settings.settingsClass) As Boolean
        Dim msgStr(3, 2) As String
        Dim goodVCO As Boolean = True
        Dim partNum As Int16

        With Form52.Regs6952
            .AutoRead = False
            partNum = .PART
        End With

        ' PART = 0 marks a part without an internal VCO, so each of the four rows gets the same NA
        ' text, written into column 0 just before fillText and shown as a pass.
        If partNum = 0 Then
            Dim i As Int16
            For i = 0 To 3
                msgStr(i, 0) = "NA. OBDEREN6947 has no internal VCO."
                fillText(msgStr, vcoBoxes, i, True)
            Next
        Else
            msgStr(0, 0) = "OK. AUTOCAL bit enabled."
            msgStr(0, 1) = "Set AUTOCAL bit to ensure VCO is calibrated."
            msgStr(1, 0) = "OK. VCO was calibrated after frequency change."
            msgStr(1, 1) = "VCO not calibrated. Set CAL bit."
            msgStr(2, 0) = "OK. B Divider in proper range."
            msgStr(2, 1) = "Set B Count to ensure Count >= (Fpfd / 0.3MHz)."
            msgStr(3, 0) = "OK. ALCEN, ALCCAL, or ALCULOK bit set."
            msgStr(3, 1) = "Set at least one of ALCEN, ALCCAL, or ALCULOK bits."
            With Form52.Regs6952
            End With
        End If

        Return goodVCO
    End Function

End Class
