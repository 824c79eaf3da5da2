Imports System.IO
' Loop design, file menu and help jobs on the main window, acting as a user does.
Public Class LoopAndMenuTests

    <Fact>
    Public Sub SuggestFillsTheFrequencyPlan()
        Dim fvco, fpfd As Decimal, n As UInteger
        Run(Sub()
                ' N is set to 1 first, so a value above 1 afterwards shows that Suggest chose it.
                Form.settings.N = 1
                Click(Form.SuggestButton)
                fvco = Form.settings.CalcFvcoMHz
                fpfd = Form.settings.CalcFpfdMHz
                n = Form.settings.N
            End Sub)
        Assert.InRange(fvco, CDec(Form.dC.FVCOMINMHZ(0)), CDec(Form.dC.FVCOMAXMHZ(0)))
        ' The plan must be consistent, e.g. an Fpfd of 25 MHz with N = 160 gives an Fvco of 4000
        ' MHz.
        Assert.Equal(fvco, fpfd * n)
        ' The failure message lists the answered dialogs and the three values.
        Assert.True(n > 1, String.Join("|", Answered) & " " & fvco & " " & fpfd & " " & n)
    End Sub

    <Fact>
    Public Sub DoubleClickResetsTheScopeCursor()
        Dim pos As Double
        Run(Sub()
                Click(Form.plotTimeButton)
                Dim area = Form.oscChart.ChartAreas(0)
                area.CursorX.SetCursorPosition(1.0)
                ' The double click is raised through the protected OnMouseDoubleClick. The cursor
                ' was just put at 1.0, so a NaN position shows it was cleared.
                Raise(Form.oscChart, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 10, 10, 0))
                pos = area.CursorX.Position
            End Sub)
        Assert.True(Double.IsNaN(pos))
    End Sub

    <Fact>
    Public Sub LoadSettingsRestoresASavedFile()
        Dim file As String = Temp("caldano-load.set")
        Dim r As UInteger
        Run(Sub()
                Form.settings.R = 7
                Form.SaveFileDialog1.FileName = file
                ' The save calls saveSettingsToFile directly. R is then changed to 3, so only the
                ' menu load can bring back 7.
                CALDANO.settings.saveSettingsToFile(Form.SaveFileDialog1, Form.settings, Form.Regs6952)
                Form.settings.R = 3
                Form.OpenFileDialog1.FileName = file
                Form.LoadSettingsToolStripMenuItem.PerformClick()
                r = Form.settings.R
            End Sub)
        Assert.Equal(7UI, r)
    End Sub

    <Fact>
    Public Sub TroubleshooterReportsLockWindow()
        Dim rows As New List(Of String)
        Run(Sub()
                ' AutoWrite is turned on so each field setter below writes its value through.
                Form.Regs6952.AutoWrite = True
                Form.Regs6952.LKCT = 1
                Form.Regs6952.LKWIN = 1
                Form.Regs6952.RD = 4
                Form.Regs6952.ND = 160
                Form.TroubleshootMenuItem.PerformClick()
                Dim dlg = CALDANO.My.MyProject.Forms.TroubleshootDialog
                ' The troubleshooter's checks run only when its Start button is pressed. The three
                ' lock boxes are read before the dialog is closed.
                dlg.StartButton.PerformClick()
                rows.AddRange({dlg.lockBox1.Text, dlg.lockBox2.Text, dlg.lockBox3.Text})
                dlg.Close()
            End Sub)
        Assert.Equal({"OK. Lock detector enabled.", "Set LKWIN to 3.0ns", "OK. Loop is locked."}, rows.ToArray())
    End Sub

End Class
