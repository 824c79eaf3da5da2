' Wraps the ftd2xx.dll USB driver to find DC590 boards, select one and exchange text commands with
' it. find590 walks up to eight attached devices. It opens each one whose description matches,
' sends "i" and keeps those whose sixth comma field is "DC590", storing their serial numbers and a
' second reply string in p590Info. The selected board is tracked twice: as p590SN, a null-padded
' serial, and as p590Pointer, an index. set590pointer keeps the two in step, and SN590 and addr590
' change them. Callers get a handle from open590, use write590 and read590, then release it with
' close590.
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class DC590
#Region "Imported Functions"
#Region "FTD2XX.DLL Functions"
    Private Declare Function FT_CreateDeviceInfoList Lib "ftd2xx.dll" (ByRef lpdwNumDevs As Integer) As Integer
    ''' <summary>
    ''' These public aliases let callers open a device by index, serial or description without going
    ''' through the probing logic below.
    ''' </summary>
    Public Declare Function FT_OpenByIndex Lib "ftd2xx.dll" Alias "FT_Open" (ByVal intDeviceNumber As Integer, ByRef lngHandle As Integer) As Integer
    Public Declare Function FT_OpenBySerialNumber Lib "ftd2xx.dll" Alias "FT_OpenEx" (ByVal SerialNumber As String, ByVal lngFlags As Integer, ByRef lngHandle As Integer) As Integer
    Public Declare Function FT_OpenByDescription Lib "ftd2xx.dll" Alias "FT_OpenEx" (ByVal Description As String, ByVal lngFlags As Integer, ByRef lngHandle As Integer) As Integer

    Private Declare Function FT_OpenEx Lib "ftd2xx.dll" Alias "FT_OpenEx" (ByVal pvArg1 As String, ByVal dwFlags As Integer, ByRef ftHandle As Integer) As Integer
    Private Declare Function FT_Close Lib "ftd2xx.dll" (ByVal ftHandle As Integer) As Integer
    ''' <summary>
    ''' The same FT_ListDevices entry point is bound twice with different argument types: this form
    ''' fills an Integer count, the next writes text into a caller-supplied string buffer.
    ''' </summary>
    Private Declare Function FT_ListDevicesNum Lib "ftd2xx.dll" Alias "FT_ListDevices" (ByRef pvArg1 As Integer, ByVal pvArg2 As VariantType, ByVal dwFlags As Integer) As Integer
    ''' <summary>
    ''' The string is passed by value, so the caller must preallocate it (FTSTRLEN null characters
    ''' are used below) for the driver to write into.
    ''' </summary>
    Private Declare Function FT_ListDevicesDescription Lib "ftd2xx.dll" Alias "FT_ListDevices" (ByVal pvArg1 As Integer, ByVal pvArg2 As String, ByVal dwFlags As Integer) As Integer
    Private Declare Function FT_Rescan Lib "ftd2xx.dll" () As Integer
    Private Declare Function FT_Reload Lib "ftd2xx.dll" (ByVal wVID As Integer, ByVal wPID As Integer) As Integer
    ''' <summary>
    ''' The byte count is taken from the string length by callers, so each character is sent as one
    ''' byte.
    ''' </summary>
    Public Declare Function FT_Write Lib "ftd2xx.dll" (ByVal ftHandle As Integer, ByVal lpBuffer As String, ByVal dwBytesToWrite As Integer, ByRef lpdwBytesWritten As Integer) As Integer
    ''' <summary>
    ''' The buffer must already be at least dwBytesToRead characters long; read590 allocates it with
    ''' Space before the call.
    ''' </summary>
    Private Declare Function FT_Read Lib "ftd2xx.dll" (ByVal ftHandle As Integer, ByVal lpBuffer As String, ByVal dwBytesToRead As Integer, ByRef lpdwBytesReturned As Integer) As Integer
    Private Declare Function FT_SetBaudRate Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal lngBaudRate As Integer) As Integer
    Private Declare Function FT_SetDivisor Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal intDivisor As Integer) As Integer
    Private Declare Function FT_SetDataCharacteristics Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal byWordLength As Byte, ByVal byStopBits As Byte, ByVal byParity As Byte) As Integer
    Private Declare Function FT_SetFlowControl Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal intFlowControl As Integer, ByVal byXonChar As Byte, ByVal byXoffChar As Byte) As Integer
    Private Declare Function FT_ResetDevice Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_SetDtr Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_ClrDtr Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_SetRts Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_ClrRts Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_GetModemStatus Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef lngModemStatus As Integer) As Integer
    Private Declare Function FT_SetChars Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal byEventChar As Byte, ByVal byEventCharEnabled As Byte, ByVal byErrorChar As Byte, ByVal byErrorCharEnabled As Byte) As Integer
    Private Declare Function FT_Purge Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal lngMask As Integer) As Integer
    Private Declare Function FT_SetTimeouts Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal lngReadTimeout As Integer, ByVal lngWriteTimeout As Integer) As Integer
    Private Declare Function FT_GetQueueStatus Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef lngRxBytes As Integer) As Integer
    Private Declare Function FT_GetLatencyTimer Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef ucTimer As Byte) As Integer
    Private Declare Function FT_SetLatencyTimer Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal ucTimer As Byte) As Integer
    Private Declare Function FT_GetBitMode Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef ucMode As Byte) As Integer
    Private Declare Function FT_SetBitMode Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal ucMask As Byte, ByVal ucEnable As Byte) As Integer
    Private Declare Function FT_SetUSBParameters Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal lngInTransferSize As Integer, ByVal lngOutTransferSize As Integer) As Integer
    Private Declare Function FT_SetBreakOn Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_SetBreakOff Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_GetStatus Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef lngamountInRxQueue As Integer, ByRef lngAmountInTxQueue As Integer, ByRef lngEventStatus As Integer) As Integer
    Private Declare Function FT_SetEventNotification Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByVal lngEventMask As Integer, ByVal lngEvent As Integer) As Integer
