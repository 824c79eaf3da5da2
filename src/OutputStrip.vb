''' <summary>
''' One output channel's panel. Each update method copies one field between its control and
''' myRegs6952 for output pOutNum. readBox picks the direction, and commPart decides whether the
''' device itself is read or written.
''' </summary>
Public Class OutputStrip
    ''' <summary>
    ''' Assign or read the device constants. </summary>
    Private dC As New devConst
    Private pMP, pMD As Byte
    Private pM As UInt16
    Private pSYNCEN, pMODE, pOINV, pDDLY, pADLY, pOutNum As Byte
    Private pFvcoMHz, pFoutMHz As Decimal
    Private pTdns As Double
    ''' <summary>
    ''' These flags record that a box was edited by typing, so losing focus commits it only once.
    ''' </summary>
    Private pMTextBoxPress As Boolean = False, pDDELBoxPress As Boolean = False
    Private pMODEToolStripMenuItems, pPDToolStripMenuItems As New List(Of ToolStripMenuItem)
    ''' <summary>
    ''' When set, control handlers return at once, so changes made from code do not write back to
    ''' the registers.
    ''' </summary>
    Private pSuspendEvents As Boolean
    ''' <summary>
    ''' myRegs6952 and myForm52 must be assigned before any control event fires. Every handler reads
    ''' myForm52.SuspendEvents, and the update methods work on myRegs6952.
    ''' </summary>
    Public myRegs6952 As OBDEREN6952
    Public myForm52 As Form52

    Public Enum eventType As Byte
        MP = 0
        MD = 1
        M = 2
        SYNCEN = 3
        MODE = 4
        OINV = 5
        DDEL = 6
        ADEL = 7
    End Enum

    Public Event TestEvent(ByVal testNum As Integer)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        pSuspendEvents = True

        initADELBox()
        initMToolStrip()
        initPDToolStrip()
        initMODEToolStrip()
        LineShape2.SendToBack()
        pDDELBoxPress = False
        pMTextBoxPress = False
        pSuspendEvents = False

    End Sub

    Private Sub initLabels()
        Dim tmpNumStr As String = Format$(pOutNum)
        SRQENBox.Text = Replace(SRQENBox.Text, "@", tmpNumStr, 1, 1)
        OINVLabel.Text = Replace(OINVLabel.Text, "@", tmpNumStr, 1, 1)
        DDELLabel.Text = Replace(DDELLabel.Text, "@", tmpNumStr, 1, 1)
        ADELLabel.Text = Replace(ADELLabel.Text, "@", tmpNumStr, 1, 1)
        OutLabel.Text = Replace(OutLabel.Text, "@", tmpNumStr, 1, 1)
        PDToolStripTextBox.Text = Replace(PDToolStripTextBox.Text, "@", tmpNumStr, 1, 1)
        MODEToolStripTextBox.Text = Replace(MODEToolStripTextBox.Text, "@", tmpNumStr, 1, 1)
        MToolStripTextBox0.Text = Replace(MToolStripTextBox0.Text, "@", tmpNumStr, 1, 1)
        MToolStripTextBox1.Text = Replace(MToolStripTextBox1.Text, "@", tmpNumStr, 1, 1)
        MToolStripTextBox2.Text = Replace(MToolStripTextBox2.Text, "@", tmpNumStr, 1, 1)
    End Sub

    Private Sub initADELBox()
        ADELBox.Items.Clear()
        ADELBox.Items.AddRange(dC.createADELlist(True))
    End Sub

    Private Sub initMToolStrip()
        For Each menuItem As ToolStripMenuItem In MMenuStrip.Items
            CType(menuItem.DropDown, ToolStripDropDownMenu).ShowCheckMargin = False
            CType(menuItem.DropDown, ToolStripDropDownMenu).ShowImageMargin = False
            CType(menuItem.DropDown, ToolStripDropDownMenu).Padding = Padding.Empty
            CType(menuItem.DropDown, ToolStripDropDownMenu).Margin = Padding.Empty

            Dim dropWidth As Int16
            dropWidth = CType(menuItem.DropDown, ToolStripDropDownMenu).Width
            CType(menuItem.DropDown, ToolStripDropDownMenu).AutoSize = False
            ' The width is read while AutoSize is still on, giving the auto-sized width. AutoSize
            ' is then turned off so the reduced width is kept.
            CType(menuItem.DropDown, ToolStripDropDownMenu).Width = dropWidth - 18

        Next

        With MDToolStripBox
            .Items.Clear()
            For i As Int16 = 0 To 7
                ' Entry i is ÷2^i, so the list runs ÷1, ÷2, ÷4 … ÷128 and its index matches the MD
                ' code.
                .Items.Add(Chr(247) & Format$(2 ^ i))
            Next
        End With
        With MPToolStripBox
            .Items.Clear()
            ' The list starts at ÷1, so its index is the divide value minus one.
            For i As Int16 = 1 To 32
                .Items.Add(Chr(247) & Format$(i))
            Next
        End With
    End Sub

    Private Sub initPDToolStrip()
        pPDToolStripMenuItems.Clear()
        'Create arrays of str and value for easy management
        For j As Int16 = 1 To PDToolStripMenuItem.DropDownItems.Count - 1
            Dim tmpMenuItem As ToolStripMenuItem = PDToolStripMenuItem.DropDownItems(j)
            tmpMenuItem.Text = dC.PDListLng(j - 1)
            AddHandler tmpMenuItem.Click, AddressOf PDToolStripMenuItem_Click
            pPDToolStripMenuItems.Add(tmpMenuItem)
        Next

        For Each menuItem As ToolStripMenuItem In PDMenuStrip.Items
            Dim dropWidth As Int16
            dropWidth = CType(menuItem.DropDown, ToolStripDropDownMenu).Width
            CType(menuItem.DropDown, ToolStripDropDownMenu).AutoSize = False
            CType(menuItem.DropDown, ToolStripDropDownMenu).Width = dropWidth - 18
        Next
        PDToolStripMenuItem.Tag = 0
    End Sub
    ''' <summary>
    ''' Initialize the MODE toolstrip. </summary>
    Private Sub initMODEToolStrip()
        pMODEToolStripMenuItems.Clear()
        'Create arrays of str and value for easy management
        For j As Int16 = 1 To MODEToolStripMenuItem.DropDownItems.Count - 1
            Dim tmpMenuItem As ToolStripMenuItem = MODEToolStripMenuItem.DropDownItems(j)
            tmpMenuItem.Text = dC.MODEListLng(j - 1)
            AddHandler tmpMenuItem.Click, AddressOf MODEToolStripMenuItem_Click
            pMODEToolStripMenuItems.Add(tmpMenuItem)
        Next

        For Each menuItem As ToolStripMenuItem In MODEMenuStrip.Items
            Dim dropWidth As Int16
            dropWidth = CType(menuItem.DropDown, ToolStripDropDownMenu).Width
            CType(menuItem.DropDown, ToolStripDropDownMenu).AutoSize = False
            CType(menuItem.DropDown, ToolStripDropDownMenu).Width = dropWidth - 18
        Next
        MODEToolStripMenuItem.Tag = 0
    End Sub
    ''' <summary>
    ''' Event-driven call to set/read the OINV bit (output invert). </summary>
    Private Sub OINVBox_CheckedChanged(Optional sender As Object = Nothing, Optional e As System.EventArgs = Nothing, Optional writePart As Boolean = True) Handles OINVBox.CheckedChanged
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        updateOINVBox(True, True)
    End Sub
    ''' <summary>
    ''' Update the OINV bit control.</summary>
    ''' <param name="readBox">True to transfer from OINVBox to reg; false to transfer from reg to 
    ''' OINVBox.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    Public Sub updateOINVBox(readBox As Boolean, commPart As Boolean)
        With myRegs6952
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                ' In VB, CShort(True) is -1, so negating it stores 1 for checked and 0 for
                ' unchecked.
                .OINV(pOutNum) = -CShort(OINVBox.Checked)
            Else
                'Read OBDEREN6952 register to set the control
                .AutoRead = commPart
                ' Negating turns a register value of 1 into -1, which converts to True; 0 stays
                ' False.
                OINVBox.Checked = -.OINV(pOutNum)
            End If
            If commPart Then myForm52.updateCommBox()
        End With
    End Sub
    ''' <summary>
    ''' Event-driven call to set/read the SRQEN bit (SYSREF request enable) bit. </summary>
    Private Sub SRQENBox_CheckedChanged(Optional sender As Object = Nothing, Optional e As System.EventArgs = Nothing, Optional writePart As Boolean = True) Handles SRQENBox.CheckedChanged
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        updateSRQENBox(True, True)
        ' SRQEN decides whether DDEL counts toward Td, so the frequency and delay box is
        ' refreshed.
        updateFoutBox(False)

    End Sub
    ''' <summary>
    ''' Update the SRQEN control.</summary>
    ''' <param name="readBox">True to transfer from SRQENBox to reg; false to transfer from reg to 
    ''' SRQENBox.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    Public Sub updateSRQENBox(readBox As Boolean, commPart As Boolean)
        With myRegs6952
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                ' Checked is stored as 1 and unchecked as 0 (CShort(True) is -1).
                .SRQEN(pOutNum) = -CShort(SRQENBox.Checked)
            Else
                'Read OBDEREN6952 register to set the control
                .AutoRead = commPart
                SRQENBox.Checked = -.SRQEN(pOutNum)
            End If
            If commPart Then myForm52.updateCommBox()
        End With
    End Sub
    ''' <summary>
    ''' Event-driven call to set/read the DDEL bit (DC delay). </summary>
    Private Sub DDELBox_KeyDown(sender As Object, e As Object) Handles DDELBox.KeyDown, DDELBox.Leave
        Dim hasKeyUpDn As Boolean = False
        Dim KeyUpDn As Int16 = 0
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        ' e is typed Object, so KeyDown and Leave are told apart by the runtime type of the
        ' arguments. Leave arrives with a plain EventArgs.
        If e.GetType.Equals(GetType(System.Windows.Forms.KeyEventArgs)) Then
            'It is a keydown event
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
                hasKeyUpDn = True
                Select Case e.KeyCode
                    Case Keys.Up
                        KeyUpDn = 1
                    Case Keys.Down
                        KeyUpDn = -1
                End Select
            Else
                ' Any other key only marks the box as edited. A later Leave commits the value only
                ' if this flag is set, so tabbing through an untouched box writes nothing.
                pDDELBoxPress = True
            End If
        ElseIf e.GetType.Equals(GetType(System.EventArgs)) Then
            If pDDELBoxPress Then
                'Is leave event
                hasKeyUpDn = True
            End If
        End If

        If hasKeyUpDn Then
            pDDELBoxPress = False
            updateDDELBox(True, True, KeyUpDn)
            updateFoutBox(False)
        End If
    End Sub
    ''' <summary>
    ''' Update the DDEL control.</summary>
    ''' <param name="readBox">True to transfer from DDELBox to reg; false to transfer from reg to 
    ''' DDELBox.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    ''' <param name="KeyUpDn">Optional input to increment box value by KeyUpDn with every 
    ''' associated keystroke; 1 for up key stroke, -1 for down key stroke, 0 originally.</param>
    Public Sub updateDDELBox(readBox As Boolean, commPart As Boolean, Optional KeyUpDn As Int16 = 0)
        With myRegs6952
            Dim tmpByte As Integer
            If Not (readBox) Then
                'Read OBDEREN6952 register to set the control
                .AutoRead = commPart
                tmpByte = .DDEL(pOutNum)
                pDDELBoxPress = False
            Else
                'User has changed box; set OBDEREN6952 control
                tmpByte = CUInt(myForm52.toDec(DDELBox.Text, False)) + KeyUpDn
                ' DDEL is clamped to 0..4095. For example, 0 with Down becomes -1 and is clamped
                ' to 0.
                tmpByte = CUInt(myForm52.limit(tmpByte, devConst.DDELMIN, devConst.DDELMAX))
                .AutoWrite = commPart
                .DDEL(pOutNum) = tmpByte
            End If
            DDELBox.Text = Format$(tmpByte, "####0")
            If commPart Then myForm52.updateCommBox()

        End With
    End Sub
    ''' <summary>
    ''' Event-driven call for clicking on or changing the ADELBox. </summary>
    Private Sub ADELBox_Handler(sender As Object, e As System.EventArgs) Handles ADELBox.SelectedIndexChanged, ADELBox.Click, ADELBox.DropDownClosed
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        Dim tmpInt16 As Int16
        ' A mouse click only swaps in the other ADEL list and keeps the same index. Events are
        ' suspended so that swap does not write the register.
        If e.GetType.Equals(GetType(System.Windows.Forms.MouseEventArgs)) Then
            With ADELBox
                tmpInt16 = .SelectedIndex
                .Items.Clear()
                .Items.AddRange(dC.createADELlist(False))
                pSuspendEvents = True
                .SelectedIndex = tmpInt16
                pSuspendEvents = False
            End With
        Else
            updateADELBox(True, True)
            updateFoutBox(False)
        End If
    End Sub
    ''' <summary>
    ''' Update the ADEL control.</summary>
    ''' <param name="readBox">True to transfer from ADELBox to reg; false to transfer from reg to 
    ''' ADELBox.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    Public Sub updateADELBox(readBox As Boolean, commPart As Boolean)
        Dim tmpInt16 As Int16
        With myRegs6952
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                tmpInt16 = ADELBox.SelectedIndex
                ' With no selection (index -1), the register is left unchanged and its current
                ' value is shown instead.
                If tmpInt16 < 0 Then
                    tmpInt16 = .ADEL(pOutNum)
                Else
                    .ADEL(pOutNum) = tmpInt16
                End If
            Else
                'Read OBDEREN6952 register to set the control
                .AutoRead = commPart
                tmpInt16 = .ADEL(pOutNum)
            End If
            If commPart Then myForm52.updateCommBox()
        End With
        'Write the box
        With ADELBox
            .Items.Clear()
            .Items.AddRange(dC.createADELlist(True))
            ' The caller's suspend state is saved and restored, not cleared. This is because
            ' updateAllBoxes calls this method while events are already suspended.
            Dim SuspendB As Boolean = pSuspendEvents
            pSuspendEvents = True
            .SelectedIndex = tmpInt16
            pSuspendEvents = SuspendB
        End With
    End Sub
    ''' <summary>
    ''' Event-driven call to set the PD menu item. </summary>
    Private Sub PDToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        Dim tmpMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim tmpStr As String = tmpMenuItem.Name
        ' The code comes from the last character of the item's Name, for example
        ' "PDToolStripMenuItem2" gives 2. It depends on the items keeping single-digit name
        ' endings 0 to 9.
        PDToolStripMenuItem.Tag = CShort(Val(Strings.Right(tmpStr, 1)))
        updatePDMenuItem(True, True)
        updateFoutBox(False)
    End Sub
    ''' <summary>
    ''' Update the PD control.</summary>
    ''' <param name="readBox">True to transfer from PDMenuItem to reg; false to transfer from reg to 
    ''' PDMenuItem.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    Public Sub updatePDMenuItem(readBox As Boolean, commPart As Boolean)
        With myRegs6952
            Dim j As Int16
            Dim tmpByte As Byte
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                tmpByte = PDToolStripMenuItem.Tag
                .PD(pOutNum) = tmpByte
            Else
                'Read OBDEREN6952 register to set the control
                .AutoRead = commPart
                tmpByte = .PD(pOutNum)
                PDToolStripMenuItem.Tag = tmpByte
            End If
            For j = 0 To pPDToolStripMenuItems.Count - 1
                With pPDToolStripMenuItems(j)
                    ' Only the item whose index equals the register code is checked. An
                    ' out-of-range code leaves none checked.
                    .Checked = j = tmpByte
                End With
            Next
            ' The register code is used as the list index, so it must lie within the PD list.
            PDToolStripMenuItem.Text = dC.PDListShrtMenu(tmpByte)
            If commPart Then myForm52.updateCommBox()
        End With
    End Sub
