''' <summary>
''' Keeps a byte image of a device's registers in pRegs and maps named properties onto bit fields
''' within it, reaching the hardware through a DC590 instance that opens and closes a port around
''' each transfer. Getters refresh their register through readRegs when AutoRead is on. Setters
''' patch the image with putBits and push it through writeRegs when AutoWrite is on; otherwise only
''' the image changes. readRegs and writeRegs turn a register range into an ASCII command made of
''' hex fields, and readRegs parses the hex reply back into pRegs. One-line commands, EEPROM loading
''' and part-ID matching use the same link.
''' </summary>
<ComClass(OBDEREN6952.ClassId, OBDEREN6952.InterfaceId, OBDEREN6952.EventsId)>
Public Class OBDEREN6952
    Public Const ClassId As String = "298586b4-a1ee-4462-9e12-361c46954890"
    Public Const InterfaceId As String = "8df7c2cc-c131-4e33-b81e-2e86b5230813"
    Public Const EventsId As String = "d804ece2-58ba-47ab-9408-2e870723352c"

    'Fields
    Private DC590 As New DC590()
    Private dC As devConst = New devConst()
    ''' <summary>
    ''' Local image of the registers, indexed by register number from 0 to LASTREG inclusive.
    ''' Accessors read and patch it, readRegs fills it from replies and writeRegs sends its bytes,
    ''' so it is only as current as the last successful read or local change.
    ''' </summary>
    Private pRegs(devConst.LASTREG) As Byte
    ''' <summary>
    ''' When True, each register setter sends its changed register or registers as soon as the cache
    ''' is patched. When False, changes stay in pRegs until writeRegs is called directly.
    ''' </summary>
    Private pAutoWrite As Boolean = False
    ''' <summary>
    ''' When True, register getters read their register or registers from the part before decoding.
    ''' When False, they decode whatever pRegs already holds.
    ''' </summary>
    Private pAutoRead As Boolean = False
    ''' <summary>
    ''' Receives the return value of the automatic readRegs and writeRegs calls made by accessors.
    ''' The PART getter also uses it as a temporary, and each new call overwrites the previous
    ''' value.
    ''' </summary>
    Private pStat As Int32
    ''' <summary>
    ''' Used by IT to hold the flipped bit 2 while converting between the stored form and the
    ''' returned value.
    ''' </summary>
    Private pMsb As Byte
    Private pLsb As Byte
    ''' <summary>
    ''' Receives the previous field value before regs, DDEL, ND and RD overwrite it.
    ''' </summary>
    Private pOldVal As UInt32
    ''' <summary>
    ''' pAddr and pBit are scratch values that every accessor sets before it uses them, so no
    ''' accessor relies on a value left by another. Being instance fields, they are shared by all
    ''' properties of the object.
    ''' </summary>
    Private pAddr As Byte
    Private pBit As Byte
    ''' <summary>
    ''' Set by both the PART getter and the PART setter to True when validPart does not find the
    ''' part code. It is read back through partErr.
    ''' </summary>
    Private pPartErr As Boolean
    ''' <summary>
    ''' Last part ID that searchEEpartID matched. It is kept across calls and returned even when a
    ''' later search finds no match.
    ''' </summary>
    Private pEEpartID As String
    ''' <summary>
    ''' Index of the last PARTNUMS match found by validPart. It is left unchanged when a search
    ''' finds nothing.
    ''' </summary>
    Private pPartIndex As Byte

    ''' <summary>
    ''' Hex reply text filled by read590 inside readRegs and parsed two characters per register
    ''' byte.
    ''' </summary>
    Private recString As String

    ''' <summary>
    ''' Communication starts enabled on the DC590 instance, and the part-code error flag starts
    ''' cleared.
    ''' </summary>
    Public Sub New()
        DC590.EnComm = True
        pPartErr = False
    End Sub


#Region "Interface Methods"
    ''' <summary>
    ''' The members from here to count590 forward straight to the DC590 instance and add no checks
    ''' of their own.
    ''' </summary>
    Public Function detectDLL() As Boolean
        Return DC590.detectDLL()
    End Function

    Public Function find590() As Boolean
        Return DC590.find590()
    End Function

    Public ReadOnly Property EE590(ByVal address As Int16) As String
        Get
            Return DC590.EE590(address)
        End Get
    End Property

    Public Property SN590(Optional ByVal address As Int16 = -1) As String
        Get
            Return DC590.SN590(address)
        End Get
        Set(value As String)
            DC590.SN590(address) = value
        End Set
    End Property

    ''' <summary>
    ''' This value is the address that PartMatchesEE passes to searchEEpartID.
    ''' </summary>
    Public Property addr590() As Int16
        Get
            Return DC590.addr590
        End Get
        Set(value As Int16)
            DC590.addr590 = value
        End Set
    End Property

    Public ReadOnly Property count590() As Int16
        Get
            Return DC590.count590
        End Get
    End Property

    ''' <summary>
    ''' Sends a single-letter command followed by a carriage return: uppercase G when setHi is True,
    ''' lowercase g otherwise. Returns 0 when comms are off, when the port does not open or when
    ''' write590 returns False, and 1 only when write590 returns True.
    ''' </summary>
    Public Function G(setHi As Boolean, Optional showDialog As Boolean = True) As Int32
        If DC590.EnComm = False Then
            Return 0
        End If

        Dim handle As Int32
        Dim dStatus As Int32
        Dim wStatus As Int32 = 0

        Dim strHead As String = ""
        If setHi = False Then
            strHead = "g"
        ElseIf setHi = True Then
            strHead = "G"
        End If
        strHead = strHead & vbCr


        ' Only a positive handle leads to a write and a close. A handle of 0 or less skips both
        ' and leaves wStatus at 0.
        handle = DC590.open590(showDialog) 'open the connection
        If handle > 0 Then

            If DC590.write590(handle, strHead) Then
                wStatus = 1
            End If

            ' The port is closed right after the write, whatever write590 returned, so each
            ' command opens and closes its own connection. The close status is not used.
            dStatus = DC590.close590(handle)
            If wStatus = 1 Then
                If showDialog Then
                    MsgBox(" COM Error writing to part." & StrDup(2, vbNewLine) & "Is the ribbon cable connected?")
                End If

            End If

        End If

        Return wStatus
    End Function

    ''' <summary>
    ''' Sends K, then x and yAddress as decimal digits, then a carriage return; K(1, 3) sends "K13"
    ''' followed by CR. Returns 0 when comms are off and -1 for an out-of-range argument. Otherwise
    ''' it returns 1 when write590 returns True and 0 when it does not.
    ''' </summary>
    Public Function K(x As Byte, yAddress As Byte, Optional showDialog As Boolean = True) As Int32
        If DC590.EnComm = False Then
            Return 0
        End If

        ' Comparison operators share one precedence level and And binds looser, so this reads x >
        ' 0 And ((x <= 1) = False). That is true only for x above 1, so 0 and 1 pass.
        If x > 0 And x <= 1 = False Then
            Return -1
        End If

        ' Read the same way, this rejects only yAddress above 5. The >= 0 test always holds for a
        ' Byte, so 0 through 5 pass.
        If yAddress >= 0 And yAddress <= 5 = False Then
            Return -1
        End If

        Dim handle As Int32
        Dim dStatus As Int32
        Dim wStatus As Int32 = 0

        Dim strHead As String = "K"
        ' Format with an empty pattern gives plain decimal text, so each argument adds exactly one
        ' digit within the accepted ranges.
        strHead = strHead & Format(x, "") & Format(yAddress, "")
        strHead = strHead & vbCr

        handle = DC590.open590(showDialog) 'open the connection
        If handle > 0 Then

            If DC590.write590(handle, strHead) Then
                wStatus = 1
            End If

            dStatus = DC590.close590(handle)
            If wStatus = 1 Then
                If showDialog Then
                    MsgBox(" COM Error writing to part." & StrDup(2, vbNewLine) & "Is the ribbon cable connected?")
                End If

            End If

        End If

        Return wStatus
    End Function

    ''' <summary>
    ''' Sends U, the data byte in hex, the address digit and a carriage return; U(&amp;H3C, 2) sends
    ''' "U3C2". Hex adds no leading zero, so data below 16 gives a single hex digit: U(10, 2) sends
    ''' "UA2". Return values follow the same scheme as K, and xData is not checked.
    ''' </summary>
    Public Function U(xData As Byte, yAddress As Byte, Optional showDialog As Boolean = True) As Int32
        If DC590.EnComm = False Then
            Return 0
        End If

        ' As in K, only a yAddress above 5 is rejected.
        If yAddress >= 0 And yAddress <= 5 = False Then
            Return -1
        End If

        Dim handle As Int32
        Dim dStatus As Int32
        Dim wStatus As Int32 = 0

        Dim strHead As String = "U"
        strHead = strHead & Hex(xData) & Format(yAddress, "")
        strHead = strHead & vbCr

        handle = DC590.open590(showDialog) 'open the connection
        If handle > 0 Then

            If DC590.write590(handle, strHead) Then
                wStatus = 1
            End If

            dStatus = DC590.close590(handle)
            If wStatus = 1 Then
                If showDialog Then
                    MsgBox(" COM Error writing to part." & StrDup(2, vbNewLine) & "Is the ribbon cable connected?")
                End If

            End If

        End If

        Return wStatus
    End Function

    ''' <summary>
    ''' Sends the pRegs bytes for startReg through endReg. In burst mode one address field is
    ''' followed by every data field; in single-shot mode each register gets its own
    ''' address-and-data frame. A start in the main block with endReg below it wraps through ROLLREG
    ''' back to 0. The upper block from HIDDENREG is always single-shot and must ascend. Returns 0
    ''' when comms are off or the range is rejected, and otherwise follows the wStatus scheme of G.
    ''' </summary>
    Public Function writeRegs(startReg As Byte, endReg As Byte, _
                              Optional singleShot As Boolean = False, _
                              Optional showDialog As Boolean = True) As Int32
        If DC590.EnComm = False Then
            Return 0
        End If

        Dim handle As Int32
        Dim dStatus As Int32
        Dim numBytes As Byte
        Dim wStatus As Int32 = 0
        Dim strZ As String
        strZ = ""

        Dim wrappedOver As Boolean
        wrappedOver = False

        ' startReg must lie in 0..ROLLREG or in HIDDENREG..LASTREG, and the gap between the two
        ' blocks is rejected. The < 0 test never holds for a Byte. Exit Function returns the
        ' default value 0 and sends nothing.
        If startReg < 0 Or startReg > devConst.LASTREG Or (startReg > devConst.ROLLREG And startReg < devConst.HIDDENREG) Then
            Exit Function
        End If

        ' Because startReg has already passed the first check, this rejects any endReg past
        ' LASTREG. It also rejects any range that starts in the upper block but ends below it.
        If (startReg <= devConst.LASTREG And endReg > devConst.LASTREG) Or (startReg >= devConst.HIDDENREG And endReg < devConst.HIDDENREG) Then
            Exit Function
        End If

        ' The upper block has no wraparound, so a range there must ascend.
        If startReg >= devConst.HIDDENREG And endReg < startReg Then
            Exit Function
        End If

        ' A start in the upper block forces single-shot mode whatever the caller passed, so every
        ' upper register gets its own address frame.
        If startReg >= devConst.HIDDENREG Then
            singleShot = True
            numBytes = CByte(CInt(endReg - startReg) + 1)
        Else
            ' An endReg below startReg in the main block means a wrap: registers startReg..ROLLREG
            ' are sent first, then 0..endReg.
            If endReg < startReg Then
                wrappedOver = True
                numBytes = CByte(CInt(56 - startReg) + 1 + endReg + 1)
            Else
                numBytes = CByte(CInt(endReg - startReg) + 1)
            End If
        End If

        Dim endMidAddr, i As Byte

        If Not singleShot Then
            ' The write address is the register number doubled, so its low bit is 0; readRegs uses
            ' the doubled value plus 1. Register 6 gives "xS0C".
            strZ = "xS" & formatHex(startReg * 2)
        Else
            strZ = ""
        End If

        ' On wrap the first pass stops at 56 and the second pass continues from 0. The
        ' string order must match this so bytes land on the intended registers.
        If wrappedOver Then
            endMidAddr = devConst.ROLLREG
        Else
            endMidAddr = endReg
        End If

        ' Each pass appends bytes taken from pRegs, so pRegs must already hold the values to send.
        For i = startReg To endMidAddr
            buildWrString(strZ, i, singleShot)
        Next

        If wrappedOver Then
            For i = 0 To endReg
                buildWrString(strZ, i, singleShot)
            Next
        End If

        ' The closing X ends the burst frame. Single-shot frames already end with their own X,
        ' added by buildWrString.
        If Not singleShot Then
            strZ = strZ & "X"
        End If

        ' Example: a burst writeRegs(6, 7) with pRegs(6) = &H1A and pRegs(7) = &H2B builds
        ' "xS0CS1AS2BX" plus this CR. Single-shot builds "xS0CS1AX" and then "xS0ES2BX" before the
        ' CR.
        strZ = strZ & vbCr

        ' The port opens only once the command string is complete, and it is closed right after
        ' the write, as in G.
        handle = DC590.open590(showDialog) 'open the connection
        If handle > 0 Then

            If DC590.write590(handle, strZ) Then
                wStatus = 1
            End If

            dStatus = DC590.close590(handle)
            If wStatus = 1 Then
                If showDialog Then
                    MsgBox(" COM Error writing to part." & StrDup(2, vbNewLine) & "Is the ribbon cable connected?")
                End If

            End If
        End If

        Return wStatus

    End Function

    ''' <summary>
    ''' Appends the frame for one register to sendString by reference. The return value counts the
    ''' characters appended, 8 for a single-shot frame and 3 for a burst data field, and the callers
    ''' here ignore it.
    ''' </summary>
    Private Function buildWrString(ByRef sendString As String, regAddr As Byte, singleShot As Boolean) As Int32
        Dim numBytes As Int32
        numBytes = 0
        If singleShot Then
            ' A single-shot frame carries its own doubled address, one data byte and the closing
            ' X. Register 113 holding &H40 gives "xSE2S40X".
            sendString = sendString & "xS" & formatHex(CInt(regAddr) * 2) & "S" & formatHex(pRegs(regAddr)) & "X"
            numBytes = numBytes + 8
        Else
            ' A burst data field is just S and the byte, relying on the one address field that
            ' writeRegs put in front.
            sendString = sendString & "S" & formatHex(pRegs(regAddr))
            numBytes = numBytes + 3
        End If
        Return numBytes
    End Function

    ''' <summary>
    ''' Loads the board's EEPROM contents into DC590 for EE590 to return. Returns 0 when comms are
    ''' off, -1 when the port does not open, and -3 when the fetch or closing reports an error.
    ''' </summary>
    Public Function readEE(Optional showDialog As Boolean = True) As Int32
        If DC590.EnComm = False Then
            Return 0
        End If

        Dim handle As Int32
        Dim dStatus As Int32

        handle = DC590.open590(showDialog)
        If handle <= 0 Then
            Return -1
        End If

        ' The fetch status is kept and then combined with close590's, so close590 still runs after
        ' a failed fetch.
        dStatus = DC590.getPostageEE(handle)
        'all EEPROM data now postaged in arrays within DC590 class

        dStatus = DC590.close590(handle) Or dStatus
        If dStatus <> 0 Then
            If showDialog Then
                MsgBox(" COM Error reading from part." & StrDup(2, vbNewLine) & "Is the ribbon cable connected?")
            End If
            Return -3
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Reads registers startReg through endReg into pRegs, with the same range rules, wrap handling
    ''' and forced single-shot upper block as writeRegs. Returns 0 on success, when comms are off or
    ''' when the range is rejected. Returns -1 when the port does not open and -3 on a status error
    ''' or a reply-length mismatch. With readEE True it also calls getPostageEE on the same open
    ''' port before closing.
    ''' </summary>
    Public Function readRegs(startReg As Byte, endReg As Byte, _
                            Optional singleShot As Boolean = False, _
                            Optional showDialog As Boolean = True, _
                            Optional readEE As Boolean = False) As Int32
        If DC590.EnComm = False Then
            Return 0
        End If

        ' numBytes first counts registers and later the hex characters expected back. k indexes
        ' register slots within the reply.
        Dim handle, dStatus, numBytes, returnBytes, k As Int32
        Dim wStatus As Int32 = 0
        Dim i As Byte
        Dim strZ As String = ""
        Dim wrappedOver As Boolean = False

        ' A rejected range leaves through Exit Function with the default return value 0, and pRegs
        ' stays unchanged.
        If startReg < 0 Or startReg > devConst.LASTREG Or (startReg > devConst.ROLLREG And startReg < devConst.HIDDENREG) Then
            Exit Function
        End If

        If (startReg <= devConst.LASTREG And endReg > devConst.LASTREG) Or (startReg >= devConst.HIDDENREG And endReg < devConst.HIDDENREG) Then
            Exit Function
        End If

        If startReg >= devConst.HIDDENREG And endReg < startReg Then
            Exit Function
        End If

        If startReg >= devConst.HIDDENREG Then
            singleShot = True
            numBytes = CInt(endReg - startReg) + 1
        Else
            If endReg < startReg Then
                wrappedOver = True
                ' Wrapped count example: startReg 50 and endReg 3 give (56 - 50) + 1 + 3 + 1 = 11,
                ' that is the seven registers 50..56 plus the four registers 0..3, when ROLLREG
                ' equals the 56 used here.
                numBytes = CInt(56 - startReg) + 1 + endReg + 1
            Else
                numBytes = CInt(endReg - startReg) + 1
            End If
        End If


        Dim endMidAddr As Int32

        If wrappedOver Then

            endMidAddr = devConst.ROLLREG

        Else

            endMidAddr = CInt(endReg)

        End If

        ' Burst mode sends one read address and asks for all numBytes at once. After 56 the parse
        ' loop below assigns the bytes to regs 0 upward, so a wrapped burst expects the part's
        ' reply to continue from 56 to 0.
        If singleShot = False Then
            ' A burst read sends one odd address followed by one R per register; registers 8
            ' through 9 give "xS11RRX".
            buildRdString(strZ, startReg, numBytes)
        Else
            ' A single-shot read sends one address-and-R frame per register, in the same order the
            ' parse loops use below, and wraps through 0 when needed.
            For i = startReg To endMidAddr
                buildRdString(strZ, i, 1)
            Next
            If wrappedOver Then
                For i = 0 To endReg
                    buildRdString(strZ, i, 1)
                Next
            End If
        End If

        ' Each register comes back as two hex characters, so a two-register read expects four
        ' characters.
        numBytes = 2 * numBytes 'num bytes to be returned
        returnBytes = numBytes

        strZ = strZ & vbCr

        ' The port opens only after strZ is complete. A failed open returns -1 before anything is
        ' read or parsed.
        handle = DC590.open590(showDialog) 'open the serial port
        If handle <= 0 Then
            Return -1
        End If

        ' read590 is given returnBytes and its value is compared with numBytes below, so a reply
        ' of the wrong length is reported as -3.
        dStatus = DC590.read590(handle, strZ, recString, returnBytes, 1) 'read back string

        ' getPostageEE reuses the port opened for the register read, so both transfers share one
        ' open and one close.
        If readEE Then

            dStatus = DC590.getPostageEE(handle)

        End If

        dStatus = DC590.close590(handle) Or dStatus 'close the serial port

        ' dStatus holds any error of the read, the EEPROM fetch or close590 at this point. A length
        ' mismatch alone is also enough to return -3 and leave pRegs untouched.
        If dStatus <> 0 Or returnBytes <> numBytes Then
            If showDialog Then
                MsgBox(" COM Error reading from part." & StrDup(2, vbNewLine) & "Is the ribbon cable connected?")
            End If

            wStatus = 1
            Return -3
        End If

        ' k restarts at 0, so the first register takes characters 1-2 of recString, the next takes
        ' 3-4, and so on.
        k = 0
        For i = startReg To CByte(endMidAddr)
            ' Mid is 1-based, and each two-character slice is parsed as hex through the &H prefix,
            ' so "1A2B" gives &H1A and then &H2B.
            pRegs(i) = CByte(Val("&H" & Mid(recString, 2 * k + 1, 2)))
            k = k + 1
        Next

        ' After ROLLREG the reply continues into registers 0..endReg, in the same order the
        ' command string requested them.
        If wrappedOver Then
            For i = 0 To endReg
                pRegs(i) = CByte(Val("&H" & Mid(recString, 2 * k + 1, 2)))
                k = k + 1
            Next
        End If

        ' wStatus is still 0 on this path, so a complete read returns 0.
        Return wStatus
    End Function

    ''' <summary>
    ''' Appends one read frame: "xS", then the register number doubled plus 1 as two hex digits,
    ''' then numBytes R characters, then X. The return value counts the characters added (4 +
    ''' numBytes + 1), and callers ignore it. Register 5 with one byte gives "xS0BRX".
    ''' </summary>
    Private Function buildRdString(ByRef sendString As String, regAddr As Byte, numBytes As Int32) As Int32
        Dim nb As Int32
        nb = 0
        sendString = sendString & "xS" & formatHex(CInt(regAddr) * 2 + 1)
        nb = nb + 4
        sendString = sendString & StrDup(numBytes, "R")
        nb = nb + numBytes
        sendString = sendString & "X"
        nb = nb + 1
        Return nb
    End Function

    ''' <summary>
    ''' Returns exactly two uppercase hex digits and clamps input outside the byte range: 10 gives
    ''' "0A", 200 gives "C8", 300 gives "FF" and -4 gives "00".
    ''' </summary>
    Private Function formatHex(ByVal iByte As Int32) As String
        If iByte > 255 Then
            formatHex = "FF"
        ElseIf iByte < 0 Then
            formatHex = "00"
        ElseIf iByte < 16 Then
            formatHex = "0" & Hex(iByte)
        Else
            formatHex = Hex(iByte)
        End If
    End Function

    Public Property AutoWrite() As Boolean
        Get
            Return pAutoWrite
        End Get
        Set(value As Boolean)
            pAutoWrite = value
        End Set
    End Property

    Public Property AutoRead() As Boolean
        Get
            Return pAutoRead
        End Get
        Set(value As Boolean)
            pAutoRead = value
        End Set
    End Property


#Region "Registers"

    ''' <summary>
    ''' Bit 4 of the register one above HIDDENREG. Like the other single-bit properties, the getter
    ''' returns 0 or 1, and the setter keeps only the low bit of value through putBits, so setting 2
    ''' stores 0 and setting 3 stores 1.
    ''' </summary>
    Public Property DISPD() As Byte
        'read from reg 113
        'write to reg 113
        Get
            'open/close communications in readRegisters
            pAddr = HIDDENREG + 1
            pBit = 4
            ' An address at or above HIDDENREG makes readRegs use a single-shot frame regardless
            ' of its singleShot argument.
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = HIDDENREG + 1
            pBit = 4
            ' Only bit 4 changes and the other seven cached bits are kept. AutoWrite then sends
            ' the whole byte, including those cached bits.
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit 7 of the register one above HIDDENREG, with the same read, patch and optional write
    ''' steps as DISPD.
    ''' </summary>
    Public Property FULOK() As Byte
        'read from reg 113
        'write to reg 113
        Get
            'open/close communications in readRegisters
            pAddr = HIDDENREG + 1
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = HIDDENREG + 1
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit 6 of the register one above HIDDENREG, handled the same way as DISPD.
    ''' </summary>
    Public Property FLOK() As Byte
        'read from reg 113
        'write to reg 113
        Get
            'open/close communications in readRegisters
            pAddr = HIDDENREG + 1
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = HIDDENREG + 1
            pBit = 6
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit 5 of the register one above HIDDENREG, handled the same way as DISPD.
    ''' </summary>
    Public Property FSTDLY() As Byte
        'read from reg 113
        'write to reg 113
        Get
            'open/close communications in readRegisters
            pAddr = HIDDENREG + 1
            pBit = 5
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = HIDDENREG + 1
            pBit = 5
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Exposes devConst.HIDDENREG; the upper-block properties build their addresses from it, for
    ''' example HIDDENREG + 2 for IT.
    ''' </summary>
    Public ReadOnly Property HIDDENREG() As Byte
        'base address of the upper register block (112)
        Get
            Return devConst.HIDDENREG
        End Get
    End Property

    ''' <summary>
    ''' A three-bit field in bits 2..0 of the register two above HIDDENREG, with bit 2 stored
    ''' flipped relative to the value presented. A stored 0b110 returns 2 and a stored 0b010 returns
    ''' 6. The setter applies the same mapping, so setting 6 stores 2.
    ''' </summary>
    Public Property IT() As Byte
        'read from reg 114
        'write to reg 114
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 2)
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Dim tmp As Byte = getBits(pRegs(pAddr), 2, 0)
            ' 4 - (tmp And 4) is 0 when the stored bit 2 is set and 4 when it is clear, which
            ' flips that bit.
            pMsb = CByte(4 - (tmp And 4))
            ' And binds tighter than Or, so the two low stored bits are kept and the flipped bit 2
            ' is added.
            Return CByte(tmp And 3 Or pMsb)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = CByte(HIDDENREG + 2)
            ' Values above 7 are ignored and leave both the cache and the part unchanged.
            If value >= 0 And value <= 7 Then
                pMsb = CByte(4 - (value And 4))
                value = CByte(pMsb + (value And 3))
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 2, 0)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' The register two above HIDDENREG holds IT in bits 2..0, ITORIDE in bit 3, ITMARG in bit 4,
    ''' ODTM in bits 6..5 and ODTDCD in bit 7. Each setter patches only its own bits.
    ''' </summary>
    Public Property ITMARG() As Byte
        'read from reg 114
        'write to reg 114
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 2)
            pBit = 4
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = CByte(HIDDENREG + 2)
            pBit = 4
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property ITORIDE() As Byte
        'read from reg 114
        'write to reg 114
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 2)
            pBit = 3
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = CByte(HIDDENREG + 2)
            pBit = 3
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A 16-bit read-only value with the high byte in HIDDENREG + 3 and the low byte in the next
    ''' register, so &amp;H12 and &amp;H34 give &amp;H1234. Both registers are read in one call so
    ''' the two halves come from one transfer.
    ''' </summary>
    Public ReadOnly Property NDO() As UInt16
        'read from reg 115-116
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 3)
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr + 1)
            End If

            Return CUShort(pRegs(pAddr)) << 8 Or pRegs(pAddr + 1)

        End Get

    End Property

    Public Property ODTDCD() As Byte
        'read from reg 114
        'write to reg 114
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 2)
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = CByte(HIDDENREG + 2)
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property ODTM() As Byte
        'read from reg 114
        'write to reg 114
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 2)
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), 6, 5)
        End Get
        Set(value As Byte)
            ' Values above 3 do not fit the two-bit field and are ignored.
            If value >= 0 And value <= 3 Then
                'open/close communications in writeRegisters
                pAddr = CByte(HIDDENREG + 2)
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 6, 5)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit indexes 0..7 map to HIDDENREG + 7, and any index above 7 maps to HIDDENREG + 6 using
    ''' only its low three bits. Bit 10 therefore reads bit 2 of HIDDENREG + 6.
    ''' </summary>
    Public ReadOnly Property ODTR(ByVal bit As Byte) As Byte
        'read from reg 118-119
        Get
            'open/close communications in readRegisters
            If bit > 7 Then
                pAddr = CByte(HIDDENREG + 6)
            Else
                pAddr = CByte(HIDDENREG + 7)
            End If
            pBit = CByte(bit And 7)
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)

        End Get

    End Property

    ''' <summary>
    ''' Low nibble, bits 3..0, of HIDDENREG + 5, returned as a value from 0 to 15.
    ''' </summary>
    Public ReadOnly Property PASS() As Byte
        'read from reg 117
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 5)
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), 3, 0)
        End Get

    End Property

    ''' <summary>
    ''' Bits 2..0 of HIDDENREG + 1, alongside TSTD2 at bit 3, DISPD at 4, FSTDLY at 5, FLOK at 6 and
    ''' FULOK at 7. The setter ignores values above 7.
    ''' </summary>
    Public Property SMUX() As Byte
        ' read from reg 113
        ' write to reg 113
        Get
            pAddr = CByte(HIDDENREG + 1)
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), 2, 0)
        End Get
        Set(value As Byte)
            pAddr = CByte(HIDDENREG + 1)
            If value >= 0 And value <= 7 Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 2, 0)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    Public Property TSTD2() As Byte
        'read from reg 113
        'write to reg 113
        Get
            'open/close communications in readRegisters
            pAddr = CByte(HIDDENREG + 1)
            pBit = 3
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = CByte(HIDDENREG + 1)
            pBit = 3
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns a register address, HIDDENREG + 41, not register contents, and performs no transfer.
    ''' </summary>
    Public ReadOnly Property ULOKCODE() As Byte
        Get
            Return CByte(HIDDENREG + 41)
        End Get
    End Property

    ''' <summary>
    ''' Raw byte access by register number with no range check of its own, so regAddr must index
    ''' pRegs, 0..LASTREG. With AutoRead on, readRegs rejects an address in the gap between ROLLREG
    ''' and HIDDENREG, and the cached byte is returned unchanged.
    ''' </summary>
    Public Property regs(ByVal regAddr As Byte) As Byte
        'direct access to set or return byte values in internal array
        Get
            'open/close communications in readRegisters
            If pAutoRead Then
                pStat = readRegs(regAddr, regAddr)
            End If
            Return pRegs(regAddr)
        End Get
        Set(value As Byte)
            ' The previous byte is saved before it is replaced.
            pOldVal = pRegs(regAddr)
            pRegs(regAddr) = value
            'open/close communications in writeRegisters
            If pAutoWrite Then
                pStat = writeRegs(regAddr, regAddr)
            End If
        End Set
    End Property

#End Region

#Region "Properties"
    ''' <summary>
    ''' A six-bit field in register 15 + 4n for output n, so output 2 uses register 23. For an
    ''' output past MAXOUTPUT the getter returns 0 and the setter does nothing.
    ''' </summary>
    Public Property ADEL(ByVal output As Byte) As Byte
        'read from reg 15 + 4n
        'write to reg 15 + 4n

        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                'open/close communications in readRegisters
                pAddr = CByte(15 + 4 * output)

                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If

                Return CByte(&H3F And pRegs(pAddr))
            Else
                Return 0
            End If
        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                'open/close communications in writeRegisters
                pAddr = CByte(15 + 4 * output)
                ' The masked value replaces the whole byte instead of being merged with putBits,
                ' so bits 7 and 6 are written as 0.
                pRegs(pAddr) = CByte(value And &H3F)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit 3 of register 2. That register also holds POR in bit 0, FILTV in 1, FILTR in 2, PDREFPK
    ''' in 4, PDVCOPK in 5, PDPLL in 6 and PDALL in 7.
    ''' </summary>
    Public Property BST() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 3
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 3
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A five-bit field, bits 4..0 of register 10, accepting 0..31. Register 10 also holds CPDN at
    ''' bit 5, CPUP at 6 and CPRST at 7.
    ''' </summary>
    Public Property CP() As Byte
        'read from reg 10
        'write to reg 10
        Get
            'open/close communications in readRegisters
            pAddr = 10
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), 4, 0)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 10
            If value >= 0 And value <= 31 Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 4, 0)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    Public Property CPDN() As Byte
        'read from reg 10
        'write to reg 10
        Get
            'open/close communications in readRegisters
            pAddr = 10
            pBit = 5
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 10
            pBit = 5
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Register 11 holds SSRQ at bit 0, SYSCT in bits 2..1, SRQMD at 3, EZMD at 4, CPINV at 5,
    ''' CPWIDE at 6 and CPMID at 7. Each setter changes only its own bits.
    ''' </summary>
    Public Property CPINV() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            pBit = 5
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            pBit = 5
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property CPMID() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property CPRST() As Byte
        'read from reg 10
        'write to reg 10
        Get
            'open/close communications in readRegisters
            pAddr = 10
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 10
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property CPUP() As Byte
        'read from reg 10
        'write to reg 10
        Get
            'open/close communications in readRegisters
            pAddr = 10
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 10
            pBit = 6
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property CPWIDE() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            pBit = 6
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A 12-bit value split over two registers per output: the low nibble of 13 + 4n holds bits
    ''' 11..8, and register 14 + 4n holds bits 7..0. Writing &amp;H5A3 to output 0 puts 5 in the
    ''' nibble of register 13 and &amp;HA3 in register 14. The nibble is merged with putBits, so
    ''' MODE, OINV and SRQEN in the upper bits of 13 + 4n are kept.
    ''' </summary>
    Public Property DDEL(ByVal output As Byte) As Int32
        'read from reg 13 + 4n
        'write to reg 13 + 4n

        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                'open/close communications in readRegisters
                pAddr = CByte(13 + 4 * output)
                If pAutoRead Then
                    ' Both registers are read in one burst so that the two halves match.
                    pStat = readRegs(pAddr, CByte(pAddr + 1))
                End If
                Return (pRegs(pAddr) And &HF) << 8 Or pRegs(pAddr + 1)
            Else
                Return 0
            End If
        End Get
        Set(value As Int32)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                ' Values outside DDELMIN..DDELMAX leave both registers untouched.
                If value >= devConst.DDELMIN And value <= devConst.DDELMAX Then
                    pOldVal = CUInt(((pRegs(pAddr) And &HF) << 8) Or pRegs(pAddr + 1))
                    pRegs(pAddr) = putBits(pRegs(pAddr), CByte(value >> 8), 3, 0)
                    pRegs(pAddr + 1) = CByte(value And &HFF)
                    'open/close communications in writeRegisters
                    If pAutoWrite Then
                        pStat = writeRegs(pAddr, CByte(pAddr + 1))
                    End If
                End If
            End If
        End Set
    End Property

    Public Property EZMD() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            pBit = 4
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            pBit = 4
            ' The setter accepts 0..3, but only the low bit fits the one-bit field, so 2 stores 0
            ' and 3 stores 1.
            If value >= 0 And value <= 3 Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    Public Property FILTR() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 2
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 2
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property FILTV() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 1
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 1
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property INVSTAT() As Byte
        'read from reg 1
        'write to reg 1
        Get
            'open/close communications in readRegisters
            pAddr = 1
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 1
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A two-bit field, bits 3..2 of register 6. Register 6 also holds the top two bits of RD in
    ''' bits 1..0, LKWIN at 4, SYSCAS at 5, PARSYNC at 6 and RAO at 7.
    ''' </summary>
    Public Property LKCT() As Byte
        'read from reg 6
        'write to reg 6
        Get
            'open/close communications in readRegisters
            pAddr = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), 3, 2)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 6
            If value >= 0 And value <= 3 Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 3, 2)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    Public Property LKWIN() As Byte
        'read from reg 6
        'write to reg 6
        Get
            'open/close communications in readRegisters
            pAddr = 6
            pBit = 4
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 6
            pBit = 4
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The named properties only read register 0: REFOK at bit 0, REFOKb at 1, VCOOK at 2, VCOOKb
    ''' at 3, LOCK at 4, LOCKb at 5 and UNLOK at 6.
    ''' </summary>
    Public ReadOnly Property LOCK() As Byte
        'read from reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            pBit = 4
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

    End Property

    Public ReadOnly Property LOCKb() As Byte
        'read from reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            pBit = 5
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

    End Property

    ''' <summary>
    ''' Returns the address 12 + 4n, or 0 for an output past MAXOUTPUT, without reading anything.
    ''' </summary>
    Public ReadOnly Property MADDR(ByVal output As Byte) As Byte
        'returns address of reg 12 + 4n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                Return pAddr
            Else
                Return 0
            End If
        End Get
    End Property

    ''' <summary>
    ''' Bits 2..0 of register 12 + 4n. MP uses bits 7..3 of the same register, and Mreg reads or
    ''' replaces the whole byte.
    ''' </summary>
    Public Property MD(ByVal output As Byte) As Byte
        'read from reg 12 + 4n
        'write to reg 12 + 4n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If
                Return getBits(pRegs(pAddr), 2, 0)
            Else
                Return 0
            End If
        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                If value >= 0 And value <= 7 Then
                    pRegs(pAddr) = putBits(pRegs(pAddr), value, 2, 0)
                    If pAutoWrite Then
                        pStat = writeRegs(pAddr, pAddr)
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bits 6..5 of register 13 + 4n. The setter accepts 0..31, but only two bits fit, so setting 5
    ''' stores 1.
    ''' </summary>
    Public Property MODE(ByVal output As Byte) As Byte
        'read from reg 13 + 4n
        'write to reg 13 + 4n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If

                Return getBits(pRegs(pAddr), 6, 5)
            Else
                Return 0
            End If
        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                If value >= 0 And value <= 31 Then
                    pRegs(pAddr) = putBits(pRegs(pAddr), value, 6, 5)
                    If pAutoWrite Then
                        pStat = writeRegs(pAddr, pAddr)
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bits 7..3 of register 12 + 4n, holding a value from 0 to 31.
    ''' </summary>
    Public Property MP(ByVal output As Byte) As Byte
        'read from reg 12 + 4n
        'write to reg 12 + 4n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If

                Return getBits(pRegs(pAddr), 7, 3)
            Else
                Return 0
            End If
        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                If value >= 0 And value <= 31 Then
                    pRegs(pAddr) = putBits(pRegs(pAddr), value, 7, 3)
                    If pAutoWrite Then
                        pStat = writeRegs(pAddr, pAddr)
                    End If
                End If
            End If
        End Set
    End Property

    Public Property Mreg(ByVal output As Byte) As Byte
        'read from reg 12 + 4n
        'write to reg 12 + 4n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If
                Return pRegs(pAddr)
            Else
                Return 0
            End If
        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(12 + 4 * output)
                pRegs(pAddr) = value
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' A 16-bit value with the high byte in register 8 and the low byte in register 9, so 1000 is
    ''' stored as &amp;H03 and &amp;HE8. The setter ignores values outside 0..NDMAX.
    ''' </summary>
    Public Property ND() As Int32
        'read from reg 8-9
        'write to reg 8-9
        Get
            'open/close communications in readRegisters
            pAddr = 8
            If pAutoRead Then
                pStat = readRegs(pAddr, CByte(pAddr + 1))
            End If
            Return CUShort(pRegs(pAddr)) << 8 Or pRegs(pAddr + 1)

        End Get
        Set(value As Int32)
            If value >= 0 And value <= devConst.NDMAX Then
                'open/close communications in writeRegisters
                pAddr = 8
                pOldVal = CUShort(pRegs(pAddr)) << 8 Or pRegs(pAddr + 1)
                pRegs(pAddr) = CByte(value >> 8)
                pRegs(pAddr + 1) = CByte(value And &HFF)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, CByte(pAddr + 1))
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit 4 of register 13 + 4n, sharing that register with MODE, SRQEN and the high nibble of
    ''' DDEL.
    ''' </summary>
    Public Property OINV(ByVal output As Byte) As Byte
        'read from reg 13 + 4 * n
        'write to reg 13 + 4 * n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                pBit = 4
                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If
                Return getBits(pRegs(pAddr), pBit, pBit)
            Else
                Return 0
            End If
        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                pBit = 4
                pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If

        End Set
    End Property

    Public Property PARSYNC() As Byte
        'read from reg 6
        'write to reg 6
        Get
            'open/close communications in readRegisters
            pAddr = 6
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 6
            pBit = 6
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter takes bits 3..0 of register 56 as the part code and updates partErr through
    ''' validPart, using pStat as a temporary so the auto-read status is overwritten. The setter
    ''' changes only the cached nibble, and only while comms are off. REV uses the upper nibble of
    ''' the same register.
    ''' </summary>
    Public Property PART() As Byte
        'read from reg 56 = 0x38
        'set only in the local copy when communications are off
        Get
            'open/close communications in readRegisters
            pAddr = 56
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            pStat = getBits(pRegs(pAddr), 3, 0)
            pPartErr = Not validPart(CByte(pStat))
            Return CByte(pStat)
        End Get
        Set(value As Byte)
            pAddr = 56
            If Not DC590.EnComm Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 3, 0)
                pPartErr = Not validPart(value)
            End If

        End Set
    End Property

    ''' <summary>
    ''' A linear search of PARTNUMS for partCode. On the first match it records the index both in
    ''' pPartIndex and in the optional ByRef argument. When nothing matches, both keep their earlier
    ''' values and the function returns False.
    ''' </summary>
    Private Function validPart(ByVal partCode As Byte, Optional ByRef partIndex As Byte = 0) As Boolean
        'loop through code settings to find index
        Dim i As Byte
        Dim match As Boolean = False
        For i = 0 To CByte(dC.PARTNUMS.Length - 2) 'last checked value should be -2, not -1
            If partCode = dC.PARTNUMS(i) Then
                match = True
                pPartIndex = i
                partIndex = i
                Exit For
            End If
        Next
        Return match
    End Function

    Public ReadOnly Property partErr() As Boolean
        Get
            Return pPartErr
        End Get
    End Property

    ''' <summary>
    ''' Reports pPartIndex, which only validPart sets, so the index found by searchEEpartID is not
    ''' reflected here.
    ''' </summary>
    Public ReadOnly Property partIndex() As Int16
        Get
            Return pPartIndex
        End Get
    End Property

    ''' <summary>
    ''' A two-bit field per output, with four outputs to a register starting at register 3. Output 5
    ''' gives pBit = (5 And 3) &lt;&lt; 1 = 2 and register 3 + (5 &gt;&gt; 2) = 4, so it uses bits
    ''' 3..2 of register 4. The setter ignores values above 3.
    ''' </summary>
    Public Property PD(ByVal output As Byte) As Byte
        'read from reg 3 + n / 4
        'write to reg 3 + n / 4
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pBit = CByte((output And 3) << 1)
                pAddr = CByte(3 + (output >> 2))

                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If

                Return getBits(pRegs(pAddr), pBit + 1, pBit)
            Else
                Return 0
            End If
        End Get

        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pBit = CByte((output And 3) << 1)
                pAddr = CByte(3 + (output >> 2))

                If value >= 0 And value <= 3 Then
                    pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit + 1, pBit)
                    If pAutoWrite Then
                        pStat = writeRegs(pAddr, pAddr)
                    End If
                End If
            End If
        End Set
    End Property

    Public Property PDALL() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property PDPLL() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 6
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property PDREFPK() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 4
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 4
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property PDSRQ() As Byte
        'read from reg 5
        'write to reg 5
        Get
            'open/close communications in readRegisters
            pAddr = 5
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 5
            pBit = 6
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property PDVCOPK() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 5
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 5
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property POR() As Byte
        'read from reg 2
        'write to reg 2
        Get
            'open/close communications in readRegisters
            pAddr = 2
            pBit = 0
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 2
            pBit = 0
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property RAO() As Byte
        'read from reg 6
        'write reg 6
        Get
            'open/close communications in readRegisters
            pAddr = 6
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 6
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' A 10-bit value: bits 9..8 sit in bits 1..0 of register 6 and bits 7..0 in register 7, so 700
    ''' (&amp;H2BC) stores 2 and &amp;HBC. putBits keeps the other fields of register 6, and the
    ''' setter ignores values outside 0..RMAX.
    ''' </summary>
    Public Property RD() As Int32
        'read from reg 6-7
        'write to reg 6-7
        Get
            'open/close communications in readRegisters
            pAddr = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, CByte(pAddr + 1))
            End If

            Return (pRegs(pAddr) And 3) << 8 Or pRegs(pAddr + 1)

        End Get
        Set(value As Int32)
            If value >= 0 And value <= devConst.RMAX Then
                'open/close communications in writeRegisters
                pAddr = 6
                pOldVal = CUInt(((pRegs(pAddr) And 3) << 8) Or pRegs(pAddr + 1))
                pRegs(pAddr) = putBits(pRegs(pAddr), CByte(value >> 8), 1, 0)
                pRegs(pAddr + 1) = CByte(value And &HFF)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, CByte(pAddr + 1))
                End If
            End If

        End Set
    End Property

    Public ReadOnly Property REFOK() As Byte
        'read from reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            pBit = 0
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

    End Property

    Public ReadOnly Property REFOKb() As Byte
        'read from reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            pBit = 1
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

    End Property

    ''' <summary>
    ''' Upper nibble of register 56; the lower nibble of that register is the PART code.
    ''' </summary>
    Public ReadOnly Property REV() As Byte
        'read from reg 56 = 0x38
        Get
            'open/close communications in readRegisters
            pAddr = 56
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), 7, 4)
        End Get

    End Property

    ''' <summary>
    ''' Bit 7 of register 13 + 4n for output n; the setter ignores outputs past MAXOUTPUT.
    ''' </summary>
    Public Property SRQEN(ByVal output As Byte) As Byte
        'read from reg 13 + 4n
        'write to reg 13 + 4n
        Get
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                pBit = 7
                If pAutoRead Then
                    pStat = readRegs(pAddr, pAddr)
                End If
                Return getBits(pRegs(pAddr), pBit, pBit)
            Else
                Return 0
            End If

        End Get
        Set(value As Byte)
            If output >= 0 And output <= devConst.MAXOUTPUT Then
                pAddr = CByte(13 + 4 * output)
                pBit = 7
                pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If

        End Set
    End Property

    Public Property SRQMD() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            pBit = 3
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            pBit = 3
            If value >= 0 And value <= 3 Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    Public Property SSRQ() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            pBit = 0
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            pBit = 0
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public Property SYSCAS() As Byte
        'read from reg 6
        'write to reg 6
        Get
            'open/close communications in readRegisters
            pAddr = 6
            pBit = 5
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 6
            pBit = 5
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bits 2..1 of register 11. The setter accepts 0..3 and patches only those two bits.
    ''' </summary>
    Public Property SYSCT() As Byte
        'read from reg 11
        'write to reg 11
        Get
            'open/close communications in readRegisters
            pAddr = 11
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), 2, 1)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 11
            If value >= 0 And value <= 3 Then
                pRegs(pAddr) = putBits(pRegs(pAddr), value, 2, 1)
                If pAutoWrite Then
                    pStat = writeRegs(pAddr, pAddr)
                End If
            End If
        End Set
    End Property

    Public Property TEMPO() As Byte
        'read from reg 5
        'write to reg 5
        Get
            'open/close communications in readRegisters
            pAddr = 5
            pBit = 7
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 5
            pBit = 7
            pRegs(pAddr) = putBits(pRegs(pAddr), value, pBit, pBit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

    Public ReadOnly Property UNLOK() As Byte
        'read from reg 0

        Get

            'open/close communications in readRegisters
            pAddr = 0
            pBit = 6
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)

        End Get

    End Property

    Public ReadOnly Property VCOOK() As Byte
        'read from reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            pBit = 2
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

    End Property

    Public ReadOnly Property VCOOKb() As Byte
        'read from reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            pBit = 3
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), pBit, pBit)
        End Get

    End Property

    ''' <summary>
    ''' Any single bit of register 1, chosen by bit, which should be 0..7 for getBits and putBits;
    ''' bit 7 is the same bit as INVSTAT.
    ''' </summary>
    Public Property x(ByVal bit As Byte) As Byte
        'read from reg 1
        'write to reg 1
        Get
            'open/close communications in readRegisters
            pAddr = 1
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If

            Return getBits(pRegs(pAddr), bit, bit)
        End Get

        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 1

            pRegs(pAddr) = putBits(pRegs(pAddr), value, bit, bit)

            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If

        End Set

    End Property

#End Region

#End Region

#Region "Virtual Registers and Status Bits"

    ''' <summary>
    ''' A single bit of register 0 chosen by index. Unlike the named register-0 properties, it can
    ''' also patch and write that register.
    ''' </summary>
    Public Property STATbits(ByVal bit As Byte) As Byte
        'read from reg 0
        'write to reg 0
        Get
            'open/close communications in readRegisters
            pAddr = 0
            If pAutoRead Then
                pStat = readRegs(pAddr, pAddr)
            End If
            Return getBits(pRegs(pAddr), bit, bit)
        End Get
        Set(value As Byte)
            'open/close communications in writeRegisters
            pAddr = 0
            pRegs(pAddr) = putBits(pRegs(pAddr), value, bit, bit)
            If pAutoWrite Then
                pStat = writeRegs(pAddr, pAddr)
            End If
        End Set
    End Property

#End Region

#Region "Get Byte"
    ''' <summary>
    ''' Reads registers 0 and 1 together and combines them. b0 is True when any of bits 6..0 is set
    ''' in both registers, and bit 7 of register 1 flips the result. With &amp;H11 and &amp;H01, b0
    ''' is True and bit 7 is 0, so 1 is returned; with &amp;H11 and &amp;H81 the result is 0.
    ''' </summary>
    Public Function STAT() As Byte
        'read from regs 0 and 1

        If pAutoRead Then
            pStat = readRegs(0, 1)
        End If
        Dim b0 As Boolean
        ' And on two bytes is bitwise, so only bit positions set in both registers count.
        b0 = (getBits(pRegs(0), 6, 0) And getBits(pRegs(1), 6, 0)) > 0

        Dim b7 As Boolean
        b7 = getBits(pRegs(1), 7, 7) > 0

        If b0 Xor b7 Then
            Return 1
        Else
            Return 0
        End If

    End Function
