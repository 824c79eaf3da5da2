Imports System.IO
Imports System.Linq
' File menu (save, noise import/export, register export, printing), part switch and help jobs.
Public Class FileAndHelpTests

    <Fact>
    Public Sub SaveSettingsWritesSettingsAndRegisterCache()
        ' Temp deletes any file already at this path, so the read below can only see what this
        ' save wrote.
        Dim f As String = Temp("caldano-save.set")
        Run(Sub()
                ' The three values the test changes are kept so they can be put back, because
                ' every test shares the one window and its settings object.
                Dim old = {Form.settings.R, Form.settings.BWgoalKHz, Form.Regs6952.regs(20)}
                Form.settings.R = 5
                Form.settings.BWgoalKHz = 123
                Form.Regs6952.AutoWrite = False
                Form.Regs6952.regs(20) = &H5A
                Form.SaveFileDialog1.FileName = f
                ' The preset FileName is what the save dialog returns once the UI thread's timer
                ' accepts it, so the menu handler writes to f.
                Form.SaveSettingsToolStripMenuItem.PerformClick()
                ' The shared settings and register cache are restored inside the same Run, before
                ' any other test can see the changed values.
                Form.settings.R = old(0) : Form.settings.BWgoalKHz = old(1) : Form.Regs6952.regs(20) = old(2)
            End Sub)
        Dim s As CALDANO.settings.settingsClass
        Using fs = File.OpenRead(f)
            ' The file is read back with BinaryFormatter and cast to settingsClass, so the save
            ' must have serialized a whole settingsClass object.
            s = CType(New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Deserialize(fs), CALDANO.settings.settingsClass)
        End Using
        ' R and BWgoalKHz must come back as set, and Regs(20) must hold the byte put into the
        ' register cache; Regs(56) is expected to be 2, a value this test never set.
        Assert.Equal({5.0, 123.0, &H5A, 2}, {s.R, s.BWgoalKHz, s.Regs(20), s.Regs(56)})
    End Sub

    <Fact>
    Public Sub ImportedNoiseIsPlotted()
        Dim f As String = Temp("caldano-noise.txt")
        ' The data lines use a comma, a space and a tab as separators after a '#' header, so the
        ' importer must accept all three and skip the header: (1000, -100), (10000, -120),
        ' (100000, -130).
        File.WriteAllLines(f, {"# Hz, dBc/Hz", "1000, -100", "10000 -120", "100000" & vbTab & "-130"})
        Dim pts As New List(Of Double())
        Run(Sub()
                Form.OpenFileDialog2.FileName = f
                ' The two arrays are paired by index: importing item i is plotted with button i.
                Dim items = {Form.ImportRefNoiseToolStripMenuItem, Form.ImportVCONoiseToolStripMenuItem}, plots = {Form.RefNoiseButton, Form.VCONoiseButton}
                For i = 0 To 1
                    items(i).PerformClick()
                    plots(i).Checked = True
                    Click(Form.PlotButton)
                    ' Points are cast to Object, so XValue and YValues are read late-bound.
                    pts.AddRange(Form.plotChart1.Series(0).Points.Cast(Of Object).Select(Function(p) New Double() {p.XValue, p.YValues(0)}))
                Next
                Form.settings.UseRefNoise = False
                Form.settings.UseVCONoise = False
            End Sub)
        ' Only points between the first two imported points are checked, and they come from both
        ' curves.
        Dim inRange = pts.Where(Function(p) p(0) >= 1000 And p(0) <= 10000).ToList()
        Assert.True(inRange.Count > 4)
        For Each p In inRange
            ' Between them the curve must be a straight line in log frequency: -100 at 1 kHz
            ' falling 20 dB per decade, so at 3162 Hz, log10(3.162) = 0.5 gives -110.
            Assert.Equal(-100 - 20 * Math.Log10(p(0) / 1000), p(1), 3)
        Next
    End Sub

    <Fact>
    Public Sub RefusedNoiseFileLeavesTheModelInUse()
        Dim f As String = Temp("caldano-bad-noise.txt")
        ' The third line starts with a stray double quote, so reading that line fails.
        File.WriteAllLines(f, {"1000, -100", "10000, -120", """100000, -130"})
        Dim plotted As New List(Of Double())
        Run(Sub()
                Form.VCONoiseButton.Checked = True
                Form.OpenFileDialog2.FileName = f
                ' The first pass plots before any import and the second after the refused import,
                ' so matching Y arrays show the refused file changed nothing.
                For Each import In {False, True}
                    If import Then Form.ImportVCONoiseToolStripMenuItem.PerformClick()
                    Click(Form.PlotButton)
                    plotted.Add(Form.plotChart1.Series(0).Points.Cast(Of Object).Select(Function(p) CDbl(p.YValues(0))).ToArray())
                Next
            End Sub)
        ' Answered holds the text of every dialog the timer closed, including the refusal message.
        Assert.Contains(Answered, Function(t) t.Contains("Unable to read line"))
        Assert.Equal(plotted(0), plotted(1))
    End Sub

    <Fact>
    Public Sub ExportNoiseWritesFrequencyAndLevelLines()
        Dim files As New List(Of String)
        Run(Sub()
                For Each item In {Form.ExportRefNoiseToolStripMenuItem, Form.ExportVCONoiseToolStripMenuItem, Form.ExportTotalNoiseToolStripMenuItem}
                    files.Add(Temp("caldano-" & item.Name & ".txt"))
                    Form.SaveFileDialog2.FileName = files.Last()
                    item.PerformClick()
                Next
            End Sub)
        For Each f In files
            ' Header lines start with '#'; every other line must stand for one graph point.
            Dim data = File.ReadAllLines(f).Where(Function(l) Not l.StartsWith("#")).ToArray()
            Assert.Equal(CInt(Form.settings.GraphPoints), data.Length)
            ' Every column after the first must parse as a number below zero; the line itself is
            ' the failure message.
            Assert.All(data, Sub(l) Assert.True(l.Split(vbTab).Skip(1).All(Function(v) CDbl(v) < 0), l))
        Next
    End Sub

    <Fact>
    Public Sub ExportRegistersWritesAll57()
        Dim f As String = Temp("caldano-regs.txt")
        Dim want As String = ""
        Run(Sub()
                Form.SaveFileDialog3.FileName = f
                Form.ExportRegsMenuItem.PerformClick()
                ' want is built from the same register cache after the export. "0x{0:x2}" gives
                ' two lowercase hex digits, so 90 becomes "0x5a"; indexes 0 to 56 make 57 bytes.
                want = String.Join(", ", Enumerable.Range(0, 57).Select(Function(i) String.Format("0x{0:x2}", Form.Regs6952.regs(i))))
            End Sub)
        Dim lines = File.ReadAllLines(f)
        Assert.Contains(want, lines)
        ' Besides the joined line, the file needs 57 lines that start with "0x" and hold a tab,
        ' one per register.
        Assert.Equal(57, lines.Count(Function(l) l.StartsWith("0x") And l.Contains(vbTab)))
    End Sub

    <Fact>
    Public Sub PrintOptionsPreviewAndPrintToPdf()
        ' Start is set a second back, so a PDF stamped within the same second as the test still
        ' passes the LastWriteTime check.
        Dim start As Date = Date.Now.AddSeconds(-1)
        Dim seen As New List(Of String)
        Dim landscape As Boolean = True
        ' OnDialog runs in the timer's Answer before each modal dialog is accepted. It records the
        ' dialog's type name, picks portrait in Page Setup and records the preview's document
        ' name.
        OnDialog = Sub(d)
                       seen.Add(d.GetType().Name)
                       If d.Text = "Page Setup" Then CType(d.Controls.Find("radio_portrait", True)(0), RadioButton).Checked = True
                       If TypeOf d Is PrintPreviewDialog Then seen.Add(CType(d, PrintPreviewDialog).Document.DocumentName)
                   End Sub
        Run(Sub()
                Form.PrintOptionsMenuItem.PerformClick()
                ' This is read after the Page Setup dialog has been answered, so it shows the
                ' choice made in OnDialog.
                landscape = Form.PrintForm1.PrinterSettings.DefaultPageSettings.Landscape
            End Sub)
        Run(Sub() Form.PrintPreviewToolStripMenuItem.PerformClick())
        Run(Sub() Form.PrintFormToolStripMenuItem.PerformClick())
        OnDialog = Nothing
        Assert.False(landscape)
        ' Message boxes are filtered out, so only the order of the page setup, preview and print
        ' dialogs (and the preview's document name) is checked.
        Assert.Equal({"DialogForm", "PrintPreviewDialog", "WizardImage", "DialogForm"}, seen.Where(Function(x) x <> "MessageBoxForm").ToArray())
        ' cups-pdf writes the job to ~/PDF; a page holding the window's image is well over 50 KB.
        Dim pdf As FileInfo = Nothing
        ' The loop polls every 500 ms, 60 times, so it waits at most about 30 seconds for the
        ' print job.
        For i = 1 To 60
            Threading.Thread.Sleep(500)
            ' CreateDirectory returns the folder whether or not it exists, so GetFiles never fails
            ' on a missing folder. Only non-empty files written after start count.
            pdf = Directory.CreateDirectory(Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")).GetFiles("*.pdf").FirstOrDefault(Function(x) x.LastWriteTime > start And x.Length > 0)
            If pdf IsNot Nothing Then Exit For
        Next
        Assert.True(pdf IsNot Nothing, "no PDF in ~/PDF: the print test needs a CUPS PDF queue as default printer")
        ' The test waits a further half second before reading, because a file that has just
        ' appeared may still be growing.
        Threading.Thread.Sleep(500)
        ' One page, portrait as chosen in Page setup, whatever the machine's paper size.
        Dim boxes = Text.RegularExpressions.Regex.Matches(File.ReadAllText(pdf.FullName, Text.Encoding.ASCII), "/MediaBox \[0 0 (\d+) (\d+)\]")
        ' The PDF is read as ASCII text so the regex can find its MediaBox entries. A single match
        ' means one page.
        Assert.Equal(1, boxes.Count)
        ' A width less than the height means portrait.
        Assert.True(CInt(boxes(0).Groups(1).Value) < CInt(boxes(0).Groups(2).Value))
        Assert.True(pdf.Length > 50000, pdf.Length.ToString())
    End Sub

    <Fact>
    Public Sub PartSwitchWithCommOffChangesLayout()
        Dim seen As New List(Of Object)
        Run(Sub()
                ' Comms are turned off before the part switch and turned back on at the end of the
                ' same Run.
                Form.DisableToolStripMenuItem.PerformClick()
                Form.MainTabControl.SelectedTab = Form.SystemTabPage
                For Each item In {Form.ToolStripPart53, Form.ToolStripPart52}
                    item.PerformClick()
                    ' Five values are recorded after each switch, giving ten in all for the single
                    ' comparison below.
                    seen.AddRange({Form.PartBox.Text, Form.settings.is52, Form.RAOBox.Visible, Form.Regs6952.PART, item.Checked})
                Next
                Form.EnableToolStripMenuItem.PerformClick()
            End Sub)
        ' Byte values are widened to Integer so they compare equal to the integer literals. The 53
        ' switch must hide RAOBox and set PART 3, and the 52 switch must show it and set PART 2.
        Assert.Equal({"OBDEREN6953", False, False, 3, True, "OBDEREN6952", True, True, 2, True}, seen.Select(Function(x) If(TypeOf x Is Byte, CInt(x), x)).ToArray())
    End Sub

    <Fact>
    Public Sub HelpItemsOpenTheirOwnFiles()
        Dim n As Integer
        Run(Sub()
                ' n counts the dialogs already answered, so only those raised by these four clicks
                ' are examined.
                n = Answered.Count
                For Each item In {Form.HelpMenuItem, Form.OBDEREN6952QSGMenuItem, Form.OBDEREN6952QSGMenuItem2, Form.UpdateToolStripMenuItem}
                    item.PerformClick()
                Next
            End Sub)
        Dim shown = Answered.Skip(n).ToArray()
        ' Exactly one dialog is expected per menu item.
        Assert.Equal(4, shown.Length)
        Assert.Contains("""FenviDex.chm""", shown(0))
        For Each f In {"dc2609.pdf", "dc2610.pdf", "FenviDexUpdater.exe"}
            ' Each missing file is reported with its full path under Application.StartupPath.
            Assert.Contains(shown, Function(t) t.Contains(f & " not found in") And t.Contains(Path.Combine(Application.StartupPath, f)))
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsTitleAndVersion()
        Dim title As String = "", info As String = ""
        Run(Sub()
                Form.AboutToolStripMenuItem.PerformClick()
                Dim box = CALDANO.My.MyProject.Forms.AboutBox1
                ' The title is taken only if the box is visible, so a box that never opened fails
                ' the title check.
                title = If(box.Visible, box.Text, "")
                info = box.InfoLabel.Text
                box.Close()
            End Sub)
        Assert.Equal("About CALDANO", title)
        ' The expected version comes from the assembly that holds Form52.
        Assert.Contains("Version " & GetType(CALDANO.Form52).Assembly.GetName().Version.ToString(), info)
    End Sub

End Class
