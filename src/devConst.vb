Option Explicit On

<ComClass(devConst.ClassId, devConst.InterfaceId, devConst.EventsId)> _
Public Class devConst

    'for GUID of type library assigned on project properties, Application form...
    Public Const ClassId As String = "71620b1c-9453-4c88-93ea-15c65ed424cb"
    Public Const InterfaceId As String = "89933a99-f358-4195-baaf-f3bfd1071cf1"
    Public Const EventsId As String = "9700e5fb-2289-40ed-af48-ccbcabfac60a"

#Region "Global register constants"
    Public Const HIDDENREG As Byte = &H70
    Public Const LASTREG As Byte = &H77
    ''' <summary>
    ''' &amp;H38 equals FIRSTOPREG + (MAXOUTPUT + 1) * OUTPUTBYTES = 12 + 11 * 4 = 56, so changing
    ''' any one of these four breaks that equality.
    ''' </summary>
    Public Const ROLLREG As Byte = &H38
    Public Const FIRSTOPREG As Byte = &HC
    Public Const MAXOUTPUT As Byte = &HA
    Public Const OUTPUTBYTES As Byte = 4
    Public Const DDELMIN As UShort = &H0S
    ''' <summary>
    ''' 4095 is the largest 12-bit value, matching the twelve DDEL@ bits in OPREGBITTEXT; ADELMAX
    ''' &amp;H3F likewise fills the six ADEL@ bits.
    ''' </summary>
    Public Const DDELMAX As UShort = 4095S
    Public Const ADELMIN As Byte = &H0
    Public Const ADELMAX As Byte = &H3F
    Public Const MMIN As UShort = 1S
    ''' <summary>
    ''' 4096 is the largest divider calcMDivVal gives from a 3-bit MD and a 5-bit MP: 2^7 * 32.
    ''' </summary>
    Public Const MMAX As UShort = 4096S
    Public Const NDMIN As UShort = 1S
    Public Const NDMAX As UShort = 65535US
    Public Const RMIN As UShort = 1S
    Public Const RMAX As UShort = 1023S
    Public Const ULOKCODE As Byte = 153  'user mode LOCK mask (loses locks on high SYNC or MUTE)
    Public Const CALREG As Byte = 2
    Public Const CALBIT As Byte = 0
#End Region

#Region "NB and freq lists used"
    Public ReadOnly NBTARGET As Short() = New Short() {512S, 511S, 239S, 179S, 119S, 89S, 59S, 44S, 29S, 22S, 11S, 3S, 1S}
    Private Const FPFDWINFACT As Double = 20
    Public Const FBTARGETMHZ As Double = 300 / 1000
    '===========================================================
    'Frequency range limits
    Public ReadOnly FVCOMAXMHZ As Double() = {4500, 4500, 4500}     'these may be bypassed in softcode...
    Public ReadOnly FVCOMINMHZ As Double() = {100 / 1000, 100 / 1000, 100 / 1000}
    Public ReadOnly FOUTMAXMHZ As Double() = {4500, 4500, 4500}
    Public ReadOnly FOUTMINMHZ As Double() = {100 / 1000, 100 / 1000, 100 / 1000}
    Public ReadOnly FREFMAXMHZ As Double() = {500, 500, 500}
    Public ReadOnly FREFMINMHZ As Double() = {100 / 1000, 100 / 1000, 100 / 1000}
    Public Const FPFDMAXMHZ As Double = 167     'Fractional mode
    Public Const FPFDMINMHZ As Double = 1 / 1000
    '===========================================================
    Public ReadOnly KVCOMAX As Double() = {3.7, 3.7, 0}   'X1000
    Public ReadOnly KVCOMIN As Double() = {2.5, 2.5, 0}   'X1000
    Public ReadOnly F0LMMHZ As Double() = {4000, 4200, 1000}
    Public ReadOnly F1FKHZ As Double() = {80, 80, 10}
    Public ReadOnly FOFFKHZ As Double() = {1000, 1000, 1000}
#End Region

#Region "Estimated PLL noise range"
    Public ReadOnly LM As Double() = {-130, -129, -100}
    Public ReadOnly LMFLOOR As Double() = {-165, -165, -140}
#End Region

#Region "Lock Window list indexes"
    ''' <summary>
    ''' Entries must end in a two-character unit and stay in ascending order, since
    ''' bestLKWINintIndex strips the last two characters and scans from the end.
    ''' </summary>
    Public ReadOnly LKWINList() As String = {"3.0ns", "10ns"}
    Public ReadOnly LKCTList() As String = {"disable", "32", "256", "2048"}
#End Region

#Region "CP array and 1 mA pulse used"
    Public ReadOnly CPList() As String = {"0.423", "0.500", " 0.592", "0.700", "0.842", "1.00", "1.18", "1.40", "1.68", "2.00", "2.36", "2.81",
                                          "3.37", "4.00", "4.72", "5.61", "6.73", "8.02", "9.43", "11.20"}
#End Region

#Region "DSGNSYNCLIST array"
    Public ReadOnly DSGNSYNCLIST0() As String = {"No Sync", "Synchronized", "Follower-Driver"}
    Public ReadOnly DSGNSYNCLIST1() As String = {"No Sync", "Synchronized"}
    Public ReadOnly DSGNSYNCLIST2() As String = {"Run requested", "Pulsed requested"}
#End Region

#Region "PDList array"
    Public ReadOnly PDListShrt() As String = {"Normal", "Mute", "PDout", "PDall"}
    Public ReadOnly PDListShrtMenu() As String = {"Normal ►", "Mute ►", "PDout ►", "PDall ►"}
    Public ReadOnly PDListLng() As String = {"Normal Active", "Mute Output", "PowerDown Output", "PowerDown All"}    'not yet used
#End Region

#Region "OUTMODE array"
    Public ReadOnly MODEListShrt() As String = {"Clock", "SRREQ", "passthru", "pulsed"}
    Public ReadOnly MODEListShrtMenu() As String = {"Clock ►", "SRREQ ►", "passthru ►", "pulsed ►"}
    Public ReadOnly MODEListLng() As String = {"Run continuously", "Run continuously on high SRREQ", "SYNC/SRQ passthrough", "Pulsed"}
#End Region

#Region "SYSTCLK divisor"
    Public ReadOnly SYSCTList() As String = {"1", "2", "4", "8"}
#End Region

#Region "ADEL related stuff"
    ''' <summary>
    ''' Each list holds ADELMAX + 1 = 64 entries, filled once by createADELlist.
    ''' </summary>
    Private ADELStrList(ADELMAX) As String
    Private ADELShortStrList(ADELMAX) As String
    Private ADELUShortList(ADELMAX) As UShort
