' Keeps the System tab, the status boxes, part and DC590 board menus, comm switches, settings and
' noise files, register export, printing and plotting in step with the shared Regs6952 object.
' Each checkbox has a CheckedChanged handler that stores the box into a Regs6952 field, with
' AutoWrite set from writePart. Each checkbox also has an update routine that copies the field
' back into the box, with AutoRead set from its flag. updateAllSysBoxes reads the part in bulk and
' then refreshes every box from the held values, while SuspendEvents holds the handlers off.
' WrAllSysButton_Click runs the handlers with writePart False to stage the fields, then sends them
' in one writeRegs call. settings.is52, set in updatePartBox, decides which diagram and loop
' controls show and which plots run.
Imports System.ComponentModel
Imports CALDANO.settings
Imports System.Threading

Partial Public Class Form52
    Inherits System.Windows.Forms.Form

#Region "Individual Control Change"

    'updates the SSRQ box
    Private Sub updateSSRQBox(ByVal readBox As Boolean, ByVal commPart As Boolean)
        ' readBox picks the direction: False copies the SSRQ field into the box, and True copies
        ' the box into the field. Fields hold 0 or 1, and a checked box converts to True (-1), so
        ' negation maps both ways. For example, SSRQ = 1 gives -1, which checks the box, and a
        ' checked box stores -(-1) = 1. commPart becomes AutoRead or AutoWrite for that one
        ' access.
        Dim tempBool As Boolean

        With Regs6952
            .AutoRead = False
            ' AutoRead is cleared before PARSYNC is read, so the enable state comes from the value
            ' already held in Regs6952.
            tempBool = (.PARSYNC = 1)
            'write it
            If readBox = False Then
                .AutoRead = commPart
                SSRQBox.Checked = -.SSRQ
            Else
                .AutoWrite = commPart
                .SSRQ = -SSRQBox.Checked
            End If
            'update the box

            If SSRQBox.Enabled = tempBool Then
                ' The net effect is Enabled = Not (PARSYNC = 1): the box is usable only while
                ' PARSYNC is not 1, and Enabled is assigned only when it would change.
                SSRQBox.Enabled = Not (tempBool)
            End If
            'update Comm
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    ''' <summary>
    ''' On a user click, this writes RAO at once through updateRAOBox(True, True). It then
    ''' re-evaluates the diagram, reloads SSRQ from held values and recalculates the frequencies.
    ''' The SuspendEvents check keeps it from running while boxes are set in code.
    ''' </summary>
    Private Sub RAOBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal writePart As Boolean = True) Handles RAOBox.CheckedChanged

        If SuspendEvents Then Exit Sub
        With Regs6952

            updateRAOBox(True, True)
            updateTabPic(False)
            updateSSRQBox(False, False)
            updateSysFreqVals()

        End With
    End Sub

    ''' <summary>
    ''' This follows the same direction rule as updateSSRQBox, for the RAO field. After either
    ''' direction, updateTabPic(False) re-checks the part and diagram from held values, and commPart
    ''' also refreshes the comm label.
    ''' </summary>
    Private Sub updateRAOBox(ByVal readBox As Boolean, ByVal commPart As Boolean)

        With Regs6952
            If readBox = False Then
                .AutoRead = commPart
                RAOBox.Checked = -.RAO
            Else
                .AutoWrite = commPart
                .RAO = -RAOBox.Checked
            End If
            updateTabPic(False)
            If commPart Then
                updateCommBox()
            End If
        End With
    End Sub

    ''' <summary>
    ''' writePart sets AutoWrite for the PDALL store. WrAllSysButton_Click passes False so the field
    ''' is only staged for its later batch write, and the frequency and status refresh are then
    ''' skipped.
    ''' </summary>
    Private Sub PDALLBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal writePart As Boolean = True) Handles PDALLBox.CheckedChanged

        If SuspendEvents Then Exit Sub

        With Regs6952
            ' An empty tooltip is hidden by ToolTipCPActive_Popup, so clearing PowerGroupBox's
            ' text stops the power warning once the box is unchecked.
            If PDALLBox.Checked = False Then
                'no tool tip
                ToolTipCPActive.SetToolTip(PowerGroupBox, "")
            End If
            .AutoWrite = writePart
            .PDALL = -PDALLBox.Checked
            If writePart Then
                updateSysFreqVals()
                RefreshStatButton_Click(Nothing, Nothing, True)
            End If
        End With

    End Sub

    ''' <summary>
    ''' readPart becomes AutoRead for this single access; updateAllSysBoxes passes False after its
    ''' own bulk read.
    ''' </summary>
    Private Sub updatePDALLBox(ByVal readPart As Boolean)

        With Regs6952
            .AutoRead = readPart
            PDALLBox.Checked = -.PDALL
        End With

    End Sub

    ''' <summary>
    ''' This uses the same store pattern as PDALL. A live write also refreshes status, the VCO text
    ''' box and the frequencies.
    ''' </summary>
    Private Sub PDPLLBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal writePart As Boolean = True) Handles PDPLLBox.CheckedChanged

        If SuspendEvents Then Exit Sub
        Dim temp As Boolean = PDPLLBox.Checked

        With Regs6952
            If temp = False Then
                'no tool tip
                ToolTipCPActive.SetToolTip(PowerGroupBox, "")
            End If
            .AutoWrite = writePart
            .PDPLL = -temp
            If writePart Then
                RefreshStatButton_Click(Nothing, Nothing, True)
            End If
        End With

        ' This runs even when writePart is False, since it depends only on is52 and the box. With
        ' is52 True and the box checked the result is True; any other pair gives False.
        settings.is53SysMode = settings.is52 And temp
        If writePart Then
            updateVCOTextBox(False)
            updateSysFreqVals()
        End If

    End Sub

    Private Sub updatePDPLLBox(ByVal readPart As Boolean)
        ' The first value of temp is always replaced by the register value. is53SysMode depends on
        ' settings.is52, so updatePartBox must run first, as it does in updateAllSysBoxes.
        Dim temp As Boolean = PDPLLBox.Checked

        With Regs6952
            .AutoRead = readPart
            temp = -.PDPLL
            PDPLLBox.Checked = temp
        End With

        settings.is53SysMode = settings.is52 And temp
    End Sub

    ''' <summary>
    ''' TEMPO follows the same store pattern; only the status refresh follows a live write.
    ''' </summary>
    Private Sub TEMPOBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal writePart As Boolean = True) Handles TEMPOBox.CheckedChanged

        If SuspendEvents Then Exit Sub

        With Regs6952

            If TEMPOBox.Checked = False Then
                'no tool tip
                ToolTipCPActive.SetToolTip(PowerGroupBox, "")
            End If
            .AutoWrite = writePart
            .TEMPO = -TEMPOBox.Checked

            If writePart Then
                RefreshStatButton_Click(Nothing, Nothing, True)
            End If
        End With

    End Sub

    Private Sub updateTEMPOBox(ByVal readPart As Boolean)

        With Regs6952
            .AutoRead = readPart
            TEMPOBox.Checked = -.TEMPO
        End With

    End Sub

    ''' <summary>
    ''' A live POR write is followed by updateAllSysBoxes(True), which reads the system registers
    ''' back and reloads every box.
    ''' </summary>
    Private Sub PORBox_CheckedChanged(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal writePart As Boolean = True) Handles PORBox.CheckedChanged

        If SuspendEvents Then Exit Sub

        With Regs6952

            .AutoWrite = writePart
            .POR = -PORBox.Checked
            If writePart Then
                updateAllSysBoxes(True)
                ToolStripStatusText.Text = "POR Written... Values Updated..."
            End If
        End With

    End Sub

    Private Sub updatePORBox(ByVal readPart As Boolean)

        With Regs6952
            .AutoRead = readPart
            PORBox.Checked = -.POR
        End With

    End Sub

    ''' <summary>
    ''' This pairs with the SetToolTip(..., "") calls: a popup for a control whose text was cleared
    ''' is hidden straight away.
    ''' </summary>
    Private Sub ToolTipCPActive_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles ToolTipCPActive.Popup

        If ToolTipCPActive.GetToolTip(e.AssociatedControl) = "" Then
            ToolTipCPActive.Hide(e.AssociatedControl)
        End If
    End Sub

    Private Sub showCPToolTip(Optional ByVal readPart As Boolean = False)

        ' This shows a balloon for each set charge-pump flag (CPMID, CPRST, CPUP, CPDN) and then
        ' for power-down (PDALL or PDPLL), in that order. Each balloon uses the text ToolTipCP
        ' holds for the same control. Nothing happens while EnAlerts is off.
        If settings.EnAlerts = False Then
            Exit Sub
        End If

        Dim CPRST As Boolean
        Dim CPMID As Boolean
        Dim CPActive As Boolean
        Dim CPUP As Boolean
        Dim CPDN As Boolean
        Dim PLLOFF As Boolean
        Dim VCOOFF As Boolean
        Dim pdActive As Boolean

        With Regs6952

            ' readPart acts as AutoRead for all six field reads; the default False uses held
            ' values.
            .AutoRead = readPart
            CPRST = -.CPRST
            CPMID = -.CPMID
            CPUP = -.CPUP
            CPDN = -.CPDN
            PLLOFF = -.PDALL
            VCOOFF = -.PDPLL

        End With

        CPActive = (CPMID Or CPRST Or CPUP Or CPDN)
        pdActive = (PLLOFF Or VCOOFF)

        'possible show the CP tooltip
        If CPActive Or pdActive Then

            ' Each clear flag empties that control's ToolTipCPActive text, so the Popup handler
            ' hides any later popup for it.
            ToolTipCPActive.Active = True

            'highest priorty is CPMid
            If CPMID = True Then

                ' Offsets are relative to the control. The CPMID balloon sits higher (-100) and
                ' stays 5000 ms, while the other flags use -85 and 4000 ms.
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(CPMIDBox), CPMIDBox, 20, -100, 5000)

                'give the tool tip time to show before next one comes up in a fraction of a second
                If CPRST Or CPUP Or CPDN Or pdActive Then
                    ' Thread.Sleep runs on the UI thread, so the form is blocked for the pause.
                    ' The pause is taken only when another balloon follows.
                    Thread.Sleep(500)
                End If
            Else : ToolTipCPActive.SetToolTip(CPMIDBox, "")
            End If

            If CPRST = True Then
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(CPRSTBox), CPRSTBox, 20, -85, 4000)
                If CPUP Or CPDN Or pdActive Then
                    Thread.Sleep(400)
                End If
            Else : ToolTipCPActive.SetToolTip(CPRSTBox, "")
            End If


            If CPUP = True Then
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(CPUPBox), CPUPBox, 20, -85, 4000)
                If CPDN Or pdActive Then
                    Thread.Sleep(400)
                End If
            Else : ToolTipCPActive.SetToolTip(CPUPBox, "")
            End If


            If CPDN = True Then
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(CPDNBox), CPDNBox, 20, -85, 4000)
                If pdActive Then
                    'give it some time for the tool tip to show up before the next one
                    Thread.Sleep(400)
                End If
            Else : ToolTipCPActive.SetToolTip(CPDNBox, "")
            End If

            If PLLOFF Or VCOOFF Then
                ToolTipCPActive.Show(ToolTipCP.GetToolTip(PowerGroupBox), PowerGroupBox, 20, -85, 5000)
            Else : ToolTipCPActive.SetToolTip(PowerGroupBox, "")
            End If

        Else
            ' With no flag set the whole component is switched off, so none of its balloons show.
            ToolTipCPActive.Active = False
        End If

    End Sub

    ''' <summary>
    ''' This reads PART and the part index from Regs6952.
    ''' </summary>
    Private Sub updatePartBox(ByVal readPart As Boolean)

        Dim tempPartNum As Byte

        With Regs6952

            .AutoRead = readPart
            tempPartNum = .PART
            ' On partErr the part number is taken as 0 and index 2 is used for the menu and
            ' labels, so is52 ends up False.
            If .partErr Then
                tempPartNum = 0
                partIndex = 2
            Else
                partIndex = CByte(.partIndex)
            End If


        End With

        For i As Byte = 0 To partMenuBoxes.Count - 1

            ' Only the entry whose position equals partIndex is checked; all others are cleared.
            partMenuBoxes(i).Checked = (i = partIndex)
        Next

        'safe guess
        settings.is52 = (tempPartNum = 2)

        ' partIndex picks the same dC.PARTIDS entry for both labels.
        PartBox.Text = dC.PARTIDS(partIndex)
        ToolStripPartLabel.Text = dC.PARTIDS(partIndex)

    End Sub


    ''' <summary>
    ''' Both label strings are padded to 15 characters.
    ''' </summary>
    Public Sub updateCommBox()


        With ToolStripCommLabel

            If Regs6952.EnComm Then

                .Text = " Comm Enabled  "
                .ForeColor = Color.Green

            Else

                .Text = " Comm Disabled "
                .ForeColor = Color.Red

            End If
        End With


    End Sub

    Private Sub ToolStrip590DropDown_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip590DropDown.DropDownOpening
        'browse to find connected boards

        If badDLL = False Then
            ' Unless badDLL is set, the boards are rescanned each time the menu opens and the four
            ' slots are rebuilt, with layout suspended during the changes.
            SuspendLayout()
            Regs6952.find590()
            updateDC590Box()
            ResumeLayout()
        End If

    End Sub

    Private Sub DC590MenuItem0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DC590MenuItem0.Click

        ' Picking a slot stores its zero-based index in addr590 and moves the check mark; no scan
        ' is made.
        Regs6952.addr590 = 0
        updateDC590Box()

    End Sub

    Private Sub DC590MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DC590MenuItem1.Click

        Regs6952.addr590 = 1
        updateDC590Box()
    End Sub

    Private Sub DC590MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DC590MenuItem2.Click

        Regs6952.addr590 = 2
        updateDC590Box()

    End Sub

    Private Sub DC590MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DC590MenuItem3.Click

        Regs6952.addr590 = 3
        updateDC590Box()

    End Sub

    Private Sub updateDC590Box()

        'number of dc590 boards found
        With Regs6952

            ' There are four fixed slots. A slot is checked when addr590 equals its index, and it
            ' is shown with its board's EE590 and SN590 values when count590 exceeds the index.
            ' For example, count590 = 2 shows slots 0 and 1 and hides 2 and 3. count590 = 0 labels
            ' slot 0 "(none found)" and leaves its Visible as it was.
            For x As Short = 0 To 3


                With DC590MenuBoxes(x)
                    .Checked = (Regs6952.addr590 = x)

                    If Regs6952.count590 > x Then
                        .Visible = True
                        ' Str gives a positive number a leading space, and LSet pads or cuts the
                        ' serial to 8 characters, so slot 0 reads " 1) name (serial  )".
                        .Text = Str(x + 1) & ") " & Regs6952.EE590(x) & " (" & LSet(Regs6952.SN590(x), 8) & ")"

                    Else
                        If x = 0 Then
                            .Text = "(none found)"
                        Else
                            .Visible = False
                        End If
                    End If

                End With
            Next

        End With

    End Sub

    Private Sub RdAllSysButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdAllSysButton.Click

        ' This reads from the part, not only from held values.
        updateAllSysBoxes(True)
        ToolStripStatusText.Text = "Values Updated..."

    End Sub

    Public Sub updateAllSysBoxes(ByVal readPart As Boolean)

        ' SuspendEvents stops the change handlers from writing values back while boxes are set in
        ' code. With readPart, registers are read once in bulk, and every update below passes
        ' False so it uses the held values.
        SuspendEvents = True

        If readPart Then
            Regs6952.readRegs(0, devConst.ROLLREG, False, True, True)
        End If

        ' This goes first because updatePDPLLBox and the tab diagram depend on settings.is52,
        ' which it sets.
        updatePartBox(False)
        updateCommBox()

        'is52 Reg0
        updatePDALLBox(False)
        updatePDPLLBox(False)
        updateTEMPOBox(False)
        updatePORBox(False)

        'isSQW reg 0x08
        updateRefTextBox(False)
        updateRAOBox(False, False)
        updateRTextBox(False, False, 0)
        updateNTextBox(False, False, 0)
        updateVCOTextBox(False)

        'reg 0x09
        updateSRQMDItem(False, False)
        updatePARSYNCComboBox(False, False)
        updateEZMDComboBox(False, False)

        'Reg 0x0A
        updateSYSCTComboBox(False, False)
        updateSYNCToolStrip()
        updateSYSREFToolStrip()
        updateSSRQBox(False, False)

        'reg O output options
        For i As Short = 0 To devConst.MAXOUTPUT

            ' Each output strip refreshes its own boxes from held values.
            sysOutStrips(i).updateAllBoxes(False, False)

        Next

        'reg 1
        updateBSTBox(False)
        updateFILTRBox(False)
        updateFILTVBox(False)
        updatePDREFPKBox(False)
        updatePDVCOPKBox(False)

        'reg 3
        updateCPWIDEBox(False)
        updateCPINVBox(False)
        updateCPRSTBox(False)
        updateCPUPBox(False)
        updateCPDNBox(False)
        updateCPBox(False)
        updateCPMIDBox(False)

        'reg 4
        updateLKWINBox(False)
        updateLKCTBox(False)

        For x As Short = 0 To statBoxes.Count - 1
            updateStatRegBox(False, x)
        Next


        For x As Short = 0 To xBoxes.Count - 1
            updatexBox(False, x)
        Next

        updateStatBox(False)
        updateSysFreqVals()

        ' The handlers are released only after every box holds its new value.
        SuspendEvents = False
    End Sub

    Private Sub WrAllSysButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WrAllSysButton.Click

        ' This stages every system setting with AutoWrite off and writePart False, so no handler
        ' writes on its own; one writeRegs call then sends them all. PDSRQ and SYSCAS are set to 0
        ' rather than taken from a control.
        SuspendLayout()

        With Regs6952

            .AutoWrite = False

            'reg 0
            PDALLBox_CheckedChanged(Nothing, Nothing, False)
            PDPLLBox_CheckedChanged(Nothing, Nothing, False)
            TEMPOBox_CheckedChanged(Nothing, Nothing, False)
            .PDSRQ = 0
            PORBox_CheckedChanged(Nothing, Nothing, False)

            'reg 8
            updateRefTextBox(True)
            updateRAOBox(True, False)
            updateRTextBox(True, False, 0)
            updateNTextBox(True, False, 0)


            'reg 9
            updateSRQMDItem(True, False)
            updatePARSYNCComboBox(True, False)
            updateEZMDComboBox(True, False)

            'reg A
            .SYSCAS = 0
            updateSYSCTComboBox(True, False)
            updateSYNCToolStrip()
            updateSYSREFToolStrip()

        End With

        For x As Short = 0 To devConst.MAXOUTPUT
            sysOutStrips(x).updateAllBoxes(True, False)
        Next

        'reg 1

        BSTBox_CheckedChanged(Nothing, Nothing, False)
        FILTRBox_CheckedChanged(Nothing, Nothing, False)
        FILTVBox_CheckedChanged(Nothing, Nothing, False)
        PDREFPKBox_CheckedChanged(Nothing, Nothing, False)
        PDVCOPKBox_CheckedChanged(Nothing, Nothing, False)

        'reg 3
        CPWIDEBox_CheckedChanged(Nothing, Nothing, False)
        CPINVBox_CheckedChanged(Nothing, Nothing, False)
        CPRSTBox_CheckedChanged(Nothing, Nothing, False)
        CPUPBox_CheckedChanged(Nothing, Nothing, False)
        CPDNBox_CheckedChanged(Nothing, Nothing, False)
        CPBox_SelectedIndexChanged(Nothing, Nothing, False)
        CPMIDBox_CheckedChanged(Nothing, Nothing, False)

        LKWINBox_SelectedIndexChanged(Nothing, Nothing, False)
        LKCTBox_SelectedIndexChanged(Nothing, Nothing, False)

        For x As Short = 0 To xBoxes.Count - 1
            xBox_CheckedChanged(Nothing, Nothing, x, False)
        Next

        ' SSRQ is staged after PARSYNC, so its enabled state follows the new PARSYNC value.
        updateSSRQBox(True, False)

        ' This is the single bulk write. The comm label, frequencies and charge-pump alerts are
        ' then refreshed from held values.
        Regs6952.writeRegs(1, 55, False, True)
        updateCommBox()
        updateSysFreqVals()

        ResumeLayout()

        showCPToolTip()

        ' SuspendEvents ends False whatever it was on entry.
        SuspendEvents = False

        ToolStripStatusText.Text = "Values Written..."

    End Sub

    Private Sub updateTabPic(ByVal readPart As Boolean)

        ' updatePartBox sets is52 first. The picture and loop controls are swapped only when
        ' isPic52 disagrees with is52, so repeated calls for the same part change nothing.
        With Regs6952

            updatePartBox(readPart)
            .AutoRead = readPart
            Dim is52 As Boolean = settings.is52

            If is52 = False Then

                If isPic52 Then
                    show52SystemTab(False)
                End If

            Else

                If is52 = True Then

                    If isPic52 = False Then
                        show52SystemTab(True)
                    End If

                End If
            End If
        End With

    End Sub

    Private Sub show52SystemTab(ByVal showBoxes As Boolean)

        ' True shows the 6952 diagram with the loop, reference, charge-pump, lock-detect and
        ' x/stat controls; False shows the 6953 diagram and hides them. isPic52 records which
        ' diagram is shown, for updateTabPic.
        SuspendLayout()

        If showBoxes Then
            SystemTabPage.BackgroundImage = My.Resources.OBDEREN6952_diag_wizard
            isPic52 = True

        Else
            SystemTabPage.BackgroundImage = My.Resources.OBDEREN6953_diag_wizard
            isPic52 = False
        End If

        RAOBox.Visible = showBoxes


        'loop
        RefGroupBox.Visible = showBoxes
        RTextBox.Visible = showBoxes
        NTextBox.Visible = showBoxes
        LockDetGroupBox.Visible = showBoxes
        CPGroupBox.Visible = showBoxes
        FpfdLabel1.Visible = showBoxes
        FpfdLabel2.Visible = showBoxes
        FpfdTextBox.Visible = showBoxes
        RefLabel1.Visible = showBoxes
        RefLabel2.Visible = showBoxes
        RefTextBox.Visible = showBoxes
        x0Box.Visible = showBoxes
        stat0Box.Visible = showBoxes
        x1Box.Visible = showBoxes
        stat1Box.Visible = showBoxes
        x4Box.Visible = showBoxes
        stat4Box.Visible = showBoxes
        x5Box.Visible = showBoxes
        stat5Box.Visible = showBoxes
        x6Box.Visible = showBoxes
        stat6Box.Visible = showBoxes
        PDPLLBox.Visible = showBoxes


        ResumeLayout()

    End Sub

    ' The page that focus is in. Mono raises a page's Enter again each time focus moves inside
    ' it, so only an Enter from outside the page re-reads its boxes and keeps what was typed.
    Private enteredPage As TabPage

    Private Sub TabPage_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemTabPage.Leave, RegisterTabPage.Leave
        ' Clearing the marker lets the next Enter from outside re-read the page.
        enteredPage = Nothing
    End Sub

    Private Sub RegisterTabPag_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterTabPage.Enter

        ' Only the first Enter after a Leave re-reads the register boxes from the part.
        If enteredPage Is RegisterTabPage Then Exit Sub
        enteredPage = RegisterTabPage
        RegisterTabPage.SuspendLayout()
        updateAllRegBoxes(True)
        RegisterTabPage.ResumeLayout(True)

    End Sub

    Private Sub SystemTabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SystemTabPage.Enter

        If enteredPage Is SystemTabPage Then Exit Sub
        enteredPage = SystemTabPage
        updateAllSysBoxes(True)
        ' After the re-read, this form is activated when no form of the application is active.
        If Form.ActiveForm Is Nothing Then
            Me.Activate()
        End If
    End Sub

    Private Sub LoopTabPage_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoopTabPage.Enter
        ' Unlike the other two pages, this has no enteredPage check, so every Enter re-reads.
        updateAllLoopBoxes(True)
    End Sub

    Private Sub RefreshStatButton_Click(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.EventArgs = Nothing, Optional ByVal readPart As Boolean = True) Handles RefreshStatButton.Click

        ' This returns at once while a bulk update holds SuspendEvents, and it sets the flag
        ' itself so status box changes trigger no handlers.
        If SuspendEvents Then Exit Sub

        SuspendEvents = True

        If readPart Then
            Regs6952.readRegs(0, 5, False, True, False)
            updateCommBox()
        End If

        With Regs6952

            Dim TEMPO As Boolean
            .AutoRead = False
            TEMPO = -.TEMPO
            StatBox.ReadOnly = True

            ' When TEMPO and StatBoxPress are both set, the temperature view is filled once and
            ' the flag cleared; later refreshes show the normal status.
            If TEMPO And StatBoxPress = True Then
                StatBoxPress = False
                stuffStatTempBox()

            Else
                updateStatBox(False)
            End If

        End With

        For x As Short = 0 To statBoxes.Count - 1
            updateStatRegBox(False, x)
        Next

        SuspendEvents = False
        ToolStripStatusText.Text = "Status Updated..."

    End Sub

    'this code returns the 0 or 1 (boolean) at the requested bit position for a byte
    Private Function getBit(ByVal srcByte As Byte, ByVal bit As Byte) As Boolean

        ' A Byte shift keeps 8 bits, so shifting left by 7 - bit moves the wanted bit to the top
        ' and drops higher bits; shifting right by 7 then leaves 0 or 1. For example, srcByte = 36
        ' (00100100) and bit = 2 gives 36 << 5 = 10000000, then >> 7 = 1, so True.
        srcByte = srcByte << (7 - bit)
        srcByte = srcByte >> 7

        Return (srcByte = 1)

    End Function

    Private Sub ToolStripCommLabel_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles ToolStripCommLabel.Click

        With Regs6952
            ' Comm is toggled only when badDLL is not set; then the menu checks and label are
            ' synced.
            If badDLL = False Then
                .EnComm = Not .EnComm

                updateEnCommMenu()
                updateCommBox()
            End If

        End With

    End Sub

    Private Sub EnableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableToolStripMenuItem.Click

        If badDLL = False Then
            Regs6952.EnComm = True
            updateEnCommMenu()
            updateCommBox()
        End If

    End Sub

    Private Sub DisableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DisableToolStripMenuItem.Click

        ' Disabling is allowed even when badDLL is set.
        Regs6952.EnComm = False
        updateEnCommMenu()
        updateCommBox()

    End Sub

    Private Sub updateEnCommMenu()

        With Regs6952
            EnableToolStripMenuItem.Checked = .EnComm
            DisableToolStripMenuItem.Checked = Not (.EnComm)
        End With

    End Sub

    Private Sub CommunicationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CommunicationToolStripMenuItem.Click


        ' This refreshes the checks on each click so they match EnComm.
        updateEnCommMenu()

    End Sub

    Private Sub ToolStripPart52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPart52.Click

        With Regs6952
            ' The part is changed only while comm is off. PartIndex 0 selects the PARTNUMS entry
            ' stored in PART, and the open tab is redrawn from held values.
            If .EnComm = False Then
                settings.PartIndex = 0
                .PART = dC.PARTNUMS(settings.PartIndex)
                updatePartChange()
            End If
        End With

    End Sub