#Region " MODE Control"
    ''' <summary>
    ''' Event-driven call to set the MODE menu item. </summary>
    Private Sub MODEToolStripMenuItem_Click(sender As Object, e As System.EventArgs)
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        Dim tmpMenuItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim tmpStr As String = tmpMenuItem.Name
        ' The code is taken from the item's Name ending, the same way as for PD. For example,
        ' "MODEToolStripMenuItem3" gives 3.
        MODEToolStripMenuItem.Tag = CShort(Val(Strings.Right(tmpStr, 1)))
        updateMODEMenuItem(True, True)
    End Sub
    ''' <summary>
    ''' Update the MODE control.</summary>
    ''' <param name="readBox">True to transfer from MODEMenuItem to reg; false to transfer from reg to 
    ''' MODEMenuItem.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    Public Sub updateMODEMenuItem(readBox As Boolean, commPart As Boolean)
        With myRegs6952
            Dim j As Int16
            Dim tmpByte As Byte
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                tmpByte = MODEToolStripMenuItem.Tag
                .MODE(pOutNum) = tmpByte
            Else
                'Read OBDEREN6952 register to set the control
                .AutoRead = commPart
                tmpByte = .MODE(pOutNum)
                MODEToolStripMenuItem.Tag = tmpByte
            End If
            For j = 0 To pMODEToolStripMenuItems.Count - 1
                With pMODEToolStripMenuItems(j)
                    .Checked = j = tmpByte
                End With
            Next
            ' The register code is used as the list index, so it must lie within the MODE list.
            MODEToolStripMenuItem.Text = dC.MODEListShrtMenu(tmpByte)
            If commPart Then myForm52.updateCommBox()
        End With
    End Sub

