Partial Class Form52
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents OBDEREN6952QSGMenuItem2 As System.Windows.Forms.ToolStripMenuItem

    Public dC As New devConst
    ''' <summary>
    ''' Regs6952 is the register interface the constructor uses for the DLL check, the register read
    ''' and the part lookup.
    ''' </summary>
    Public Regs6952 As New OBDEREN6952
    Public regBoxes As New List(Of TextBox)
    Public bitBoxes As New List(Of TextBox)
    Public partMenuBoxes As New List(Of ToolStripMenuItem)
    Public xBoxes As New List(Of CheckBox)
    Public statBoxes As New List(Of CheckBox)
    Public sysOutStrips As New List(Of OutputStrip)
    Public SyncEnBoxes As New List(Of CheckBox)
    Public OINVBoxes As New List(Of CheckBox)
    Public MUTEBoxes As New List(Of CheckBox)
    ''' <summary>
    ''' The design-settings code indexes these lists by an output number parsed from a control's
    ''' two-digit name suffix, so each list's order must match that numbering.
    ''' </summary>
    Public MDsgnBoxes As New List(Of TextBox)
    Public FoutCalcBoxes As New List(Of TextBox)
    Public TdCalcBoxes As New List(Of TextBox)
    Public DDlyTargDsgnBoxes As New List(Of TextBox)
    Public ADlyTargDsgnBoxes As New List(Of TextBox)
    Public OutTypeDsgnBoxes As New List(Of ComboBox)
    Public PairDsgnBoxes As New List(Of ComboBox)
    Public OInvDsgnTargBoxes As New List(Of CheckBox)
    Public SyncTargDsgnBoxes As New List(Of ComboBox)
    Public FoutTargDsgnBoxes As New List(Of ComboBox)
    Public DDELDsgnBoxes As New List(Of TextBox)
    Public ADELDsgnBoxes As New List(Of ComboBox)
    Public SyncDsgnBoxes As New List(Of ComboBox)
    Public SRQENDsgnBoxes As New List(Of CheckBox)
    Public PDDsgnBoxes As New List(Of ComboBox)
    Public MODEDsgnBoxes As New List(Of ComboBox)
    Public OINVDsgnBoxes As New List(Of CheckBox)
    Public MDsgnLockBoxes As New List(Of CheckBox)
    Public FoutBoxes As New List(Of TextBox)
    Public DC590MenuBoxes As New List(Of ToolStripMenuItem)
    Public filterTypeButtons As New List(Of RadioButton)
    ''' <summary>
    ''' Holds the startup check result. 0 means the registers were read and the part matched. The
    ''' constructor itself sets -3, -4 and -5. Any other value comes from readRegs.
    ''' </summary>
    Public status As Long
    ''' <summary>
    ''' While True, the design-settings handlers return at once. The update helpers save and restore
    ''' it around programmatic selection changes, so their own handlers do not fire.
    ''' </summary>
    Public SuspendEvents As Boolean
    Public plot As New plotting.plotFuncs
    ''' <summary>
    ''' A bound of (10) gives 11 elements, indexes 0 through 10.
    ''' </summary>
    Public MBoxPress(10) As Boolean
    Public DELBoxPress(10) As Boolean
    Public badDLL As Boolean
    ''' <summary>
    ''' The update*DsgnBox helpers read this store when getSetting is True and write to it
    ''' otherwise.
    ''' </summary>
    Public settings As New settings.settingsClass

    Public Sub New()
        ' Suspending events keeps InitializeComponent and initVars from driving the change
        ' handlers while initial control values are set.
        SuspendEvents = True
        Dim partName As String
        Dim msg As String = ""
        partName = ""
        InitializeComponent()
        ToolStripStatusText.Text = "Initializing..."
        initVars()
        ' Events are re-enabled before the device checks, so the menu click below runs its handler
        ' normally.
        SuspendEvents = False
        badDLL = Not Regs6952.detectDLL()
        If badDLL Then
            ' With no DLL, status becomes -4. The register read and part search are skipped,
            ' because the part block below runs only for status 0.
            DisableToolStripMenuItem.PerformClick()
            status = -4
        Else
            ToolStripStatusText.Text = "Reading registers..."
            ' The read covers register 0 through ROLLREG. Only a return of 0 leads on to the part
            ' check.
            status = Regs6952.readRegs(0, devConst.ROLLREG, False, False, True)
        End If
        With Regs6952
            ' Part identification runs only after a successful read, with AutoRead turned off
            ' first.
            If status = 0 Then
                .AutoRead = False
                partName = .searchEEpartID(.addr590, settings.PartIndex)
                ' If settings.PartIndex refers to the last PARTIDS entry after the search, no part
                ' was identified. Status becomes -3 and the index is reset to 0, so later code
                ' still sees a valid part index.
                If settings.PartIndex = dC.PARTIDS.Length - 1 Then
                    status = -3
                    settings.PartIndex = 0
                ' Otherwise PART is checked against the EEPROM: a match keeps status 0, and a
                ' mismatch gives -5.
                ElseIf .PartMatchesEE(.PART) Then
                    status = 0
                Else
                    status = -5
                End If
            End If
        End With
        ' Each known failure sets a status-bar text and shows a modal message, and -1 and -2 share
        ' one message. Any other negative status shows no message. The bar then keeps its earlier
        ' text, for example "Reading registers...".
        If status < 0 Then
            If status = -1 Or status = -2 Then
                ToolStripStatusText.Text = "Initialized.  DC590 not found."
                MsgBox("A DC590 was not found.", MsgBoxStyle.OkOnly)
            ElseIf status = -3 Then
                ToolStripStatusText.Text = "Initialized.  DC590 found.  OBDEREN6952 NOT found."
                msg = "  A DC590 was found, but" & vbCrLf & "an OBDEREN6952 was NOT found."
                MsgBox(msg, MsgBoxStyle.OkOnly)
            ElseIf status = -4 Then
                ToolStripStatusText.Text = "Initialized.  DC590 drivers not found."
                msg = "             DC590 drivers not found." & vbCrLf & vbCrLf & "Attach DC590 to complete driver installation." & vbCrLf & "Re-Install FenviDex if still not successful."
                MsgBox(msg, MsgBoxStyle.OkOnly)
            ElseIf status = -5 Then
                ' For -5 the part name found by the search is still shown, even though the code
                ' check failed.
                ToolStripStatusText.Text = "Initialized.  DC590 found.  " & partName & " found."
                msg = "A DC590 and " & partName & " board were found!" & vbCrLf & vbCrLf & "Part Code does not match board EEPROM." & vbCrLf & "Board powered down?" & vbCrLf & vbCrLf & "OBDEREN6952 or OBDEREN6953 may be selected" & vbCrLf & "using pulldown menu."
                MsgBox(msg, MsgBoxStyle.OkOnly)
            End If
        Else
            ToolStripStatusText.Text = "Initialized.  DC590 found.  " & partName & " found."
            msg = "A DC590 and " & partName & " board were found!" & vbCrLf & vbCrLf & "OBDEREN6952 or OBDEREN6953 may be selected" & vbCrLf & "using pulldown menu."
            MsgBox(msg, MsgBoxStyle.OkOnly)
        End If
        ' Runs on every path, success or failure, after the status messages have been shown.
        updateDC590Box()
        ' Making this form the owner keeps these default-instance forms above it and closes them
        ' along with it.
        My.Forms.msgForm.Owner = Me
        My.Forms.AboutBox1.Owner = Me
        ' A file named on the command line is opened last, after the device check and the owner
        ' setup.
        readLineArgs()
    End Sub

    ''' <summary>
    ''' Only the first command-line argument is used, as a file path. It goes to the open-file
    ''' handler with Nothing for sender and args, and the name as the third argument.
    ''' </summary>
    Public Sub readLineArgs()
        If My.Application.CommandLineArgs.Count > 0 Then
            Dim fileName As String = My.Application.CommandLineArgs(0)
            OpenFileDialog1_FileOk(Nothing, Nothing, fileName)
        End If
    End Sub

    ''' <summary>
    ''' Makes a new CheckBox that copies the template's look, sizing and tooltip. An empty text
    ''' keeps the template's text. Setting Parent adds the box to that container, and parent must be
    ''' a Control or CType throws. Event handlers are not copied, so callers attach their own.
    ''' </summary>
    Private Function createCheckBoxProps(ByVal srcB As CheckBox, ByVal name As String, ByVal text As String, ByVal parent As Object, ByVal location As Point) As CheckBox
        Dim newBox As New CheckBox
        With newBox
            .SuspendLayout()
            .Name = name
            .BackColor = srcB.BackColor
            .Cursor = srcB.Cursor
            .Font = srcB.Font
            .ForeColor = srcB.ForeColor
            .TextAlign = srcB.TextAlign
            .TabStop = srcB.TabStop
            .MaximumSize = srcB.MaximumSize
            .MinimumSize = srcB.MinimumSize
            .AutoSize = srcB.AutoSize
            .Size = srcB.Size
            .CheckAlign = srcB.CheckAlign
            If text <> "" Then
                .Text = text
            Else
                .Text = srcB.Text
            End If
            .Parent = CType(parent, Control)
            .Location = location
            ToolTip1.SetToolTip(newBox, ToolTip1.GetToolTip(srcB))
            .ResumeLayout()
        End With
        Return newBox
    End Function

    ''' <summary>
    ''' Items are copied one by one into the new box's own list. SelectedIndex is copied after the
    ''' items exist and after Text, so a template at index 2 shows item 2 whatever text was passed.
    ''' At index -1 the given text stays.
    ''' </summary>
    Private Function createComboBoxProps(ByVal srcB As ComboBox, ByVal name As String, ByVal text As String, ByVal parent As Object, ByVal location As Point) As ComboBox
        Dim newBox As New ComboBox
        Dim item As Object
        With newBox
            .SuspendLayout()
            .Name = name
            .BackColor = srcB.BackColor
            .Cursor = srcB.Cursor
            .Font = srcB.Font
            .ForeColor = srcB.ForeColor
            .TabStop = srcB.TabStop
            .MaximumSize = srcB.MaximumSize
            .MinimumSize = srcB.MinimumSize
            .MaxLength = srcB.MaxLength
            .AutoSize = srcB.AutoSize
            .Size = srcB.Size
            .RightToLeft = srcB.RightToLeft
            .DropDownStyle = srcB.DropDownStyle
            .DropDownWidth = srcB.DropDownWidth
            .Items.Clear()
            For Each item In srcB.Items
                .Items.Add(item)
            Next
            If text <> "" Then
                .Text = text
            Else
                .Text = srcB.Text
            End If
            .SelectedIndex = srcB.SelectedIndex
            .Parent = CType(parent, Control)
            .Location = location
            ToolTip1.SetToolTip(newBox, ToolTip1.GetToolTip(srcB))
            .ResumeLayout()
        End With
        Return newBox
    End Function

    ''' <summary>
    ''' Same copy pattern for a Label, including BorderStyle. The suspend/resume pair brackets the
    ''' property changes.
    ''' </summary>
    Private Function createLabelProps(ByVal srcB As Label, ByVal name As String, ByVal text As String, ByVal parent As Object, ByVal location As Point) As Label
        Dim newLabel As New Label
        With newLabel
            .SuspendLayout()
            .Name = name
            .BackColor = srcB.BackColor
            .BorderStyle = srcB.BorderStyle
            .Cursor = srcB.Cursor
            .Font = srcB.Font
            .ForeColor = srcB.ForeColor
            .TextAlign = srcB.TextAlign
            .TabStop = srcB.TabStop
            .MaximumSize = srcB.MaximumSize
            .MinimumSize = srcB.MinimumSize
            .AutoSize = srcB.AutoSize
            .Size = srcB.Size
            If text <> "" Then
                .Text = text
            Else
                .Text = srcB.Text
            End If
            .Parent = CType(parent, Control)
            .Location = location
            ToolTip1.SetToolTip(newLabel, ToolTip1.GetToolTip(srcB))
            .ResumeLayout()
        End With
        Return newLabel
    End Function

    ''' <summary>
    ''' TextBox variant: it also copies Multiline, MaxLength, ReadOnly and WordWrap. Parent and
    ''' Location are set before Text here.
    ''' </summary>
    Private Function createTextBoxProps(ByVal srcB As TextBox, ByVal name As String, ByVal text As String, ByVal parent As Object, ByVal location As Point) As TextBox
        Dim newBox As New TextBox
        With newBox
            .SuspendLayout()
            .Name = name
            .BackColor = srcB.BackColor
            .BorderStyle = srcB.BorderStyle
            .Cursor = srcB.Cursor
            .Font = srcB.Font
            .ForeColor = srcB.ForeColor
            .Multiline = srcB.Multiline
            .MaxLength = srcB.MaxLength
            .TextAlign = srcB.TextAlign
            .ReadOnly = srcB.ReadOnly
            .TabStop = srcB.TabStop
            .WordWrap = srcB.WordWrap
            .MaximumSize = srcB.MaximumSize
            .MinimumSize = srcB.MinimumSize
            .Size = srcB.Size
            .Parent = CType(parent, Control)
            .Location = location
            If text <> "" Then
                .Text = text
            Else
                .Text = srcB.Text
            End If
            ToolTip1.SetToolTip(newBox, ToolTip1.GetToolTip(srcB))
            .ResumeLayout()
        End With
        Return newBox
    End Function

    ''' <summary>
    ''' Button variant: it also copies UseVisualStyleBackColor, so the clone keeps the template's
    ''' themed or flat background.
    ''' </summary>
    Private Function createButtonProps(ByVal srcB As Button, ByVal name As String, ByVal text As String, ByVal parent As Object, ByVal location As Point) As Button
        Dim newButton As New Button
        With newButton
            .SuspendLayout()
            .Name = name
            .BackColor = srcB.BackColor
            .Cursor = srcB.Cursor
            .Font = srcB.Font
            .ForeColor = srcB.ForeColor
            .TextAlign = srcB.TextAlign
            .TabStop = srcB.TabStop
            .MaximumSize = srcB.MaximumSize
            .MinimumSize = srcB.MinimumSize
            .Size = srcB.Size
            .Parent = CType(parent, Control)
            .Location = location
            .UseVisualStyleBackColor = srcB.UseVisualStyleBackColor
            If text <> "" Then
                .Text = text
            Else
                .Text = srcB.Text
            End If
            ToolTip1.SetToolTip(newButton, ToolTip1.GetToolTip(srcB))
            .ResumeLayout()
        End With
        Return newButton
    End Function

    Private Function createBitBox(ByVal srcB As TextBox, ByVal parentBox As Control, ByVal regAddr As Short, ByVal colNum As Short, ByVal rowNum As Short, ByVal outNum As Short, ByVal boxText As String, Optional ByVal hidden As Boolean = False) As TextBox
        Dim box As TextBox
        ' The digit is 7 - colNum, so column 0 is bit 7. For example, regAddr &H1A in column 0
        ' gives "BB1A7", and column 7 gives "BB1A0".
        Dim boxName As String = "BB" & Format(regAddr, "X2") & Format(7 - colNum, "")
        ' Only the first "@" is replaced. For example, "OUT@" with outNum 4 becomes "OUT4".
        Dim labelText As String = Replace(boxText, "@", Format(outNum, ""), 1, 1)
        Dim xPos As Short
        ' Cells are 59 wide and 24 high from an 8-pixel margin. For example, column 2, row 3 lands
        ' at (126, 80).
        Dim yPos As Short = 8S + rowNum * 24S
        xPos = 8S + colNum * 59S
        box = createTextBoxProps(srcB, boxName, labelText, parentBox, New Point(xPos, yPos))
        ' Hidden boxes get no click handler.
        If Not hidden Then
            AddHandler box.Click, AddressOf BBBoxClick
        End If
        Return box
    End Function

    ''' <summary>
    ''' Creates two boxes on one row at the templates' X positions. One is a label box named
    ''' "hXXBox" showing "hXX". The other is a register box named "TBRXX" whose first text is its
    ''' own name. Only the register box is returned, and the label box is reachable only through
    ''' parentBox's controls. For example, regAddr 5 gives "h05Box" and "TBR05".
    ''' </summary>
    Private Function createRegBox(ByVal hSrcB As TextBox, ByVal tbSrcB As TextBox, ByVal parentBox As Control, ByVal regAddr As Short, ByVal rowNum As Short, Optional ByVal hidden As Boolean = False) As TextBox
        Dim hBox As TextBox
        Dim boxName As String
        Dim regBox As TextBox
        Dim hText As String = "h" & Format(regAddr, "X2")
        boxName = hText & "Box"
        Dim xPos As Short
        Dim yPos As Short = 8S + rowNum * 24S
        xPos = CShort(hSrcB.Location.X)
        hBox = createTextBoxProps(hSrcB, boxName, hText, parentBox, New Point(xPos, yPos))
        boxName = "TBR" & Format(regAddr, "X2")
        xPos = CShort(tbSrcB.Location.X)
        regBox = createTextBoxProps(tbSrcB, boxName, boxName, parentBox, New Point(xPos, yPos))
        With regBox
            ' This address gets a read-only box colored like the label box, with no tab index and
            ' no key handler.
            If regAddr = &H38 Then
                .ReadOnly = True
                .BackColor = hSrcB.BackColor
            Else
                ' The tab order follows the rows: row 0 gets TabIndex 1.
                .TabIndex = rowNum + 1
                If Not hidden Then
                    AddHandler .KeyDown, AddressOf TBR_KeyDown
                End If
            End If
        End With
        Return regBox
    End Function

    ''' <summary>
    ''' rSrcB and wSrcB supply only the X positions, and the look always comes from Rd01Button and
    ''' Wr01Button. The buttons are named "RdXXButton" and "WrXXButton". A write button is made only
    ''' when wSrcB is given, and neither button is returned.
    ''' </summary>
    Private Sub createRegButtons(ByVal rSrcB As Button, ByVal wSrcB As Button, ByVal parentBox As Control, ByVal regAddr As Short, ByVal rowNum As Short, Optional ByVal hidden As Boolean = False)
        Dim btnName As String = "Rd" & Format(regAddr, "X2") & "Button"
        Dim rdButton As Button
        Dim xPos As Short
        Dim yPos As Short = 8S + rowNum * 24S
        Dim wrButton As Button
        xPos = CShort(rSrcB.Location.X)
        rdButton = createButtonProps(Rd01Button, btnName, "", parentBox, New Point(xPos, yPos))
        If Not hidden Then
            AddHandler rdButton.Click, AddressOf RdButton_Click
        End If
        If wSrcB IsNot Nothing Then
            btnName = "Wr" & Format(regAddr, "X2") & "Button"
            yPos = 8S + rowNum * 24S
            xPos = CShort(wSrcB.Location.X)
            wrButton = createButtonProps(Wr01Button, btnName, "", parentBox, New Point(xPos, yPos))
            If Not hidden Then
                AddHandler wrButton.Click, AddressOf WrButton_Click
            End If
        End If
    End Sub
End Class