#End Region 'Individual Control Change()

#Region "Save/Load settings"

    Private Sub ToolStripPart53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPart53.Click

        With Regs6952
            ' Same as the Part52 handler, with index 1.
            If .EnComm = False Then
                settings.PartIndex = 1
                .PART = dC.PARTNUMS(settings.PartIndex)
                updatePartChange()
            End If
        End With

    End Sub

    Private Sub updatePartChange()

        ' Only the selected tab is refreshed, with readPart False; any other index refreshes
        ' nothing.
        Select Case MainTabControl.SelectedIndex

            Case 0
                updateAllSysBoxes(False)

            Case 1
                updateAllRegBoxes(False)

            Case 2
                updateAllLoopBoxes(False)

        End Select

    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

        saveSettingsToFile(SaveFileDialog1, settings, Regs6952)

    End Sub

    Public Sub OpenFileDialog1_FileOk(Optional ByVal sender As System.Object = Nothing, Optional ByVal e As System.ComponentModel.CancelEventArgs = Nothing, Optional ByVal fileNameStr As String = "") Handles OpenFileDialog1.FileOk

        ' fileNameStr lets a caller load a given file by setting the dialog's FileName first; when
        ' it is empty, the dialog's own choice is used.
        If fileNameStr <> "" Then
            OpenFileDialog1.FileName = fileNameStr
        End If

        msgForm.Owner = Me

        loadSettingsFromFile(OpenFileDialog1, settings, Regs6952)

        If badDLL Then
            ' A loaded file may enable comm, so comm is forced off when badDLL is set.
            Regs6952.EnComm = False
        End If

        updateRecBWMenu()
        updateEnAlertsMenu()

        With Regs6952
            'push the settings to the part if settings

            If .EnComm Then

                ' With comm on, the loaded values are written to the part and read back, so the
                ' form shows what the part holds.
                .AutoWrite = False
                .writeRegs(1, 55, False, True)
                .readRegs(1, 55, False, True, False)

            End If


            updatePartChange()
            updateCommBox()

        End With

    End Sub

    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsToolStripMenuItem.Click

        SaveFileDialog1.ShowDialog()

    End Sub

    Private Sub LoadSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSettingsToolStripMenuItem.Click

        OpenFileDialog1.ShowDialog()

    End Sub