#End Region

#Region "Filter related stuff"
    'Lists below may be changed to an actual filter ranges of data somewhere in the future
    Public ReadOnly FILTRList() As Double = {FPFDWINFACT}
    Public ReadOnly FILTVList() As Double = {500}
#End Region

#Region "Partnumber Ids and suffixes list"
    ''' <summary>
    ''' PARTCOUNT counts only the two real parts; the last entry here and in PARTNUMS is the
    ''' fallback for an unrecognized id.
    ''' </summary>
    Public ReadOnly PARTIDS As String() = {"OBDEREN6952", "OBDEREN6953", "(unknown)"}
    Public ReadOnly PARTNUMS As Byte() = {2, 3, 0}
    Public Const PARTCOUNT As Short = 2
#End Region

#Region "REGBITTEXT array"
    'Indexed array where bit TEXT order in each register's R/W byte of index
    Public ReadOnly REGBITTEXT() = {"POR", "FILTV", "FILTR", "BST", "PDREFPK", "PDVCOPK", "PDPLL", "PDALL",
                                    "PD0[0]", "PD0[1]", "PD1[0]", "PD1[1]", "PD2[0]", "PD2[1]", "PD3[0]", "PD3[1]",
                                    "PD4[0]", "PD4[1]", "PD5[0]", "PD5[1]", "PD6[0]", "PD6[1]", "PD7[0]", "PD7[1]",
                                    "PD8[0]", "PD8[1]", "PD9[0]", "PD9[1]", "PD10[0]", "PD10[1]", " ", "TEMPO",
                                    "RD[8]", "RD[9]", "LKCT[0]", "LKCT[1]", "LKWIN", " ", "PARSYNC", "RAO",
                                    "RD[0]", "RD[1]", "RD[2]", "RD[3]", "RD[4]", "RD[5]", "RD[6]", "RD[7]",
                                    "ND[8]", "ND[9]", "ND[10]", "ND[11]", "ND[12]", "ND[13]", "ND[14]", "ND[15]",
                                    "ND[0]", "ND[1]", "ND[2]", "ND[3]", "ND[4]", "ND[5]", "ND[6]", "ND[7]",
                                    "CP[0]", "CP[1]", "CP[2]", "CP[3]", "CP[4]", "CPDN", "CPUP", "CPRST",
                                    "SSRQ", "SYSCNT[0]", "SYSCNT[1]", "SRQMD", "EZMD", "CPINV", "CPWIDE", "CPMID"
                                   }
    Public ReadOnly LASTREGBITTEXT() = {"PART[0]", "PART[1]", "PART[2]", "PART[3]", "REV[0]", "REV[1]", "REV[2]", "REV[3]"}
    '
    Public Const OPBYTES As Short = 4
    ''' <summary>
    ''' 32 names, OPBYTES * 8, one per bit of an output's register bytes.
    ''' </summary>
    Public ReadOnly OPREGBITTEXT() = {"MD@[0]", "MD@[1]", "MD@[2]", "MP@[0]", "MP@[1]", "MP@[2]", "MP@[3]", "MP@[4]",
                                    "DDEL@[8]", "DDEL@[9]", "DDEL@[10]", "DDEL@[11]", "OINV@", "MODE@[0]", "MODE@[1]", "SRQEN@",
                                    "DDEL@[0]", "DDEL@[1]", "DDEL@[2]", "DDEL@[3]", "DDEL@[4]", "DDEL@[5]", "DDEL@[6]", "DDEL@[7]",
                                    "ADEL@[0]", "ADEL@[1]", "ADEL@[2]", "ADEL@[3]", "ADEL@[4]", "ADEL@[5]", " ", " "}

    ''' <summary>
    ''' 64 names, eight per byte.
    ''' </summary>
    Public ReadOnly HIDDENREGBITTEXT() = {" ", " ", " ", " ", " ", " ", " ", " ",
                                    "SMUX[0]", "SMUX[1]", "SMUX[2]", "TSTD2", "DISPD", "FSTDLY", "FLOK", "FULOK",
                                    "IT[0]", "IT[1]", "IT[2]", "ITORIDE", "ITMARG", "ODTM[0]", "ODTM[1]", "ODTDCD",
                                    "NDO[8]", "NDO[9]", "NDO[10]", "NDO[11]", "NDO[12]", "NDO[13]", "NDO[14]", "NDO[15]",
                                    "NDO[0]", "NDO[1]", "NDO[2]", "NDO[3]", "NDO[4]", "NDO[5]", "NDO[6]", "NDO[7]",
                                    "PASS[1]", "PASS[2]", "PASS[3]", "PASS[4]", " ", " ", " ", " ",
                                    "ODTR[8]", "ODTR[9]", "ODTR[10]", " ", " ", " ", " ", " ",
                                    "ODTR[0]", "ODTR[1]", "ODTR[2]", "ODTR[3]", "ODTR[4]", "ODTR[5]", "ODTR[6]", "ODTR[7]"
                                   }
