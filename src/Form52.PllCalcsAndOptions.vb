#Region "Imports"

Imports System.Math
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting

#End Region ' Imports

Partial Public Class Form52
    Inherits System.Windows.Forms.Form

#Region "Variables"

    ' The bitmap last put on the clipboard; disposed once a new copy replaces it.
    Private clipboardBitmap As Bitmap

#End Region ' Variables

#Region "PLL Details"

#Region "Frequency Calcs"

    ''' <summary>
    ''' Returns True on failure with msgStr set, or False on success with the missing R and/or N
    ''' written back. A zero R or N means "solve for it". When both are zero, R runs from 1 to 1023
    ''' and the first R whose rounded N lands within tolerance wins, so the lowest R (highest Fpfd)
    ''' is chosen. Example: Fref 100 and Fvco 1000 give R 1, N 10.
    ''' </summary>
    Private Function findRN(ByRef Fref As Double, ByRef Fvco As Double, ByRef R As UInteger, ByRef N As UInteger, forceR1 As Boolean, ByRef msgStr As String) As Boolean
        Dim tmpFpfd As Double
        Dim Npfd As Integer
        Dim Fpfd_min As Double = 1000000000
        Dim tmpR As Integer = 0
        Dim boundErr As Boolean
        Dim Fcalc As Double
        Dim iterR As Integer
        Dim iterN As Integer

        ' Check for R & N needing to be iterated
        If N = 0 And R = 0 Then
            ' Find both R and N
            For tmpR = devConst.RMIN To devConst.RMAX
                tmpFpfd = Fref / tmpR
                If Not oobTest(tmpFpfd, devConst.FPFDMINMHZ, devConst.FPFDMAXMHZ) Then
                    ' Rounding half up and then clamping to 1..65535 keeps N in range even for a
                    ' very high Fvco. The tolerance test then rejects a clamped N that misses.
                    Npfd = limit(Int((Fvco / tmpFpfd) + 0.5), devConst.NDMIN, devConst.NDMAX)
                    Fcalc = tmpFpfd * Npfd
                    ' 1/10000 is a 100 ppm tolerance: for Fvco 1000 the product must fall within
                    ' 999.9 to 1000.1.
                    If Abs(Fcalc / Fvco - 1) <= 1 / 10000 Then ' See if Fpfd with current N yields correct Fref
                        ' Solution found so stop
                        R = tmpR
                        N = Npfd
                        Return False
                    End If
                End If
            Next ' tmpR
            msgStr = "Solution for R and N not found." & StrDup(2, vbCrLf) & _
            "Try manually setting R."
            Return True
        ElseIf R > 0 And N = 0 Then
            ' Find N
            tmpFpfd = Fref / R
            ' N is not clamped here. The range check in the ElseIf below rejects values outside
            ' 1..65535.
            Npfd = Int((Fvco / tmpFpfd) + 0.5)
            Fcalc = tmpFpfd * Npfd
            If oobTest(tmpFpfd, devConst.FPFDMINMHZ, devConst.FPFDMAXMHZ) Then
                If forceR1 Then
                    Dim iterStr As String = ""
                    iterR = R
                    iterN = 0
                    ' iterR and iterN are copies, so the nested search leaves this call's R and N
                    ' as the caller passed them.
                    If iterateFindRN(Fref, Fvco, iterR, iterN, forceR1, iterStr) Then
                        boundErr = True
                    End If
                    msgStr = "Fpfd too high (R must be 1 and Fref must be ≤ " & Format(167.0, "") & " MHz.)"
                    If Not boundErr Then
                        msgStr = msgStr & iterStr
                    Else
                        msgStr = msgStr & StrDup(2, vbCrLf) & _
                        "Try changing Fref."
                    End If
                Else ' Not forceR1
                    msgStr = "Fpfd too high (R is constrained)." & StrDup(2, vbCrLf) & _
                    "Try increasing R or decreasing Fref."
                End If
                Return True
            ElseIf oobTest(Npfd, devConst.NDMIN, devConst.NDMAX) Or (Abs(Fcalc / Fvco - 1) > 1 / 10000) Then
                If forceR1 Then
                    Dim iterStr As String = ""
                    iterR = R
                    iterN = 0
                    If iterateFindRN(Fref, Fvco, iterR, iterN, forceR1, iterStr) Then
                        boundErr = True
                    End If
                    msgStr = "Solution for N not found (R must be 1)."
                    If Not boundErr Then
                        msgStr = msgStr & iterStr
                    Else
                        msgStr = msgStr & StrDup(2, vbCrLf) & _
                        "Try changing Fref."
                    End If
                Else ' Not forceR1
                    msgStr = "Solution for N not found (R is constrained)." & StrDup(2, vbCrLf) & _
                    "Try changing R or Sync contraints."
                End If
                Return True
            Else
                ' Solution found so stop
                N = Npfd
                Return False
            End If
        Else
            ' Find R (R not valid if Fpfd too large)
            tmpFpfd = Fvco / N
            ' With N fixed, Fpfd is Fvco / N, and it must be within 0.001..167 before any R is
            ' tried.
            If oobTest(tmpFpfd, devConst.FPFDMINMHZ, devConst.FPFDMAXMHZ) Then
                msgStr = "Fpfd too high (N set too low)." & StrDup(2, vbCrLf) & _
                "Try increasing N."
                Return True
            Else
                If R > 0 Then
                    tmpR = R
                Else
                    ' Find R via brute force (internal divide)
                    tmpR = Int((Fref / tmpFpfd) + 0.5)
                End If
                tmpFpfd = Fref / tmpR
                Fcalc = tmpFpfd * N
                If oobTest(tmpR, devConst.RMIN, devConst.RMAX) Then
                    If R > 0 Then
                        ' Solution for R is fixed and not valid
                        msgStr = "R = " & Format(tmpR, "") & " not allowed." & StrDup(2, vbCrLf) & _
                        "Try changing R."
                        Return True
                    Else
                        ' R was not allowed
                        msgStr = "Solution for R not found (R = " & Format(tmpR, "") & " not allowed)." & StrDup(2, vbCrLf) & _
                        "Try manually setting R or changing N."
                        Return True
                    End If
                ElseIf oobTest(tmpFpfd, devConst.FPFDMINMHZ, devConst.FPFDMAXMHZ) Then
                    ' Fpfd too high for best R solution found
                    msgStr = "Fpfd too high (poor R solution found)." & StrDup(2, vbCrLf) & _
                    "Try changing N."
                    Return True
                ElseIf Abs(Fcalc / Fvco - 1) > 1 / 10000 Then
                    ' Fpfd programmed does not yield correct Fref for given R & N
                    If R > 0 Then
                        If forceR1 Then
                            Dim iterStr As String = ""
                            iterR = R
                            iterN = N
                            If iterateFindRN(Fref, Fvco, iterR, iterN, forceR1, iterStr) Then
                                boundErr = True
                            End If
                            msgStr = "Solution not found (N is constrained and R must be 1)."
                            If Not boundErr Then
                                msgStr = msgStr & iterStr
                            Else
                                msgStr = msgStr & StrDup(2, vbCrLf) & _
                                "Try changing Fref or N."
                            End If
                        Else ' Not forceR1
                            msgStr = "Solution not found (R and N are constrained)." & StrDup(2, vbCrLf) & _
                            "Try changing R or N."
                        End If
                    Else
                        ' Solution with R not found (N is fixed)
                        msgStr = "Solution for R not found (N is constrained)." & StrDup(2, vbCrLf) & _
                        "Try changing N."
                    End If
                    Return True
                Else
                    ' Solution found so stop
                    R = tmpR
                    Return False
                End If
            End If
        End If
    End Function

    Private Function iterateFindRN(ByRef Fref As Double, ByRef Fvco As Double, ByRef R As UInteger, ByRef N As UInteger, forceR1 As Boolean, ByRef msgStr As String) As Boolean
        Dim failed As Boolean
        Dim thres As Boolean = N > 0 ' Save original threshold
        ' Zeroing R sends findRN into a search: a full search when N is 0, or an R-only search
        ' when N is fixed. Neither path calls back here with R above 0, so the nesting stops at
        ' one level.
        R = 0 ' Start at Res
        failed = findRN(Fref, Fvco, R, N, forceR1, msgStr)
        If Not failed Then
            msgStr = msgStr & StrDup(2, vbCrLf) & _
            "Best solution found is " & _
            "R = " & Format(R, "") & _
            ", N = " & Format(N, "") & "."
            ' Fref / R is the Fpfd of the best solution, offered as the Fref that would let R be
            ' 1. Example: R 4 with Fref 100 suggests 25 MHz.
            msgStr = msgStr & StrDup(2, vbCrLf) & _
            "Use an external Fref divide = " & Format(R, "") & _
            " or set" & vbCrLf & _
            "Fref = " & Format(Fref / R, "###.####") & " MHz."
        End If
        Return failed
    End Function

    ' Return List of Factors of Input Number (1 is always included)
    Private Function factors(num As Integer, Optional ascending As Boolean = True) As List(Of Integer)
        ' This is trial division up to num itself. A num of 1 or less, including 0 and negatives,
        ' gives only {1}. Example: 12 gives 1, 2, 3, 4, 6, 12 ascending and the reverse
        ' descending.
        Dim factorList As New List(Of Integer)
        Dim i As Integer
        If num > 1 Then
            If ascending Then
                factorList.Add(1)
                For i = 2 To num
                    If num Mod i = 0 Then factorList.Add(i)
                Next
            Else
                For i = num To 2 Step -1
                    If num Mod i = 0 Then factorList.Add(i)
                Next
                factorList.Add(1)
            End If
        Else
            factorList.Add(1)
        End If
        Return factorList
    End Function

    Private Sub displayRError(ByRef Fref As Double, ByRef Fpfd As Double, ByRef Fstep As Double, ByRef FstepErr As Double, ByRef R As Integer)
        Dim MsgBoxStr As String
        ' A rejected R arrives as zero or negative and is shown as -R. The Fstep range runs from
        ' Fref/1023 in kHz to Fref in MHz, so Fref 100 gives 97.8 kHz to 100.000 MHz. FstepErr is
        ' in MHz and shown in kHz.
        If R <= 0 Then
            MsgBoxStr = "Solution for R not found (R = " & Format(-R, "") & _
            " not allowed)." & StrDup(2, vbCrLf) & _
            "Try manually setting N." & _
            StrDup(2, vbCrLf) & _
            "Valid Fstep values with current N are from " & vbCrLf & _
            Format(1000 * Fref / 1023, "####0.0' kHz to '") & _
            Format(Fref / 1, "##0.000' MHz'")
            MsgBox(MsgBoxStr)
        ElseIf FstepErr > 0 Then
            MsgBoxStr = "Exact solution for Fstep not found." & StrDup(2, vbCrLf) & _
            "Solution with smallest error used (Fstep Error = " & Format(1000 * FstepErr, "0.000 'kHz'") & ")."
            MsgBox(MsgBoxStr)
        End If
    End Sub

    ' Find N value
    Private Function findN(Ftarg As Double, Fpfd As Double, RAO As Byte) As Integer
        Dim N As Integer
        ' N is rounded half up, so Ftarg 2500 and Fpfd 10 give 250. A result outside 1..65535
        ' shows a message and returns -1, which callers must test for.
        N = Int((Ftarg / Fpfd) + 0.5)
        If oobTest(N, devConst.NDMIN, devConst.NDMAX) Then
            Dim MsgBoxStr As String
            MsgBoxStr = "Solution for N not found (N = " & Format(N, "") & _
            " not allowed)." & StrDup(2, vbCrLf) & _
            "Try manually setting R."
            MsgBox(MsgBoxStr)
            N = -1
        End If
        Return N
    End Function

    ' Find Output Divider (startO is start of search)
    Private Function findO(ByRef Ftarg As Double, Flo As Double, Fhi As Double, Optional startO As Int16 = 1, Optional IntN As Byte = 1, Optional ByRef Olist As List(Of Byte) = Nothing) As Byte
        Dim OutOfs As Int16 ' Index for searching valid counts
        Dim Ostop As Int16
        Dim Ostep As Int16
        Dim O As Int16
        Dim oFounds As New List(Of Byte)

        findO = 0
        ' Lower output divider higher frequency, Prescale higher frequency
        If IntN = 1 Then
            Ostep = -1
            Ostop = startO
            ' Omax comes from resources and is returned as a Byte, so it must fit 0..255.
            OutOfs = CInt(My.Resources.Omax)
        Else
            Ostep = 1
            Ostop = CInt(My.Resources.Omax)
            OutOfs = startO
        End If

        For O = OutOfs To Ostop Step Ostep
            If Not oobTest(Ftarg * O, Flo, Fhi) Then
                findO = O
                oFounds.Add(O) ' Build list of valid solutions
            End If
        Next
        ' Olist is replaced even when nothing fits, leaving it empty.
        Olist = oFounds
    End Function