#End Region 'Save/Load settings

#Region "noise imports/exports"

    Private Sub ImportRefNoiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportRefNoiseToolStripMenuItem.Click

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then


            ' loadNoiseData's Boolean result is negated into UseRefNoise. Index 0 is the reference
            ' data, 1 the VCO data, and 2 the total in exports.
            settings.UseRefNoise = Not (loadNoiseData(OpenFileDialog2, settings, 0))
            updateRefNoiseCheckBox(True)
            stuffRefParams()
        End If

    End Sub

    Private Sub ImportVCONoiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportVCONoiseToolStripMenuItem.Click

        If OpenFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            settings.UseVCONoise = Not (loadNoiseData(OpenFileDialog2, settings, 1))
            updateVCONoiseCheckBox(True)
            stuffVCOParams()
            ' A VCO import also recalculates the frequencies.
            updateCalcFreqs()

        End If

    End Sub


    Private Sub ExportRefNoiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRefNoiseToolStripMenuItem.Click

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            saveNoiseData(SaveFileDialog2, settings, 0)

        End If

    End Sub

    Private Sub ExportVCONoiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportVCONoiseToolStripMenuItem.Click

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            saveNoiseData(SaveFileDialog2, settings, 1)

        End If

    End Sub

    Private Sub ExportTotalNoiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportTotalNoiseToolStripMenuItem.Click

        If SaveFileDialog2.ShowDialog() = Windows.Forms.DialogResult.OK Then

            saveNoiseData(SaveFileDialog2, settings, 2)

        End If

    End Sub