#End Region
#Region "M:  Temp code MP and MD are fixed at 1 and 2 (divide by 2 outputs)"


    Private Sub MPToolStripBox_SelectedIndexChanged(Optional sender As Object = Nothing, Optional e As System.EventArgs = Nothing) Handles MPToolStripBox.SelectedIndexChanged
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        updateMPBox(True, True, True)
        updateMTextBox(False, False)
        updateFoutBox(False)
        updateMToolStrip(False, False)
    End Sub

    Private Sub updateMPBox(readBox As Boolean, commPart As Boolean, Optional readRegs As Boolean = True)
        With myRegs6952
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                ' The selected index is written as the MP code. The list runs ÷1..÷32, so code 0
                ' means ÷1. The box must have a selection, because CByte(-1) raises an
                ' OverflowException.
                pMP = CByte(MPToolStripBox.SelectedIndex)
                .MP(pOutNum) = pMP

            Else
                'Read OBDEREN6952 register to set the control
                If readRegs Then
                    .AutoRead = commPart
                    pMP = .MP(pOutNum)
                End If
                MPToolStripBox.SelectedIndex = pMP
            End If
            If commPart Then myForm52.updateCommBox()

        End With
    End Sub

    Private Sub MDToolStripBox_SelectedIndexChanged(Optional sender As Object = Nothing, Optional e As System.EventArgs = Nothing) Handles MDToolStripBox.SelectedIndexChanged
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        updateMDBox(True, True, True)
        updateMTextBox(False, False)
        updateFoutBox(False)
        updateMToolStrip(False, False)
    End Sub

    Private Sub updateMDBox(readBox As Boolean, commPart As Boolean, Optional readRegs As Boolean = True)
        With myRegs6952
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                .AutoWrite = commPart
                ' The selected index is written as the MD code, where index i means ÷2^i. For
                ' example, code 3 means ÷8.
                pMD = CByte(MDToolStripBox.SelectedIndex)
                .MD(pOutNum) = pMD
            Else
                'Read OBDEREN6952 register to set the control
                If readRegs Then
                    .AutoRead = commPart
                    pMD = .MD(pOutNum)
                End If
                MDToolStripBox.SelectedIndex = pMD
            End If
            If commPart Then myForm52.updateCommBox()

        End With
    End Sub

    ''' <summary>
    ''' Event-driven call to set/read the M count. Mono delivers Enter in the drop-down as a
    ''' Click, with no KeyDown, and closes the drop-down; it then runs as a leave does.</summary>
    Private Sub MTextBox_KeyDown_Leave(sender As Object, e As Object) Handles MToolStripTextBox.KeyDown, MToolStripTextBox.LostFocus, MToolStripTextBox.Click
        Dim hasKeyUpDn As Boolean = False
        Dim KeyUpDn As Int16 = 0
        If myForm52.SuspendEvents Or pSuspendEvents Then Exit Sub
        If e.GetType.Equals(GetType(System.Windows.Forms.KeyEventArgs)) Then
            'It is a keydown event
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
                hasKeyUpDn = True
                Select Case e.KeyCode
                    Case Keys.Up
                        KeyUpDn = 1
                    Case Keys.Down
                        KeyUpDn = -1
                End Select
            Else
                pMTextBoxPress = True
            End If
        ElseIf e.GetType.Equals(GetType(System.EventArgs)) Then
            If pMTextBoxPress Then
                'Is leave event
                hasKeyUpDn = True
            End If
        End If

        If hasKeyUpDn Then
            pMTextBoxPress = False
            ' While suspended, setting the MP and MD boxes below does not fire their handlers.
            ' This prevents a second write. readRegs False makes those boxes show the cached pMP
            ' and pMD instead of re-reading registers.
            pSuspendEvents = True
            updateMTextBox(True, True, KeyUpDn)
            updateMPBox(False, False, False)
            updateMDBox(False, False, False)
            pSuspendEvents = False
            updateFoutBox(False)
            updateMToolStrip(False, False)
        End If
    End Sub
    ''' <summary>
    ''' Update the M control.</summary>
    ''' <param name="readBox">True to transfer from MToolStripTextBox to reg; false to transfer from reg to 
    ''' MToolStripTextBox.</param>
    ''' <param name="commPart">True to write/read reg to/from the device.</param>
    Public Sub updateMTextBox(readBox As Boolean, commPart As Boolean, Optional KeyUpDn As Int16 = 0)
        With myRegs6952
            Dim tmpByte As Byte
            Dim tmpInt As Integer
            If readBox Then
                'User has changed box; set OBDEREN6952 control
                tmpInt = myForm52.toDec(MToolStripTextBox.Text, False) + KeyUpDn
                ' M is clamped to 1..4096. For example, "4096" followed by Up gives 4097, which is
                ' clamped back to 4096.
                tmpInt = CInt(myForm52.limit(tmpInt, devConst.MMIN, devConst.MMAX))
                ' The box then shows the M returned here, not the typed value. The stored MP and
                ' MD are the pair this call settles on.
                pM = dC.calcBestMDivs(CUShort(tmpInt), pMP, pMD)
                If commPart Then

                    ' AutoWrite is off so setting MP and MD only stages them. The single writeRegs
                    ' call at MADDR then sends both in one write.
                    .AutoWrite = False
                    .MP(pOutNum) = pMP
                    .MD(pOutNum) = pMD
                    'Write the content of both MP and MD
                    tmpByte = .MADDR(pOutNum)
                    .writeRegs(tmpByte, tmpByte, False, True)
                    myForm52.updateCommBox()
                End If
            Else
                'Read OBDEREN6952 register to set the control
                pM = CUShort(Format$(dC.calcMDivVal(pMP, pMD)))
                pMTextBoxPress = False
            End If
            MToolStripTextBox.Text = Format$(pM, "####0")
        End With
    End Sub
    ''' <summary>
    ''' Update the M divider menu</summary>
    ''' <param name="readRegs">True to read registers. </param>
    ''' <param name="commPart">True to write/read to the device.</param>
    ''' <remarks></remarks>
    Private Sub updateMToolStrip(Optional readRegs As Boolean = False, Optional commPart As Boolean = False)
        If readRegs Then
            With myRegs6952
                .AutoRead = commPart
                pMD = .MD(pOutNum)
                pMP = .MP(pOutNum)
                pM = dC.calcMDivVal(pMP, pMD)
            End With
        End If
        ' For example, pM = 32 shows "÷32 ►".
        MToolStripMenuItem.Text = Chr(247) & Format$(pM) & " ►"
    End Sub

    ''' <summary>
    ''' Update the FoutBox with the content of FvcoMHz and MDiv</summary>
    ''' <param name="getDivVals">If true, gets the MP and MD divider values from the 
    ''' registers.</param>
    ''' <remarks>This routine calculates the divider output frequency and delay.</remarks>
    Public Sub updateFoutBox(ByVal getDivVals As Boolean)
        Dim boxStr As String = ""
        Dim RegBoldFont As New Font(DDELBox.Font, FontStyle.Bold)
        Dim RegNormFont As New Font(DDELBox.Font, FontStyle.Regular)
        Dim PartIndex As Int16 = myForm52.settings.PartIndex
        Dim ADELRngE As Boolean = False
        Dim PD As Byte
        Dim PDALL As Boolean
        Dim selSRQEN As Boolean

        With myRegs6952
            .AutoRead = False

            If getDivVals Then
                'Get MP and MD from reg values
                pMP = .MP(pOutNum)
                pMD = .MD(pOutNum)
                pM = dC.calcMDivVal(pMP, pMD)
            End If

            'Load PD and find selected FOUT
            PD = .PD(pOutNum)
            ' The global PDALL bit powers this output down the same way as its own PD code 3.
            PDALL = (.PDALL = 1) Or (PD = 3)
            selSRQEN = (.SRQEN(pOutNum) = 1 And .PDSRQ = 0)

            'Write output count
            If pFvcoMHz <= 0.0 Or pM = 0 Then
                pFoutMHz = 0
                pTdns = 0
            Else
                ' Example: a 2500 MHz VCO with M = 4 gives 625 MHz.
                pFoutMHz = pFvcoMHz / CDec(pM)
                pTdns = dC.getTdpsFromIndex(.ADEL(pOutNum), pFoutMHz) / 1000
                ' Digital delay adds to Td only when SRQEN is set and PDSRQ is 0. For example,
                ' DDEL 31 with a VCO of 2500 MHz adds 500 * 31 / 2500 = 6.2 ns.
                If selSRQEN Then pTdns += 500.0R * .DDEL(pOutNum) / pFvcoMHz
                ' If the ADEL index exceeds the maximum allowed for this output frequency, the box
                ' turns red and shows "ADEL too Hi!" in place of Td.
                If .ADEL(pOutNum) > dC.getMaxADELIndex(pFoutMHz) Then ADELRngE = True
            End If

        End With

        With FoutBox
            .Text = ""
            ' Display priority is full power-down, then divider power-down (PD 2), then mute (PD
            ' 1), then the range check. Only the last two states colour the text red or black.
            If PD = 3 Or PDALL Then
                .ForeColor = Color.Blue
                .Font = RegBoldFont
                .Text = "PwrDwn"
            Else
                If PD = 2 Then
                    .ForeColor = Color.MediumOrchid
                    .Font = RegBoldFont
                    .Text = "PD"
                ElseIf PD = 1 Then
                    .ForeColor = Color.MediumOrchid
                    .Font = RegBoldFont
                    .Text = "M"
                ElseIf myForm52.oobTest(pFoutMHz, 0.1, myForm52.settings.VCOparamsA(PartIndex).FreqMaxMHz) Or ADELRngE Then
                    .ForeColor = Color.Red
                    .Font = RegBoldFont
                Else
                    .ForeColor = Color.Black
                    .Font = RegNormFont
                End If
                ' The digits left for the frequency shrink by the length of any prefix. After
                ' "PD", 7 - 2 = 5 places remain; after "M", 6 remain.
                .Text &= myForm52.stringRound(pFoutMHz, CShort(7 - .Text.Length), False, False, False)
                If pTdns > 0 Then
                    If ADELRngE Then
                        .Text &= vbCrLf & "ADEL too Hi!"
                    Else
                        .Text &= vbCrLf & "Td " & myForm52.stringRound(pTdns, 6, False, False, False)
                    End If
                End If
            End If
        End With
    End Sub