#End Region

#Region "Search EE Part ID"

    ''' <summary>
    ''' True when the part ID in the board's EEPROM maps to an index whose PARTNUMS entry equals
    ''' partCode. The index bound matches validPart, so the last PARTNUMS entry never matches; the
    ''' index starts there, so an unknown ID, or comms off, matches nothing.
    ''' </summary>
    Public Function PartMatchesEE(ByVal partCode As Byte) As Boolean
        Dim partIndex As Int16 = CShort(dC.PARTNUMS.Length - 1)
        Dim partID As String = searchEEpartID(addr590, partIndex)
        ' The first test rejects the untouched starting index before PARTNUMS is compared with
        ' partCode.
        Return partIndex < dC.PARTNUMS.Length - 1 AndAlso dC.PARTNUMS(partIndex) = partCode
    End Function

    ''' <summary>
    ''' With comms on, it can reload the EEPROM through readEE, takes the string EE590 returns for
    ''' address and compares it with each PARTIDS entry; the first match sets partIndex and caches
    ''' the ID. It returns the cached ID, which keeps the last match when nothing matches now. With
    ''' comms off it returns the cache and leaves partIndex alone.
    ''' </summary>
    Public Function searchEEpartID(ByVal address As Int16, ByRef partIndex As Int16) As String
        If EnComm Then
            If pAutoRead Then
                ' readEE runs with its dialog default, and its status is kept in pStat without
                ' stopping the search.
                pStat = readEE()
            End If
            Dim partID As String = EE590(address)
            Dim i As Byte
            ' Unlike validPart, this loop checks every PARTIDS entry, including the last one.
            For i = 0 To CByte(dC.PARTIDS.Length - 1)
                If partID = dC.PARTIDS(i) Then
                    partIndex = i
                    pEEpartID = partID
                    Exit For
                End If
            Next
        End If
        Return pEEpartID
    End Function

    ''' <summary>
    ''' Reads and sets the DC590 flag that every transfer method checks first. Setting it to False
    ''' also lets the PART setter change the cached code.
    ''' </summary>
    Public Property EnComm() As Boolean
        Get
            Return DC590.EnComm
        End Get
        Set(value As Boolean)
            DC590.EnComm = value
        End Set
    End Property
#End Region

#Region "Bit functions"

    ''' <summary>
    ''' Extracts bits msb..lsb as a right-aligned value: the left shift drops the bits above msb
    ''' from the Byte, and the right shift drops those below lsb. For getBits(&amp;HB4, 6, 5),
    ''' &amp;HB4 &lt;&lt; 1 is &amp;H68 and &amp;H68 &gt;&gt; 6 is 1, matching bits 6..5 of 1011
    ''' 0100. msb and lsb are Object, so the shift arithmetic is late bound.
    ''' </summary>
    Private Function getBits(srcByte As Byte, msb As Object, lsb As Object) As Byte
        srcByte = CByte(srcByte << (7 - msb))
        Return CByte(srcByte >> (7 - msb + lsb))
    End Function

    Private Function putBits(destByte As Byte, srcBits As Byte, msb As Object, lsb As Object) As Byte
        ' mask starts as all ones. Shifting it left by the field width and inverting leaves that
        ' many ones at the bottom; shifting by lsb and inverting again then clears just the field.
        ' For width 2 and lsb 5 the steps give &HFC, &H03, &H60 and &H9F.
        Dim mask As Byte = &HFF
        mask = CByte(Not (mask << (msb - lsb + 1)))
        mask = CByte(Not (mask << lsb))
        ' Every bit outside msb..lsb keeps its old value from destByte.
        destByte = destByte And mask
        ' The two shifts clear srcBits above the field's width, and the third moves it into place.
        ' With dest 0xFF, src 2, msb 6, lsb 5: 0xFF And 0x9F is 0x9F, src becomes 0x40, and the
        ' result is 0xDF.
        srcBits = CByte(srcBits << (7 - msb + lsb))
        srcBits = CByte(srcBits >> (7 - msb + lsb))
        srcBits = CByte(srcBits << lsb)
        Return srcBits Or destByte
    End Function


#End Region

End Class