#End Region ' Frequency Calcs

#Region "Loop Filter Calcs"

    ' Display Informational Alert if Loop BW is Way Beyond Optimal
    Private Sub displayBWBox(ByVal optBWkHz As Double)
        Dim msgStr As String
        Dim maxsettings As Int16 = Val(My.Resources.MaxFilt)

        ' The absolute maximum is Fpfd/10: CalcFpfdMHz × 100 gives kHz, so 10 MHz shows 1000 kHz.
        msgStr = StrDup(22, " ") & "Loop Bandwidth Report:" & vbCrLf & vbCrLf & _
                            "Specified Loop Bandwidth Goal = " & _
                            Format(settings.BWgoalKHz, "#####0.00 kHz") & vbCrLf & vbCrLf & _
                            "Absolute Maximum Loop Bandwidth = " & _
                            Format(CDbl(settings.CalcFpfdMHz) * 100, "#####0.00 kHz") & vbCrLf & vbCrLf

        ' A non-positive optBWkHz is the caller's signal that the optimum lies beyond 100 MHz.
        If optBWkHz > 0 Then
            msgStr = msgStr & "Thermal Noise Optimized Loop Bandwidth = " & _
                            stringRound(optBWkHz, 3, False, False, False) & _
                            " kHz" & vbCrLf & vbCrLf
        Else ' BW is too high to calc optimal
            msgStr = msgStr & "Thermal Noise Optimized Loop Bandwidth > 100 MHz!!!" & vbCrLf & vbCrLf
        End If

        MsgBox(msgStr)
    End Sub
    Private Sub designLoopFilter(BW As Double, ByRef FiltParams As filtSettings, FiltType As Byte, Optional L1_Lock As Boolean = False)
        With settings
            Dim partIndex = .PartIndex
            Dim Kvco As Double = .CalcKvcoMHzV * 1000000.0
            Dim N As Double = .N
            FiltParams.BW = BW
            FiltParams.FiltType = FiltType

            ' Rz = 2π·BW·N / (Icp·Kvco), with ICP converted from mA to A and Kvco from MHz/V to
            ' Hz/V; dividing by 1.0001 trims it slightly. Example: BW 100 kHz, N 100, 1 mA and 100
            ' MHz/V give about 628.3 Ω.
            FiltParams.RzOhms = 2 * PI * BW * N / (.ICPmA * 0.001 * Kvco) / 1.0001
            stringRound(FiltParams.RzOhms, 3, False, True, False)
            If FiltParams.RzOhms > 0 Then
                FiltParams.C2NF = 0
                FiltParams.R1Ohms = 0

                ' BW is in Hz here, and dividing by 1.0E-9 turns farads into nF.
                FiltParams.CiNF = FiltParams.LoopFactZero / (2 * PI * BW * FiltParams.RzOhms * 1.0E-9)
                FiltParams.CpNF = 1 / (FiltParams.LoopFactP1 * (2 * PI) * BW * FiltParams.RzOhms * 1.0E-9)

                If FiltParams.FiltType > 1 Then
                    FiltParams.R1Ohms = FiltParams.R1Fact * FiltParams.RzOhms
                    FiltParams.C2NF = 1 / (FiltParams.LoopFactP2 * (2 * PI) * BW * FiltParams.R1Ohms * 1.0E-9)
                End If

                Select Case FiltType
                    Case 2
                        FiltParams.C2NF = 1 / (FiltParams.LoopFactP2 * (2 * PI) * BW * FiltParams.R1Ohms * 1.0E-9)
                    Case 3 To 4
                        ' Types 3 and 4 replace the C2 set above with one scaled down by QP2.
                        FiltParams.C2NF = 1 / (FiltParams.QP2 * FiltParams.LoopFactP2 * (2 * PI) * BW * FiltParams.R1Ohms * 1.0E-9)
                        ' Calculate L1 if prescale highband is unlocked
                        If Not (L1_Lock) Then
                            ' L = 1/(ω²C) with C in nF gives henries times 1e9; the extra 1e6
                            ' gives µH.
                            FiltParams.L1UH = 1.0E+15 / ((FiltParams.LoopFactP2 * (2 * PI) * BW) ^ 2 * FiltParams.C2NF)
                        End If
                End Select

                ' Types below 4 have no R2/C3 stage, so both are zeroed. Type 4 keeps its previous
                ' values.
                If FiltType < 4 Then
                    FiltParams.R2Ohms = 0
                    FiltParams.C3NF = 0
                End If
            Else ' RzOhms <= 0
                FiltParams.CiNF = 0
                FiltParams.CpNF = 0
                FiltParams.C2NF = 0
                FiltParams.C3NF = 0
            End If
        End With ' settings
    End Sub


    Private Sub LoopDesignButton_Click(sender As Object, e As EventArgs) Handles LoopDesignButton.Click
        ToolStripStatusText.Text = "Designing Loop Filter..."
        Dim BW As Double
        Dim fc As Double

        With settings
            ' Calculate Loop Filter Topology
            BW = .BWgoalKHz * 1000
            designLoopFilter(BW, .FiltParams(.FiltType), .FiltType, .L1_Lock)
        End With 'settings

        ' VERY IMPORTANT to set FiltType above prior to calling checkBWFreq

        ' Populate Loop Controls
        SuspendEvents = True
        stuffLFParams()
        updateBWFreq(BW, fc)
        checkBWFreq(0, 0)
        SuspendEvents = False
    End Sub