#End Region 'noise imports/exports

#Region "Register Export"

    Private Sub ExportRegsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRegsMenuItem.Click

        If SaveFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
            saveRegVals(SaveFileDialog3, Regs6952)
        End If

    End Sub

#End Region 'Register Export

#Region "Printing"

    Private Sub PrintOptionsMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintOptionsMenuItem.Click

        ' Display the PageSetupDialog
        If PageSetupDialog1.ShowDialog() = DialogResult.OK Then

            ' This copies PrintDocument1's printer settings, margins and orientation into
            ' PrintForm1, for later print and preview.
            Me.PrintForm1.PrinterSettings = Me.PrintDocument1.PrinterSettings
            PrintForm1.PrinterSettings.DefaultPageSettings.Margins = Me.PrintDocument1.DefaultPageSettings.Margins
            PrintForm1.PrinterSettings.DefaultPageSettings.Landscape = Me.PrintDocument1.DefaultPageSettings.Landscape

        End If

    End Sub

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click

        ' Display the Print Preview dialog
        Refresh() ' Form has to be refreshed or it shows in black

        ' This is the same PrintForm1 call as printing, but sent to preview with no printer
        ' dialog.
        PrintForm1.PrintAction = Drawing.Printing.PrintAction.PrintToPreview
        PrintForm1.Print(Me, CType(1, PowerPacks.Printing.PrintForm.PrintOption))


    End Sub


    Private Sub PrintFormToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintFormToolStripMenuItem.Click
        ' Show the Print dialog
        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            Refresh() ' Form has to be refreshed or it shows in black
            PrintForm1.PrintAction = Drawing.Printing.PrintAction.PrintToPrinter
            PrintForm1.Print(Me, CType(1, PowerPacks.Printing.PrintForm.PrintOption))
        End If
    End Sub

