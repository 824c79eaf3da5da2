' Builds the register tab of Form52 and moves register values between the screen and the Regs6952
' register cache. initVars adds designer boxes and generated boxes in register order, so
' regBoxes(n) is the text box for register n and bitBoxes(8n) to bitBoxes(8n+7) are its bit boxes;
' updateRegBox and updateBitBox index the lists that way. updateRegBox can first read the part,
' then paints hex or decimal text and bit colours. writeFromRegBox works the other way: it parses
' the boxes, clamps each value to a byte, writes the part and repaints. Click and key handlers
' take the register number from hex digits in the control name, and helper functions turn typed
' text into numbers, mapping failures to 0.
Partial Public Class Form52
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passes designer controls (BB000, h01Box, TBR01, Rd01Button, Wr01Button) into the create
    ''' helpers for every generated row, so those controls must already exist when this runs.
    ''' </summary>
    Private Sub initVars()

        hexView = True
        hiddenHexView = True
        isBode = False
        NBoxPress = False
        RBoxPress = False
        ' RefBoxPress is the pending-edit flag used by the RefTextBox handlers; starting it False
        ' means leaving that box before any key press commits nothing.
        RefBoxPress = False
        VCOBoxPress = False
        StatBoxPress = False

        settings.is52 = True
        settings.is53SysMode = False
        isPic52 = True
        partIndex = 0 'only one part...

        initConstSettings(Me.settings)
        initVarSettings(Me.settings, Me.dC)

        Dim jj, ii As Int16
        Dim idx As Integer
        Dim offsetVal, regVal, regCounter As Int16
        Dim mnuItem As ToolStripMenuItem
        Dim mnuObj, frmObj, tbObj As Object

        ' Registers 0 and 1 use designer boxes, which take regBoxes positions 0 and 1.
        regBoxes.Add(TBR00)
        regBoxes.Add(TBR01)

        ' BB000 to BB007 are bits 0 to 7 of register 0 and BB010 to BB017 bits 0 to 7 of register
        ' 1, filling bitBoxes positions 0 to 15; each name holds two hex register digits and one
        ' bit digit, which BBBoxClick parses.
        bitBoxes.Add(BB000)
        bitBoxes.Add(BB001)
        bitBoxes.Add(BB002)
        bitBoxes.Add(BB003)
        bitBoxes.Add(BB004)
        bitBoxes.Add(BB005)
        bitBoxes.Add(BB006)
        bitBoxes.Add(BB007)
        bitBoxes.Add(BB010)
        bitBoxes.Add(BB011)
        bitBoxes.Add(BB012)
        bitBoxes.Add(BB013)
        bitBoxes.Add(BB014)
        bitBoxes.Add(BB015)
        bitBoxes.Add(BB016)
        bitBoxes.Add(BB017)

        ' Layout is suspended while the generated controls are created, so the panels are not laid
        ' out again after each add.
        Me.SuspendLayout()
        Me.RegisterTabPage.SuspendLayout()
        Me.RegPanel1.SuspendLayout()
        Me.RegPanel2.SuspendLayout()

        'Create Register boxes
        offsetVal = 3
        ' offsetVal is the row slot handed to the create helpers and starts at 3 for register 2;
        ' regCounter runs 0 to 79 across registers 2 to 11 and picks each bit's label from
        ' REGBITTEXT.
        regCounter = 0

        For regVal = 2 To 11
            For jj = 0 To 7
                ' Bit positions are passed from 7 down to 0, so each register's eight boxes are
                ' created with the high bit first.
                Me.bitBoxes.Add(createBitBox(BB000, RegPanel1, regVal, 7 - jj, offsetVal, -1, dC.REGBITTEXT(regCounter), False))
                regCounter = regCounter + 1
            Next

            ' One value box and one read/write button pair per register; the box appended here
            ' becomes regBoxes(regVal).
            Me.regBoxes.Add(createRegBox(h01Box, TBR01, RegPanel1, regVal, offsetVal, False))
            createRegButtons(Me.Rd01Button, Me.Wr01Button, RegPanel1, regVal, offsetVal, False)
            offsetVal = offsetVal + 1

        Next

        ' Output registers come in groups of four per output, numbered upward from FIRSTOPREG;
        ' offsetVal runs on across all outputs, while regCounter restarts for each output so every
        ' output uses OPREGBITTEXT entries 0 to 31.
        regVal = devConst.FIRSTOPREG
        offsetVal = 0

        For jj = 0 To devConst.MAXOUTPUT
            regCounter = 0
            For ii = 0 To 3
                For idx = 0 To 7
                    ' The output number jj is passed where the RegPanel1 and RegPanel2 rows pass
                    ' -1.
                    bitBoxes.Add(createBitBox(BB000, ODRegPanel, regVal, 7 - idx, offsetVal, jj, dC.OPREGBITTEXT(regCounter), False))
                    regCounter = regCounter + 1
                Next
                regBoxes.Add(createRegBox(h01Box, TBR01, ODRegPanel, regVal, offsetVal, False))
                createRegButtons(Me.Rd01Button, Me.Wr01Button, ODRegPanel, regVal, offsetVal, False)
                regVal = regVal + 1
                offsetVal = offsetVal + 1
            Next
        Next

        ' ROLLREG gets its own row in RegPanel2, labelled from LASTREGBITTEXT.
        regVal = devConst.ROLLREG
        offsetVal = 0
        regCounter = 0

        For idx = 0 To 7
            bitBoxes.Add(createBitBox(BB000, RegPanel2, regVal, 7 - idx, offsetVal, -1, dC.LASTREGBITTEXT(regCounter), False))
            regCounter = regCounter + 1
        Next

        Me.regBoxes.Add(createRegBox(h01Box, TBR01, RegPanel2, regVal, offsetVal, False))
        ' Nothing in place of a write button leaves this register with a read button only.
        createRegButtons(Me.Rd01Button, Nothing, RegPanel2, regVal, offsetVal, False)

        ' Fills every register box, 0 to ROLLREG, from the cached values without touching the
        ' part, because readPart is False.
        updateRegBox(0, devConst.ROLLREG, False)

        Me.RegPanel1.ResumeLayout(False)
        Me.RegPanel2.ResumeLayout(False)
        Me.ODRegPanel.ResumeLayout(False)

        Me.RegisterTabPage.ResumeLayout(False)
        Me.RegisterTabPage.PerformLayout()
        ' Refresh and Update repaint the tab straight away now that the generated controls are
        ' laid out.
        Me.RegisterTabPage.Refresh()
        Me.RegisterTabPage.Update()

        Me.SysOutPanel.SuspendLayout()
        For ii = 0 To devConst.MAXOUTPUT
            ' One output strip per output, 0 to MAXOUTPUT, each handed the same Regs6952 object;
            ' sysOutStrips(k) is the strip for output k.
            Me.sysOutStrips.Add(createOutStrip(Me, SysOutPanel, Me.Regs6952, CByte(ii)))
        Next
        Me.SysOutPanel.ResumeLayout(False)
        Me.SysOutPanel.PerformLayout()

        ' HiddenTabPage is taken off MainTabControl, so its tab is not shown.
        Me.MainTabControl.TabPages.Remove(Me.HiddenTabPage)

        'Establish status & excpt boxes
        xBoxes.Add(Me.x0Box)
        ' Index k of xBoxes is xkBox for k from 0 to 7, and statBoxes below follows the same order
        ' for its seven status boxes.
        xBoxes.Add(Me.x1Box)
        xBoxes.Add(Me.x2Box)
        xBoxes.Add(Me.x3Box)
        xBoxes.Add(Me.x4Box)
        xBoxes.Add(Me.x5Box)
        xBoxes.Add(Me.x6Box)
        xBoxes.Add(Me.x7Box)

        statBoxes.Add(Me.stat0Box)
        statBoxes.Add(Me.stat1Box)
        statBoxes.Add(Me.stat2Box)
        statBoxes.Add(Me.stat3Box)
        statBoxes.Add(Me.stat4Box)
        statBoxes.Add(Me.stat5Box)
        statBoxes.Add(Me.stat6Box)

        Me.TargOutPanel.SuspendLayout()
        createDsgnTargStrips(Me.TargOutPanel, 1)
        Me.TargOutPanel.ResumeLayout()

        Me.ParamTabControl.SuspendLayout()
        createDsgnStrips0(1)
        createDsgnStrips1(1)

        Me.ParamTabControl.ResumeLayout()

        partMenuBoxes.Add(Me.ToolStripPart52)
        partMenuBoxes.Add(Me.ToolStripPart53)

        DC590MenuBoxes.Add(Me.DC590MenuItem0)
        DC590MenuBoxes.Add(Me.DC590MenuItem1)
        DC590MenuBoxes.Add(Me.DC590MenuItem2)
        DC590MenuBoxes.Add(Me.DC590MenuItem3)

        filterTypeButtons.Add(Me.FilterType1Button)
        filterTypeButtons.Add(Me.FilterType2Button)
        filterTypeButtons.Add(Me.FilterType3Button)
        filterTypeButtons.Add(Me.FilterType4Button)

        With Me.OutputPlotListBox.Items

            ' List order is OUT0 up to OUT of MAXOUTPUT for the outputs, then VCO at index
            ' MAXOUTPUT+1 and Ref at MAXOUTPUT+2.
            .Clear()
            For ii = 0 To devConst.MAXOUTPUT
                .Add("OUT" & Format(ii))
            Next
            .Add("VCO")
            .Add("Ref")

        End With

        'Update LKCT & LKWIN boxes
        With Me.dC
            ' The LKWIN and CP lists each feed two combos, one on the register side and one on the
            ' design side, so both offer identical entries; LKCTBox gets its list once.
            Me.LKWINBox.Items.Clear()
            Me.LKWINBox.Items.AddRange(.LKWINList)

            Me.LKWINDsgnBox.Items.Clear()
            Me.LKWINDsgnBox.Items.AddRange(.LKWINList)

            Me.LKCTBox.Items.Clear()
            Me.LKCTBox.Items.AddRange(.LKCTList)

            Me.CPBox.Items.Clear()
            Me.CPBox.Items.AddRange(.CPList)

            Me.IcpDsgnBox.Items.Clear()
            Me.IcpDsgnBox.Items.AddRange(.CPList)
        End With


        'Update Menu Strips
        For Each mnuItem In SYNCToolStripMenu.Items
            ' Each SYNC submenu loses its check margin, image margin and padding, then its width
            ' is frozen at its auto-sized value minus 18 pixels.
            With mnuItem
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).ShowCheckMargin = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).ShowImageMargin = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Padding = Padding.Empty
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Margin = Padding.Empty
                ' Width is read while AutoSize is still True, so it holds the size the menu chose
                ' for itself before it is fixed.
                idx = CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).AutoSize = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width = idx - 18

            End With
        Next

        ' Same margin removal and narrowing for the SYSREF submenus; mnuObj is an Object, so
        ' DropDown is resolved by late binding at run time.
        For Each mnuObj In SYSREFToolStripMenu.Items
            With mnuObj
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).ShowCheckMargin = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).ShowImageMargin = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Padding = Padding.Empty
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Margin = Padding.Empty
                idx = CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).AutoSize = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width = idx - 18
            End With
        Next

        ' SRQMD submenus keep their margins and padding and are only narrowed by 18 pixels.
        For Each frmObj In SRQMDMenu.Items
            With frmObj
                idx = CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).AutoSize = False
                CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width = idx - 18
            End With
        Next


        For Each tbObj In BWMenuStrip.Items
            ' BWMenuStrip can hold items that are not ToolStripMenuItem and have no DropDown, so
            ' only menu items are changed.
            If TypeOf tbObj Is ToolStripMenuItem Then

                With tbObj
                    CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).ShowCheckMargin = False
                    CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).ShowImageMargin = False
                    CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Padding = Padding.Empty
                    CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Margin = Padding.Empty
                    idx = CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width
                    CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).AutoSize = False
                    CType(.DropDown, System.Windows.Forms.ToolStripDropDownMenu).Width = idx - 18
                End With
            End If

        Next

        'Justify Comboboxes
        With Me.SyncMDDsgnBox
            ' Each entry is replaced by justifyStr's result for this combo's font and drop-down
            ' width.
            For idx = 0 To .Items.Count - 1
                .Items(idx) = justifyStr(.Items(idx), .Font, .DropDownWidth, True)
            Next
        End With

        With Me.DelMdDsgnBox
            For idx = 0 To .Items.Count - 1
                .Items(idx) = justifyStr(.Items(idx), .Font, .DropDownWidth, True)
            Next
        End With

        updateRecBWMenu()
        updateEnAlertsMenu()

        'Set up printer & page properties
        Me.PrintDocument1.DefaultPageSettings.Margins.Left = 50
        Me.PrintDocument1.DefaultPageSettings.Margins.Right = 25
        Me.PrintDocument1.DefaultPageSettings.Margins.Top = 25
        Me.PrintDocument1.DefaultPageSettings.Margins.Bottom = 25

        Me.PrintDocument1.DefaultPageSettings.Landscape = True

        ' PrintForm1 gets the same printer settings, then the margins and the landscape flag are
        ' copied onto its default page settings so both print paths share one page layout.
        Me.PrintForm1.PrinterSettings = PrintDocument1.PrinterSettings
        Me.PrintForm1.PrinterSettings.DefaultPageSettings.Margins = Me.PrintDocument1.DefaultPageSettings.Margins
        Me.PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = Me.PrintDocument1.DefaultPageSettings.Landscape

        'Set the default directory to initial directory
        Me.SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Set Files"
        Me.OpenFileDialog1.InitialDirectory = Application.StartupPath & "\Set Files"

        ' Ends the SuspendLayout started before the register rows were built.
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private Sub initToolTips()

        With Me.ToolTip1
            .Active = False
            .Active = True
        End With

    End Sub

    ''' <summary>
    ''' Displays registers startReg to stopReg inclusive from the Regs6952 cache, first refreshing
    ''' the cache from the part when readPart is True; the result of that read goes to status, and
    ''' the comm box is refreshed either way.
    ''' </summary>
    Private Sub updateRegBox(ByVal startReg As Byte, ByVal stopReg As Byte, ByVal readPart As Boolean)

        Dim idx As Byte
        Dim regVal As Int32
        Dim reg6952 As OBDEREN6952

        reg6952 = Me.Regs6952

        If readPart Then
            Me.status = reg6952.readRegs(startReg, stopReg, False, True, False)
        End If

        updateCommBox()

        For idx = startReg To stopReg
            reg6952.AutoRead = False
            regVal = reg6952.regs(idx)

            ' The format follows HexButton.Checked, not hexView; Hex adds no leading zeros, so the
            ' value 10 shows as A in hex view and 10 in decimal view.
            If Me.HexButton.Checked Then
                Me.regBoxes.Item(idx).Text = Hex(regVal)
            Else
                Me.regBoxes.Item(idx).Text = Format(regVal)
            End If

            ' The same value repaints this register's eight bit boxes.
            updateBitBox(idx, CByte(regVal))
        Next

    End Sub

    ''' <summary>
    ''' Copies the text of boxes startReg to stopReg into the cache, writes the whole range in one
    ''' writeRegs call, then repaints from the cache so the boxes show the stored value in the
    ''' current format.
    ''' </summary>
    Private Sub writeFromRegBox(ByVal startReg As Byte, ByVal stopReg As Byte)

        Dim idx As Byte
        Dim regVal As Int32
        Dim reg6952 As OBDEREN6952

        reg6952 = Me.Regs6952

        For idx = startReg To stopReg
            reg6952.AutoWrite = False

            ' In hex view the text is parsed as hex; in decimal view it is parsed as decimal
            ' unless it carries a prefix such as 0x, which toDec always treats as hex.
            If Me.HexButton.Checked Then
                regVal = toDec(Me.regBoxes.Item(idx).Text)
            Else
                regVal = toDec(Me.regBoxes.Item(idx).Text, False)
            End If

            ' Out-of-range entries are pinned instead of rejected: decimal 300 or hex 1FF both
            ' store 255, and text that toDec cannot parse stores 0.
            If regVal > 255 Then
                regVal = 255
            ElseIf regVal < 0 Then
                regVal = 0
            End If

            reg6952.regs(idx) = CByte(regVal)
        Next

        Me.status = reg6952.writeRegs(startReg, stopReg, False, True)
        updateCommBox()
        ' Repainting from the cache also normalises what was typed; for example 0x1f comes back as
        ' 1F in hex view.
        updateRegBox(startReg, stopReg, False)

    End Sub

    ''' <summary>
    ''' Colours the eight bit boxes of register reg: box 8*reg+idx turns Ivory when bit idx of
    ''' byteVal is 1 and BurlyWood when it is 0.
    ''' </summary>
    Private Sub updateBitBox(ByVal reg As Byte, ByVal byteVal As Byte)

        ' Nine elements, 0 to 8, are allocated and all start False; only 0 to 7 are read.
        Dim bitArray(8) As Boolean

        Dim idx, bitIndex As Int32

        Dim onColor, offColor, defColor As Color
        Dim byteTrack As Byte
        Dim bitFlip As Boolean

        ' bitFlip is on only when settings.is52 is False; the bits marked below for registers 0,
        ' 1, 2, 6 and 7 to 11 then get text coloured like their background, which hides their
        ' labels.
        bitFlip = (Not Me.settings.is52)

        'Color for bits
        onColor = Color.Ivory
        offColor = Color.BurlyWood
        defColor = Color.Black

        byteTrack = 1

        If bitFlip Then

            Select Case reg

                Case 0, 1

                    bitArray(6) = True
                    bitArray(5) = True
                    bitArray(4) = True
                    bitArray(1) = True
                    bitArray(0) = True

                Case 2

                    bitArray(6) = True
                    bitArray(4) = True
                    bitArray(3) = True
                    bitArray(2) = True

                Case 6

                    bitArray(7) = True
                    bitArray(6) = True
                    bitArray(4) = True
                    bitArray(3) = True
                    bitArray(2) = True
                    bitArray(1) = True
                    bitArray(0) = True

                Case 7, 8, 9, 10

                    For idx = 0 To 7
                        bitArray(idx) = True
                    Next

                Case 11

                    bitArray(7) = True
                    bitArray(6) = True
                    bitArray(5) = True

                Case Else

            End Select

        End If

        For idx = 0 To 7

            bitIndex = 8 * reg + idx
            With bitBoxes(bitIndex)

                ' byteTrack stays 1 while byteVal shifts right each pass, so each test looks at
                ' the next bit, low bit first; for byteVal 5 (binary 101) boxes 0 and 2 turn
                ' Ivory.
                If (byteVal And byteTrack) = 1 Then
                    .BackColor = onColor
                Else
                    .BackColor = offColor
                End If

                ' Text coloured the same as the background hides a marked bit's label; every other
                ' bit gets black text.
                If bitFlip And bitArray(idx) Then

                    .ForeColor = .BackColor
                Else
                    .ForeColor = defColor

                End If

            End With

            byteVal = byteVal >> 1

        Next

    End Sub

    ''' <summary>
    ''' Reads registers 0 to ROLLREG from the part, repaints the part box and all register boxes,
    ''' then reports on the status bar whether communication was enabled.
    ''' </summary>
    Private Sub RdAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdAllButton.Click

        Call updateAllRegBoxes(True)
        Call Me.RdButtonStatusText()
    End Sub

    ''' <summary>
    ''' With readPart True the cache is refreshed for registers 0 to ROLLREG in one call; either way
    ''' the part box and every register box are then repainted from the cache without a second read.
    ''' </summary>
    Public Sub updateAllRegBoxes(ByVal readPart As Boolean)

        If readPart Then
            Me.Regs6952.readRegs(0, devConst.ROLLREG, False, True, False)
            updateCommBox()
        End If

        Call updatePartBox(False)
        Call updateRegBox(0, devConst.ROLLREG, False)

    End Sub

    ''' <summary>
    ''' Writes registers 1 to 55 from their boxes in one call, leaving register 0 unwritten, then
    ''' sets the status text.
    ''' </summary>
    Private Sub WrAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WrAllButton.Click

        Call writeFromRegBox(1, 55)
        Call Me.WrButtonStatusText()
    End Sub

    Private Sub HexButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HexButton.CheckedChanged

        ' SuspendEvents lets code set these controls without starting a repaint.
        If Me.SuspendEvents Then Exit Sub

        ' Only a change into hex view repaints, so the event raised when HexButton is cleared does
        ' nothing.
        If Me.HexButton.Checked And Not (Me.HexButton.Checked = Me.hexView) Then
            Me.hexView = Me.HexButton.Checked
            Call updateRegBox(0, devConst.ROLLREG, False)
        End If

    End Sub

    Private Sub DecButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DecButton.CheckedChanged

        If Me.SuspendEvents Then Exit Sub

        ' DecButton.Checked = hexView holds together with Checked only when both are True, so this
        ' repaints only when decimal is picked while hexView still says hex.
        If Me.DecButton.Checked And Me.DecButton.Checked = Me.hexView Then
            Me.hexView = Not (Me.DecButton.Checked)
            Call updateRegBox(0, devConst.ROLLREG, False)
        End If

    End Sub

    ''' <summary>
    ''' Handles only the sixteen designer bit boxes of registers 0 and 1 and toggles the clicked bit
    ''' in the cache.
    ''' </summary>
    Private Sub BBBoxClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        BB012.Click, BB011.Click, BB010.Click, BB017.Click, BB016.Click, BB015.Click, _
        BB014.Click, BB013.Click, BB005.Click, BB004.Click, BB003.Click, BB002.Click, _
        BB001.Click, BB000.Click, BB006.Click, BB007.Click

        Dim regIndex As Int16
        Dim bitPlace As Int16
        Dim byteVal As Byte
        Dim bitVal As Byte

        Dim bBox As TextBox
        Dim bName As String
        Dim reg6952 As OBDEREN6952

        bBox = CType(sender, System.Windows.Forms.TextBox)
        bName = bBox.Name

        ' The name is BB, two hex register digits, then the bit digit: BB014 gives register 1, bit
        ' 4 and mask 16.
        regIndex = toDec(Mid(bName, 3, 2))
        bitPlace = CInt(Val(Mid(bName, 5, 1)))
        bitVal = CByte(2 ^ bitPlace)

        ' Clicks on bits of register 0 or ROLLREG change nothing.
        If regIndex = 0 Or regIndex = devConst.ROLLREG Then Exit Sub

        With Me.Regs6952
            reg6952 = Me.Regs6952

            ' AutoRead is cleared and AutoWrite set before regs is changed; the repaint below
            ' passes readPart False, so the part is not read back.
            reg6952.AutoRead = False
            reg6952.AutoWrite = True

            byteVal = reg6952.regs(regIndex)
            ' Tests the current bit: if it is 0 the mask is ORed in, otherwise it is cleared;
            ' register value &H12 with bit 4 clicked becomes &H02.
            Dim x As Byte = (byteVal >> (bitPlace And 7)) And &H1
            If x = 0 Then
                reg6952.regs(regIndex) = byteVal Or bitVal
            Else
                reg6952.regs(regIndex) = byteVal And Not bitVal
            End If

            Call updateRegBox(CByte(regIndex), CByte(regIndex), False)
        End With
    End Sub

    ''' <summary>
    ''' The register number is the two hex digits after Rd: Rd01Button reads register 1, and a
    ''' button named Rd1FButton would read register 31.
    ''' </summary>
    Private Sub RdButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rd01Button.Click, Rd00Button.Click

        Dim rdButtonBox As Button
        Dim rdButtonName As String
        Dim rdInd As Int16

        rdButtonBox = CType(sender, System.Windows.Forms.Button)
        rdButtonName = rdButtonBox.Name

        rdInd = Convert.ToByte(Mid(rdButtonName, 3, 2), 16)
        Call updateRegBox(CByte(rdInd), CByte(rdInd), True)

        ' Reading ROLLREG also refreshes the part box.
        If rdInd = devConst.ROLLREG Then
            Call updatePartBox(False)
        End If

        Call RdButtonStatusText()

    End Sub

    ''' <summary>
    ''' Wr plus two hex digits names the register, parsed the same way as in RdButton_Click.
    ''' </summary>
    Private Sub WrButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Wr01Button.Click

        Dim wrButtonBox As Button
        Dim wrButtonName As String
        Dim wrInd As Int16

        wrButtonBox = CType(sender, System.Windows.Forms.Button)
        wrButtonName = wrButtonBox.Name

        wrInd = Convert.ToByte(Mid(wrButtonName, 3, 2), 16)
        Call writeFromRegBox(CByte(wrInd), CByte(wrInd))

        Call Me.WrButtonStatusText()

    End Sub

    ''' <summary>
    ''' Enter in a register box writes that one register; TBR01 yields register 1 from the two hex
    ''' digits after TBR, and the text is then selected so the next entry replaces it.
    ''' </summary>
    Private Sub TBR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TBR01.KeyDown

        Dim wrInd As Int16
        Dim wrNameBox As TextBox
        Dim wrName As String

        If Me.SuspendEvents Then Exit Sub

        If e.KeyCode = Keys.Enter Then
            wrNameBox = CType(sender, System.Windows.Forms.TextBox)
            wrName = wrNameBox.Name

            wrInd = Convert.ToByte(Mid(wrName, 4, 2), 16)
            Call writeFromRegBox(CByte(wrInd), CByte(wrInd))
            wrNameBox.SelectAll()
            Call Me.WrButtonStatusText()
        End If

    End Sub

    ''' <summary>
    ''' The message is chosen from EnComm alone.
    ''' </summary>
    Private Sub WrButtonStatusText()

        Dim statusString As String

        If Me.Regs6952.EnComm Then
            statusString = "Values Written to Part..."
        Else
            statusString = "Values not written to Part.  Communication Disabled..."
        End If

        Me.ToolStripStatusText.Text = statusString


    End Sub

    Private Sub RdButtonStatusText()

        Dim statusString As String

        If Me.Regs6952.EnComm Then
            statusString = "Part Read.  Values Updated..."
        Else
            statusString = "Part not Read.  Communication Disabled..."
        End If

        Me.ToolStripStatusText.Text = statusString


    End Sub

    ''' <summary>
    ''' Converts text to an Integer, hex by default. A leading h, x or X, or &amp;h, &amp;x, &amp;X,
    ''' 0x or 0X, forces hex whatever isHex says, so 0x1A gives 26. Decimal text goes through Val
    ''' and Math.Floor, so 12.7 and 12abc both give 12. Text that cannot be parsed, including empty
    ''' text, gives 0, and any negative result is returned as Int32.MaxValue.
    ''' </summary>
    Public Function toDec(ByRef hexval As String, Optional ByVal isHex As Boolean = True) As Integer

        Dim sLen As Int16
        Dim sPrePost As String

        ' hexval is ByRef, so the caller's variable or property is left trimmed, stripped of its
        ' prefix and cut to eight hex digits.
        hexval = Trim(hexval)
        sLen = Len(hexval)

        If sLen > 1 Then
            sPrePost = Microsoft.VisualBasic.Left(hexval, 1)
            ' The one-character prefix is tried first; a two-character prefix is looked for only
            ' when the first character is not h, x or X.
            If sPrePost = "h" Or sPrePost = "x" Or sPrePost = "X" Then

                sLen = sLen - 1

                hexval = Microsoft.VisualBasic.Right(hexval, sLen)
                isHex = True

            Else

                sPrePost = Microsoft.VisualBasic.Left(hexval, 2)
                If sPrePost = "&h" Or sPrePost = "&x" Or sPrePost = "&X" _
                    Or sPrePost = "0x" Or sPrePost = "0X" Then

                    sLen = sLen - 2
                    hexval = Microsoft.VisualBasic.Right(hexval, sLen)
                    isHex = True
                End If
            End If
        End If

        Try
            If isHex Then
                ' Only the last eight hex digits are kept; values from 80000000 up convert to
                ' negative numbers and end up as Int32.MaxValue below.
                If sLen > 8 Then
                    hexval = Microsoft.VisualBasic.Right(hexval, 8)
                End If

                toDec = Convert.ToInt32(hexval, 16)
            Else

                ' Floor rounds toward minus infinity, so -3.2 gives -4, which the final check then
                ' turns into Int32.MaxValue.
                toDec = CInt(Math.Floor(Val(hexval)))

            End If

        Catch myException As Exception

            toDec = 0
        End Try

        If toDec > Int32.MaxValue Or toDec < 0 Then
            toDec = Int32.MaxValue
        End If


    End Function

    ''' <summary>
    ''' Uses VB's CType string conversion, so 2.5 rounds to 2 and 3.5 to 4 under banker's rounding;
    ''' text that fails to convert returns 0, which cannot be told apart from a typed 0.
    ''' </summary>
    Public Function parseInt(ByRef instr As String) As Integer

        Try
            parseInt = CType(instr, Integer)
        Catch ex1 As Exception
            parseInt = 0
        End Try

    End Function

    ''' <summary>
    ''' Text that fails to convert gives 0.0; parsing follows the current culture's number format.
    ''' </summary>
    Public Function parseDbl(ByRef instr As String) As Double

        Try
            parseDbl = CType(instr, Double)
        Catch ex2 As Exception
            parseDbl = 0.0
        End Try

    End Function

    ''' <summary>
    ''' Text that fails to convert gives 0, the same as a typed zero.
    ''' </summary>
    Public Function parseDec(ByRef instr As String) As Decimal

        Try
            parseDec = CType(instr, Decimal)
        Catch ex3 As Exception
            parseDec = 0
        End Try

    End Function

    ''' <summary>
    ''' Parses the trimmed text as a Double, treating unparsable text as 0, and clamps it to lowVal
    ''' to highVal inclusive; abc with limits 1 and 10 gives 1, and 42 gives 10.
    ''' </summary>
    Public Function parseTextLimit(ByRef txt As String, ByVal lowVal As Double, ByVal highVal As Double) As Double

        Dim val As Double
        If Double.TryParse(Trim(txt), val) = 0 Then val = 0

        If val < lowVal Then
            Return lowVal
        ElseIf val > highVal Then
            Return highVal
        Else
            Return val
        End If

    End Function

    ''' <summary>
    ''' Clamps using late-bound comparisons on Object, so the three arguments must be comparable at
    ''' run time; it returns one of the arguments itself, so limit(12, 0, 10) returns 10.
    ''' </summary>
    Public Function limit(ByVal number As Object, ByVal lowVal As Object, ByVal highVal As Object) As Object

        If number < lowVal Then
            Return lowVal
        ElseIf number > highVal Then
            Return highVal
        Else
            Return number
        End If

    End Function

    ''' <summary>
    ''' With fracRound True, displayDigits is the number of decimals; with it False, displayDigits
    ''' counts significant digits and the decimals are found from the number of whole digits.
    ''' </summary>
    Public Function stringRound(ByRef number As Decimal, ByVal displayDigits As Int16, _
                                Optional ByVal fracRound As Boolean = True, _
                                Optional ByVal returnNum As Boolean = True, _
                                Optional ByVal commas As Boolean = False) As String

        Dim roundedNum As Decimal
        Dim fmtString As String = Nothing
        Dim whlnum As Int16
        Dim fmtZ As Int16
        Dim absNum As Double

        ' Determine number of decimal places for rounding

        If fracRound Then
            fmtZ = displayDigits
        Else
            absNum = CDbl(Math.Abs(number))

            ' Below 10 one whole digit is assumed: 0.012345 with five digits keeps four decimals
            ' and gives 0.0123.
            If absNum < 10 Then
                whlnum = 0
                fmtZ = displayDigits - 1
            Else
                ' Whole digits come from log10: 1234.567 has 4, so six digits keep 2 decimals and
                ' give 1234.57; when the whole part has displayDigits digits or more, no decimals
                ' are kept and nothing more is cut, so 12345 with three digits stays 12345.
                whlnum = Math.Floor(Math.Log10(absNum) + 1)

                If whlnum >= displayDigits Then
                    fmtZ = 0
                Else
                    fmtZ = displayDigits - whlnum
                End If
            End If
        End If

        ' Do rounding

        roundedNum = Math.Round(number, fmtZ, MidpointRounding.AwayFromZero)
        ' Midpoints round away from zero, so 2.5 with no decimals becomes 3; the ByRef number only
        ' receives the rounded value when returnNum is True.
        If returnNum Then number = roundedNum

        ' Create dynamic format string

        If commas Then
            fmtString = "#,0"
        Else
            fmtString = "#0"
        End If

        ' The format has exactly fmtZ decimal zeros, so trailing zeros show and 2 with two
        ' decimals prints 2.00; #,0 adds group separators when commas is True.
        If fmtZ > 0 Then
            fmtString = fmtString & "." & StrDup(fmtZ, "0")
        End If

        ' Format properly

        Return Format(roundedNum, fmtString)

    End Function

    ''' <summary>
    ''' True only when number lies strictly outside lowVal to highVal; the bounds themselves count
    ''' as inside.
    ''' </summary>
    Public Function oobTest(ByVal number As Double, ByVal lowVal As Double, ByVal highVal As Double) As Boolean

        oobTest = (number < lowVal) Or (number > highVal)

    End Function

    ''' <summary>
    ''' Commits the reference entry on leaving the box only if a key other than Enter was pressed
    ''' since the last commit; the Optional parameters let it be called with no arguments.
    ''' </summary>
    Private Sub RefTextBox_Leave(ByVal Optional sender As Object = Nothing, ByVal Optional e As System.EventArgs = Nothing) Handles RefTextBox.Leave

        If Me.SuspendEvents Then Exit Sub

        If Me.RefBoxPress Then
            Me.RefBoxPress = False
            Me.updateRefTextBox(True)
            Me.updateSysFreqVals()
        End If

    End Sub


    Private Sub RefTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RefTextBox.KeyDown

        If Me.SuspendEvents Then Exit Sub

        ' Enter commits at once and clears RefBoxPress so the Leave that follows does not commit
        ' again; any other key marks an uncommitted edit.
        If e.KeyCode = Keys.Enter Then
            Me.RefBoxPress = False
            Me.updateRefTextBox(True)
            Me.updateSysFreqVals()
        Else
            Me.RefBoxPress = True
        End If

    End Sub

End Class