#End Region ' Loop Filter Controls

#End Region

#Region "Register Copier"
    Private Sub CopyLoopToSysMenuItem_Click(sender As Object, e As EventArgs) Handles CopyLoopToSysMenuItem.Click
        With Regs6952
            ' Registers 0 to 56 are read first so fields not assigned below keep the part's
            ' current values. Only 1 to 55 are written back.
            .readRegs(0, 56, False, True, False)
            ' Auto read and write are turned off before any field changes; writeRegs at the end is
            ' this handler's write.
            .AutoWrite = False
            .AutoRead = False
            .POR = 0
            ' Clear Individual PLL Bits
            .PDALL = 0
            .PDVCOPK = 0
            .PDREFPK = 0
            .PDSRQ = 0

            ' Clear Temp Monitor
            .TEMPO = 0

            ' Setup Charge Pump & N Divider Controls
            If settings.is52 Then
                ' Clear up/down outputs
                .CPMID = 0
                .CPRST = 0
                .CPUP = 0
                .CPDN = 0

                .LKCT = 3
                .CP = settings.CP      '.reg9.7 - 1<>Active global lock
                .LKWIN = settings.LKWIN    '.reg9.6 - 1<> +-32 CLKIN cycle window for global lock indicator
                ' Set BW control
                .FILTR = settings.FILTR     '.reg2:2 - filter resistor
                ' Set N & R Divider
                .ND = settings.N
                .RD = settings.R
                .RAO = settings.RAO
            End If

            ' Set Phase Alignment Enable
            .FILTV = settings.FILTV

            ' Set Sync parameters
            .PARSYNC = settings.PARSYNC
            .SYSCAS = 0
            .SYSCT = settings.SYSCT
            ' Set CLKOUT 1-1 Sync Control
            If settings.SyncMD = 2 And settings.PARSYNC = 0 Then ' Sync source and target
                .EZMD = 1
            Else ' Sync only target
                .EZMD = 0
            End If

            ' Setup Individual Bits
            ' Set SRQ Output Enable
            ' Power Down Enables
            ' Prescale Divider Value Bits
            ' Output Phase Delay
            ' Align Outputs
            ' Output Mode
            ' Output Divider Value Bits (ODIV divider value is 1 when bits = 0)
            ' Digital and Analog Delay Bypass
            For i As Int16 = 0 To devConst.MAXOUTPUT
                .SRQEN(i) = settings.SRQEN(i)
                .PD(i) = settings.PD(i)
                .MP(i) = settings.MP(i)
                .MD(i) = settings.MD(i)
                .MODE(i) = settings.MODE(i)
                .OINV(i) = settings.OINV(i)
                .DDEL(i) = settings.DDEL(i)
                .ADEL(i) = settings.ADEL(i)
            Next

            ' Set the system clock Fref
            ' Default is to set system clock = phase detector clock
            ' i.e. check the register fields when the button is pressed

            ' Update System Clocks
            settings.FrefSysMHz = settings.FrefMHz

            ' VERY IMPORTANT to set FrefSysMHz above prior to calling updateCommBox
            If Not settings.is52 Then
                settings.FvcoSysMHz = settings.FinMHz
                ' regs(1) is assigned after the field writes, so this whole-register value is what
                ' writeRegs sends for register 1.
                .regs(1) = 8
            Else
                .regs(1) = 170
            End If
            .writeRegs(1, 55, False, True)
            updateCommBox()
            updatePartChange()
        End With
    End Sub
    Private Sub CopySysToLoopMenuItem_Click(sender As Object, e As EventArgs) Handles CopySysToLoopMenuItem.Click
        With Regs6952
            If settings.is52 Then
                settings.N = .ND
                settings.R = .RD

                settings.RAO = .RAO

                settings.FILTR = .FILTR
                settings.CP = .CP
                settings.LKWIN = .LKWIN
            End If

            ' Set Phase Alignment Enable
            settings.PARSYNC = .PARSYNC
            settings.SYSCT = .SYSCT
            ' Set CLKOUT Sync Control
            If .PARSYNC = 0 And .EZMD = 1 Then
                settings.SyncMD = 2    ' Sync source and target
            Else
                settings.SyncMD = 1    ' Sync only target
            End If

            ' Set Sync Safe Mode
            Select Case .PARSYNC
                Case 0
                    If settings.DlyMD = 3 Then settings.DlyMD = 0
                Case 1
                    ' If Parallel Sync, set safe mode to stop communication
                    settings.DlyMD = 3
            End Select
            ' Set Individual PLL Bits
            ' Set Individual SRQ Bits
            settings.FILTV = .FILTV
            ' Setup Individual Bits
            ' Set SRQ Output Enable
            ' Power Down Enables
            ' Prescale Divider Value Bits
            ' Output Phase Delay
            ' Align Outputs
            ' Output Mode
            ' Output Divider Value Bits (ODIV divider value is 1 when bits = 0)
            ' Digital and Analog Delay Bypass
            For i As Int16 = 0 To devConst.MAXOUTPUT
                settings.SRQEN(i) = .SRQEN(i)
                settings.PD(i) = .PD(i)

                ' Idiot-proof for MP/MD values out of bounds
                settings.setMPMD(i, .MP(i), .MD(i))
                settings.MODE(i) = .MODE(i)
                settings.OINV(i) = .OINV(i)
                settings.DDEL(i) = .DDEL(i)
                settings.ADEL(i) = .ADEL(i)
            Next

            ' Set the Phase Detector Freq & VCO Freq
            settings.FrefMHz = settings.FrefSysMHz

            If Not settings.is52 Then settings.FinMHz = settings.FvcoSysMHz
        End With ' Regs6952

        updatePartChange()
    End Sub
