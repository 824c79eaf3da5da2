' Start-up and the System tab's register jobs, on the main window over the device stand-in.
Public Class StartAndSystemTests

    <Fact>
    Public Sub StartFindsBoardAndPart()
        ' Run starts the window on first use; StartStatus was taken from the status strip before
        ' the form was shown.
        Run(Sub() Form.Refresh())
        Assert.Equal("Initialized.  DC590 found.  OBDEREN6952 found.", StartStatus)
        ' Answered(0) is the first dialog the timer closed at start-up.
        Assert.Contains("A DC590 and OBDEREN6952 board were found!", Answered(0))
    End Sub

    <Fact>
    Public Sub RegisterBitBoxWritesItsFieldAtOnce()
        Dim want As Integer
        Run(Sub()
                Form.BSTBox.Checked = Not Form.BSTBox.Checked
                ' Each box is toggled from whatever state it had, and the expected bit is read
                ' afterwards.
                want = If(Form.BSTBox.Checked, 1, 0)
                Form.x4Box.Checked = Not Form.x4Box.Checked
            End Sub)
        ' Device() reads the registers back through the program's code, so it shows what was
        ' written, not the form's cache.
        Dim d = Device()
        Assert.Equal(want, CInt(d.BST))
        Assert.Equal(If(Form.x4Box.Checked, 1, 0), CInt(d.x(4)))
    End Sub

    <Fact>
    Public Sub RefreshStatusRereadsTheStatusRegister()
        Dim shown As New List(Of Boolean)
        Run(Sub()
                Form.Regs6952.AutoWrite = False
                ' The status byte is zeroed only in the cache, with AutoWrite off, so the boxes
                ' shown afterwards can only come from the reread.
                Form.Regs6952.regs(0) = 0
                Click(Form.RefreshStatButton)
                For Each b As CheckBox In Form.statBoxes
                    shown.Add(b.Checked)
                Next
            End Sub)
        Assert.Equal({True, False, True, False, True, False, False}, shown.ToArray())
    End Sub

End Class
