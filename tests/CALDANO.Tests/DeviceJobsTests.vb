Imports System.Reflection
' Device jobs of the System and Register tabs, Communication and DC590 menus, checked on the device
' stand-in; then the program's own DC590/OBDEREN6952 code over the stand-in.
Public Class DeviceJobsTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so was holds the device as Device() returned it
    ''' before that test ran.
    ''' </summary>
    Private ReadOnly was As CALDANO.OBDEREN6952 = Device()

    ' Each test leaves the device, and the window's copy of it, as it found them.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' The snapshot's registers go back to the device first, and Read all then makes the
        ' window's copy match it.
        was.writeRegs(1, 55, False, False)
        Run(Sub() Click(Form.RdAllSysButton))
    End Sub

    Private Shared Function Named(ByVal name As String) As Object
        ' Searches all nested controls and takes the first match; a name with no match throws,
        ' because the array is empty.
        Return Form.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub SystemReadAllFillsTheBoxes()
        ' Values are set on the device alone, so the boxes showing them prove that Read all
        ' fetched them.
        Device().ND = 321
        Device().OINV(4) = 1
        Dim n As String = "", inv As Boolean
        Run(Sub()
                Click(Form.RdAllSysButton)
                n = Form.NTextBox.Text
                inv = Form.sysOutStrips(4).OINVBox.Checked
            End Sub)
        Assert.Equal("321", n)
        Assert.True(inv)
    End Sub

    <Fact>
    Public Sub SystemWriteAllSendsTheBoxes()
        Device().ND = 321
        Dim shown As String = ""
        Run(Sub()
                ' A switch to the tab re-reads the device. Mono raises the page's Enter again as
                ' focus moves inside it, here to Write all after typing.
                Form.MainTabControl.SelectedTab = Form.SystemTabPage
                ' OnLeave comes before OnEnter, as in a real tab switch; the boxes then show the
                ' device's ND 321.
                Raise(Form.SystemTabPage, "OnLeave", EventArgs.Empty)
                Raise(Form.SystemTabPage, "OnEnter", EventArgs.Empty)
                shown = Form.NTextBox.Text
                Form.RTextBox.Text = "9"
                Form.NTextBox.Text = "432"
                ' The device ending at RD 9 and ND 432 shows that this second Enter did not reload
                ' the typed boxes from the device.
                Raise(Form.SystemTabPage, "OnEnter", EventArgs.Empty)
                Click(Form.WrAllSysButton)
            End Sub)
        Assert.Equal("321", shown)
        Assert.Equal(9, Device().RD)
        Assert.Equal(432, Device().ND)
    End Sub

    <Fact>
    Public Sub RAndNBoxesWriteTheDividers()
        Run(Sub()
                Form.RTextBox.Text = "12"
                Raise(Form.RTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                Form.NTextBox.Text = "250"
                ' Up on the N box steps 250 to 251 and writes it, with no Enter needed.
                Raise(Form.NTextBox, "OnKeyDown", New KeyEventArgs(Keys.Up))
            End Sub)
        Assert.Equal(12, Device().RD)
        Assert.Equal(251, Device().ND)
    End Sub

    <Fact>
    Public Sub OutputStripWritesItsFields()
        Dim s = Form.sysOutStrips(2), inv, srq As Boolean, fout As String = "", typed As String = "", read As String = ""
        ' Fvco 4000 MHz, so that M moves Fout enough to change Td.
        Device().RD = 4
        Device().ND = 160
        Run(Sub()
                Click(Form.RdAllSysButton)
                s.OINVBox.Checked = Not s.OINVBox.Checked
                s.SRQENBox.Checked = Not s.SRQENBox.Checked
                inv = s.OINVBox.Checked : srq = s.SRQENBox.Checked
                s.DDELBox.Text = "100"
                Raise(s.DDELBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                s.ADELBox.SelectedIndex = 5
                s.MODEToolStripMenuItem2.PerformClick()
                ' After M 12 is typed in the drop-down, calcMDivVal over the stored MP and MD
                ' gives 12 back, and Fout becomes Fvco / 12.
                EnterInDropDown(s.MToolStripTextBox, "12")
                typed = s.FoutBox.Text
                ' Read all after typing must show the same Fout, so the typed M reached the device
                ' in the form the strip reads back.
                Click(Form.RdAllSysButton)
                read = s.FoutBox.Text
                ' Choosing PD item 2 changes the Fout box to text that starts with PD and still
                ' carries a Td figure.
                s.PDToolStripMenuItem2.PerformClick()
                fout = s.FoutBox.Text
            End Sub)
        Dim d = Device()
        ' VB's True is -1, so -CInt turns each checked box into the 1 or 0 that the device fields
        ' hold.
        Assert.Equal({-CInt(inv), -CInt(srq), 5, 2, 2}, {CInt(d.OINV(2)), d.SRQEN(2), d.ADEL(2), d.MODE(2), d.PD(2)})
        Assert.Equal(100, d.DDEL(2))
        Assert.Equal(12, New CALDANO.devConst().calcMDivVal(d.MP(2), d.MD(2)))
        Assert.Equal(s.FvcoMHz / 12, s.FoutMHz)
        Assert.Equal(read, typed)
        Assert.StartsWith("PD", fout)
        Assert.Contains("Td ", fout)
    End Sub

    <Fact>
    Public Sub AlertBalloonTellsOfAForcedChargePump()
        Dim tip As String = ""
        Run(Sub()
                Form.CPUPBox.Checked = True
                Form.RTextBox.Text = "5"
                Raise(Form.RTextBox, "OnKeyDown", New KeyEventArgs(Keys.Enter))
                ' Mono's balloon keeps the text it shows in this window.
                tip = CType(GetType(ToolTip).GetField("tooltip_window", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form.ToolTipCPActive), Control).Text
            End Sub)
        Assert.Contains("CPUP", tip)
    End Sub

    <Fact>
    Public Sub RegisterTabReadAll()
        Device().regs(48) = &H5A
        Dim t As String = ""
        Run(Sub()
                Form.HexButton.Checked = True
                Click(Form.RdAllButton)
                ' In hex view the box shows 5A: upper case with no prefix.
                t = Form.regBoxes(48).Text
            End Sub)
        Assert.Equal("5A", t)
    End Sub

    <Fact>
    Public Sub RegisterTabWriteAllTakesHexPrefixes()
        Run(Sub()
                Form.HexButton.Checked = True
                Click(Form.RdAllButton)
                Raise(Form.RegisterTabPage, "OnEnter", EventArgs.Empty)
                ' Four hex prefixes, h, x, 0x and &h, are each accepted, and every box's digits
                ' reach the device as hex.
                Dim v = {"h1A", "x2B", "0x3C", "&h4D"}
                For i = 0 To 3
                    Form.regBoxes(48 + i).Text = v(i)
                Next
                ' Mono raises the page's Enter again as focus moves to Write all.
                Raise(Form.RegisterTabPage, "OnEnter", EventArgs.Empty)
                Click(Form.WrAllButton)
            End Sub)
        Dim d = Device()
        Assert.Equal({&H1A, &H2B, &H3C, &H4D}, {CInt(d.regs(48)), d.regs(49), d.regs(50), d.regs(51)})
    End Sub

    <Fact>
    Public Sub RegisterTabReadsAndWritesOne()
        Device().regs(49) = &H44
        Dim t As String = ""
        Run(Sub()
                Form.HexButton.Checked = True
                ' In hex view, Rd31Button fills box 49 and Wr30Button writes box 48; Enter in box
                ' 50 writes that register at once.
                Click(Named("Rd31Button"))
                t = Form.regBoxes(49).Text
                Form.regBoxes(48).Text = "33"
                Click(Named("Wr30Button"))
                Form.regBoxes(50).Text = "55"
                Raise(Form.regBoxes(50), "OnKeyDown", New KeyEventArgs(Keys.Enter))
            End Sub)
        Assert.Equal("44", t)
        Assert.Equal({&H33, &H55}, {CInt(Device().regs(48)), Device().regs(50)})
    End Sub

    <Fact>
    Public Sub BitBoxTogglesItsBit()
        Run(Sub()
                Click(Form.RdAllButton)
                ' The click flips the bit worth 8 in register 51, so the device ends at the
                ' snapshot value XOR 8.
                Raise(Named("BB333"), "OnClick", EventArgs.Empty)
            End Sub)
        Assert.Equal(was.regs(51) Xor 8, CInt(Device().regs(51)))
    End Sub

    <Fact>
    Public Sub HexAndDecView()
        Dim dec As String = "", hx As String = ""
        Run(Sub()
                Form.Regs6952.AutoWrite = True
                Form.Regs6952.regs(52) = 200
                Form.DecButton.Checked = True
                ' The value is set in the window's copy with AutoWrite on, and each view switch
                ' redraws it: 200 in decimal, C8 in hex.
                dec = Form.regBoxes(52).Text
                Form.HexButton.Checked = True
                hx = Form.regBoxes(52).Text
            End Sub)
        Assert.Equal({"200", "C8"}, {dec, hx})
    End Sub

    <Fact>
    Public Sub CommunicationMenuTurnsCommOffAndOn()
        Dim lbl As String = ""
        Run(Sub()
                Form.DisableToolStripMenuItem.PerformClick()
                lbl = Form.ToolStripCommLabel.Text
                Form.HexButton.Checked = True
                ' XOR &HFF makes the typed value differ in every bit from the device's, so an
                ' unchanged register 53 afterwards shows nothing was sent while comm was off.
                Form.regBoxes(53).Text = Hex(was.regs(53) Xor &HFF)
                Click(Named("Wr35Button"))
                Form.EnableToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal(" Comm Disabled ", lbl)
        Assert.Equal(was.regs(53), Device().regs(53))
        Assert.True(Form.Regs6952.EnComm)
    End Sub

    <Fact>
    Public Sub DC590ListShowsTheBoard()
        Dim t As String = "", chk, more As Boolean
        Run(Sub()
                ' The drop-down is opened before the click and closed after it, as a user would
                ' do. One board gives one item, so item 1 is not available.
                Form.ToolStrip590DropDown.ShowDropDown()
                Form.DC590MenuItem0.PerformClick()
                Form.ToolStrip590DropDown.HideDropDown()
                t = Form.DC590MenuItem0.Text
                chk = Form.DC590MenuItem0.Checked
                more = Form.DC590MenuItem1.Available
            End Sub)
        Assert.Equal(" 1) OBDEREN6952 (DEV00001)", t)
        Assert.True(chk)
        Assert.False(more)
    End Sub

    <Fact>
    Public Sub DeviceCodeFindsTheBoardAndMovesRegisters()
        Dim d As New CALDANO.OBDEREN6952, idx As Short = -1
        ' And is used rather than AndAlso, so find590 runs even if detectDLL returns False.
        Assert.True(d.detectDLL() And d.find590())
        Assert.Equal({"1", "DEV00001", "OBDEREN6952"}, {CStr(d.count590), d.SN590, d.EE590(0)})
        Assert.Equal("OBDEREN6952", d.searchEEpartID(d.addr590, idx))
        Assert.Equal(0S, idx)
        ' readRegs and writeRegs return 0 when they succeed, and -1 when the serial names no
        ' attached board.
        Assert.Equal(0, d.readRegs(0, 56, False, False))
        Assert.True(d.PartMatchesEE(d.PART))
        Assert.False(d.PartMatchesEE(3))
        ' A serial that is not attached: no board to open.
        d.SN590 = "DEV00002"
        Assert.Equal(-1, d.readRegs(0, 56, False, False))
        d.SN590 = "DEV00001"
        ' r × 3 reaches 165 at r = 55, so every value fits in a Byte.
        For r As Byte = 1 To 55
            d.regs(r) = CByte(r * 3)
        Next
        Assert.Equal(0, d.writeRegs(1, 55, False, False))
        Dim e = Device()
        For r As Byte = 1 To 55
            Assert.Equal(CByte(r * 3), e.regs(r))
        Next
        e = New CALDANO.OBDEREN6952
        ' A fresh object's register 55 holds 165 and register 1 holds 3, the values 55 × 3 and 1 ×
        ' 3 written above, so readRegs(55, 1) fetched them from the device.
        Assert.Equal(0, e.readRegs(55, 1, False, False))
        Assert.Equal({CByte(165), CByte(2), CByte(&H15), CByte(3)}, {e.regs(55), e.regs(56), e.regs(0), e.regs(1)})
    End Sub

End Class