#End Region
#Region "EEPROM Functions"
    Private Declare Function FT_EraseEE Lib "ftd2xx.dll" (ByVal lngHandle As Integer) As Integer
    Private Declare Function FT_EE_ReadEx Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef lpData As FT_PROGRAM_DATA, ByVal pucManufacturer As String, ByVal pucManufacturerID As String, ByVal pucDescription As String, ByVal pucSerialNumber As String) As Integer
    Private Declare Function FT_EE_ProgramEx Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef lpData As FT_PROGRAM_DATA, ByVal pucManufacturer As String, ByVal pucManufacturerID As String, ByVal pucDescription As String, ByVal pucSerialNumber As String) As Integer
    Private Declare Function FT_EE_UASize Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef lpdwSize As Integer) As Integer
    Private Declare Function FT_EE_UARead Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef pucData As Byte, ByVal dwDataLen As Integer, ByRef lpdwBytesRead As Integer) As Integer
    Private Declare Function FT_EE_UAWrite Lib "ftd2xx.dll" (ByVal lngHandle As Integer, ByRef pucData As Byte, ByVal dwDataLen As Integer) As Integer
#End Region
#End Region
#Region "FTD2XX.DLL Constants"
    ''' <summary>
    ''' Caps how many devices find590 probes and sets the size of p590Info.
    ''' </summary>
    Private Const MAXFTDIDEVICES As Integer = 8
    ''' <summary>
    ''' Length of the null-filled buffers used for descriptions and serial numbers; SN590 pads
    ''' assigned serials to this length so they compare equal to the stored buffers.
    ''' </summary>
    Private Const FTSTRLEN As Short = 32
#Region "FT_OpenEx Flags"
    Private Const FT_OPEN_BY_SERIAL_NUMBER As Integer = &H1
    Private Const FT_OPEN_BY_DESCRIPTION As Integer = &H2
    Private Const FT_OPEN_BY_LOCATION As Integer = &H4
#End Region
#Region "FT_ListDevices Flags"
    Private Const FT_LIST_NUMBER_ONLY As Integer = &H80000000
    Private Const FT_LIST_BY_INDEX As Integer = &H40000000
    Private Const FT_LIST_ALL As Integer = &H20000000
#End Region
#Region "Return Codes for FT_ Functions"
    ''' <summary>
    ''' Public so callers can test the codes from open590, read590 and the exported driver calls;
    ''' open590 also returns it when communication is disabled.
    ''' </summary>
    Public Const FT_OK As Integer = 0
    Private Const FT_INVALID_HANDLE As Integer = 1
    Private Const FT_DEVICE_NOT_FOUND As Integer = 2
    Private Const FT_DEVICE_NOT_OPENED As Integer = 3
    Private Const FT_IO_ERROR As Integer = 4
    Private Const FT_INSUFFICIENT_RESOURCES As Integer = 5
    Private Const FT_INVALID_PARAMETER As Integer = 6
    Private Const FT_INVALID_BAUD_RATE As Integer = 7
    Private Const FT_DEVICE_NOT_OPENED_FOR_ERASE As Integer = 8
    Private Const FT_DEVICE_NOT_OPENED_FOR_WRITE As Integer = 9
    Private Const FT_FAILED_TO_WRITE_DEVICE As Integer = 10
    Private Const FT_EEPROM_READ_FAILED As Integer = 11
    Private Const FT_EEPROM_WRITE_FAILED As Integer = 12
    Private Const FT_EEPROM_ERASE_FAILED As Integer = 13
    Private Const FT_EEPROM_NOT_PRESENT As Integer = 14
    Private Const FT_EEPROM_NOT_PROGRAMMED As Integer = 15
    Private Const FT_INVALID_ARGS As Integer = 16
    Private Const FT_OTHER_ERROR As Integer = 17
#End Region
#Region "FT_SetupComm Parameters"
    Private Const FT_In_Buffer_Size As Integer = &H100000
    Private Const FT_In_Buffer_Index As Integer = &HFFFFF
    Private Const FT_Out_Buffer_Size As Integer = &H10000
    Private Const FT_Out_Buffer_Index As Integer = &HFFFF
#End Region
#Region "FT_SetBaudRate Supported Rates"
    Private Const FT_BAUD_300 As Integer = 300
    Private Const FT_BAUD_600 As Integer = 600
    Private Const FT_BAUD_1200 As Integer = 1200
    Private Const FT_BAUD_2400 As Integer = 2400
    Private Const FT_BAUD_4800 As Integer = 4800
    Private Const FT_BAUD_9600 As Integer = 9600
    Private Const FT_BAUD_14400 As Integer = 14400
    Private Const FT_BAUD_19200 As Integer = 19200
    Private Const FT_BAUD_38400 As Integer = 38400
    Private Const FT_BAUD_57600 As Integer = 57600
    Private Const FT_BAUD_115200 As Integer = 115200
    Private Const FT_BAUD_230400 As Integer = 230400
    Private Const FT_BAUD_460800 As Integer = 460800
    Private Const FT_BAUD_921600 As Integer = 921600
#End Region
#Region "FT_SetDataCharacteristics Bits"
#Region "Data Bits"
    Private Const FT_DATA_BITS_7 As Integer = 7
    Private Const FT_DATA_BITS_8 As Integer = 8
#End Region
#Region "Stop Bits"
    Private Const FT_STOP_BITS_1 As Integer = 0
    Private Const FT_STOP_BITS_2 As Integer = 2
#End Region
#Region "Parity"
    Private Const FT_PARITY_NONE As Integer = 0
    Private Const FT_PARITY_ODD As Integer = 1
    Private Const FT_PARITY_EVEN As Integer = 2
    Private Const FT_PARITY_MARK As Integer = 3
    Private Const FT_PARITY_SPACE As Integer = 4
#End Region
#End Region
#Region "FT_SetFlowControl Bits"
    Private Const FT_FLOW_NONE As Integer = &H0
    Private Const FT_FLOW_RTS_CTS As Integer = &H100
    Private Const FT_FLOW_DTR_DSR As Integer = &H200
    Private Const FT_FLOW_XON_XOFF As Integer = &H400
#End Region
#Region "FT_SetModemStatus Bits"
    Private Const FT_MODEM_STATUS_CTS As Integer = &H10
    Private Const FT_MODEM_STATUS_DSR As Integer = &H20
    Private Const FT_MODEM_STATUS_RI As Integer = &H40
    Private Const FT_MODEM_STATUS_DCD As Integer = &H80
#End Region
#Region "FT_Purge Parameters"
    Private Const FT_PURGE_RX As Integer = &H1
    Private Const FT_PURGE_TX As Integer = &H2
#End Region
#Region "FT_SetBitMode Parameters"
    Private Const FT_RESET_BITMODE As Integer = &H0
    Private Const FT_ASYNCHRONOUS_BIT_BANG As Integer = &H1
    Private Const FT_MPSSE As Integer = &H2
    Private Const FT_SYNCHRONOUS_BIT_BANG As Integer = &H4
    Private Const FT_MCU_HOST As Integer = &H8
    Private Const FT_OPTO_ISOLATE As Integer = &H10
#End Region
#Region "FT Events"
    Private Const FT_EVENT_RXCHAR As Integer = 1
    Private Const FT_EVENT_MODEM_STATUS As Integer = 2
#End Region
#Region "WaitforMultipleObjects Return Value"
    Private Const WAIT_ABANDONED As Integer = &H80
    Private Const WAIT_OBJECT_0 As Integer = &H0
    Private Const WAIT_TIMEOUT As Integer = &H102
    Private Const INFINITE As Integer = -1
#End Region
#End Region
#Region "FT_EEPROM_X Structures"
    Private Structure FT_PROGRAM_DATA 'For FT232B and FT245B ***************************************
        Public Signature1 As Integer
        Public Signature2 As Integer
        Public Version As Integer                'EEPROM structure version
        Public VendorID As Short                 'Use 0x0403
        Public ProductID As Short                'Use 0x6001

        Public Manufacturer As Integer
        Public ManufacturerID As Integer
        Public Description As Integer
        Public SerialNumber As Integer

        Public MaxPower As Short
        Public PnP As Short
        Public SelfPowered As Short
        Public RemoteWakeup As Short

        Public Rev4 As Byte
        Public IsoIn As Byte
        Public IsoOut As Byte
        Public PullDownEnable As Byte
        Public SerNumEnable As Byte
        Public USBVersionEnable As Byte
        Public USBVersion As Short

        Public Rev5 As Byte
        Public IsoInA As Byte
        Public IsoInB As Byte
        Public IsoOutA As Byte
        Public IsoOutB As Byte
        Public PullDownEnable5 As Byte
        Public SerNumEnable5 As Byte
        Public USBVersionEnable5 As Byte
        Public USBVersion5 As Short
        Public AIsHighCurrent As Byte
        Public BIsHighCurrent As Byte
        Public IFAIsFifo As Byte
        Public IFAIsFifoTar As Byte
        Public IFAIsFastSer As Byte
        Public AIsVCP As Byte
        Public IFBIsFifo As Byte
        Public IFBIsFifoTar As Byte
        Public IFBIsFastSer As Byte
        Public BIsVCP As Byte
    End Structure
#End Region
#Region "FTDI Info Structures"
    ''' <summary>
    ''' One record per probed device. found590 is True only after the identification reply matched.
    ''' ftHandle is closed before get590info returns but is not reset, so the stored value is not an
    ''' open handle.
    ''' </summary>
    Private Structure infoFTDI
        Dim found590 As Boolean
        Dim deviceNum As Integer
        Dim ftHandle As Integer
        Dim SN As String
        Dim EE As String
    End Structure
