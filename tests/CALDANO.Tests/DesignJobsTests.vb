Imports System.IO
Imports System.Reflection
' Command-line load, System tab frequency and sync jobs, and the Loop design jobs, acting as a user does.
Public Class DesignJobsTests

    ''' <summary>Types text in a box and presses Enter.</summary>
    Private Shared Sub Enter(ByVal c As Control, ByVal text As String)
        c.Text = text
        ' The text is set before the key is raised, so a KeyDown handler that reads the box sees
        ' the new value.
        Raise(c, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Opens the Loop design tab and runs a test that changes design settings, then loads back the
    ''' settings it started with.</summary>
    Private Shared Sub Kept(ByVal action As Action)
        Dim file As String = Path.Combine(Path.GetTempPath(), "caldano-kept.set")
        Run(Sub()
                ' Selecting the Loop tab and raising its Enter by hand come before the save, so
                ' the saved file and each test start from the tab as a user opens it.
                Form.MainTabControl.SelectedTab = Form.LoopTabPage
                Raise(Form.LoopTabPage, "OnEnter", EventArgs.Empty)
                Form.SaveFileDialog1.FileName = file
                CALDANO.settings.saveSettingsToFile(Form.SaveFileDialog1, Form.settings, Form.Regs6952)
                Try
                    action()
                Finally
                    ' The Open dialog's handler gets only the path, as its third argument. Inside
                    ' Finally it reloads the settings even when an assertion in action throws, so
                    ' later tests start from the same state.
                    Form.OpenFileDialog1_FileOk(, , file)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub FirstArgumentLoadsThatSettingsFile()
        Dim file As String = Path.Combine(Path.GetTempPath(), "caldano-arg.set")
        Dim r As UInteger
        ' InternalCommandLine is not public, so it is reached by reflection; setting it replaces
        ' the command line the application object reports.
        Dim args = GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.NonPublic Or BindingFlags.Instance)
        Run(Sub()
                Form.settings.R = 9
                Form.Regs6952.AutoWrite = True
                Form.Regs6952.ND = 123
                Form.SaveFileDialog1.FileName = file
                CALDANO.settings.saveSettingsToFile(Form.SaveFileDialog1, Form.settings, Form.Regs6952)
                ' R and ND are changed after the save, so R 9 and ND 123 after the load can only
                ' have come from the file.
                Form.settings.R = 3
                Form.Regs6952.ND = 77
                ' The saved path becomes the only command-line argument for readLineArgs, and the
                ' override is cleared straight after so other tests see no argument.
                args.SetValue(CALDANO.My.MyProject.Application, New ObjectModel.ReadOnlyCollection(Of String)({file}))
                Form.readLineArgs()
                args.SetValue(CALDANO.My.MyProject.Application, Nothing)
                r = Form.settings.R
            End Sub)
        Assert.Equal(9UI, r)
        Assert.Equal(123UI, CUInt(Device().ND))
        ' A file that holds some other type is refused without creating it.
        Dim other As String = Path.Combine(Path.GetTempPath(), "caldano-other.set")
        Using s = IO.File.Create(other)
            Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(s, New NotSettings)
        End Using
        Run(Sub()
                Form.OpenFileDialog1_FileOk(, , other)
                r = Form.settings.R
            End Sub)
        ' Made still False means the loader refused the file before building the object. R stays 9
        ' from the earlier load, and the last message in Answered is the read error.
        Assert.False(NotSettings.Made)
        Assert.Equal(9UI, r)
        Assert.Contains("Unable to open file for reading...", Answered.Last())
    End Sub

    ''' <summary>
    ''' Serializable type whose OnDeserialized callback sets the shared Made flag, so a test can
    ''' tell whether deserializing ever got as far as building one.
    ''' </summary>
    <Serializable> Public Class NotSettings
        Public Shared Made As Boolean
        <Runtime.Serialization.OnDeserialized> Private Sub Read(ByVal c As Runtime.Serialization.StreamingContext)
            Made = True
        End Sub
    End Class

    <Fact>
    Public Sub FrefRecomputesFpfdFvcoAndOutputs()
        Dim texts As New List(Of String), red As New List(Of Boolean)
        Run(Sub()
                ' With a reference of 100, RD 4 and ND 160 give Fpfd 100 / 4 = 25 and Fvco 25 ×
                ' 160 = 4000. Strip 2's MP 0 and MD 2 make the divider that takes 4000 down to the
                ' expected 1000.
                With Form.Regs6952
                    .AutoWrite = True
                    .PDALL = 0
                    .PDPLL = 0
                    .RD = 4
                    .ND = 160
                    .MP(2) = 0
                    .MD(2) = 2
                    .PD(2) = 0
                End With
                Click(Form.RdAllSysButton)
                Enter(Form.RefTextBox, "100")
                texts.AddRange({Form.FpfdTextBox.Text, Form.VCOTextBox.Text, Form.sysOutStrips(2).FoutBox.Text})
                red.Add(Form.VCOTextBox.ForeColor = Color.Red)
                ' With RD 1, a 400 reference gives Fpfd 400 and Fvco 400 × 160 = 64000, which the
                ' boxes show in bold, Fpfd also in red. RD is set back to 4 before the styles are
                ' read.
                Form.Regs6952.RD = 1
                Enter(Form.RefTextBox, "400")
                Form.Regs6952.RD = 4
                red.AddRange({Form.FpfdTextBox.ForeColor = Color.Red AndAlso Form.FpfdTextBox.Font.Bold, Form.VCOTextBox.Font.Bold})
                Enter(Form.RefTextBox, "100")
                ' With PDPLL checked, the VCO box takes a typed frequency: its label turns to Fin
                ' and strip 2 shows 3000 / 4 = 750. Unchecking afterwards clears it for the tests
                ' that follow.
                Form.PDPLLBox.Checked = True
                Enter(Form.VCOTextBox, "3000")
                texts.AddRange({Form.FvcoLabel.Text, Form.sysOutStrips(2).FoutBox.Text})
                Form.PDPLLBox.Checked = False
            End Sub)
        Assert.Equal({"25.00", "4000.0000", "1000.000", "Fin", "750.0000"}, texts.ToArray())
        Assert.Equal({False, True, True}, red.ToArray())
    End Sub

    <Fact>
    Public Sub SyncAndSysrefChoicesAreWritten()
        Run(Sub()
                Form.SRQMDItem1.PerformClick()
                Form.PARSYNCComboBox.SelectedIndex = 0
                Form.EZMDComboBox.SelectedIndex = 1
                Form.SYSCTComboBox.SelectedIndex = 2
                Form.SSRQBox.Checked = True
            End Sub)
        Dim d = Device()
        ' Each combo box index is stored as the field value itself, and the menu item and check
        ' box as 0 or 1.
        Assert.Equal({1, 0, 1, 2, 1}, {CInt(d.SRQMD), d.PARSYNC, d.EZMD, d.SYSCT, d.SSRQ})
        Run(Sub()
                Form.SRQMDItem0.PerformClick()
                Form.PARSYNCComboBox.SelectedIndex = 1
                Form.SSRQBox.Checked = False
            End Sub)
        d = Device()
        Assert.Equal({0, 1, 0}, {CInt(d.SRQMD), d.PARSYNC, d.SSRQ})
    End Sub

    <Fact>
    Public Sub OutputTargetsAreKeptInSettings()
        Dim s As CALDANO.settingsClass = Nothing
        Kept(Sub()
                 Form.OutputsDsgnBox.SelectedIndex = 1
                 Form.OutTypeDsgnBoxes(3).SelectedIndex = 1
                 Form.OutTypeDsgnBoxes(4).SelectedIndex = 2
                 Form.PairDsgnBoxes(4).SelectedItem = "3"
                 Enter(Form.FoutTargDsgnBoxes(4), "122.88")
                 Form.SyncTargDsgnBoxes(4).SelectedIndex = 1
                 ' Typing 9000 leaves 8190 in DDELTarg, so this target stops at 8190, while
                 ' ADELTarg keeps 12.5 as typed.
                 Enter(Form.DDlyTargDsgnBoxes(4), "9000")
                 Enter(Form.ADlyTargDsgnBoxes(4), "12.5")
                 Raise(Form.OInvDsgnTargBoxes(4), "OnClick", EventArgs.Empty)
                 s = Form.settings
                 Assert.Equal({1, 2, 3, 1}, {CInt(s.OutTypeTarg(3)), s.OutTypeTarg(4), s.PairTarg(4), s.SyncTarg(4)})
                 Assert.Equal({122.88, 8190, 12.5}, {CDbl(s.FoutMHz(4)), s.DDELTarg(4), s.ADELTarg(4)})
                 Assert.True(s.OinvTarg(4))
             End Sub)
    End Sub

    <Fact>
    Public Sub ModelParametersAreKeptAndRangeChecked()
        ' Messages counted before the test are skipped, so only the ones this test causes are
        ' searched.
        Dim n = Answered.Count
        Kept(Sub()
                 Dim v = Form.settings.VCOparamsA(Form.settings.PartIndex)
                 ' A Kvco min above Kvco max and an Fvco max below Fvco min are both refused. The
                 ' parameters keep their old values, and each refusal leaves a message.
                 Enter(Form.KvcoMinDsgnBox, CStr(v.KvcoMax + 1))
                 Enter(Form.FvcoMaxDsgnBox, CStr(v.FreqMinMHz - 1))
                 ' The VCO's -5 is not kept, since LmDBc reads -10 afterwards, while -150 for the
                 ' reference is taken as typed.
                 Enter(Form.VCOPnBox, "-5")
                 Enter(Form.RefPnBox, "-150")
                 Form.SyncMDDsgnBox.SelectedIndex = 2
                 Form.DelMdDsgnBox.SelectedIndex = 1
                 Dim w = Form.settings.VCOparamsA(Form.settings.PartIndex)
                 Assert.Equal({v.KvcoMin, v.FreqMaxMHz, -10, -150, 2, 1}, {w.KvcoMin, w.FreqMaxMHz, w.LmDBc, Form.settings.REFparams.LmDBc, Form.settings.SyncMD, Form.settings.DlyMD})
             End Sub)
        Dim said = String.Join("|", Answered.Skip(n))
        Assert.Contains("Factor must be less than Kvco Max", said)
        Assert.Contains("Frequency must be greater than Fvco Min", said)
    End Sub

    <Fact>
    Public Sub ManualSettingsAreKeptAndBandwidthChecked()
        Dim n = Answered.Count
        Kept(Sub()
                 Form.IcpDsgnBox.SelectedIndex = 3
                 ' R 2000 is held at 1023, while N 1 is taken as typed.
                 Enter(Form.RDsgnBox, "2000")
                 Enter(Form.NDsgnBox, "1")
                 Assert.Equal({1023UI, 1UI, 3UI}, {Form.settings.R, Form.settings.N, CUInt(Form.settings.CP)})
                 Assert.Equal(CDbl(Form.dC.CPList(3)), Form.settings.ICPmA)
                 ' The boxes show decimal and take what they show.
                 Enter(Form.RDsgnBox, "10")
                 Enter(Form.NDsgnBox, "80")
                 Enter(Form.MDsgnBoxes(1), "24")
                 Enter(Form.DDELDsgnBoxes(1), "10")
                 Assert.Equal({10UI, 80UI, 10UI}, {Form.settings.R, Form.settings.N, CUInt(Form.settings.DDEL(1))})
                 Assert.Equal(80 * Form.settings.CalcFpfdMHz, Form.settings.CalcFvcoMHz)
                 ' The M box keeps the typed 24 behind a Chr(247) prefix, so text read back from
                 ' it is not a bare number.
                 Assert.Equal(Chr(247) & "24", Form.MDsgnBoxes(1).Text)
             End Sub)
        Assert.Contains("Calculated Loop Bandwidth Too High!!!", String.Join("|", Answered.Skip(n)))
    End Sub

    <Fact>
    Public Sub LoopDesignGivesEachFilterTypeItsComponents()
        Dim got As New List(Of String)
        Kept(Sub()
                 For t = 1 To 4
                     Form.filterTypeButtons(t - 1).Checked = True
                     EnterInDropDown(Form.BWToolStripTextBox, "100")
                     Enter(Form.R2DsgnBox, "47")
                     Enter(Form.C3DsgnBox, "1")
                     Click(Form.LoopDesignButton)
                     Dim s = Form.settings
                     ' Rz is checked against 2π · 100 · N / (ICPmA · CalcKvcoMHzV): the ratio must
                     ' be 1 to two decimal places for every filter type.
                     Assert.Equal(1, s.FiltParams(t).RzOhms * s.ICPmA * s.CalcKvcoMHzV / (2 * Math.PI * 100 * s.N), 2)
                     ' Only lines whose value after the tab is above zero are kept, each giving
                     ' the name before its colon, so the list holds just the parts the design
                     ' used.
                     got.Add(String.Join(",", From l In Form.FiltValsTextBox.Lines Where Val(l.Split(vbTab)(1)) > 0 Select l.Split(":"c)(0).Trim()))
                 Next
             End Sub)
        ' Each higher filter type adds parts to the one before: R1 and C2, then L1, then R2 and
        ' C3.
        Assert.Equal({"Rz,Ci,Cp", "Rz,Ci,Cp,R1,C2", "Rz,Ci,Cp,R1,C2,L1", "Rz,Ci,Cp,R1,C2,L1,R2,C3"}, got.ToArray())
    End Sub

    <Fact>
    Public Sub CopyLoopToSystemAndBack()
        Dim n As UInteger
        Kept(Sub()
                 Form.settings.N = 200
                 Form.settings.R = 5
                 Form.CopyLoopToSysMenuItem.PerformClick()
                 Dim d = Device()
                 Assert.Equal({200UI, 5UI}, {CUInt(d.ND), CUInt(d.RD)})
                 Form.Regs6952.AutoWrite = True
                 ' ND is changed in the window's copy with AutoWrite on. Copying back then sets
                 ' settings.N and the N design box to 150.
                 Form.Regs6952.ND = 150
                 Form.CopySysToLoopMenuItem.PerformClick()
                 n = Form.settings.N
                 Assert.Equal("150", Form.NDsgnBox.Text)
             End Sub)
        Assert.Equal(150UI, n)
    End Sub

    <Fact>
    Public Sub RecommendBWAndAlertsToggle()
        Dim was As Boolean(), now As Boolean(), opt As String = ""
        Run(Sub()
                was = {Form.settings.RecBW, Form.settings.EnAlerts}
                Form.RecommendBWToolStripMenuItem.PerformClick()
                Form.EnableAlertsToolStripMenuItem.PerformClick()
                now = {Form.settings.RecBW, Form.settings.EnAlerts}
                If Not now(0) Then opt = Form.OptBWToolStripTextBox.Text
                Form.RecommendBWToolStripMenuItem.PerformClick()
                Form.EnableAlertsToolStripMenuItem.PerformClick()
            End Sub)
        Assert.Equal({Not was(0), Not was(1)}, now)
        ' With recommendation off, the optimum bandwidth box shows NA.
        If Not now(0) Then Assert.Equal("NA", opt)
        Assert.Equal(was, {Form.settings.RecBW, Form.settings.EnAlerts})
    End Sub

End Class
