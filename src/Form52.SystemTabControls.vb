' Keeps the controls on the system tab of the form in step with the Regs6952 register object and
' with the saved settings. It covers the reference and VCO frequency boxes, the R and N divider
' boxes, the charge-pump and lock options, the status and x bits, and the SYNC and SYSREF menus.
' Each control has an event handler and an update routine. The handler writes the control's value
' into a register field; the update routine, given readPart or readBox False, copies the register
' field back into the control. AutoWrite or AutoRead is set from the caller's flag just before
' each register field is assigned or read. After a write, either updateCommBox or
' RefreshStatButton_Click runs, and updateSysFreqVals passes the resulting Fvco to every output
' strip.
Partial Public Class Form52
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With readBox True the reference frequency is parsed from the box and clamped to 1 through
    ''' FREFMAXMHZ for the current part. With readBox False it is taken from settings instead.
    ''' Either way the rounded value is written back to the box and saved to settings.FrefSysMHz.
    ''' </summary>
    Private Sub updateRefTextBox(Optional readBox As Boolean = True)
        With RefTextBox
            Dim fRef As Double
            If Not readBox Then
                fRef = settings.FrefSysMHz
            Else
                ' Clamping runs before the minimum check, so 0.5 becomes 1. A value between 1 and
                ' FREFMINMHZ is still accepted and saved, but it is flagged in red by the check
                ' below.
                fRef = limit(parseDbl(Trim(RefTextBox.Text)), 1, dC.FREFMAXMHZ(partIndex))
            End If
            .Text = stringRound(fRef, 4, True)
            settings.FrefSysMHz = fRef
            ' Values under the part's minimum are kept rather than raised; they are shown red and
            ' bold so the user sees the problem without the entry being rewritten.
            If fRef < dC.FREFMINMHZ(partIndex) Then
                .ForeColor = Color.Red
                .Font = New Font(.Font, FontStyle.Bold)
            Else
                .ForeColor = Color.Black
                .Font = New Font(.Font, FontStyle.Regular)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Commits an edit only if a key other than Enter was pressed since the last commit, so tabbing
    ''' through the box without typing changes nothing.
    ''' </summary>
    Private Sub VCOTextBox_Leave(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles VCOTextBox.Leave
        ' In the 52 run mode (is52 set and is53SysMode clear), the VCO box is read-only and its
        ' value is computed from R and N, so typed input is ignored.
        If SuspendEvents Or (settings.is52 And Not settings.is53SysMode) Then Exit Sub
        If VCOBoxPress Then
            VCOBoxPress = False
            updateVCOTextBox()
            updateSysFreqVals()
        End If
    End Sub

    Private Sub VCOTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VCOTextBox.KeyDown
        If SuspendEvents Or (settings.is52 And Not settings.is53SysMode) Then Exit Sub
        ' Enter commits at once and clears VCOBoxPress, so the Leave that follows does not commit
        ' the same value a second time.
        If e.KeyCode = Keys.Enter Then
            VCOBoxPress = False
            updateVCOTextBox()
            updateSysFreqVals()
        Else
            VCOBoxPress = True
        End If
    End Sub

    ''' <summary>
    ''' In the 52 run mode the box becomes a read-only Fvco display. Otherwise it is an editable Fin
    ''' entry, clamped to 1 through FVCOMAXMHZ and saved to settings.FvcoSysMHz.
    ''' </summary>
    Private Sub updateVCOTextBox(Optional readBox As Boolean = True)
        With VCOTextBox
            If settings.is52 And Not settings.is53SysMode Then
                'do not allow changes to VCO
                If Not .ReadOnly Then '1st time entering run mode
                    .ReadOnly = True
                    .BackColor = FpfdTextBox.BackColor
                    FvcoLabel.Text = "Fvco"
                    settings.FvcoSysMHz = 0
                End If
            Else
                ' Switching back out of run mode restores the editable look and the Fin label
                ' once; the value is then parsed or restored exactly as in updateRefTextBox.
                If .ReadOnly Then
                    .ReadOnly = False
                    .BackColor = RefTextBox.BackColor
                    FvcoLabel.Text = "Fin"
                End If
                Dim fVCO As Double
                If Not readBox Then
                    fVCO = settings.FvcoSysMHz
                Else
                    fVCO = limit(parseDbl(Trim(VCOTextBox.Text)), 1, dC.FVCOMAXMHZ(partIndex))
                End If
                .Text = stringRound(fVCO, 4, True)
                settings.FvcoSysMHz = fVCO
                ' Below FVCOMINMHZ the value is kept but flagged red and bold, like the reference
                ' box.
                If fVCO < dC.FVCOMINMHZ(partIndex) Then
                    .ForeColor = Color.Red
                    .Font = New Font(.Font, FontStyle.Bold)
                Else
                    .ForeColor = Color.Black
                    .Font = New Font(.Font, FontStyle.Regular)
                End If
            End If

        End With
    End Sub

    Private Sub RTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RTextBox.KeyDown
        If SuspendEvents Then Exit Sub
        ' Up and Down step the divider by one, and Enter commits the typed value. All three clear
        ' RBoxPress first, so the next Leave does not commit again.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            RBoxPress = False
            Select Case e.KeyCode
                Case Keys.Up
                    updateRTextBox(True, True, 1)
                Case Keys.Down
                    updateRTextBox(True, True, -1)
                Case Else
                    updateRTextBox(True, True)
            End Select
            updateSysFreqVals()
            ' Called with its first two arguments omitted and the third True after every committed
            ' R change.
            RefreshStatButton_Click(, , True)
        Else
            RBoxPress = True
        End If
    End Sub

    Private Sub RTextBox_Leave(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles RTextBox.Leave
        If SuspendEvents Then Exit Sub
        If RBoxPress Then
            RBoxPress = False
            updateRTextBox(True, True)
            updateSysFreqVals()
            RefreshStatButton_Click(, , True)
        End If
    End Sub

    ''' <summary>
    ''' With readBox False, R is read from the RD register field into the box, and RBoxPress is
    ''' cleared so that a pending edit is dropped. With readBox True, the box text plus KeyUpDn is
    ''' clamped to RMIN through RMAX and written to RD. commPart sets AutoRead or AutoWrite for that
    ''' access and decides whether updateCommBox runs.
    ''' </summary>
    Private Sub updateRTextBox(readBox As Boolean, commPart As Boolean, Optional KeyUpDn As Short = 0)
        Dim R As Integer
        Dim clickAdd As Boolean = False
        With Regs6952
            If Not readBox Then
                .AutoRead = commPart
                R = .RD
                RBoxPress = False
            Else
                ' For example, with "10" in the box and the Up key, R becomes 11. If RMAX were 10,
                ' the clamp below would hold it at 10, and the box would be rewritten to show
                ' that.
                R = toDec(RTextBox.Text, False) + KeyUpDn
                R = Int(limit(R, devConst.RMIN, devConst.RMAX))
                .AutoWrite = commPart
                .RD = R
                If commPart Then
                    ' showCPToolTip(False) runs only when the new R is also being sent to the
                    ' part.
                    showCPToolTip(False)
                End If
            End If
            RTextBox.Text = Format(R, "###0")
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub NTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NTextBox.KeyDown
        If SuspendEvents Then Exit Sub
        ' Same key handling as the R box: Up and Down step N by one, and Enter commits the typed
        ' value.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            NBoxPress = False
            Select Case e.KeyCode
                Case Keys.Up
                    updateNTextBox(True, True, 1)
                Case Keys.Down
                    updateNTextBox(True, True, -1)
                Case Else
                    updateNTextBox(True, True)
            End Select
            updateSysFreqVals()
            RefreshStatButton_Click(, , True)
            updateCommBox()
        Else
            NBoxPress = True
        End If
    End Sub

    Private Sub NTextBox_Leave(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles NTextBox.Leave
        If SuspendEvents Then Exit Sub
        If NBoxPress Then
            NBoxPress = False
            updateNTextBox(True, True)
            updateSysFreqVals()
            RefreshStatButton_Click(, , True)
            updateCommBox()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors updateRTextBox for the ND field, clamped to NDMIN through NDMAX. In the read-box
    ''' path, AutoRead is cleared before the write.
    ''' </summary>
    Private Sub updateNTextBox(readBox As Boolean, commPart As Boolean, Optional KeyUpDn As Short = 0)
        Dim N As Integer
        Dim clickAdd As Boolean = False
        With Regs6952
            If Not readBox Then
                .AutoRead = commPart
                N = .ND
                NBoxPress = False
            Else
                .AutoRead = False
                N = toDec(NTextBox.Text, False) + KeyUpDn
                N = Int(limit(N, devConst.NDMIN, devConst.NDMAX))
                .AutoWrite = commPart
                .ND = N
                If commPart Then
                    showCPToolTip(False)
                End If
            End If
            NTextBox.Text = Format(N, "####0")
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Picks the VCO frequency for the outputs. In the 52 run mode it is computed from the loop
    ''' registers; otherwise the user's Fin from settings is used. It is then pushed to every output
    ''' strip, indices 0 through MAXOUTPUT inclusive, and each strip's output box is refreshed.
    ''' </summary>
    Private Sub updateSysFreqVals()
        Dim FvcoMHz As Decimal
        If settings.is52 And Not settings.is53SysMode Then
            FvcoMHz = updateSysLoopFreqs()
        Else
            FvcoMHz = settings.FvcoSysMHz
        End If
        For i As UShort = 0 To devConst.MAXOUTPUT
            With sysOutStrips(i)
                .FvcoMHz = FvcoMHz
                .updateFoutBox(False)
            End With
        Next
    End Sub

    ''' <summary>
    ''' Computes Fpfd = Fref / RD and Fvco = Fpfd × ND. Fref comes from the reference box text, not
    ''' from settings. Both values are displayed and flagged red and bold when out of range, and
    ''' Fvco is returned.
    ''' </summary>
    Private Function updateSysLoopFreqs()
        Dim S2 As String = ""
        Dim Fref As Decimal, FpfdMHz As Decimal
        Dim normalFont As New Font(RefTextBox.Font, FontStyle.Regular)
        Dim boldFont As New Font(RefTextBox.Font, FontStyle.Bold)
        Dim FvcoMHz As Decimal
        Dim r As UInt32, n As UInt32, R2 As Integer
        Dim outOfBounds As Boolean
        Fref = parseDec(Trim(RefTextBox.Text))
        With Regs6952
            .AutoRead = False
            r = .RD
            n = .ND
            R2 = .RAO
            ' A value of 1 in either PDALL or PDPLL marks both the Fvco and Fpfd displays as out
            ' of bounds, whatever their frequencies are.
            outOfBounds = (.PDALL = 1) Or (.PDPLL = 1)
        End With
        ' R = 0 would divide by zero, so Fpfd and therefore Fvco are shown as 0 instead.
        If r = 0 Then
            FpfdMHz = 0
        Else
            FpfdMHz = Fref / r
        End If
        ' For example, Fref 100 MHz with R 4 gives Fpfd 25 MHz, and N 80 then gives Fvco 2000 MHz.
        FvcoMHz = FpfdMHz * n
        With VCOTextBox
            .Text = stringRound(FvcoMHz, 4, True, True, False)
            ' Fvco is checked against the VCO limits from settings for the current part; Fpfd is
            ' checked against the fixed FPFDMINMHZ to FPFDMAXMHZ range.
            If oobTest(CDbl(FvcoMHz), settings.VCOparamsA(partIndex).FreqMinMHz, settings.VCOparamsA(partIndex).FreqMaxMHz) Or outOfBounds Then
                .ForeColor = Color.Red
                .Font = boldFont
            Else
                .ForeColor = Color.Black
                .Font = normalFont
            End If
        End With
        'show Fpfd with correct number of significant digits
        FpfdTextBox.Text = selectUnits(FpfdMHz, 4, S2)
        ' selectUnits returns the scaled number and sets S2 to the unit text, which goes in the
        ' label next to the box.
        FpfdLabel2.Text = S2
        If oobTest(CDbl(FpfdMHz), devConst.FPFDMINMHZ, devConst.FPFDMAXMHZ) Or outOfBounds Then
            FpfdTextBox.ForeColor = Color.Red
            FpfdTextBox.Font = boldFont
        Else
            FpfdTextBox.ForeColor = Color.Black
            FpfdTextBox.Font = normalFont
        End If
        Return FvcoMHz
    End Function

    ''' <summary>
    ''' The event handlers below share one pattern. SuspendEvents lets code that sets a control's
    ''' value suppress the write-back. writePart is copied to AutoWrite before the register field is
    ''' assigned, so the flag is in effect for that assignment. Programmatic calls can pass
    ''' writePart False to change only the register field.
    ''' </summary>
    Private Sub BSTBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                      Optional ByVal writePart As Boolean = True) Handles BSTBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            ' A checked box is True, which is -1 in Visual Basic, so negating it stores 1;
            ' unchecked stores 0.
            .BST = -(BSTBox.Checked)
            If writePart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updateBSTBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            ' The reverse conversion: a field value of 1 becomes -1, which is True, and 0 becomes
            ' False.
            BSTBox.Checked = -(.BST)
        End With
    End Sub

    Private Sub FILTRBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                        Optional ByVal writePart As Boolean = True) Handles FILTRBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .FILTR = -(FILTRBox.Checked)
            If writePart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updateFILTRBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            FILTRBox.Checked = -(.FILTR)
        End With
    End Sub

    Private Sub FILTVBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                        Optional ByVal writePart As Boolean = True) Handles FILTVBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .FILTV = -(FILTVBox.Checked)
            If writePart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updateFILTVBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            FILTVBox.Checked = -(.FILTV)
        End With
    End Sub

    Private Sub PDREFPKBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                          Optional ByVal writePart As Boolean = True) Handles PDREFPKBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .PDREFPK = -(PDREFPKBox.Checked)
            If writePart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updatePDREFPKBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            PDREFPKBox.Checked = -(.PDREFPK)
        End With
    End Sub

    Private Sub PDVCOPKBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                          Optional ByVal writePart As Boolean = True) Handles PDVCOPKBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .PDVCOPK = -(PDVCOPKBox.Checked)
            If writePart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updatePDVCOPKBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            PDVCOPKBox.Checked = -(.PDVCOPK)
        End With
    End Sub

    ''' <summary>
    ''' The charge-pump and lock controls from here on finish with RefreshStatButton_Click instead
    ''' of updateCommBox.
    ''' </summary>
    Private Sub CPWIDEBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                         Optional ByVal writePart As Boolean = True) Handles CPWIDEBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .CPWIDE = -(CPWIDEBox.Checked)
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateCPWIDEBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            CPWIDEBox.Checked = -(.CPWIDE)
        End With
    End Sub

    Private Sub CPRSTBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                        Optional ByVal writePart As Boolean = True) Handles CPRSTBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            ' Unchecking the box clears its ToolTipCPActive tip before the register is written.
            ' The update routine does the same when the register read leaves the box unchecked.
            If Not CPRSTBox.Checked Then
                ToolTipCPActive.SetToolTip(CPRSTBox, "")
            End If
            .AutoWrite = writePart
            .CPRST = -(CPRSTBox.Checked)
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateCPRSTBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            CPRSTBox.Checked = -(.CPRST)
            If Not CPRSTBox.Checked Then
                ToolTipCPActive.SetToolTip(CPRSTBox, "")
            End If
        End With
    End Sub

    Private Sub CPUPBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                       Optional ByVal writePart As Boolean = True) Handles CPUPBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            If Not CPUPBox.Checked Then
                ToolTipCPActive.SetToolTip(CPUPBox, "")
            End If
            .AutoWrite = writePart
            .CPUP = -(CPUPBox.Checked)
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateCPUPBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            CPUPBox.Checked = -(.CPUP)
        End With
    End Sub

    Private Sub CPDNBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                       Optional ByVal writePart As Boolean = True) Handles CPDNBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            If Not CPDNBox.Checked Then
                ToolTipCPActive.SetToolTip(CPDNBox, "")
            End If
            .AutoWrite = writePart
            .CPDN = -(CPDNBox.Checked)
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateCPDNBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            CPDNBox.Checked = -(.CPDN)
        End With
    End Sub

    Private Sub CPINVBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                        Optional ByVal writePart As Boolean = True) Handles CPINVBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .CPINV = -(CPINVBox.Checked)
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateCPINVBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            CPINVBox.Checked = -(.CPINV)
        End With
    End Sub

    Private Sub CPBox_SelectedIndexChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                           Optional ByVal writePart As Boolean = True) Handles CPBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .CP = CPBox.SelectedIndex
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scans CPList for an exact text match and returns its index. When nothing matches, the loop
    ''' runs to completion and returns CPList.Length, which is one past the last valid index.
    ''' </summary>
    Private Function getCPIndex(ByRef itemText As String) As Byte
        Dim i As Byte
        For i = 0 To dC.CPList.Length - 1
            If dC.CPList(i) = itemText Then
                Exit For
            End If
        Next
        Return i
    End Function

    Private Sub updateCPBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            ' The register value is clamped to a valid list index before it is selected, so an
            ' out-of-range CP value shows the first or last entry instead of raising an error.
            Dim index As Byte = Int(limit(.CP, 0, dC.CPList.Length - 1))
            CPBox.SelectedIndex = index
        End With
    End Sub

    Private Sub CPMIDBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                        Optional ByVal writePart As Boolean = True) Handles CPMIDBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            If Not CPMIDBox.Checked Then
                ToolTipCPActive.SetToolTip(CPMIDBox, "")
            End If
            .AutoWrite = writePart
            .CPMID = -(CPMIDBox.Checked)
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateCPMIDBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            CPMIDBox.Checked = -(.CPMID)
            If Not CPMIDBox.Checked Then
                ToolTipCPActive.SetToolTip(CPMIDBox, "")
            End If
        End With
    End Sub

    Private Sub LKWINBox_SelectedIndexChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                              Optional ByVal writePart As Boolean = True) Handles LKWINBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .LKWIN = LKWINBox.SelectedIndex
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateLKWINBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            ' Sets the combo box text from the list entry at the LKWIN index, rather than setting
            ' SelectedIndex.
            LKWINBox.Text = dC.LKWINList(.LKWIN)
        End With
    End Sub

    Private Sub LKCTBox_SelectedIndexChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                            Optional ByVal writePart As Boolean = True) Handles LKCTBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        With Regs6952
            .AutoWrite = writePart
            .LKCT = LKCTBox.SelectedIndex
            If writePart Then
                RefreshStatButton_Click(, , True)
            End If
        End With
    End Sub

    Private Sub updateLKCTBox(readPart As Boolean)
        With Regs6952
            .AutoRead = readPart
            LKCTBox.Text = dC.LKCTList(.LKCT)
        End With
    End Sub

    ''' <summary>
    ''' A single handler serves all seven stat bit boxes. When a box raises the event, the bit index
    ''' comes from the fifth character of its name: "stat3Box" gives 3. When called from code with
    ''' sender Nothing, the senderIndex argument is used instead.
    ''' </summary>
    Private Sub statRegBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                          Optional ByVal senderIndex As Short = 0, Optional ByVal writePart As Boolean = True) Handles stat0Box.CheckedChanged, stat1Box.CheckedChanged, stat2Box.CheckedChanged, stat3Box.CheckedChanged, stat4Box.CheckedChanged, stat5Box.CheckedChanged, stat6Box.CheckedChanged
        If SuspendEvents Then Exit Sub
        Dim s As String
        If sender IsNot Nothing Then
            Dim r As CheckBox = sender
            s = r.Name
            senderIndex = Val(Mid(s, 5, 1))
        End If
        With Regs6952
            .AutoWrite = writePart
            .STATbits(senderIndex) = -(statBoxes(senderIndex).Checked)
            If writePart Then
                ' A written bit changes the status register, so the status box is redrawn from the
                ' register, without a read, before the part update.
                updateStatBox(False)
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updateStatRegBox(readPart As Boolean, ByVal index As Short)
        With Regs6952
            .AutoRead = readPart
            statBoxes(index).Checked = -(.STATbits(index))
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as the stat bits, over eight boxes. The index is the second character of the
    ''' name, so "x5Box" gives 5.
    ''' </summary>
    Private Sub xBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing,
                                    Optional ByVal senderIndex As Short = 0, Optional ByVal writePart As Boolean = True) Handles x0Box.CheckedChanged, x1Box.CheckedChanged, x2Box.CheckedChanged, x3Box.CheckedChanged, x4Box.CheckedChanged, x5Box.CheckedChanged, x6Box.CheckedChanged, x7Box.CheckedChanged
        If SuspendEvents Then Exit Sub
        Dim s As String
        If sender IsNot Nothing Then
            Dim r As CheckBox = sender
            s = r.Name
            senderIndex = Val(Mid(s, 2, 1))
        End If
        With Regs6952
            .AutoWrite = writePart
            .x(senderIndex) = -(xBoxes(senderIndex).Checked)
            If writePart Then
                updateStatBox(False)
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub updatexBox(readPart As Boolean, ByVal index As Short)
        With Regs6952
            .AutoRead = readPart
            xBoxes(index).Checked = -(.x(index))
        End With
    End Sub

    ''' <summary>
    ''' When TEMPO is nonzero the box shows a "V→°C" prompt for the voltage-to-temperature
    ''' converter; otherwise it shows the STAT value and drops any pending converter entry. Either
    ''' way the box is left read-only.
    ''' </summary>
    Private Sub updateStatBox(readPart As Boolean)
        Dim tempOn As Boolean
        Dim S2 As String
        With Regs6952
            .AutoRead = readPart
            tempOn = -(.TEMPO)
            If tempOn Then
                S2 = "V→°C"
            Else
                S2 = Format(.STAT)
                StatBoxPress = False
            End If
        End With
        With StatBox
            .ReadOnly = True
            .Text = S2
        End With
    End Sub

    ''' <summary>
    ''' Only in temperature mode does a click clear the box and make it editable, ready for a
    ''' voltage to be typed in.
    ''' </summary>
    Private Sub StatBox_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatBox.Click
        With Regs6952
            .AutoRead = False
            Dim tempOn As Boolean = -(.TEMPO)
            If tempOn Then
                StatBox.Text = ""
                StatBox.ReadOnly = False
            End If
        End With
    End Sub

    Private Sub StatBox_Leave(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles StatBox.Leave
        If SuspendEvents Then Exit Sub
        StatBox.ReadOnly = True
    End Sub

    Private Sub StatBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StatBox.KeyDown
        If SuspendEvents Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            StatBoxPress = False
            stuffStatTempBox()
        Else
            StatBoxPress = True
        End If
    End Sub

    Private Sub stuffStatTempBox()
        With StatBox
            ' The typed voltage is clamped to 0 through 1000, converted by
            ' settings.calcTempfromVolts, and shown rounded to whole degrees with a °C suffix.
            Dim t As Double = limit(parseDbl(Trim(StatBox.Text)), 0, 1000)
            .Text = stringRound(settings.calcTempfromVolts(t), 0) & "°C"
        End With
    End Sub

    Private Sub SRQMDItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SRQMDItem0.Click, SRQMDItem1.Click
        If SuspendEvents Then Exit Sub
        Dim item As ToolStripMenuItem = sender
        Dim s As String = item.Name
        ' Both menu items share this handler. The last character of the item name, 0 or 1, is the
        ' mode, and it is stored in the parent item's Tag for updateSRQMDItem to read.
        Dim index As Short = Val(Microsoft.VisualBasic.Right(s, 1))
        SRQMDItem.Tag = index
        updateSRQMDItem(True, True)
    End Sub

    ''' <summary>
    ''' The parent menu item's Tag holds the current mode. readBox True sends the Tag to the SRQMD
    ''' field; readBox False loads the field into the Tag. The two check marks and the menu text are
    ''' then redrawn from that mode.
    ''' </summary>
    Public Sub updateSRQMDItem(readBox As Boolean, commPart As Boolean)
        With Regs6952
            Dim mode As Byte
            If readBox Then
                .AutoWrite = commPart
                mode = SRQMDItem.Tag
                .SRQMD = mode
            Else
                .AutoRead = commPart
                mode = .SRQMD
                SRQMDItem.Tag = mode
            End If
            SRQMDItem0.Checked = (mode = 0)
            SRQMDItem1.Checked = (mode = 1)

            ' Only modes 0 and 1 have text; any other value leaves the menu text unchanged, and
            ' both items end up unchecked.
            Select Case mode
                Case 0
                    SRQMDItem.Text = "SYNC mode ►"
                Case 1
                    SRQMDItem.Text = "SYSREF mode ►"
            End Select
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub SYNCToolStripLabel_Click(sender As Object, e As EventArgs) Handles SYNCToolStripLabel.Click
        SYNCToolStrip.ShowDropDown()
    End Sub

    Public Sub updateSYNCToolStrip()
        ' PARSYNC index 0 shows EZSync with the EZMD role as its label; index 1 shows ParallelSync
        ' with no label. With no selection (index -1), the strip stays as it was.
        Select Case PARSYNCComboBox.SelectedIndex
            Case 0
                SYNCToolStrip.Text = "EZSync mode ►"
                Select Case EZMDComboBox.SelectedIndex
                    Case 0
                        SYNCToolStripLabel.Text = "standalone/controller"
                    Case 1
                        SYNCToolStripLabel.Text = "follower"
                End Select
            Case 1
                SYNCToolStrip.Text = "ParalleSync mode ►"
                SYNCToolStripLabel.Text = ""
        End Select
    End Sub

    Private Sub PARSYNCComboBox_SelectedIndexChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles PARSYNCComboBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updatePARSYNCComboBox(True, True)
        updateSYNCToolStrip()
        ' After a PARSYNC change, updateSSRQBox runs with both flags False.
        updateSSRQBox(False, False)
    End Sub

    Public Sub updatePARSYNCComboBox(readBox As Boolean, commPart As Boolean)
        With Regs6952
            If readBox Then
                .AutoWrite = commPart
                .PARSYNC = PARSYNCComboBox.SelectedIndex
            Else
                .AutoRead = commPart
                PARSYNCComboBox.SelectedIndex = .PARSYNC
            End If
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub EZMDComboBox_SelectedIndexChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles EZMDComboBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateEZMDComboBox(True, True)
        updateSYNCToolStrip()
    End Sub

    Public Sub updateEZMDComboBox(readBox As Boolean, commPart As Boolean)
        With Regs6952
            If readBox Then
                .AutoWrite = commPart
                .EZMD = EZMDComboBox.SelectedIndex
            Else
                .AutoRead = commPart
                EZMDComboBox.SelectedIndex = .EZMD
            End If
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub SYSREFToolStripLabel_Click(sender As Object, e As EventArgs) Handles SYSREFToolStripLabel.Click
        SYSREFToolStrip.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Reads SYSCAS with AutoRead cleared. Normal mode labels the strip with the SYSCT combo text;
    ''' cascaded mode leaves the label empty.
    ''' </summary>
    Public Sub updateSYSREFToolStrip()
        Regs6952.AutoRead = False
        Select Case Regs6952.SYSCAS
            Case 0
                SYSREFToolStrip.Text = "Normal SYSREF ►"
                SYSREFToolStripLabel.Text = SYSCTComboBox.Text
            Case 1
                SYSREFToolStrip.Text = "cascaded SYSREF ►"
                SYSREFToolStripLabel.Text = ""
        End Select
    End Sub

    Private Sub SYSCTComboBox_SelectedIndexChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles SYSCTComboBox.SelectedIndexChanged
        If SuspendEvents Then Exit Sub
        updateSYSCTComboBox(True, True)
        ' The toolstrip is refreshed after the register write, because its label copies the SYSCT
        ' combo text.
        updateSYSREFToolStrip()
    End Sub

    Public Sub updateSYSCTComboBox(readBox As Boolean, commPart As Boolean)
        With Regs6952
            If readBox Then
                .AutoWrite = commPart
                .SYSCT = SYSCTComboBox.SelectedIndex
            Else
                .AutoRead = commPart
                SYSCTComboBox.SelectedIndex = .SYSCT
            End If
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    Private Sub SSRQBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing) Handles SSRQBox.CheckedChanged
        If SuspendEvents Then Exit Sub
        updateSSRQBox(True, True)
    End Sub

End Class
