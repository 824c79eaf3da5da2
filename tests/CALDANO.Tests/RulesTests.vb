' Rules the jobs rest on that need no window: frequency plan, divider and delay tables, register packing.
Public Class RulesTests

    <Fact>
    Public Sub FrequencyPlanFollowsRefRNAndM()
        Dim s As New CALDANO.settings.settingsClass
        s.is52 = True
        s.FrefMHz = 100
        s.R = 4
        s.N = 160
        s.setMPMD(0, 7, 0)
        Assert.Equal(25D, s.CalcFpfdMHz)
        Assert.Equal(4000D, s.CalcFvcoMHz)
        Assert.Equal(500D, s.CalcFoutMHz(0))
    End Sub

    <Fact>
    Public Sub BestMDividerRoundsHalvesToEvenAndCapsAt33()
        Dim dC As New CALDANO.devConst
        Dim mp, md As Byte
        Assert.Equal(1US, dC.calcBestMDivs(0, mp, md))
        Assert.Equal(32US, dC.calcBestMDivs(33, mp, md))
        Assert.Equal(72US, dC.calcBestMDivs(70, mp, md))
        Assert.Equal(992US, dC.calcBestMDivs(1000, mp, md))
        Assert.Equal(30, mp)
        Assert.Equal(5, md)
    End Sub

    <Fact>
    Public Sub AdelListAndThresholds()
        Dim dC As New CALDANO.devConst
        Dim lst As String() = CType(dC.createADELlist(), String())
        Assert.Equal(64, lst.Length)
        Assert.Equal(" 0 ≈    0 ps", lst(0))
        Dim td As Double = 300
        Assert.Equal(CByte(18), dC.findBestADEL(td))
        Assert.Equal(dC.getTdpsFromIndex(5), dC.getTdpsFromStr(lst(5)))
        Assert.Equal(CByte(0), dC.bestFILTRindex(20))
        Assert.Equal(CByte(1), dC.bestFILTRindex(19.9))
        Assert.Equal(CByte(0), dC.bestLKWINintIndex(10))
        Assert.Equal(CByte(1), dC.bestLKWINintIndex(5))
    End Sub

    <Fact>
    Public Sub FieldSettersPackBitsWithCommOff()
        Dim r As New CALDANO.OBDEREN6952
        r.EnComm = False
        r.AutoWrite = True
        r.LKWIN = 1
        r.RD = 1023
        Assert.Equal(CByte(3), CByte(r.regs(6) And 3))
        Assert.Equal(CByte(&HFF), r.regs(7))
        Assert.Equal(1, CInt(r.LKWIN))
        r.ND = &H1234
        Assert.Equal(CByte(&H12), r.regs(8))
        Assert.Equal(CByte(&H34), r.regs(9))
        r.OINV(2) = 1
        r.DDEL(2) = &HABC
        Assert.Equal(&HABC, r.DDEL(2))
        Assert.Equal(1, CInt(r.OINV(2)))
        r.RD = 2000
        Assert.Equal(1023, r.RD)
        ' A value wider than its field keeps to the field; IT reads back as written.
        r.MODE(2) = 5
        r.IT = 5
        Assert.Equal({1, 0, 5}, {CInt(r.MODE(2)), CInt(r.SRQEN(2)), CInt(r.IT)})
        ' With comms off no EEPROM ID is known, so no part code matches it.
        Assert.False(r.PartMatchesEE(2))
    End Sub

End Class