#End Region
    ''' <summary>
    ''' Load the OBDEREN6952 Object with box values (readBox true) or load boxes
    ''' with register values (readBox false). </summary>
    ''' <param name="readBox">True to load Registers with box values; False to load
    ''' boxes with register values.</param>
    ''' <param name="commPart">True to write/read to the device. </param>
    ''' <remarks>This method is used to initialize the transfer between the OBDEREN6952
    ''' object and the controls for the output number.</remarks>
    Public Sub updateAllBoxes(ByVal readBox As Boolean, ByVal commPart As Boolean)
        Dim startAddr As Int16
        ' Setting controls below would otherwise fire their handlers and write values back while
        ' they are still being loaded.
        pSuspendEvents = True
        If Not readBox And commPart Then
            'Read ALL Registers at once
            startAddr = myRegs6952.MADDR(pOutNum)
            ' For a device read, the output's block of four registers starting at MADDR is read in
            ' one transfer first.
            myRegs6952.readRegs(startAddr, CByte(startAddr + devConst.OUTPUTBYTES - 1), False, True, True)
        End If

        updateOINVBox(readBox, commPart)
        updateSRQENBox(readBox, commPart)
        updateDDELBox(readBox, commPart)
        updateADELBox(readBox, commPart)

        updatePDMenuItem(readBox, commPart)
        updateMODEMenuItem(readBox, commPart)

        updateMPBox(readBox, commPart)
        updateMDBox(readBox, commPart)
        updateMTextBox(readBox, commPart, 0)
        updateMToolStrip(readBox, commPart)
        If readBox And commPart Then
            'Write ALL Registers at once
            startAddr = myRegs6952.MADDR(pOutNum)
            ' For a device write, the same four-register block is sent in one transfer after all
            ' controls have been copied.
            myRegs6952.writeRegs(startAddr, CByte(startAddr + devConst.OUTPUTBYTES - 1), False, True)
        End If

        pSuspendEvents = False
    End Sub


    ''' <summary>
    ''' Property for the input and output number (1 through 4)</summary>
    ''' <value>Input output number (1 through 4)</value>
    ''' <returns>Input output number (1 through 4)</returns>
    ''' <remarks></remarks>
    Public Property OutNum As Byte
        Get
            Return pOutNum
        End Get
        Set(value As Byte)
            ' initLabels replaces only the first "@" in each caption. Once replaced, no "@"
            ' remains, so only the first OutNum assignment changes the labels.
            pOutNum = value
            Me.SuspendLayout()
            initLabels()
            Me.ResumeLayout(False)
        End Set
    End Property
    ''' <summary>
    ''' Input VCO frequency in MHz</summary>
    ''' <value>VCO frequency in MHz</value>
    ''' <returns>VCO frequency in MHz</returns>
    ''' <remarks></remarks>
    Public Property FvcoMHz As Decimal
        Get
            Return pFvcoMHz
        End Get
        Set(ByVal value As Decimal)
            ' Setting the VCO frequency does not refresh the display; call updateFoutBox
            ' afterwards.
            pFvcoMHz = value
        End Set
    End Property
    ''' <summary>
    ''' Output frequency in MHz</summary>
    ''' <value>Output frequency in MHz</value>
    ''' <returns>Output frequency in MHz</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property FoutMHz As Decimal
        Get
            Return pFoutMHz
        End Get
    End Property
    ''' <summary>
    ''' Output time delay in ns</summary>
    ''' <value>Output time delay in ns</value>
    ''' <returns>Output time delay in ns</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property Tdns As Double
        Get
            Return pTdns
        End Get
    End Property
    ''' <summary>
    ''' M divider value</summary>
    ''' <value>M divider value M</value>
    ''' <returns>Current M divider value</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property M As UInt16
        Get
            Return pM
        End Get
    End Property

End Class