#End Region

#Region "Methods"
    'calc best FILTRindex value depending at FrefMHz
    Public Function bestFILTRindex(ByVal FrefMHz As Double) As Byte
        ' FILTRList(0) is FPFDWINFACT, so a reference of 20 MHz or more selects index 0 and
        ' anything lower, zero included, selects index 1.
        If FrefMHz >= FILTRList(0) Then
            Return 0
        Else
            Return 1
        End If
    End Function

    'calc best FILTVindex value depending at FvcoMHz
    Public Function bestFILTVindex(ByVal FvcoMHz As Double) As Byte
        ' The threshold is 500 MHz; exactly 500 selects index 0.
        If FvcoMHz >= FILTVList(0) Then
            Return 0
        Else
            Return 1
        End If
    End Function

    'calc best Lkwin index value depending on FpfdMHz
    Public Function bestLKWINintIndex(ByVal FpfdMHz As Double) As Byte
        Dim idx As Integer
        ' Window in ns is the PFD period over 20. At 10 MHz, 100 ns / 20 = 5 ns, so "3.0ns" (index
        ' 0) is chosen; at 5 MHz or below, 10 ns fits and index 1 wins.
        Dim WinVal = (1000 / FpfdMHz) / FPFDWINFACT
        For idx = LKWINList.Length - 1 To 0 Step -1
            Dim ltg = Val(Left(LKWINList(idx), LKWINList(idx).Length - 2))
            If ltg <= WinVal Then Exit For
        Next
        'idx points to smaller (or equal) value to winVal
        If idx < 0 Then idx = 0  'just in case values in the list are bigger (min value at idx=0...)
        Return CByte(idx)
    End Function

    'check if DEL is to be enabled at active channel upon OUT_TYPE/SYNC_TARG Combination
    Public Function DEL_Enabled(ByVal OUT_TYPE As Byte, ByVal SYNC_TARG As Byte) As Boolean
        ' And binds tighter than Or: true for OUT_TYPE 2 whatever SYNC_TARG is, or for OUT_TYPE 0
        ' or 1 only when SYNC_TARG is 1.
        Return ((OUT_TYPE = 2) Or (OUT_TYPE <= 1) And (SYNC_TARG = 1))
    End Function

    'check if FLDriv can be enabled at any OUTPut at any OUTMODE_var
    Public Function FLDRV_Enabled(ByVal index As Short, ByVal SyncMD As Byte, ByVal SYNC_EN As Byte, ByVal RAO As Byte) As Boolean
        ' Output 0 is excluded only while RAO is set; every other output needs just SyncMD 0 and a
        ' nonzero SYNC_EN.
        Return ((SyncMD = 0) And (SYNC_EN > 0) And Not ((index = 0) And (RAO > 0)))
    End Function

    'Calc output divisor value from MP and MD values
    Public Function calcMDivVal(ByVal MP As Byte, ByVal MD As Byte) As UShort
        ' Divider = 2^MD * (MP + 1): MP 31 and MD 2 give 4 * 32 = 128. The result must fit a
        ' UShort.
        Dim ma As UInt16 = CUShort(2 ^ MD)
        Dim mb As UInt16 = CUShort(MP + 1)
        Return Convert.ToUInt16(CDec(ma * mb))
    End Function

    'gets near as possible Mdiv value from MP and MD values. on return, MP and MD values modified accordingly
    Public Function calcBestMDivs(ByVal Mtarget As UShort, Optional ByRef MP As Byte = 0, Optional ByRef MD As Byte = 0) As UShort
        '(any value less or equal 33 gives no value D shift)
        If Mtarget = 0 Then
            ' A zero target gives the minimum divider 1 instead of failing.
            MP = 0
            MD = 0
            Return calcMDivVal(MP, MD)
        ElseIf Mtarget < 33 Then
            MD = 0
            ' Targets 1 to 32 are met exactly with no shift.
            MP = CByte(Mtarget - 1)
            Return calcMDivVal(MP, MD)
        ElseIf Mtarget = 33 Then
            MD = 0
            ' MP stops at 31 here, so a target of 33 returns 32.
            MP = 31
            Return calcMDivVal(MP, MD)
        End If
        Dim md_ = CByte(0)
        Dim md_diff As Double = CDbl(Mtarget)
        ' Halve until the remainder is at most 32, adding one to MD per halving: 1000 becomes
        ' 31.25 after five halvings.
        While md_diff > 32
            md_diff /= 2
            md_ += CByte(1)
        End While
        MD = md_                                    'best MD value (lowest possible)
        ' Math.Round rounds halves to even: 70 halves to 17.5, which rounds to 18 and gives 72.
        ' 1000 gives MP 30 and 32 * 31 = 992.
        MP = CByte(Math.Round(md_diff, 0) - 1)   'best MP value for a given MD
        Return calcMDivVal(MP, MD)
    End Function

    'create the Adel String and The Adel Index list
    Public Function createADELlist(Optional ByVal returnShortList As Boolean = False) As System.Array
        ' The Static flag is kept per instance, so the tables are built on the first call and
        ' reused afterward.
        Static created As Boolean = False
        If Not created Then
            Dim tdps As UInt16
            Dim idx As UInt16
            ADELUShortList(0) = 0US
            ADELShortStrList(0) = " 0"
            ADELStrList(0) = " 0 ≈    0 ps"
            For idx = 1 To ADELMAX
                ' A negative frequency takes the formula path with no frequency term and returns
                ' K1 * index + K2, about 105 ps for index 1. Passing 0 would instead read the
                ' table still being built.
                tdps = getTdpsFromIndex(CByte(idx), -1)
                ADELUShortList(idx) = tdps
                ADELShortStrList(idx) = String.Format("{0,2}", idx)
                ADELStrList(idx) = String.Format("{0,2} ≈ {1,4} ps", idx, tdps)
            Next
            created = True
        End If
        If returnShortList Then
            Return ADELShortStrList
        Else
            Return ADELStrList
        End If
    End Function

    'returns Adel Tdps value from a given ADELStr text
    Public Function getTdpsFromStr(ByRef TdStr As String) As UInt16
        Dim ustr As String
        '"NN ≈ NNNN ps", as createADELlist makes it
        'the segment after the approximation sign, without the last three characters (' ps')
        If TdStr.Length > 3 Then
            ustr = Left(TdStr, TdStr.Length - 3)
            ustr = ustr.Substring(ustr.IndexOf("≈") + 1)
            Return CUShort(CDbl(Format(ustr, "")))
        Else
            Return 0
        End If
    End Function

    '(!!)-only Delta delay values accounted here
    '"NNNNn s", from 0 .. 63
    Public Function getTdpsFromIndex(ByVal index As Byte, Optional ByVal FoutMHz As Double = 0) As UInt16
        'gets an acurrate delta delay in picoseconds, even for average FoutMHz values....
        'Td = K1 * index -  K2 - dTs from 6952 plot extracted curves..... not exact, but quite close....
        'dTs = K3 * FoutMHz ^ 0.875
        Dim Kp0 As Double
        Dim K1 As Double, K2 As Double, K3 As Double
        ' A nonzero FoutMHz computes the delay; zero reads the stored table and builds it on first
        ' use.
        If FoutMHz <> 0 Then
            Select Case index
                Case 1 To 31
                    K1 = 11.25 : K2 = 93.8 : K3 = 0.00285
                Case 32 To ADELMAX
                    K1 = 26.0 : K2 = -517.0 : K3 = 0.00125

                Case Else
                    ' Index 0 or anything above 63 has no delta delay here.
                    Return 0US
            End Select
            Kp0 = (K1 * index + K2) ^ (-2.5)
            Dim Kp1 As Double
            If FoutMHz > 0 Then
                ' FPFDMINMHZ (0.001) serves only as a scale factor here.
                Kp1 = ((FPFDMINMHZ * K3) * FoutMHz) ^ 2.5
            Else
                'return invariant Tdps....that corrected for half index unit of LSB
                Kp1 = 0
            End If
            'XYZ% = a1 * XYZ1% ^ (-0.5) + a2 * XYZ2% ^ (-0.5)
            'XYZ% = (a1 * XYZ1% ^ (-2) + a2 * XYZ2% ^ (-2)) ^ (-0.5)
            'are equivalent for a1=a2=1
            'Kp1 and Kp2 should be raised at ^(+0.4), where K1=2.5, K2=1/(2.5-1)=0.4
            Dim Kp2 As Double
            ' Since Kp1 is never negative, the result never exceeds K1 * index + K2 and shrinks as
            ' FoutMHz rises.
            Kp2 = (Kp0 + Kp1) ^ (-0.4)
            Return CUShort(Math.Round(Kp2))
        Else
            'gets from stored calculated delay values if FoutMHz is ommited
            Dim t = ADELUShortList  'avoid VB caching
            ' Entry 1 is nonzero once the table is built, so zero there means it is still empty.
            If ADELUShortList(1) = 0 Then createADELlist()
            If index <= ADELMAX Then Return ADELUShortList(index) Else Return 0S
        End If
    End Function

    'returns best adel index and best Delta value found,
    'having input a desired Delta_Tdps value
    Public Function findBestADEL(ByRef Td_ps As Double) As Byte
        Dim ALT As Byte
        Dim bestidx As Byte = 0
        Dim bestValDelta As Double = 1000000000.0
        Dim bestval As Integer = 1000000000
        Dim delta As Integer
        ' The request is rounded to whole picoseconds before comparing.
        Dim Td_psV = CInt(Td_ps)
        If ADELUShortList(1) = 0 Then createADELlist()
        For ALT = 0 To ADELMAX
            delta = Math.Abs(ADELUShortList(ALT) - Td_psV)
            ' Strict less-than keeps the lowest index on a tie. A request of 300 ps picks index 18
            ' (296 ps) over index 19 (308 ps).
            If delta < bestval Then
                bestval = delta
                bestidx = ALT
                bestValDelta = CDbl(ADELUShortList(ALT))
            End If
        Next ALT
        ' Td_ps is overwritten with the delay actually reachable.
        Td_ps = bestValDelta
        Return bestidx
    End Function

    'returns the Greatest ADEL Tdelay (max index) that can handle the given foutMHz,
    'that could Not be greater than this value, or keeping ADEL smoothness won't be guaranteed...)
    Public Function getMaxADELIndex(ByVal foutMHz As Double) As Byte
        ' Upper bounds are inclusive; above 2250 MHz only index 0 is allowed.
        If foutMHz <= 750 Then
            Return ADELMAX
        ElseIf foutMHz <= 1000 Then
            Return 31
        ElseIf foutMHz <= 1500 Then
            Return 16
        ElseIf foutMHz <= 1750 Then
            Return 12
        ElseIf foutMHz <= 2250 Then
            Return 8
        Else
            Return 0
        End If
    End Function
#End Region

End Class
