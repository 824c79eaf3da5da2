' Builds rows of per-output controls for Form52 by cloning designer-placed template controls whose
' names end in "00". Each template sets the column's position, parent, name prefix and starting
' tab order, and copies are stacked 24 pixels apart as rows 1 to devConst.MAXOUTPUT. The template
' goes first into its column's list, followed by each copy in row order, and the copies get
' handlers shared by the whole column. The column-building methods work independently of each
' other; createOutStrip separately builds one OutputStrip panel for a given output number.
Option Explicit On

Imports System.Collections.Generic
Partial Public Class Form52
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Clones the output design/target columns (labels, type, pair, FOut, DDly, ADly, invert and
    ''' sync) into parentBox, which may differ from the templates' own parent, and moves the delay
    ''' unit controls under the last row.
    ''' </summary>
    Private Sub createDsgnTargStrips(ByVal parentBox As Control, ByVal outNum As Byte)
        Dim digits As String
        Dim outNumStr As String

        'do the first part of the output design/target lines 1-10
        Dim loopLabel As Label = OutTargDsgnLabel00
        Dim topY, leftX, i, newTop As Int16
        Dim namePrefix As String
        Dim tempLabel As Label

        With loopLabel
            topY = .Top
            leftX = .Left
            ' Dropping the last two characters removes the template's "00" suffix, so
            ' "OutTypeDsgnBox00" gives the prefix "OutTypeDsgnBox" and row 3 is then named
            ' "OutTypeDsgnBox03".
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
        End With

        ' Row 0 is the template itself, so only rows 1 to MAXOUTPUT are created here.
        For i = 1 To devConst.MAXOUTPUT
            outNumStr = Format(i, "#")
            ' "0#" gives two digits (01 to 10) to match the 00 suffix of the template; the label
            ' text uses "#" (1 to 10).
            digits = Format(i, "0#")
            ' Rows are 24 pixels apart below the template: with a template Top of 40, row 3 lands
            ' at 40 + 3 * 24 = 112.
            newTop = topY + (i * (24))
            ' The label shows the unpadded row number as its text; the returned label is not kept
            ' in any list.
            tempLabel = createLabelProps(OutTargDsgnLabel00, namePrefix & digits, outNumStr, parentBox, New Point(leftX, newTop))
        Next i

        Dim loopCombo As ComboBox = OutTypeDsgnBox00
        Dim tempCombo16 As ComboBox
        Dim tempTabIndex As Int16

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            ' The copies take tab indexes that follow the template's, so with a template TabIndex
            ' of 50 rows 1, 2, 3 get 51, 52, 53 and Tab moves down the column.
            tempTabIndex = .TabIndex + 1
        End With

        ' Adding the template before its copies makes a list index equal the row number, with
        ' MAXOUTPUT + 1 entries, provided the list is empty when this runs.
        OutTypeDsgnBoxes.Add(OutTypeDsgnBox00)
        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(OutTypeDsgnBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))
            ' Every copy in the column shares one handler, so the handler has to work out the row
            ' from its sender.
            AddHandler tempCombo16.SelectedIndexChanged, AddressOf OutTypeDsgnBox_SelectedIndexChanged
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            OutTypeDsgnBoxes.Add(tempCombo16)
        Next i

        'create Pair reg combo boxes
        loopCombo = PairDsgnBox00
        ' The template's item list is rebuilt before any copy is made, with one entry per value
        ' from 0 to MAXOUTPUT, which is one more entry than there are cloned rows.
        loopCombo.Items.Clear()
        For i = 0 To devConst.MAXOUTPUT
            loopCombo.Items.Add(Format(i, ""))
        Next i

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
        End With

        PairDsgnBoxes.Add(PairDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(PairDsgnBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))
            AddHandler tempCombo16.SelectedIndexChanged, AddressOf PairDsgnBox_SelectedIndexChanged
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            PairDsgnBoxes.Add(tempCombo16)
        Next i

        'create FOut Targ combo boxes
        loopCombo = FoutTargDsgnBox00

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
        End With

        FoutTargDsgnBoxes.Add(FoutTargDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(FoutTargDsgnBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))
            ' The same handler serves three different events (selection change, key press and
            ' focus loss), so it runs whether a value is picked from the list, typed in, or left
            ' by tabbing away.
            AddHandler tempCombo16.SelectedIndexChanged, AddressOf FoutTargDsgnBox_Handler
            AddHandler tempCombo16.KeyDown, AddressOf FoutTargDsgnBox_Handler
            AddHandler tempCombo16.Leave, AddressOf FoutTargDsgnBox_Handler
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            FoutTargDsgnBoxes.Add(tempCombo16)
        Next i

        'create DDly Targ text boxes
        Dim loopText As TextBox = DDlyTargDsgnBox00
        Dim tempText16 As TextBox

        With loopText
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
        End With

        DDlyTargDsgnBoxes.Add(DDlyTargDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            ' DDly and ADly rows get KeyDown and Leave handlers but no TextChanged handler, so an
            ' edit is acted on only at a key press or when the box loses focus.
            tempText16 = createTextBoxProps(DDlyTargDsgnBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))

            AddHandler tempText16.KeyDown, AddressOf DDlyTargDsgnBox_Handler
            AddHandler tempText16.Leave, AddressOf DDlyTargDsgnBox_Handler

            tempText16.TabIndex = tempTabIndex
            tempTabIndex += 1
            DDlyTargDsgnBoxes.Add(tempText16)
        Next i

        ' newTop still holds the last row's top from the loop, so the unit box sits one row-step
        ' below the final row: a template at 40 with a MAXOUTPUT of 10 puts it at 40 + 240 + 24 =
        ' 304.
        DDlyTargUnitBox.Location = New Point(leftX, newTop + (24))
        ' The label keeps its own X position and moves down only to line up with the unit box.
        DlyTargUnitLabel.Location = New Point(DlyTargUnitLabel.Location.X, newTop + (24))

        'create ADly Targ text boxes
        loopText = ADlyTargDsgnBox00

        With loopText
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
        End With

        ADlyTargDsgnBoxes.Add(ADlyTargDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempText16 = createTextBoxProps(ADlyTargDsgnBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))

            AddHandler tempText16.KeyDown, AddressOf ADlyTargDsgnBox_Handler
            AddHandler tempText16.Leave, AddressOf ADlyTargDsgnBox_Handler

            tempText16.TabIndex = tempTabIndex
            tempTabIndex += 1
            ADlyTargDsgnBoxes.Add(tempText16)
        Next i

        ' This uses the newTop from the ADly loop, so the ADly unit box follows that column's
        ' template Top, not the DDly one.
        ADlyTargUnitBox.Location = New Point(leftX, newTop + (24))

        Dim loopCheck As CheckBox = OInvDsgnTargBox00

        With loopCheck
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
        End With

        Dim tempCheck As CheckBox

        OInvDsgnTargBoxes.Add(OInvDsgnTargBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCheck = createCheckBoxProps(OInvDsgnTargBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))
            ' Check boxes react to Click, which fires on both mouse and keyboard toggling.
            AddHandler tempCheck.Click, AddressOf OInvDsgnTargBox_Click

            tempCheck.TabIndex = tempTabIndex
            tempTabIndex += 1
            OInvDsgnTargBoxes.Add(tempCheck)
        Next i

        loopCombo = SyncTargDsgnBox00

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
        End With

        SyncTargDsgnBoxes.Add(SyncTargDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(SyncTargDsgnBox00, namePrefix & digits, "", parentBox, New Point(leftX, newTop))
            AddHandler tempCombo16.SelectedIndexChanged, AddressOf SyncTargDsgnBox_SelectedIndexChanged
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            SyncTargDsgnBoxes.Add(tempCombo16)
        Next i

    End Sub

    ''' <summary>
    ''' Clones the output design columns (labels, M boxes, mode combos, invert checks and calculated
    ''' FOut boxes), placing each copy in the same parent as its template instead of in a
    ''' caller-given container.
    ''' </summary>
    Private Sub createDsgnStrips0(ByVal outNum As Byte)
        Dim digits As String
        Dim outNumStr As String

        'create Out Design label/texts 0
        Dim loopLabel As Label = OutDsgn0Label00
        Dim topY, leftX, i, newTop As Int16
        Dim namePrefix As String
        Dim tempLabel As Label
        Dim loopPar As Control

        With loopLabel
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            ' Each section reads the parent again from its own template, so different columns can
            ' live in different containers.
            loopPar = .Parent
        End With

        For i = 1 To devConst.MAXOUTPUT
            outNumStr = Format(i, "#")
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempLabel = createLabelProps(OutDsgn0Label00, namePrefix & digits, outNumStr, loopPar, New Point(leftX, newTop))
        Next i

        'create MDsgn text boxes
        Dim loopText As TextBox = MDsgnBox00
        Dim tempText16 As TextBox
        Dim tempTabIndex As Int16

        With loopText
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            loopPar = .Parent
        End With

        MDsgnBoxes.Add(MDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempText16 = createTextBoxProps(MDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            AddHandler tempText16.KeyDown, AddressOf MDsgnBox_Handler
            AddHandler tempText16.Leave, AddressOf MDsgnBox_Handler
            tempText16.TabIndex = tempTabIndex
            tempTabIndex += 1
            MDsgnBoxes.Add(tempText16)
        Next i

        'create CktMode combo boxes
        Dim loopCombo As ComboBox = MODEDsgnBox00
        Dim tempCombo16 As ComboBox

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            ' The template is filled from dC.MODEListLng before it is cloned, so its list is set
            ' up before any copy is made from it.
            .Items.Clear()
            .Items.AddRange(dC.MODEListLng)
            loopPar = .Parent
        End With

        MODEDsgnBoxes.Add(MODEDsgnBox00)
        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(MODEDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            ' Mode combos respond to DropDownClosed and Click rather than SelectedIndexChanged, so
            ' the handler also runs when the list closes on the current choice.
            AddHandler tempCombo16.DropDownClosed, AddressOf MODEDsgnBox_Handler
            AddHandler tempCombo16.Click, AddressOf MODEDsgnBox_Handler
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            MODEDsgnBoxes.Add(tempCombo16)
        Next i

        'create OINV check boxes
        Dim loopCheck As CheckBox = OINVDsgnBox00
        Dim tempCheck16 As CheckBox

        With loopCheck
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            loopPar = .Parent
        End With

        OINVDsgnBoxes.Add(OINVDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCheck16 = createCheckBoxProps(OINVDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            AddHandler tempCheck16.Click, AddressOf OINVDsgnBox_Click
            tempCheck16.TabIndex = tempTabIndex
            tempTabIndex += 1
            OINVDsgnBoxes.Add(tempCheck16)
        Next i

        'create Calc FOut text boxes
        loopText = FoutCalcBox00

        With loopText
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            loopPar = .Parent
        End With

        ' Calculated FOut boxes get no handlers and keep the tab index set by createTextBoxProps,
        ' unlike the editable columns.
        FoutCalcBoxes.Add(FoutCalcBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempText16 = createTextBoxProps(FoutCalcBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            FoutCalcBoxes.Add(tempText16)
        Next i

    End Sub

    ''' <summary>
    ''' Clones a second group of design columns (SRQEN checks, PD and ADEL combos, DDEL text boxes
    ''' and calculated Td boxes), each placed in its own template's parent, in the same way as
    ''' createDsgnStrips0.
    ''' </summary>
    Private Sub createDsgnStrips1(ByVal outNum As Byte)
        Dim digits As String

        'create SRQEN check boxes
        Dim loopCheck As CheckBox = SRQENDsgnBox00
        Dim tempCheck16 As CheckBox
        Dim tempTabIndex As Int16
        Dim namePrefix As String
        Dim loopPar As Control
        Dim topY, leftX, i, newTop As Int16

        With loopCheck
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            loopPar = .Parent
        End With

        SRQENDsgnBoxes.Add(SRQENDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCheck16 = createCheckBoxProps(SRQENDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            AddHandler tempCheck16.Click, AddressOf SRQENDsgnBox_Click
            tempCheck16.TabIndex = tempTabIndex
            tempTabIndex += 1
            SRQENDsgnBoxes.Add(tempCheck16)
        Next i

        'create PD combo boxes
        Dim loopCombo As ComboBox = PDDsgnBox00
        Dim tempCombo16 As ComboBox

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            .Items.Clear()
            ' The PD entries come from dC.PDListLng and are loaded into the template before
            ' cloning, as with the mode column.
            .Items.AddRange(dC.PDListLng)
            loopPar = .Parent
        End With

        PDDsgnBoxes.Add(PDDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(PDDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            AddHandler tempCombo16.DropDownClosed, AddressOf PDDsgnBox_Handler
            AddHandler tempCombo16.Click, AddressOf PDDsgnBox_Handler
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            PDDsgnBoxes.Add(tempCombo16)
        Next i

        'create DDEL text boxes
        Dim loopText As TextBox = DDELDsgnBox00
        Dim tempText16 As TextBox

        With loopText
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            loopPar = .Parent
        End With

        DDELDsgnBoxes.Add(DDELDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempText16 = createTextBoxProps(DDELDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            ' DDEL boxes, like the other typed fields, react to KeyDown and Leave so an entry is
            ' handled on a key press or when focus moves away.
            AddHandler tempText16.KeyDown, AddressOf DDELDsgnBox_Handler
            AddHandler tempText16.Leave, AddressOf DDELDsgnBox_Handler
            tempText16.TabIndex = tempTabIndex
            tempTabIndex += 1
            DDELDsgnBoxes.Add(tempText16)
        Next i

        'create ADEL combo boxes
        loopCombo = ADELDsgnBox00

        With loopCombo
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            tempTabIndex = .TabIndex + 1
            .Items.Clear()
            ' The ADEL list is built by dC.createADELlist(True) and loaded into the template
            ' before its copies are made.
            .Items.AddRange(dC.createADELlist(True))
            loopPar = .Parent
        End With

        ADELDsgnBoxes.Add(ADELDsgnBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempCombo16 = createComboBoxProps(ADELDsgnBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            ' ADEL copies route selection change, dropdown close and click to one handler, so a
            ' single user action can call it more than once.
            AddHandler tempCombo16.SelectedIndexChanged, AddressOf ADELDsgnBox_Handler
            AddHandler tempCombo16.DropDownClosed, AddressOf ADELDsgnBox_Handler
            AddHandler tempCombo16.Click, AddressOf ADELDsgnBox_Handler
            tempCombo16.TabIndex = tempTabIndex
            tempTabIndex += 1
            ADELDsgnBoxes.Add(tempCombo16)
        Next i

        'create Calc Td text boxes
        loopText = TdCalcBox00

        With loopText
            topY = .Top
            leftX = .Left
            namePrefix = Microsoft.VisualBasic.Left(.Name, .Name.Length - 2)
            loopPar = .Parent
        End With

        ' Like the FOut column, the calculated Td column gets no event handlers and no tab index
        ' assignment here.
        TdCalcBoxes.Add(TdCalcBox00)

        For i = 1 To devConst.MAXOUTPUT
            digits = Format(i, "0#")
            newTop = topY + (i * (24))
            tempText16 = createTextBoxProps(TdCalcBox00, namePrefix & digits, "", loopPar, New Point(leftX, newTop))
            TdCalcBoxes.Add(tempText16)
        Next i

    End Sub

    ''' <summary>
    ''' Builds one OutputStrip tied to this form and its OBDEREN6952 registers; setting Parent puts
    ''' it in parentBox's Controls.
    ''' </summary>
    Private Function createOutStrip(ByVal parentForm52 As Form, ByVal parentBox As Control, ByVal parentRegs As OBDEREN6952, ByVal outNum As Byte) As OutputStrip
        Dim newOutStrip As New OutputStrip
        Dim newTop As Int16
        With newOutStrip
            .myForm52 = parentForm52
            .myRegs6952 = parentRegs
            .Parent = parentBox
            .OutNum = outNum
            ' Strips stack at 72 pixels per output number, so output 0 sits at Top 0 and output 3
            ' at Top 216.
            newTop = 0 + (outNum * (72 + 0))

            ' A height of 36 + 36 = 72 equals the vertical step, so neighbouring strips meet with
            ' no gap or overlap.
            .Size = New Size(564, 36 + (36 * 1))
            ' Every strip shares an X of 4, so only the output number changes its position.
            .Location = New Point(4, newTop)

        End With

        Return newOutStrip
    End Function
End Class