#End Region ' Register Copier

#Region "Measure Graphics"

    Private Sub CopyPlotMenuItem_Click(sender As Object, e As EventArgs) _
    Handles CopyPlotMenuItem.Click
        ' A GDI+ Bitmap made from a stream needs that stream open while the bitmap is in use, so
        ' memStream must stay open at least until SetImage. Mono's clipboard keeps the bitmap itself,
        ' so it is disposed only when the next copy replaces it.
        Dim memStream As New MemoryStream()

        Dim chartBound = LoopDesignSimTab.TabPages.Item(1).ClientRectangle
        ' Save to the memory stream.
        plotChart1.SaveImage(memStream, ImageFormat.Bmp)

        ' Make a new bitmap and save the chart to it.
        Dim bm As New Bitmap(memStream)

        ' Put the image in the Clipboard.
        Clipboard.Clear()
        Clipboard.SetImage(bm)
        If clipboardBitmap IsNot Nothing Then clipboardBitmap.Dispose()
        clipboardBitmap = bm
    End Sub

    Private Sub CopyTimePlotMenuItem_Click(sender As Object, e As EventArgs) _
    Handles CopyTimePlotMenuItem.Click
        Dim memStream As New MemoryStream()

        Dim chartBound = LoopDesignSimTab.TabPages.Item(2).ClientRectangle
        oscChart.SaveImage(memStream, ImageFormat.Bmp)
        Dim bm As New Bitmap(memStream)

        ' Put the image in the Clipboard.
        Clipboard.Clear()
        Clipboard.SetImage(bm)
        If clipboardBitmap IsNot Nothing Then clipboardBitmap.Dispose()
        clipboardBitmap = bm

    End Sub