#End Region
#Region "Variables and Constants"
    ''' <summary>
    ''' When False, open590 returns FT_OK at once without touching hardware. It is cleared by
    ''' answering Yes in an open590 dialog or by setting EnComm.
    ''' </summary>
    Private pEnComm As Boolean
    ''' <summary>
    ''' Only slots 0 to p590Devices - 1 hold boards from the latest scan; later slots keep whatever
    ''' an earlier scan left there.
    ''' </summary>
    Private p590Info(MAXFTDIDEVICES - 1) As infoFTDI
    Private p590Devices As Short
    ''' <summary>
    ''' Index of the selected board in p590Info, or -1 when no scan found devices or p590SN matches
    ''' no stored serial.
    ''' </summary>
    Private p590Pointer As Short
    ''' <summary>
    ''' Serial of the selected board, kept null-padded to FTSTRLEN so set590pointer can compare it
    ''' directly with p590Info serials.
    ''' </summary>
    Private p590SN As String
    ''' <summary>
    ''' Holds the last value returned by the SN590 getter.
    ''' </summary>
    Private recString As String
#End Region
#Region "Methods"
    Public Sub New()
        Dim e As Integer
        pEnComm = True
        p590Pointer = 0
        p590Devices = 0
        p590SN = ""
        ' Fills all eight slots, matching MAXFTDIDEVICES.
        For e = 0 To 7
            p590Info(e) = New infoFTDI
        Next e
    End Sub
    ''' <summary>
    ''' Calls a harmless list function only to see whether the DLL can be loaded and bound. The
    ''' driver's return code is ignored, so this is True even with no devices attached, and False
    ''' only if the call throws.
    ''' </summary>
    Public Function detectDLL() As Boolean
        Dim rCode, dNumber As Integer
        detectDLL = True
        Try
            rCode = FT_ListDevicesNum(dNumber, VariantType.Null, FT_LIST_NUMBER_ONLY)
        Catch ex As Exception
            detectDLL = False
        End Try
    End Function
    ''' <summary>
    ''' The calling thread is blocked for 300 ms after the reset, and the driver's reset code is
    ''' passed back.
    ''' </summary>
    Private Function reset590(ByVal ftHandlei As Integer) As Integer
        reset590 = FT_ResetDevice(ftHandlei)
        Thread.Sleep(300)
    End Function
    ''' <summary>
    ''' Opens by serial number and sets 115200 baud, 8 data bits, 1 stop bit, no parity and no flow
    ''' control. On open failure the FT_OpenEx code is returned. Otherwise the flow-control code is
    ''' returned, and the purge, timeout, baud and framing codes are not checked.
    ''' </summary>
    Private Function openSN(ByRef SN As String, ByRef ftHandle As Integer, Optional ByVal timeout As Integer = 50) As Integer
        openSN = FT_OpenEx(SN, FT_OPEN_BY_SERIAL_NUMBER, ftHandle)
        If openSN = FT_OK Then
            ' FT_PURGE_RX Or FT_PURGE_TX drops stale bytes in both directions.
            FT_Purge(ftHandle, FT_PURGE_RX Or FT_PURGE_TX)
            ' Read and write timeouts use the same value, in milliseconds.
            FT_SetTimeouts(ftHandle, timeout, timeout)
            FT_SetBaudRate(ftHandle, FT_BAUD_115200)
            FT_SetDataCharacteristics(ftHandle, FT_DATA_BITS_8, FT_STOP_BITS_1, FT_PARITY_NONE)
            openSN = FT_SetFlowControl(ftHandle, FT_FLOW_NONE, 0, 0)
        End If
    End Function
    ''' <summary>
    ''' Returns -1 if the driver fails or writes fewer bytes than the string length; otherwise the
    ''' function falls through and returns the Integer default of 0.
    ''' </summary>
    Public Function write590(ByVal ftHandlei As Integer, ByRef sendString As String) As Integer
        Dim intRC, lngTotal, lngBytes As Integer
        lngTotal = sendString.Length
        intRC = FT_Write(ftHandlei, sendString, lngTotal, lngBytes)
        If (lngTotal <> lngBytes Or intRC <> FT_OK) Then
            Return -1
        End If
    End Function
    ''' <summary>
    ''' Optionally writes sendString, then polls the receive queue up to 25 times, sleeping
    ''' sleepTime ms before each poll, until at least recBytes bytes wait; it then reads whatever is
    ''' queued. recBytes goes in as the minimum wanted and comes out as the count actually read.
    ''' With sleepTime 1 and recBytes 50, it waits about 25 ms at most; if only 30 bytes arrived by
    ''' then, it reads 30 and sets recBytes to 30.
    ''' </summary>
    Public Function read590(ByVal ftHandlei As Integer, ByRef sendString As String, ByRef recString As String, ByRef recBytes As Integer, Optional ByVal sleepTime As Integer = 1) As Integer
        Dim lngTotal, lngBytes, rCode As Integer
        Dim lngCount As Integer
        lngTotal = sendString.Length
        ' An empty sendString skips the write, leaving rCode at 0 and lngBytes equal to lngTotal,
        ' so the read path still runs; readPostageEE uses this to drain further bytes.
        If lngTotal > 0 Then
            rCode = FT_Write(ftHandlei, sendString, lngTotal, lngBytes)
        Else
            lngBytes = 0
        End If
        If (rCode = FT_OK And lngBytes = lngTotal) Then
            For lngCount = 1 To 25
                System.Threading.Thread.Sleep(sleepTime)
                rCode = FT_GetQueueStatus(ftHandlei, lngBytes)
                ' A queue-status failure zeroes the count, so recString becomes empty and that
                ' failure code is returned.
                If rCode <> FT_OK Then
                    lngBytes = 0
                    Exit For
                ElseIf lngBytes >= recBytes Then
                    lngTotal = lngBytes
                    Exit For
                End If
            Next lngCount
            If lngBytes > 0 Then
                lngTotal = lngBytes
                ' One more pause before reading lets bytes still in flight join the queue, though
                ' only lngTotal bytes are requested.
                System.Threading.Thread.Sleep(sleepTime)
                ' The buffer is preallocated because the driver writes into the passed string.
                recString = Space(lngTotal + 1)
                rCode = FT_Read(ftHandlei, recString, lngTotal, lngBytes)
                recBytes = lngBytes
            Else
                recString = ""
                recBytes = 0
            End If
            Return rCode
        Else
            Return -1
        End If
    End Function
    ''' <summary>
    ''' Probes the device at deviceInfo.deviceNum. It reads the description by index and accepts
    ''' only two description texts, compared without regard to case. It then reads the serial, opens
    ''' the device, sends "i" with 1 ms polls for 50 bytes, and judges the comma-separated reply.
    ''' All result fields are reset first, so a reused record never keeps the previous device's
    ''' data.
    ''' </summary>
    Private Sub get590info(ByRef deviceInfo As infoFTDI)
        Dim farray(FT_OTHER_ERROR - 1) As String
        Dim errorCode As Integer
        Dim resString As String
        Dim sendString As String

        deviceInfo.SN = ""
        deviceInfo.EE = ""
        deviceInfo.found590 = False
        deviceInfo.ftHandle = 0
        resString = StrDup(FTSTRLEN, vbNullChar)
        errorCode = FT_ListDevicesDescription(deviceInfo.deviceNum, resString, FT_LIST_BY_INDEX Or FT_OPEN_BY_DESCRIPTION)
        If (StrComp(resString, "USB <-> Serial", CompareMethod.Text) = 0 Or StrComp(resString, "USB SERIAL CONTROLLER", CompareMethod.Text) = 0) Then

            ' The serial buffer is null-filled to FTSTRLEN, and this padded form is what gets
            ' stored and later compared against p590SN.
            deviceInfo.SN = StrDup(FTSTRLEN, vbNullChar)
            errorCode = FT_ListDevicesDescription(deviceInfo.deviceNum, deviceInfo.SN, FT_LIST_BY_INDEX Or FT_OPEN_BY_SERIAL_NUMBER)

            If errorCode = FT_OK Then
                errorCode = openSN(deviceInfo.SN, deviceInfo.ftHandle, 50)
                sendString = "i" & vbCr
                ' The read runs only if the open succeeded; otherwise errorCode already holds the
                ' open failure and the reply check below fails.
                If errorCode = FT_OK Then errorCode = read590(deviceInfo.ftHandle, sendString, resString, 50, 1)
                If errorCode = FT_OK And (Not resString = "") Then
                    ' Split replaces the preallocated array and returns at most 16 fields, the
                    ' last holding the remainder. For "a,b,c,d,e,DC590,x" index 5 is "DC590".
                    farray = Split(resString, ",", 16)
                    ' Fewer than six fields would make index 5 out of range, so short replies are
                    ' rejected first.
                    If farray.Length < 6 Then
                        deviceInfo.found590 = False
                    ElseIf farray(5) = "DC590" Then
                        deviceInfo.found590 = True
                        ' The second reply is read while the probe handle is still open; its
                        ' return code does not affect found590.
                        errorCode = readPostageEE(deviceInfo.ftHandle, deviceInfo.EE)
                    Else
                        deviceInfo.found590 = False
                    End If
                Else
                    deviceInfo.found590 = False
                End If
                ' The probe handle is closed on every path that got a nonzero handle, whether or
                ' not the board matched.
                If deviceInfo.ftHandle <> 0 Then FT_Close(deviceInfo.ftHandle)
            End If
        Else
            deviceInfo.SN = ""
        End If
    End Sub
    ''' <summary>
    ''' Sends "I" and waits for at least 50 bytes. If the reply starts with character &amp;HFF,
    ''' EEString becomes "(unknown)" and the rest of the reply is drained up to 510 bytes in
    ''' total. For example, 50 bytes received means 460 more are requested. Otherwise EEString is
    ''' the first comma field. If the read fails, EEString is left unchanged.
    ''' </summary>
    Private Function readPostageEE(ByVal ftHandlei As Integer, ByRef EEString As String) As Integer
        ' The preallocated array is discarded by Split in the non-&HFF branch.
        Dim farray(FT_OTHER_ERROR - 1) As String
        Dim resString As String
        Dim sendString As String
        Dim recBytes As Integer

        resString = StrDup(32, vbNullChar)
        sendString = "I" & vbCr
        recBytes = 50
        ' Polls every 2 ms, so the first wait is about 50 ms at most; recBytes then holds the
        ' count actually read, which the drain step subtracts from 510.
        readPostageEE = read590(ftHandlei, sendString, resString, recBytes, 2)
        If readPostageEE = FT_OK And (Not resString = "") Then
            If Left(resString, 1) = ChrW(&HFF) Then
                EEString = "(unknown)"
                sendString = ""
                If recBytes < 510 Then
                    ' The drain uses 5 ms polls and its text is discarded; only its return code is
                    ' kept, and the purge below overwrites that.
                    readPostageEE = read590(ftHandlei, sendString, resString, 510 - recBytes, 5)
                End If
            Else
                farray = Split(resString, ",", 16)
                ' Split always yields at least one element, so index 0 exists even when the reply
                ' has no comma.
                EEString = farray(0)
            End If
            ' The returned code on this path is the purge result, not a read result. Both
            ' directions are emptied so leftover reply bytes cannot reach the next command.
            readPostageEE = FT_Purge(ftHandlei, FT_PURGE_RX Or FT_PURGE_TX)
            Thread.Sleep(1)
        ElseIf readPostageEE = FT_OK And resString = "" Then
            EEString = "(unknown)"
        End If
    End Function
    ''' <summary>
    ''' Rescans from scratch: the found count is reset, and each matching probe is copied into the
    ''' next free slot. The structure is a value type, so each copy is independent of the reused
    ''' foundEmUp. Returns True only if at least one DC590 was found.
    ''' </summary>
    Public Function find590() As Boolean
        Dim lngResponse As Integer
        Dim count As Integer
        Dim numberOfDevices As Short
        ' Reused for every index. get590info resets SN, EE, found590 and ftHandle.
        Dim foundEmUp As infoFTDI
        foundEmUp = New infoFTDI
        find590 = False
        p590Devices = 0
        lngResponse = FT_ListDevicesNum(numberOfDevices, VariantType.Null, FT_LIST_NUMBER_ONLY)
        ' With no devices or a failed count, the selection becomes -1 and the stored list is left
        ' with a count of zero.
        If (lngResponse <> FT_OK Or numberOfDevices = 0) Then
            p590Pointer = -1
            Exit Function
        End If
        ' At most eight devices are probed, since p590Info has no room for more.
        If numberOfDevices > MAXFTDIDEVICES Then numberOfDevices = MAXFTDIDEVICES
        For count = 0 To numberOfDevices - 1
            foundEmUp.deviceNum = count
            Call get590info(foundEmUp)
            If foundEmUp.found590 Then
                p590Info(p590Devices) = foundEmUp
                p590Devices += 1
            End If
        Next
        If p590Devices > 0 Then
            find590 = True
            ' With no saved serial, the first board is selected and its serial recorded through
            ' addr590; otherwise the saved serial is looked up again, as its index may have
            ' changed.
            If p590SN = "" Then
                addr590 = 0
            Else
                set590pointer()
            End If
            ' If the saved board is gone, set590pointer leaves -1 and this resets the selection to
            ' board 0, replacing p590SN with that board's serial.
            If p590Pointer > p590Devices Or p590Pointer < 0 Then addr590 = 0
        End If
    End Function
    ''' <summary>
    ''' Returns an open handle, which the caller must release with close590. Returns -1 if no board
    ''' is found, the selected serial is not attached, or the "MSX" write fails, and -2 if the
    ''' board cannot be opened even after one rescan. With communication disabled it returns FT_OK
    ''' (0) without opening anything. Answering Yes in either dialog disables communication for
    ''' later calls.
    ''' </summary>
    Public Function open590(Optional ByVal showDialog As Boolean = True) As Integer
        Dim rCode, intHandle As Integer
        If pEnComm = False Then
            open590 = FT_OK
            Exit Function
        End If
        ' The first open triggers a scan if none has found anything yet.
        If p590Devices = 0 Then find590()
        If p590Devices = 0 Or p590Pointer < 0 Then
            If showDialog Then
                If MsgBox("Can't find DC590." & StrDup(2, vbCrLf) & _
                        "Disable Communication?", _
                         MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then pEnComm = False
            End If
            open590 = -1
            Exit Function
        End If

        ' Opens the selected board using its stored null-padded serial.
        rCode = openSN(p590Info(p590Pointer).SN, intHandle, 50)
        If rCode <> FT_OK Then
            ' On failure any partial handle is closed, a full rescan runs, which may move the
            ' selection by the find590 rules, and the open is tried once more.
            If intHandle <> 0 Then close590(intHandle)
            find590()
            ' If the rescan finds nothing, rCode still holds the first failure, so the -2 path
            ' follows.
            If p590Devices <> 0 Then
                rCode = openSN(p590Info(p590Pointer).SN, intHandle, 50)
            End If
            If rCode <> FT_OK Then
                If showDialog Then
                    If MsgBox("Can't open DC590." & StrDup(2, vbCrLf) & _
                            "Disable Communication?", _
                               MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then pEnComm = False
                End If
                If intHandle <> 0 Then FT_Close(intHandle)
                open590 = -2
                Exit Function
            End If
        End If
        Dim lngBytes, intHandlei As Integer
        Dim sendString As String
        intHandlei = intHandle
        sendString = "MSX" & vbCr
        ' "MSX" plus carriage return is 4 bytes; success is judged by the written count alone, and
        ' rCode is not checked.
        rCode = FT_Write(intHandlei, sendString, 4, lngBytes)
        If lngBytes = 4 Then
            open590 = intHandle
        Else
            rCode = FT_Close(intHandle)
            If showDialog Then
                MsgBox("COM Error initializing 590.")
            End If
            open590 = -1
        End If

    End Function
    ''' <summary>
    ''' Returns 1 when the driver reports a close failure, 0 otherwise.
    ''' </summary>
    Public Function close590(ByVal ftHandle As Integer) As Integer
        If FT_Close(ftHandle) <> FT_OK Then Return 1
        Return 0
    End Function
    ''' <summary>
    ''' Refreshes the stored string of the selected board using a handle the caller already opened.
    ''' p590Pointer must be 0 or more here, or indexing p590Info throws.
    ''' </summary>
    Public Function getPostageEE(ByVal ftHandle As Integer) As Integer
        Return readPostageEE(ftHandle, p590Info(p590Pointer).EE)
    End Function
    ''' <summary>
    ''' Default property. The range check is against the array size, not p590Devices, so indexes
    ''' past the found count return whatever that slot holds.
    ''' </summary>
    Default Public ReadOnly Property EE590(ByVal address As Short) As String
        Get
            If address < 0 Or address > 7 Then Return "(unknown)"
            Return p590Info(address).EE
        End Get
    End Property
    ''' <summary>
    ''' -1 means the current selection, read through addr590, which recomputes the pointer from
    ''' p590SN. The getter trims the padding nulls before returning. Other indexes are not checked
    ''' against the found count.
    ''' </summary>
    Public Property SN590(Optional ByVal address As Short = -1) As String
        Get
            If p590Devices <= 0 Then find590()
            If address = -1 Then address = addr590
            If p590Devices > 0 And address >= 0 Then
                recString = p590Info(address).SN.TrimEnd(vbNullChar)
                Return recString
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            If p590Devices <= 0 Then find590()
            If p590Devices > 0 Then
                ' Padding makes, for example, "ABC" into "ABC" followed by 29 nulls, the form
                ' stored from the driver. A serial that matches no board leaves the selection at
                ' -1, which open590 treats as not found.
                p590SN = value.PadRight(FTSTRLEN, vbNullChar)
                set590pointer()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Reading this property is not passive: each read recomputes p590Pointer from p590SN.
    ''' </summary>
    Public Property addr590() As Short
        Get
            Return set590pointer()
        End Get
        Set(ByVal value As Short)
            ' Out-of-range values are ignored. A valid index also records that board's serial, so
            ' later rescans reselect the same board even if its index changes.
            If value < p590Devices And value >= 0 Then
                p590Pointer = value
                p590SN = p590Info(value).SN
            End If
        End Set
    End Property
    ''' <summary>
    ''' Linear search for the first stored serial exactly equal to p590SN; sets and returns -1 when
    ''' none match or no boards are stored.
    ''' </summary>
    Private Function set590pointer() As Short
        Dim i As Short
        Dim newPointer As Short
        newPointer = -1
        For i = 0 To p590Devices - 1
            If p590Info(i).SN = p590SN Then
                newPointer = i
                Exit For
            End If
        Next i
        p590Pointer = newPointer
        Return p590Pointer
    End Function
#End Region
#Region "Properties"
    ''' <summary>
    ''' Number of DC590 boards kept by the most recent scan.
    ''' </summary>
    Public ReadOnly Property count590 As Short
        Get
            Return p590Devices
        End Get
    End Property
    ''' <summary>
    ''' Setting True re-enables communication after it was turned off by an open590 dialog.
    ''' </summary>
    Public Property EnComm As Boolean
        Get
            Return pEnComm
        End Get
        Set(ByVal Value As Boolean)
            pEnComm = Value
        End Set
    End Property
#End Region
End Class