#End Region 'Printing

#Region "Help"

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click

        ' Show opens the About box without blocking the main form.
        AboutBox1.Show()

    End Sub

#End Region 'Help

#Region "plot Noise"
    Private Sub PlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlotButton.Click

        ' AutoRead is turned off before any plot is drawn.
        Regs6952.AutoRead = False

        ToolStripStatusText.Text = "Plotting..."


        ' The first checked option in this order is plotted. The reference, open-loop and
        ' closed-loop plots need is52, so with is52 False and one of those checked nothing is
        ' plotted and the status stays "Plotting...". isBode is True only for the open-loop plot.
        If RefNoiseButton.Checked And settings.is52 Then
            isBode = False
            plotting.plotRefNoise(plotChart1, settings, True)

        ElseIf VCONoiseButton.Checked Then
            isBode = False
            plotting.plotVCONoise(plotChart1, settings, True)

        ElseIf OpenLoopButton.Checked And settings.is52 Then
            isBode = True
            plotting.plotOpenLoop(plotChart1, settings)

        ElseIf ClosedLoopButton.Checked And settings.is52 Then
            isBode = False
            plotting.plotClosedLoop(plotChart1, settings)

        ElseIf TotalNoiseButton.Checked Then
            isBode = False
            plotting.plotTotalNoise(plotChart1, settings, True)
        End If


    End Sub

#End Region

End Class