#End Region ' All Graphics

#Region "Settings"

    Private Sub RecommendBWToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RecommendBWToolStripMenuItem.Click

        ' Unchecking hides the optimum BW notice at once; checking only changes the setting.
        settings.RecBW = RecommendBWToolStripMenuItem.Checked

        ' Disable/Enable optimum BW notification
        If Not settings.RecBW Then
            updateOptBWToolStripTextBox(False)
        End If
    End Sub
    Private Sub updateRecBWMenu()
        RecommendBWToolStripMenuItem.Checked = settings.RecBW
    End Sub

    Private Sub EnableAlertsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnableAlertsToolStripMenuItem.Click
        settings.EnAlerts = EnableAlertsToolStripMenuItem.Checked
        ' Clearing alerts deactivates the charge pump tooltip; re-enabling does not turn it back
        ' on here.
        If Not settings.EnAlerts Then
            ToolTipCPActive.Active = False
        End If
    End Sub

    Private Sub updateEnAlertsMenu()
        EnableAlertsToolStripMenuItem.Checked = settings.EnAlerts
    End Sub

    Private Sub HelpMenuItem_Click(sender As Object, e As EventArgs) _
    Handles HelpMenuItem.Click
        Help.ShowHelp(Me, "FenviDex.chm")
    End Sub

    Private Sub TroubleshootMenuItem_Click(sender As Object, e As EventArgs) _
     Handles TroubleshootMenuItem.Click
        TroubleshootDialog.Show() ' Did not add code to prevent duplicate forms
    End Sub

    Private Sub OBDEREN6952QSGMenuItem_Click(sender As Object, e As EventArgs) Handles OBDEREN6952QSGMenuItem.Click
        Dim FileName As String = ("dc2609.pdf")
        Dim strFile As String
        strFile = My.Computer.FileSystem.CombinePath(Application.StartupPath, FileName)
        If My.Computer.FileSystem.FileExists(strFile) Then
            ' Process.Start on a document path opens it with the application associated with its
            ' file type.
            Process.Start(strFile)
        Else
            MsgBox(FileName & " not found in" & vbCrLf & strFile, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub OBDEREN6952QSGMenuItem2_Click(sender As Object, e As EventArgs) Handles OBDEREN6952QSGMenuItem2.Click
        Dim FileName As String = ("dc2610.pdf")
        Dim strFile As String
        strFile = My.Computer.FileSystem.CombinePath(Application.StartupPath, FileName)
        If My.Computer.FileSystem.FileExists(strFile) Then
            Process.Start(strFile)
        Else
            MsgBox(FileName & " not found in" & vbCrLf & strFile, MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub UpdateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateToolStripMenuItem.Click
        Dim FileName As String = ("FenviDexUpdater.exe")
        Dim strFile As String
        strFile = My.Computer.FileSystem.CombinePath(Application.StartupPath, FileName)
        If My.Computer.FileSystem.FileExists(strFile) Then
            Process.Start(strFile)
        Else
            MsgBox(FileName & " not found in" & vbCrLf & strFile, MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region ' Setting: Update Menu, Design Menu, Copy Menu, Measure Menu

#Region "Form Validation"
    Private Sub FilterType4Button_CheckedChanged(sender As Object, e As EventArgs) Handles FilterType4Button.CheckedChanged
        If SuspendEvents Then Exit Sub
        If FilterType4Button.Checked Then ' Only perform actions required for radio buttons checked
            settings.FiltType = 4
            updateFilterTypeButton(False)
        End If
    End Sub

    Private Sub FilterType3Button_CheckedChanged(sender As Object, e As EventArgs) Handles FilterType3Button.CheckedChanged
        If SuspendEvents Then Exit Sub
        If FilterType3Button.Checked Then ' Only perform actions required for radio buttons checked
            settings.FiltType = 3
            updateFilterTypeButton(False)
        End If
    End Sub
    Private Sub FilterType2Button_CheckedChanged(sender As Object, e As EventArgs) Handles FilterType2Button.CheckedChanged
        If SuspendEvents Then Exit Sub
        If FilterType2Button.Checked Then ' Only perform actions required for radio buttons checked
            settings.FiltType = 2
            updateFilterTypeButton(False)
        End If
    End Sub

    Private Sub FilterType1Button_CheckedChanged(sender As Object, e As EventArgs) Handles FilterType1Button.CheckedChanged
        If SuspendEvents Then Exit Sub
        If FilterType1Button.Checked Then ' Only perform actions required for radio buttons checked
            settings.FiltType = 1
            updateFilterTypeButton(False)
        End If
    End Sub
    Private Sub updateFilterTypeButton(Optional getSettings As Object = False)
        ' The loop filter controls apply only to the 52 part.
        LoopFilterBox.Enabled = settings.is52
        If CBool(getSettings) Then
            ' filterTypeButtons is indexed by FiltType - 1, so it must hold Type1 to Type4 in
            ' order. Checking a button that was unchecked raises its CheckedChanged, which
            ' re-enters this method with False unless SuspendEvents is set.
            filterTypeButtons(settings.FiltType - 1).Checked = True
        End If
        If Not SuspendEvents Then
            stuffLFParams()
            updateBWFreq(0, 0)
        End If

    End Sub
    Private Sub updatePlotButtons()
        OpenLoopButton.Enabled = settings.is52
        ClosedLoopButton.Enabled = settings.is52
        RefNoiseButton.Enabled = settings.is52
    End Sub

#End Region ' Form Validation

End Class
