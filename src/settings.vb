Imports CALDANO.plotting
Imports CALDANO.devConst
Imports System.IO
Public Module settings
    ''' <summary>
    ''' Scratch value for CalcAll, which reads each calculated property only so that it refreshes
    ''' its cache, and drops the result here.
    ''' </summary>
    Dim tmp As Double
    Dim tmpDec As Decimal
    Dim tmpI As Integer
    Private Const Kvfield As String = "blah"
    ''' <summary>
    ''' Single devConst instance shared by every settingsClass method that converts divider, delay
    ''' or sync-count settings; as a module field it is not part of a serialized settingsClass.
    ''' </summary>
    Dim dC As New devConst

    ''' <summary>
    ''' Component values and loop factors for one loop-filter type; settingsClass.FiltParams holds
    ''' one per type, and initVarSettings and initConstSettings fill indices 1 through MaxFilt while
    ''' index 0 keeps its defaults.
    ''' </summary>
    <Serializable()> Public Structure filtSettings
        Public CiNF As Double
        Public CpNF As Double
        Public RzOhms As Double
        Public C2NF As Double
        Public R1Ohms As Double
        Public L1UH As Double
        Public C3NF As Double 'Filter 4
        Public R2Ohms As Double 'Filter 4
        Public LoopFactZero As Double
        Public LoopFactP1 As Double
        Public LoopFactP2 As Double
        Public LoopFactP3 As Double 'Filter 4
        Public R1Fact As Double
        Public R2Fact As Double 'Filter 4
        Public QP2 As Double
        Public FiltType As Byte
        Public BW As Double
    End Structure

    ''' <summary>
    ''' Noise and tuning description of an oscillator, used both for the reference (REFparams,
    ''' RefNoiseParams) and for the VCO (VCOparamsA, VCONoiseParams); the Kvco pair feeds
    ''' CalcKvcoMHzV, and Freq0Lm with LmDBc feeds CalcVCOLm.
    ''' </summary>
    <Serializable()> Public Structure oscSettings
        Public Freq0Lm As Double
        Public LmDBc As Double
        Public LmOffsetKHz As Double
        Public Freq1fKHz As Double
        Public LmFloorDBc As Double
        Public FreqMinMHz As Double
        Public FreqMaxMHz As Double
        Public KvcoMin As Double
        Public KvcoMax As Double
    End Structure

    ''' <summary>
    ''' Whole design state of the synthesizer program: targets, divider and delay settings,
    ''' loop-filter and noise data, plot options and a register image. It is marked Serializable so
    ''' that saveSettingsToFile and loadSettingsFromFile can write and read it with BinaryFormatter.
    ''' Calculated frequencies are cached and recomputed by CalcAll only after a setter has marked
    ''' the inputs as changed.
    ''' </summary>
    <Serializable()> Public Class settingsClass
        Private pis52, pis53SysMode As Boolean
        ''' <summary>
        ''' Two VCO parameter sets, chosen by PartIndex in CalcKvcoMHzV and CalcVCOLm, so PartIndex
        ''' must stay 0 or 1.
        ''' </summary>
        Public VCOparamsA(1) As oscSettings
        Public REFparams As oscSettings

        Private pFrefMHz, pFpfdMHz, pFvcoMHz, pFinMHz As Decimal
        ''' <summary>
        ''' pFoutMHz holds the requested output frequencies and pFoutCalcMHz the ones CalcFoutMHz
        ''' derives from the dividers; each has 11 entries, one per output 0 to 10.
        ''' </summary>
        Private pFoutMHz(10), pFoutCalcMHz(10) As Decimal
        Private pFcalMHz As Double

        ''' <summary>
        ''' pInputsChanged is set by the setters of frequency inputs and makes the next Calc
        ''' property read run CalcAll. pDoCalc is True only while CalcAll runs; it lets the Fpfd and
        ''' Fout getters recompute instead of returning the cache.
        ''' </summary>
        Private pInputsChanged, pDoCalc As Boolean

        Public FrefSysMHz, FvcoSysMHz As Double
        Public OutputDsgnSel As Byte
        Public BWgoalKHz As Double
        Public GraphStart, GraphStop As Double
        Public GraphPoints As Integer
        Public GraphLogX, GraphYAuto As Boolean
        Public GraphYMax, GraphYMin As Double
        Public GraphYDivisions As Short
        ''' <summary>
        ''' 13 plot switches; saveNoiseData reads only entries 0 to 10 when it writes one column per
        ''' output.
        ''' </summary>
        Public OutputPlotEn(12) As Boolean

        Private pN, pR As UInteger
        Private pRAO As Byte
        Public PARSYNC As Byte
        ''' <summary>
        ''' pM is the divide value of each output and is kept in step with the pMP and pMD pair by
        ''' the MP, MD, setMPMD and Marray setters.
        ''' </summary>
        Private pM(10) As UInteger
        Private pMP(10) As Byte
        Private pMD(10) As Byte
        Public DlyMD As Byte
        Public OutTypeTarg(10) As Byte
        Public PairTarg(10) As Short
        Public DDELTarg(10) As Double
        Public DDELTargUnit As Byte
        Public DDEL(10) As UShort
        Public ADELTarg(10) As Double
        Public ADELTargUnit As Byte
        Public ADEL(10) As Byte
        Public OinvTarg(10) As Boolean
        Public SyncTarg(10) As Byte
        Public SRQEN(10) As Byte
        Public MODE(10) As Byte
        Public SyncMD, SRQMD As Byte
        Public SYSCT, SYSCAS As Byte
        Public OINV(10), PD(10) As Byte


        Public FILTR, FILTV, LKWIN As Byte


        Public CP As Byte
        Public ICPmA As Double
        ''' <summary>
        ''' Sized MaxFilt + 1 so it can be indexed directly by filter type 1 through MaxFilt;
        ''' CalcBWkHz picks the entry named by the class FiltType field.
        ''' </summary>
        Public FiltParams() As filtSettings = New filtSettings(CInt(My.Resources.MaxFilt)) {}

        Private pLmNorm As Double
        Public LmNormIntBase As Double
        Public LmNormIntBaseRAO1 As Double
        Public LmNormIcpBase As Double
        Public LmNormIcpSlope As Double
        Public LmNormFvcoBase As Double
        Public LmNorm1fBase As Double
        Public LmOut100MHz(1) As Double
        Public L1_Lock As Boolean
        Public FiltType As Byte
        Public R_Lock, N_Lock, P_Lock, FILTR_Lock, FILTV_Lock, LKWIN_Lock As Boolean
        Public AutoCAL, RecBW, EnAlerts As Boolean
        Public SuggestChoice As Byte

        ''' <summary>
        ''' Register image: saveSettingsToFile copies entries 0 to ROLLREG from the register object
        ''' into it, and loadSettingsFromFile copies them back.
        ''' </summary>
        Public Regs(56) As UShort

        Private pUseVCONoise, pUseRefNoise As Boolean
        Public RefNoiseImported As Boolean
        Public UseRefNoiseParams As Boolean
        Public VCONoiseImported As Boolean
        Public VCONoiseParamsImported As Boolean
        Public RefNoise As New plotData
        Public RefNoiseParams As oscSettings = Nothing
        Public RefCurve As New plotData
        Public VCONoise As New plotData
        Public VCONoiseParams As oscSettings = Nothing
        Public VCOCurve As New plotData

        ''' <summary>
        ''' Message text shown after a settings file loads; a single empty string means no message.
        ''' loadSettingsFromFile treats more than one entry as plain lines and a single entry as
        ''' RTF.
        ''' </summary>
        Public msgStrings(0) As String

        Public PartIndex As Short

        Friend Pcount As Double

        ''' <summary>
        ''' Starts with pInputsChanged True so that the first Calc property read runs CalcAll;
        ''' calcAllM then brings every pM entry in line with the MP and MD arrays.
        ''' </summary>
        Public Sub New()
            pInputsChanged = True
            pis52 = False
            pis53SysMode = False
            pDoCalc = False
            pUseRefNoise = False
            pUseVCONoise = False
            RefNoiseImported = False
            UseRefNoiseParams = False
            VCONoiseImported = False
            VCONoiseParamsImported = False
            Dim devC As New devConst
            msgStrings(0) = ""
            Me.calcAllM()
        End Sub

        ''' <summary>
        ''' Recomputes the frequency chain in dependency order: Fpfd from Fref and R, then Fvco from
        ''' N and Fpfd (or from Fin), then Fout for all 11 outputs from Fvco and M. Clearing
        ''' pInputsChanged first stops the getters from calling CalcAll again. pDoCalc is True only
        ''' for this span, so the getters compute instead of returning cached values. Fref 100 MHz,
        ''' R 4, N 200 and M 10 give Fpfd 25, Fvco 5000 and Fout 500 MHz.
        ''' </summary>
        Public Sub CalcAll()
            pInputsChanged = False
            pDoCalc = True
            tmp = Me.CalcFpfdMHz
            tmp = Me.CalcFvcoMHz
            For i = 0 To 10
                tmp = Me.CalcFoutMHz(i)
            Next
            pDoCalc = False
        End Sub
        ''' <summary>
        ''' Selects how CalcFvcoMHz gets Fvco: True gives N times Fpfd, False takes FinMHz directly.
        ''' Every set marks the inputs changed, even when the value is the same.
        ''' </summary>
        Public Property is52() As Boolean
            Get
                Return pis52
            End Get
            Set(ByVal value As Boolean)
                pis52 = value
                pInputsChanged = True
            End Set
        End Property
        Public Property is53SysMode() As Boolean
            Get
                Return pis53SysMode
            End Get
            Set(ByVal value As Boolean)
                pis53SysMode = value
                pInputsChanged = True
            End Set
        End Property

        ''' <summary>
        ''' Feedback divider, used for Fvco when is52 is True and in CalcBWkHz; the cache is marked
        ''' stale only when the value actually changes.
        ''' </summary>
        Public Property N() As UInteger
            Get
                Return pN
            End Get
            Set(ByVal value As UInteger)
                If value <> pN Then
                    pN = value
                    pInputsChanged = True
                End If
            End Set
        End Property
        ''' <summary>
        ''' Reference divider: Fpfd is Fref / R, and R = 0 gives Fpfd 0 rather than a division by
        ''' zero.
        ''' </summary>
        Public Property R() As UInteger
            Get
                Return pR
            End Get
            Set(ByVal value As UInteger)
                If value <> pR Then
                    pR = value
                    pInputsChanged = True
                End If
            End Set
        End Property
        ''' <summary>
        ''' Stored as a flag: any nonzero value is kept as 1, so setting 5 reads back 1. It chooses
        ''' between LmNormIntBase and LmNormIntBaseRAO1 in LmNorm.
        ''' </summary>
        Public Property RAO() As Byte
            Get
                Return pRAO
            End Get
            Set(ByVal value As Byte)
                If value <> pRAO Then
                    If value > 0 Then
                        pRAO = 1
                    Else
                        pRAO = 0
                    End If
                    pInputsChanged = True
                End If
            End Set
        End Property
        ''' <summary>
        ''' Default read-only indexer over the output dividers, so settings(i) returns M of output
        ''' i; M changes only through MP, MD, setMPMD or Marray.
        ''' </summary>
        Default Public ReadOnly Property M(ByVal index As Short) As UShort
            Get
                Return pM(index)
            End Get
        End Property
        ''' <summary>
        ''' Setting MP recomputes that output's M from the new MP and the stored MD via calcMDivVal,
        ''' keeping pM consistent with the pair.
        ''' </summary>
        Public Property MP(ByVal index As Short) As Byte
            Get
                Return pMP(index)
            End Get
            Set(ByVal value As Byte)
                If value <> pMP(index) Then
                    pMP(index) = value
                    pM(index) = dC.calcMDivVal(value, pMD(index))
                    pInputsChanged = True
                End If
            End Set
        End Property
        ''' <summary>
        ''' Mirrors MP: the new MD is combined with the stored MP to recompute M.
        ''' </summary>
        Public Property MD(ByVal index As Short) As Byte
            Get
                Return pMD(index)
            End Get
            Set(ByVal value As Byte)
                If value <> pMD(index) Then
                    pMD(index) = value
                    pM(index) = dC.calcMDivVal(pMP(index), value)
                    pInputsChanged = True
                End If
            End Set
        End Property
        ''' <summary>
        ''' Sets both halves of the pair and computes M once from them, so no M is ever derived from
        ''' a half-updated pair; the inputs are marked changed even when nothing differs.
        ''' </summary>
        Public Sub setMPMD(ByVal index As Short, ByVal MP As Byte, ByVal MD As Byte)
            pMP(index) = MP
            pMD(index) = MD
            pM(index) = dC.calcMDivVal(MP, MD)
            pInputsChanged = True
        End Sub

        ''' <summary>
        ''' The getter hands out the internal array itself, so writes through it skip pMP/pMD and do
        ''' not mark the inputs changed. The setter takes the array, then calcAllM rewrites entries
        ''' 0 to 10, so a new array needs at least 11 entries.
        ''' </summary>
        Public Property Marray() As UInteger()
            Get
                Return pM
            End Get
            Set(ByVal value As UInteger())
                pM = value
                Me.calcAllM()
                pInputsChanged = True
            End Set
        End Property

        ''' <summary>
        ''' For each output 0 to 10, passes the requested M with that output's MP and MD entries to
        ''' calcBestMDivs and stores its result as the new M.
        ''' </summary>
        Private Sub calcAllM()
            For i As Byte = 0 To 10
                pM(i) = dC.calcBestMDivs(pM(i), pMP(i), pMD(i))
            Next
        End Sub
        ''' <summary>
        ''' Delay of an output from its ADEL setting. getTdpsFromIndex receives the ADEL index and,
        ''' when correctForFreq is True, the output frequency from CalcFoutMHz, which may run
        ''' CalcAll; otherwise it receives 0 MHz. The result is scaled by 0.001.
        ''' </summary>
        Public Function ADELns(ByVal index As Byte, ByVal correctForFreq As Boolean) As Double
            Dim FoutMHz As Double = 0
            If correctForFreq Then FoutMHz = Me.CalcFoutMHz(index)
            Return 0.001D * dC.getTdpsFromIndex(Me.ADEL(index), FoutMHz)
        End Function
        ''' <summary>
        ''' Reads entry index of SYSCTList and turns its leading number into a Byte with Val.
        ''' </summary>
        Public Function SYSCTpulses(ByVal index As Byte) As Byte
            Return Val(dC.SYSCTList(index))
        End Function

        ''' <summary>
        ''' Selects whether imported VCO parameters are used in CalcKvcoMHzV; unlike the frequency
        ''' inputs, setting it does not mark the calculation stale.
        ''' </summary>
        Public Property UseVCONoise() As Boolean
            Get
                Return pUseVCONoise
            End Get
            Set(ByVal value As Boolean)
                pUseVCONoise = value

            End Set
        End Property
        Public Property UseRefNoise() As Boolean
            Get
                Return pUseRefNoise
            End Get
            Set(ByVal value As Boolean)
                pUseRefNoise = value
            End Set
        End Property
        ''' <summary>
        ''' Fvco taken directly by CalcFvcoMHz when is52 is False.
        ''' </summary>
        Public Property FinMHz() As Decimal
            Get
                Return pFinMHz
            End Get
            Set(ByVal value As Decimal)
                If value <> pFinMHz Then
                    pFinMHz = value
                    pInputsChanged = True
                End If
            End Set
        End Property
        Public Property FrefMHz() As Decimal
            Get
                Return pFrefMHz
            End Get
            Set(ByVal value As Decimal)
                If value <> pFrefMHz Then
                    pFrefMHz = value
                    pInputsChanged = True
                End If
            End Set
        End Property
        ''' <summary>
        ''' Target output frequencies; changing one does not mark the inputs changed, because
        ''' CalcFoutMHz derives outputs from the dividers, not from these targets.
        ''' </summary>
        Public Property FoutMHz(ByVal index As Short) As Decimal
            Get
                Return pFoutMHz(index)
            End Get
            Set(ByVal value As Decimal)
                If value <> pFoutMHz(index) Then
                    pFoutMHz(index) = value
                End If
            End Set
        End Property
        ''' <summary>
        ''' Gets or replaces the whole target array by reference; callers index it 0 to 10, so it
        ''' needs 11 entries.
        ''' </summary>
        Public Property FoutMHzArray() As Decimal()
            Get
                Return pFoutMHz
            End Get
            Set(ByVal value As Decimal())
                pFoutMHz = value
            End Set
        End Property
        ''' <summary>
        ''' Returns Fpfd = Fref / R. If the inputs changed, it runs CalcAll, which re-enters this
        ''' getter with pDoCalc True, and returns the fresh value. Outside CalcAll with nothing
        ''' changed, it returns the cached value. Fref 100 MHz with R 4 gives 25 MHz; R 0 gives 0.
        ''' </summary>
        Public ReadOnly Property CalcFpfdMHz() As Decimal
            Get
                If pInputsChanged Then
                    Me.CalcAll()
                ElseIf pDoCalc Then
                    If pR > 0 Then
                        pFpfdMHz = pFrefMHz / pR
                    Else
                        pFpfdMHz = 0
                    End If
                End If
                Return pFpfdMHz
            End Get
        End Property
        ''' <summary>
        ''' Unlike the other two getters, this one recomputes whenever the inputs are unchanged, not
        ''' only inside CalcAll, so it relies on Fpfd already being current. With is52 True, N 200
        ''' and Fpfd 25 MHz it gives 5000 MHz; with is52 False it copies FinMHz.
        ''' </summary>
        Public ReadOnly Property CalcFvcoMHz() As Decimal
            Get
                If pInputsChanged Then
                    Me.CalcAll()
                ElseIf pis52 Then
                    pFvcoMHz = pN * pFpfdMHz
                Else
                    pFvcoMHz = pFinMHz
                End If
                Return pFvcoMHz
            End Get
        End Property

        ''' <summary>
        ''' Fout of one output is Fvco / M, and M 0 gives 0; Fvco 5000 MHz with M 10 gives 500 MHz.
        ''' index must be 0 to 10.
        ''' </summary>
        Public ReadOnly Property CalcFoutMHz(ByVal index As Short) As Decimal
            Get
                If pInputsChanged Then
                    Me.CalcAll()
                ElseIf pDoCalc Then
                    If pM(index) > 0 Then
                        pFoutCalcMHz(index) = pFvcoMHz / pM(index)
                    Else
                        pFoutCalcMHz(index) = 0
                    End If
                End If
                Return pFoutCalcMHz(index)
            End Get
        End Property

        ''' <summary>
        ''' Kvco as the geometric mean of KvcoMin and KvcoMax, so 20 and 80 MHz/V give 40 MHz/V.
        ''' Imported VCO parameters are used only when UseVCONoise and VCONoiseParamsImported are
        ''' both True; otherwise the PartIndex entry of VCOparamsA is used. A product of zero or
        ''' less returns 0.
        ''' </summary>
        Public ReadOnly Property CalcKvcoMHzV() As Double
            Get
                Dim tmp As Double
                If Me.UseVCONoise And Me.VCONoiseParamsImported Then
                    tmp = (Me.VCONoiseParams.KvcoMin * Me.VCONoiseParams.KvcoMax)
                Else
                    tmp = (Me.VCOparamsA(Me.PartIndex).KvcoMin * Me.VCOparamsA(Me.PartIndex).KvcoMax)
                End If
                If tmp > 0 Then
                    Return Math.Sqrt(tmp)
                Else
                    Return 0
                End If
            End Get
        End Property
        ''' <summary>
        ''' Loop bandwidth estimate ICP · Rz · Kvco / (2π N). With ICP in mA, Rz in ohms and Kvco in
        ''' MHz/V, the number comes out in kHz: 1 mA, 1000 ohms, 40 MHz/V and N 200 give 40000 /
        ''' 1256.6 ≈ 31.8 kHz. N = 0 returns 0.
        ''' </summary>
        Public ReadOnly Property CalcBWkHz() As Double
            Get
                If Me.N > 0 Then
                    Return (Me.ICPmA * Me.FiltParams(FiltType).RzOhms * Me.CalcKvcoMHzV / (2 * Math.PI * Me.N))
                Else
                    Return 0
                End If
            End Get
        End Property
        ''' <summary>
        ''' Ratio of Fpfd to loop bandwidth, where the factor 1000 converts MHz over kHz. It uses
        ''' the cached Fpfd without running CalcAll, and a bandwidth of 0 yields an infinite Double
        ''' rather than an exception. Fpfd 25 MHz over 31.8 kHz gives about 786.
        ''' </summary>
        Public ReadOnly Property CalcOSR() As Double
            Get
                Return Me.pFpfdMHz / Me.CalcBWkHz() * 1000
            End Get
        End Property
        ''' <summary>
        ''' Highest ratio reachable at the goal bandwidth, taking Fref as Fpfd as with R = 1: 100
        ''' MHz over a 50 kHz goal gives 2000.
        ''' </summary>
        Public ReadOnly Property CalcMaxOSR() As Double
            Get
                Return Me.pFrefMHz / Me.BWgoalKHz * 1000
            End Get
        End Property

        ''' <summary>
        ''' Moves the VCO phase-noise figure from its reference frequency to the present Fvco by 20
        ''' log10 of their ratio, so running at twice Freq0Lm adds about 6.02 dB. Reading
        ''' CalcFvcoMHz may run CalcAll first.
        ''' </summary>
        Public Function CalcVCOLm() As Double
            Return Me.VCOparamsA(PartIndex).LmDBc + 20 * Math.Log10(Me.CalcFvcoMHz / Me.VCOparamsA(PartIndex).Freq0Lm)

        End Function
        ''' <summary>
        ''' Output noise term passed to dB20 as D · π · sqrt(2 · Fout in Hz). With ADEL 0, D is
        ''' fixed at 63e-15; otherwise it is 1e-15 times a quartic in the ADEL setting. Coefficient
        ''' set 0 applies to settings 1 to 31 and set 1 from 32 up. With ADEL 0 and Fout 100 MHz,
        ''' the argument is 63e-15 · π · 14142 ≈ 2.80e-9.
        ''' </summary>
        Public Function CalcOutLm(ByVal index As Short) As Double
            Dim tmp As Double
            Dim D_D0 As Double = 63 * 10 ^ -15

            Dim LmOutN() As Double = New Double() {-0.0002126, -0.0001747}
            Dim LmOutM() As Double = New Double() {0.01596, 0.0356}
            Dim LmOutO() As Double = New Double() {-0.4612, -2.7721}
            Dim LmOutP() As Double = New Double() {9.7218, 102.79}
            Dim LmOutQ() As Double = New Double() {112.0, -1229.0}
            Dim i As Short
            If ADEL(index) > 0 Then

                tmp = ADEL(index)
                If ADEL(index) < 32 Then
                    i = 0
                Else
                    i = 1
                End If
                D_D0 = 10 ^ -15 * (LmOutN(i) * tmp ^ 4 + LmOutM(i) * tmp ^ 3 + LmOutO(i) * tmp ^ 2 + LmOutP(i) * tmp + LmOutQ(i))
            End If

            Return dB20(D_D0 * Math.PI * Math.Sqrt(2 * Me.CalcFoutMHz(index) * 10 ^ 6))


        End Function
        ''' <summary>
        ''' The charge-pump term LmNormIcpBase − LmNormIcpSlope · log10(ICPmA) is combined by
        ''' sumPowDB with the base for the current RAO flag: LmNormIntBase for 0, LmNormIntBaseRAO1
        ''' for 1. At ICPmA 10 the log is 1, so the first argument is base minus slope. The result
        ''' is also cached in pLmNorm.
        ''' </summary>
        Public ReadOnly Property LmNorm() As Double
            Get
                Select Case Me.pRAO
                    Case 0
                        Me.pLmNorm = sumPowDB(Me.LmNormIcpBase - Me.LmNormIcpSlope * Math.Log10(Me.ICPmA), Me.LmNormIntBase)
                    Case Else
                        Me.pLmNorm = sumPowDB(Me.LmNormIcpBase - Me.LmNormIcpSlope * Math.Log10(Me.ICPmA), Me.LmNormIntBaseRAO1)
                End Select

                Return Me.pLmNorm
            End Get
        End Property
        ''' <summary>
        ''' Offsets LmNorm by LmNorm1fBase − LmNormIntBase; the offset is the same whichever RAO
        ''' base LmNorm picked.
        ''' </summary>
        Public ReadOnly Property LmNorm1f() As Double
            Get
                Return Me.LmNorm1fBase + Me.LmNorm - Me.LmNormIntBase
            End Get
        End Property
        ''' <summary>
        ''' Derived flag with no field of its own: it reads 1 only when SyncMD is 0, the output type
        ''' target is 0 or 1 and the sync target is 2. Setting a nonzero value while SyncMD is 0
        ''' forces type 0 and sync 2, so it then reads back 1. Any other set turns a sync target of
        ''' 2 into 1 and leaves the type alone.
        ''' </summary>
        Public Property FlDrv(ByVal index As Short) As Byte
            Get
                Select Case (Me.SyncMD = 0 And Me.OutTypeTarg(index) <= 1 And Me.SyncTarg(index) = 2)
                    Case True
                        Return 1
                    Case False
                        Return 0
                End Select
            End Get
            Set(ByVal value As Byte)
                Select Case (Me.SyncMD = 0 And value > 0)
                    Case True
                        Me.OutTypeTarg(index) = 0
                        Me.SyncTarg(index) = 2

                    Case False
                        If Me.SyncTarg(index) = 2 Then Me.SyncTarg(index) = 1
                End Select

            End Set
        End Property

        ''' <summary>
        ''' Estimates supply currents from fixed bases plus per-output adjustments for outputs 0 to
        ''' 10. The results are turned into power by multiplying by 3.3, unless returnI is True, in
        ''' which case the currents are returned as they are. Icp is filled only from the CP
        ''' setting.
        ''' </summary>
        Public Sub calcPower(ByRef P3v3mW As Double, ByRef P3v3mWSync As Double, ByRef Icp As Double, Optional ByRef returnI As Boolean = False)
            Dim IsysVCO, Idig As Double
            Select Case Me.pis52
                Case False
                    IsysVCO = 99
                    Icp = 0
                Case True
                    IsysVCO = 176
                    ' Icp doubles its second term every 4 CP steps; CP / 4 is floating division,
                    ' so CP 8 gives 8.957 + 1.042 · 4 = 13.125, and CP 6 uses 2^1.5.
                    Icp = 8.957 + 1.042 * 2 ^ (Me.CP / 4)
            End Select
            Dim Idsync As Double = 750
            Idig = Idsync + 175
            If Me.SRQMD = 1 Then Idig += 18.3 'sync ready counter active
            ' Outputs with PD below 3 add 8.6 for an odd M above 1, subtract 34 when PD is 2, and
            ' add 3 or 4.7 for ADEL 1–31 or 32–ADELMAX; PD 3 subtracts 68 and 82.2. With is52 and
            ' every PD at 3, Idsync is 750 − 11 · 68 = 2 and Idig is 925 − 11 · 82.2 = 20.8 (plus
            ' 18.3 when SRQMD is 1).
            For i As Short = 0 To 10
                If Me.PD(i) < 3 Then
                    If Me.M(i) > 1 And Me.M(i) Mod 2 > 0 Then
                        Idsync += 8.6
                        Idig += 8.6
                    End If

                    If Me.PD(i) = 2 Then
                        Idsync -= (34 * 1)
                        Idig -= (34 * 1)
                    End If
                    Select Case Me.ADEL(i)
                        Case 1 To 31
                            Idsync += 3
                            Idig += 3
                        Case 32 To ADELMAX
                            Idsync += 4.7
                            Idig += 4.7
                    End Select
                ElseIf Me.PD(i) = 3 Then
                    Idsync -= (34 * 2)
                    Idig -= 82.2
                End If
            Next

            ' P3v3mW is built from Idsync and P3v3mWSync from Idig, each plus the VCO-section base
            ' of 99 or 176.
            P3v3mW = Idsync + IsysVCO
            P3v3mWSync = Idig + IsysVCO
            If Not returnI Then
                P3v3mW *= 3.3
                P3v3mWSync *= 3.3
            End If
        End Sub
        ''' <summary>
        ''' Linear map from a voltage reading to temperature; readings of 5 or more are taken as
        ''' millivolts and divided by 1000. Both 0.649 and 649 give 665 · 0.1 + 23.7 = 90.2.
        ''' </summary>
        Public Function calcTempfromVolts(ByVal statVoltage As Double) As Double
            If statVoltage >= 5 Then statVoltage /= 1000
            Return 665 * (0.749 - statVoltage) + 23.7
        End Function
    End Class
    ''' <summary>
    ''' Loads fixed constants from the resources: the noise normalization bases and the loop factors
    ''' of filter types 1 to 4. loadSettingsFromFile calls it after reading a file, so these fields
    ''' come from the resources rather than from the saved file. Val yields 0 for text that does not
    ''' start with a number.
    ''' </summary>
    Public Sub initConstSettings(ByRef settings As settingsClass)
        With settings

            .LmNormIcpBase = Val(My.Resources.LmNormIcpBase)
            .LmNormIcpSlope = Val(My.Resources.LmNormIcpSlope)
            .LmNormIntBase = Val(My.Resources.LmNormIntBase)
            .LmNormIntBaseRAO1 = Val(My.Resources.LmNormIntBaseRAO1)
            .LmNormFvcoBase = Val(My.Resources.LmNormFvcoBase)
            .LmNorm1fBase = Val(My.Resources.LmNorm1f)
            .LmOut100MHz(0) = Val(My.Resources.LmOut0Floor100MHz)
            .LmOut100MHz(1) = Val(My.Resources.LmOut1Floor100MHz)

            .FiltParams(1).LoopFactZero = Val(My.Resources.LoopFactZeroFilt1)
            .FiltParams(1).LoopFactP1 = Val(My.Resources.LoopFactP1Filt1)
            .FiltParams(1).LoopFactP2 = Val(My.Resources.LoopFactP1Filt1)
            .FiltParams(1).R1Fact = Val(My.Resources.R1FactFilt2)

            .FiltParams(2).LoopFactZero = Val(My.Resources.LoopFactZeroFilt2)
            .FiltParams(2).LoopFactP1 = Val(My.Resources.LoopFactP1Filt2)
            .FiltParams(2).LoopFactP2 = Val(My.Resources.LoopFactP2Filt2)
            .FiltParams(2).R1Fact = Val(My.Resources.R1FactFilt2)

            .FiltParams(3).LoopFactZero = Val(My.Resources.LoopFactZeroFilt3)
            .FiltParams(3).LoopFactP1 = Val(My.Resources.LoopFactP1Filt3)
            .FiltParams(3).LoopFactP2 = Val(My.Resources.LoopFactP2Filt3)
            .FiltParams(3).QP2 = Val(My.Resources.QP2Filt3)
            .FiltParams(3).R1Fact = Val(My.Resources.R1FactFilt3)

            .FiltParams(4).LoopFactZero = Val(My.Resources.LoopFactZeroFilt4)
            .FiltParams(4).LoopFactP1 = Val(My.Resources.LoopFactP1Filt4)
            .FiltParams(4).LoopFactP2 = Val(My.Resources.LoopFactP2Filt4)
            .FiltParams(4).LoopFactP3 = Val(My.Resources.LoopFactP3Filt4)
            .FiltParams(4).QP2 = Val(My.Resources.QP2Filt4)
            .FiltParams(4).R1Fact = Val(My.Resources.R1FactFilt4)
            .FiltParams(4).R2Fact = Val(My.Resources.R2FactFilt4)

        End With
    End Sub
    ''' <summary>
    ''' Fills a settingsClass with defaults from the resources. R, N, CP, the filter components,
    ''' is52, FinMHz and FrefMHz are set before CalcAll, so the first calculated Fpfd, Fvco and Fout
    ''' already use them. Lock and option flags become True only when the resource text is exactly
    ''' "True".
    ''' </summary>
    Public Sub initVarSettings(ByRef settings As settingsClass, ByRef dC As devConst)
        With settings
            'fill program settings with default variables
            'first fill with properties used to set other properties

            With .REFparams
                .LmDBc = Val(My.Resources.RefLM)
                .LmFloorDBc = Val(My.Resources.RefLMFloor)
                .LmOffsetKHz = Val(My.Resources.RefFOff)
                .Freq1fKHz = Val(My.Resources.Ref1F)
            End With

            ' Both VCO parameter slots get the same defaults, so PartIndex 0 and 1 start out
            ' identical.
            For i As Short = 0 To 1
                With .VCOparamsA(i)
                    .FreqMinMHz = Val(My.Resources.VcoFminMHz)
                    .FreqMaxMHz = Val(My.Resources.VcoFmaxMHz)
                    .KvcoMin = Val(My.Resources.VcoKmin)
                    .KvcoMax = Val(My.Resources.VcoKmax)
                    .Freq0Lm = Val(My.Resources.VcoF0)
                    .LmDBc = Val(My.Resources.VcoLM)
                    .LmFloorDBc = Val(My.Resources.VcoLMFloor)
                    .LmOffsetKHz = Val(My.Resources.VcoFoff)
                    .Freq1fKHz = Val(My.Resources.Vco1F)
                End With
            Next

            .FrefSysMHz = Val(My.Resources.FrefSys)

            .R = My.Resources.R
            .N = My.Resources.N

            ' CP must be set before ICPmA, which is the numeric value of entry CP in CPList.
            .CP = My.Resources.CP
            .ICPmA = Val(dC.CPList(.CP))

            .FILTR = CByte(My.Resources.FILTR)
            .FILTV = CByte(My.Resources.FILTV)
            .LKWIN = CByte(My.Resources.LKWIN)

            .R_Lock = (My.Resources.R_Lock = "True")
            .N_Lock = (My.Resources.N_Lock = "True")
            .FILTR_Lock = (My.Resources.FILTR_Lock = "True")
            .FILTV_Lock = (My.Resources.FILTV_Lock = "True")
            .LKWIN_Lock = (My.Resources.LKWIN_Lock = "True")
            .AutoCAL = (My.Resources.AutoCAL = "True")
            .RecBW = (My.Resources.RecBW = "True")
            .EnAlerts = (My.Resources.EnAlerts = "True")

            ' Filter types 1 to MaxFilt start with the same components, and each records its own
            ' type number; loadSettingsFromFile checks for a nonzero FiltType in entry 1 to decide
            ' whether renumbering is needed.
            For i As Short = 1 To CShort(My.Resources.MaxFilt)
                With .FiltParams(i)
                    .CpNF = Val(My.Resources.CpNF)
                    .CiNF = Val(My.Resources.CiNF)
                    .RzOhms = Val(My.Resources.RzOhms)
                    .C2NF = Val(My.Resources.C2NF)
                    .L1UH = Val(My.Resources.L1UH)
                    .R1Ohms = Val(My.Resources.R1Ohms)
                    .FiltType = i
                    .BW = 0
                End With
            Next
            .L1_Lock = (My.Resources.L1_Lock = "True")

            .FiltType = Int(Val(My.Resources.FilterType))
            ' With is52 True, CalcFvcoMHz uses N · Fpfd, so the FinMHz set next matters only once
            ' is52 is cleared.
            .is52 = True
            .FinMHz = Val(My.Resources.Fvco)
            .FrefMHz = Val(My.Resources.Fref)
            .CalcAll()
            .CalcAll()

            .OutputDsgnSel = Val(My.Resources.OutputSel)
            ' Only targets 0 to 4 get resource defaults; targets 5 to 10 stay 0.
            .FoutMHz(0) = Val(My.Resources.Fout0)
            .FoutMHz(1) = Val(My.Resources.Fout1)
            .FoutMHz(2) = Val(My.Resources.Fout2)
            .FoutMHz(3) = Val(My.Resources.Fout3)
            .FoutMHz(4) = Val(My.Resources.Fout4)
            .BWgoalKHz = Val(My.Resources.BWgoal)
            .GraphStart = Val(My.Resources.GraphStart)
            .GraphStop = Val(My.Resources.GraphStop)
            .GraphPoints = Val(My.Resources.GraphPoints)
            .GraphLogX = (My.Resources.GraphLogX = "True")
            .GraphYAuto = (My.Resources.GraphYAuto = "True")
            .GraphYMax = Val(My.Resources.GraphYMax)
            .GraphYMin = Val(My.Resources.GraphYMin)
            .GraphYDivisions = Val(My.Resources.GraphYDivisions)
            ' With SyncMD 1, every FlDrv reads 0; each output starts with sync target 1 and a zero
            ' digital delay target.
            .SyncMD = 1
            For i As Short = 0 To 10
                .SyncTarg(i) = 1

                .DDELTarg(i) = 0

            Next
            For i As Short = 0 To 12
                .OutputPlotEn(i) = True
            Next

        End With
    End Sub
    ''' <summary>
    ''' Reads a noise curve from the file chosen in form into the reference slot (IOType 0) or the
    ''' VCO slot (IOType 1) of settings. It returns True on failure or when no file name is chosen
    ''' and False on success, and the matching Imported flag is set to the opposite of the result.
    ''' Data lines hold frequency then noise. Lines starting with % are VCO directives, which are
    ''' applied only if all five appear.
    ''' </summary>
    Public Function loadNoiseData(ByRef form As OpenFileDialog, ByRef settings As settingsClass, ByRef IOType As Short) As Boolean 'IO=1 Vco, =0 ref
        Dim lineFields() As String
        Dim pData As New plotData
        Dim noiseParams As New oscSettings
        loadNoiseData = False
        Dim directiveFlags(5) As Boolean 'holds if directives imported, to filter out params

        ' The result starts at True, so a file with no data or directive lines counts as failed;
        ' each parsed line then overwrites it with that line's error flag.
        loadNoiseData = True
        Select Case IOType
            Case 0 'ref
                ' The flags are cleared before reading, so a failed import leaves them False.
                settings.RefNoiseImported = False
            Case 1 'vco
                settings.VCONoiseParamsImported = False
                settings.VCONoiseImported = False
        End Select

        If form.FileName <> "" Then 'file name is chosen
            pData.commonXaxis = True
            ' Buffer for up to 2000 points in one series sharing a single x axis; copyData later
            ' receives the count of points actually read.
            pData.numPoints = 2000
            pData.numSeries = 1

            Try
                Using parser As New FileIO.TextFieldParser(form.FileName)
                With parser
                    ' Lines starting with #, ' or / are skipped as comments, so the header lines
                    ' written by saveNoiseData are ignored. Runs of spaces produce empty fields,
                    ' which the line parsers skip.
                    .CommentTokens = New String() {"#", "'", "/"}
                    .SetDelimiters(",", " ", vbTab)
                    .TrimWhiteSpace = True
                    Dim lineCount As Short
                    lineCount = 0
                    While Not .EndOfData
                        ' The check runs before each read, so at most 1999 data points (indices 0
                        ' to 1998) are stored. The points already read are kept, because the
                        ' result still holds the last line's False.
                        If lineCount > 1998 Then
                            MsgBox("Number of points exceeds 2000." & ControlChars.NewLine & "Import terminated.")
                            .Close()
                            Exit While
                        End If
                        lineFields = .ReadFields
                        ' A line whose first field is empty is ignored entirely.
                        If Len(lineFields(0)) > 0 Then
                            If Left(lineFields(0), 1) = "%" Then
                                ' Directive lines take no point slot; a good one continues the
                                ' loop, and a bad one ends it with the result True.
                                loadNoiseData = parseDirectiveLine(lineFields, noiseParams, directiveFlags)
                                If Not loadNoiseData Then Continue While
                                Exit While
                            Else
                                ' Each data line writes slot lineCount; a range or ordering error
                                ' ends the loop with the result True.
                                loadNoiseData = parseNoiseLine(lineFields, pData, lineCount)
                                If loadNoiseData Then Exit While
                                lineCount += 1

                            End If

                        End If
                    End While


                    If Not loadNoiseData Then
                        Select Case IOType
                            Case 0 'ref
                                settings.RefNoise.copyData(pData, (lineCount), 0, 0)
                            Case 1 'vco
                                settings.VCONoise.copyData(pData, lineCount, 0, 0)
                                ' VCO parameters are applied only when %F0, %Fmin, %Fmax, %Kvmin
                                ' and %Kvmax were all read; some but not all of them give a
                                ' warning, and the curve is kept without them.
                                If directiveFlags(0) And directiveFlags(1) And directiveFlags(2) And directiveFlags(3) And directiveFlags(4) Then
                                    settings.VCONoiseParamsImported = True
                                    settings.VCONoiseParams = noiseParams
                                    With settings
                                        MsgBox("Using specified VCO params" & ControlChars.NewLine & _
                                           "Fvco(center frequency) = " & Format(.VCONoiseParams.Freq0Lm, "") & " MHz" & ControlChars.NewLine & _
                                           "Fvco-min = " & Format(.VCONoiseParams.FreqMinMHz, "") & " MHz" & ControlChars.NewLine & _
                                           "Fvco-max = " & Format(.VCONoiseParams.FreqMaxMHz, "") & " MHz" & ControlChars.NewLine & _
                                           "Kvco-min = " & Format(.VCONoiseParams.KvcoMin, "") & " MHz/V" & ControlChars.NewLine & _
                                           "Kvco-max = " & Format(.VCONoiseParams.KvcoMax, "") & " MHz/V" & ControlChars.NewLine)
                                    End With
                                ElseIf directiveFlags(0) Or directiveFlags(1) Or directiveFlags(2) Or directiveFlags(3) Or directiveFlags(4) Then
                                    MsgBox("VCO directive detected but not used." & ControlChars.NewLine & _
                                           "All or none of %F0, %Fmin, %Fmax, %Kvmin, %Kvmax" & ControlChars.NewLine & _
                                           "must be specified.")

                                End If
                            Case Else
                        End Select

                    End If
                End With
                End Using

            Catch ex As FileIO.MalformedLineException
                ' A line the parser cannot split aborts the import as a failure; other exceptions
                ' are not caught here.
                MsgBox("Unable to read line " & ex.Message & ControlChars.NewLine & "Exiting ...")
                loadNoiseData = True
            End Try

        Else
            loadNoiseData = True
        End If
        ' On a VCO failure, the parameter flag is cleared as well, so it can stay True only after
        ' a successful import.
        Select Case IOType
            Case 0
                settings.RefNoiseImported = Not loadNoiseData
            Case 1
                settings.VCONoiseImported = Not loadNoiseData
                If loadNoiseData Then settings.VCONoiseParamsImported = Not loadNoiseData
        End Select
    End Function
    ''' <summary>
    ''' Stores the value of one % directive into noiseParams and marks its slot in dFlag: 0 to 4 for
    ''' %F0, %Fmin, %Fmax, %Kvmin and %Kvmax. Each value is divided by 1e6, so a %F0 of 1.5e9
    ''' becomes a Freq0Lm of 1500, and the Kvco values are scaled the same way. If a line has
    ''' several values, the last one wins. Returns True for a line with fewer than two fields, or
    ''' for an unknown name that has a value.
    ''' </summary>
    Private Function parseDirectiveLine(ByRef lineFields() As String, ByRef noiseParams As oscSettings, ByRef dFlag() As Boolean) As Boolean
        Dim tmp As Double
        Dim i As Short
        Dim haveError As Boolean = False
        If lineFields.Length < 2 Then
            MsgBox("Unable to read directive." & ControlChars.NewLine & _
                               "(" & lineFields(0) & ")")
            Return True
        End If
        With noiseParams
            For i = 1 To lineFields.Length - 1
                If Not lineFields(i) = "" Then
                    tmp = Form52.parseDbl(lineFields(i))
                    Select Case lineFields(0)
                        Case "%F0"
                            dFlag(0) = True
                            .Freq0Lm = tmp / (10 ^ 6)
                        Case "%Fmin"
                            dFlag(1) = True
                            .FreqMinMHz = tmp / (10 ^ 6)
                        Case "%Fmax"
                            dFlag(2) = True
                            .FreqMaxMHz = tmp / (10 ^ 6)
                        Case "%Kvmin"
                            dFlag(3) = True
                            .KvcoMin = tmp / (10 ^ 6)
                        Case "%Kvmax"
                            dFlag(4) = True
                            .KvcoMax = tmp / (10 ^ 6)
                        Case Else
                            MsgBox("Unable to read directive." & ControlChars.NewLine & _
                               "(" & lineFields(0) & ")")
                            haveError = True

                    End Select

                End If
            Next
        End With
        Return haveError
    End Function
    ''' <summary>
    ''' Reads the first two nonempty fields as x and y into slot point; later fields are ignored. x
    ''' must be above 0 and at most 1e10, and y must lie between −300 and 0. Returns True on an
    ''' out-of-range value or when x is below the previous point's x. A line with only one value
    ''' leaves that slot's y unwritten.
    ''' </summary>
    Private Function parseNoiseLine(ByRef lineFields() As String, ByRef pData As plotData, ByRef point As Integer) As Boolean
        Dim i, j As Short
        Dim tmp As Double
        Dim haveError As Boolean = False
        j = 0
        For i = 0 To lineFields.Length - 1
            If Not lineFields(i) = "" Then
                tmp = Form52.parseDbl(lineFields(i))
                Select Case j
                    Case 0
                        If tmp <= 0 Or tmp > 10 ^ 10 Then
                            MsgBox("X-value out of range at data point " & Format(point, "") & "." & ControlChars.NewLine & _
                               "(" & lineFields(i) & ")" & ControlChars.NewLine & "Exiting ...")
                            Return True
                        Else
                            pData.xVals(0)(point) = tmp
                        End If

                    Case 1
                        If tmp > 0 Or tmp < -300 Then
                            MsgBox("Y-value out of range at data point " & Format(point, "") & "." & ControlChars.NewLine & _
                               "(" & lineFields(i) & ")" & ControlChars.NewLine & "Exiting ...")
                            Return True
                        Else
                            pData.yVals(0)(point) = tmp
                        End If

                End Select
                j += 1
            End If
            If j >= 2 Then Exit For
        Next

        ' Equal x values are accepted: 1000 followed by 1000 passes, while 1000 followed by 900
        ' fails.
        If point > 0 AndAlso pData.xVals(0)(point) < pData.xVals(0)(point - 1) Then
            MsgBox("X-value not in increasing order at point " & Format(point, "") & ControlChars.NewLine & "Exiting ...")
            Return True
        End If
        Return False

    End Function
    ''' <summary>
    ''' Writes a noise curve as text to the chosen file: IOType 0 is the reference, 1 the VCO, and 2
    ''' the total noise with one column per enabled output. The curves are rebuilt from settings by
    ''' the plot functions. Returns True on failure or when no file name is chosen. The # header
    ''' lines and tab-separated columns fit what loadNoiseData reads back, which takes the first two
    ''' columns.
    ''' </summary>
    Public Function saveNoiseData(ByRef form As SaveFileDialog, ByRef settings As settingsClass, ByRef IOType As Short) As Boolean
        Dim grpi As Short
        Dim i As Short
        Dim pData As New plotData
        Dim LineStr As String
        Dim sOut As IO.StreamWriter = Nothing

        saveNoiseData = False

        If form.FileName <> "" Then
            Select Case IOType
                Case 0
                    pData = plotRefNoise(Nothing, settings, False)
                    grpi = 0
                Case 1
                    pData = plotVCONoise(Nothing, settings, False)
                    grpi = 0
                Case 2
                    pData = plotTotalNoise(Nothing, settings, False)
                    grpi = 0
            End Select
            Try
                sOut = My.Computer.FileSystem.OpenTextFileWriter(form.FileName, False)
                For i = 0 To pData.titles.Length - 1
                    LineStr = "# " & pData.titles(i)
                    ' Titles spanning several lines get # on every line, so each header line is a
                    ' comment to the loader.
                    LineStr = Replace(LineStr, ControlChars.NewLine, ControlChars.NewLine & "# ")
                    sOut.WriteLine(LineStr)
                Next
                LineStr = "# freq(Hz) "
                If IOType = 2 Then
                    For grpi = 0 To 10
                        If settings.OutputPlotEn(grpi) Then LineStr = LineStr & vbTab & pData.seriesNames(grpi) & "(dBc / Hz)"
                    Next
                Else
                    LineStr = LineStr & vbTab & pData.seriesNames(grpi) & "(dBc / Hz)"
                End If
                sOut.WriteLine(LineStr)
                For i = 0 To pData.numPoints - 1
                    ' The #.000 pattern writes three decimals and drops the leading zero, so 0.5
                    ' is written as .500.
                    LineStr = (Format(pData.xVals(0)(i), "#.000"))
                    If IOType = 2 Then
                        For grpi = 0 To 10
                            If settings.OutputPlotEn(grpi) Then LineStr = LineStr & vbTab & (Format(pData.yVals(grpi)(i), "#.000"))
                        Next
                    Else
                        LineStr = LineStr & vbTab & (Format(pData.yVals(grpi)(i), "#.000"))
                    End If
                    sOut.WriteLine(LineStr)
                Next

            Catch ex As ArgumentException
                ' Only ArgumentException is reported here; the Finally block still closes the
                ' writer on any exception.
                MsgBox("Unable to write, " & ex.Message & ControlChars.NewLine & "Exiting ...")
                saveNoiseData = True
            Finally
                If Not sOut Is Nothing Then sOut.Close()
            End Try
        Else 'file name is not chosen
            saveNoiseData = True
        End If
    End Function
    ''' <summary>
    ''' Writes registers 0 to ROLLREG of Regs6952 as two-digit hex, first as one comma-separated
    ''' line and then as an address/value table, under # comment headers. AutoRead is switched off
    ''' on Form52.Regs6952 and on the passed object before any register is read. Returns True on
    ''' failure or when no file name is chosen.
    ''' </summary>
    Public Function saveRegVals(ByRef form As SaveFileDialog, ByRef Regs6952 As OBDEREN6952) As Boolean
        Dim i As Short
        Dim tmp, headerStr, registerStr As String
        Dim sOut As IO.StreamWriter = Nothing
        saveRegVals = False
        ' Separator made of a lone # line, reused in both headers.
        tmp = "#" & ControlChars.NewLine
        Form52.Regs6952.AutoRead = False

        If form.FileName <> "" Then

            Try

                sOut = My.Computer.FileSystem.OpenTextFileWriter(form.FileName, False)
                headerStr = "# All values in Hexadecimal" & ControlChars.NewLine & tmp
                headerStr = headerStr & "# Register values from 0x00 to " & String.Format("0x{0:x2}:", ROLLREG) & ControlChars.NewLine & "#"
                sOut.WriteLine(headerStr)

                With Regs6952
                    .AutoRead = False
                    ' x2 gives lower-case hex padded to two digits, so 10 is written as 0x0a.
                    registerStr = String.Format("0x{0:x2}", .regs(0))

                    For i = 1 To ROLLREG
                        registerStr = registerStr & String.Format(", 0x{0:x2}", .regs(i))
                    Next
                    sOut.WriteLine(registerStr)


                    headerStr = ControlChars.NewLine & tmp & "# Addr " & ControlChars.Tab & "Value" & ControlChars.NewLine & "#"
                    sOut.WriteLine(headerStr)
                    For i = 0 To ROLLREG
                        headerStr = String.Format("0x{0:x2}", i) & " " & ControlChars.Tab
                        headerStr = headerStr & String.Format("0x{0:x2}", .regs(i))
                        sOut.WriteLine(headerStr)

                    Next
                End With


            Catch ex As ArgumentException
                MsgBox("Unable to write, " & ex.Message & ControlChars.NewLine & "Exiting ...")
                saveRegVals = True
            Finally
                If Not sOut Is Nothing Then sOut.Close()
            End Try
        Else 'file name is not chosen
            saveRegVals = True
        End If
    End Function
    ''' <summary>
    ''' A settings file may name only the types that a saved settingsClass holds, so reading one
    ''' creates nothing else.
    ''' </summary>
    Private Class settingsBinder
        Inherits Runtime.Serialization.SerializationBinder
        Private ReadOnly allowed As Type() = {GetType(settingsClass), GetType(oscSettings), GetType(filtSettings), GetType(plotData),
            GetType(Font), GetType(Color), GetType(FontStyle), GetType(GraphicsUnit), GetType(DataVisualization.Charting.ChartDashStyle)}
        ''' <summary>
        ''' Accepts a type only when both its full name and its simple assembly name match one of
        ''' the listed types; the version part of assemblyName is ignored. Any other type throws,
        ''' which makes Deserialize fail.
        ''' </summary>
        Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
            For Each t As Type In allowed
                If t.FullName = typeName And t.Assembly.GetName().Name = New Reflection.AssemblyName(assemblyName).Name Then Return t
            Next
            Throw New Runtime.Serialization.SerializationException(typeName & " is not part of a settings file.")
        End Function
    End Class
    ''' <summary>
    ''' Replaces the caller's settings with the object read from the chosen file, then fills parts
    ''' the file lacks from the previous object. It also reloads the resource constants, copies the
    ''' stored registers into regs6952 and recalculates. Because settings is ByRef, the caller's
    ''' variable points to the new object once Deserialize succeeds; if Deserialize itself fails,
    ''' the caller keeps the old one.
    ''' </summary>
    Public Sub loadSettingsFromFile(ByRef form As OpenFileDialog, ByRef settings As settingsClass, ByRef regs6952 As OBDEREN6952)
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = New settingsBinder} 'declares a new BinaryFormatter instance
        Dim s As FileStream = Nothing
        Dim i As Short
        Dim tmp As Integer
        Dim tmpSettings As New settingsClass

        With settings
            ' tmpSettings refers to the current object itself, not a copy; after settings is
            ' reassigned, it is the only handle left to the old values used as fallbacks below.
            tmpSettings = settings

            If form.FileName <> "" Then
                Try
                    s = form.OpenFile()
                    If Not s Is Nothing Then
                        settings = bf.Deserialize(s)
                        s.Close()
                        With settings
                            If .VCOparamsA Is Nothing Then .VCOparamsA = tmpSettings.VCOparamsA
                            ' A file with four or fewer filter entries takes the current array
                            ' whole.
                            If .FiltParams.Length <= 4 Then .FiltParams = tmpSettings.FiltParams
                            initConstSettings(settings)

                            For i = 0 To ROLLREG
                                ' AutoWrite is switched off before each register is written into
                                ' regs6952.
                                regs6952.AutoWrite = False
                                regs6952.regs(i) = .Regs(i)
                            Next
                            ' A FiltType of 0 in entry 1 means the types were never numbered, so
                            ' entries 1 to MaxFilt are renumbered to their own index.
                            If .FiltParams(1).FiltType = 0 Then
                                For i = 1 To CInt(My.Resources.MaxFilt)
                                    .FiltParams(i).FiltType = i
                                Next
                            End If
                            If .RefNoise Is Nothing Then .RefNoise = tmpSettings.RefNoise
                            If .OINV Is Nothing Then .OINV = tmpSettings.OINV
                            ' When the saved switch array has a different length, its entries
                            ' overwrite the leading entries of the current array, and the current
                            ' array, with its length, is kept.
                            If .OutputPlotEn.Length <> tmpSettings.OutputPlotEn.Length Then
                                tmp = .OutputPlotEn.Length
                                For i = 0 To tmp - 1
                                    tmpSettings.OutputPlotEn(i) = .OutputPlotEn(i)
                                Next
                                .OutputPlotEn = tmpSettings.OutputPlotEn

                            End If
                            ' Resource constants and registers are in place before the frequency
                            ' chain is recomputed.
                            .CalcAll()

                            ' The array is first taken from the old object, and ReDim then
                            ' replaces it with a new one-entry array holding an empty string.
                            If .msgStrings Is Nothing Then
                                .msgStrings = tmpSettings.msgStrings
                                ReDim .msgStrings(0)
                                .msgStrings(0) = ""
                            End If
                            tmp = .msgStrings.Length
                            ' The message window opens unless the array is a single empty string.
                            ' Several entries are loaded as plain lines, and the resulting RTF is
                            ' stored back into entry 0; a single entry is taken as RTF.
                            If tmp > 0 AndAlso Not (tmp = 1 And .msgStrings(0) = "") Then
                                If tmp > 1 Then
                                    msgForm.setFileMsgRTextBox.Lines = .msgStrings
                                    .msgStrings(0) = msgForm.setFileMsgRTextBox.Rtf
                                Else
                                    msgForm.setFileMsgRTextBox.Rtf = .msgStrings(0)
                                End If
                                msgForm.Show()
                            End If

                        End With
                    End If

                Catch ex As Exception
                    ' Any failure, from opening the file through the repairs above, lands here;
                    ' settings already points to the new object if the failure came after
                    ' Deserialize.
                    MsgBox("Unable to open file for reading...")
                Finally
                    If s IsNot Nothing Then
                        s.Close()
                    End If
                End Try
            End If
        End With

    End Sub
    ''' <summary>
    ''' Serializes settings into the chosen file with BinaryFormatter, after copying registers 0 to
    ''' ROLLREG from regs6952 into settings.Regs. The message array is first reset to one empty
    ''' string, so a file written here opens without the message window. Both changes are made to
    ''' settings even when no file name is chosen; any exception is reported, and the stream is
    ''' closed.
    ''' </summary>
    Public Sub saveSettingsToFile(ByRef form As SaveFileDialog, ByRef settings As settingsClass, ByRef regs6952 As OBDEREN6952)
        Dim bf As New Runtime.Serialization.Formatters.Binary.BinaryFormatter 'declares a new BinaryFormatter instance
        Dim s As FileStream = Nothing
        Dim i As Integer
        For i = 0 To ROLLREG
            ' AutoRead is switched off before each register is read.
            regs6952.AutoRead = False
            settings.Regs(i) = regs6952.regs(i)
        Next

        With settings
            ReDim .msgStrings(0)
            .msgStrings(0) = ""
        End With

        If form.FileName <> "" Then
            Try
                s = form.OpenFile()
                If Not s Is Nothing Then
                    bf.Serialize(s, settings)
                End If

            Catch ex As Exception
                MsgBox("Unable to open file for writing...")
            Finally
                If Not s Is Nothing Then
                    s.Close()
                End If
            End Try
        End If

    End Sub

End Module
