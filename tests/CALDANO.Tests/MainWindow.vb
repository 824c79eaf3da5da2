Imports System.Threading
' Creates the program's main window as the program does (Form52's default instance) on one UI
' thread for all window tests, and presses OK on every dialog it opens, as a user would.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
Public Module MainWindow
    Private uiThread As Thread
    Public Form As CALDANO.Form52
    Public StartStatus As String
    ''' <summary>Text of each dialog box that was answered, oldest first.</summary>
    Public ReadOnly Answered As New List(Of String)
    ''' <summary>Set by a test to act in a dialog before it is answered.</summary>
    Public OnDialog As Action(Of Form)

    Public Sub Run(ByVal action As Action)
        If uiThread Is Nothing Then Start()
        Dim err As Exception = Nothing
        Form.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            err = ex
                        End Try
                    End Sub)
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Brings the control's tab pages to the front and clicks it, as a user would.</summary>
    Public Sub Click(ByVal b As Button)
        Dim p As Control = b.Parent
        While p IsNot Nothing
            If TypeOf p Is TabPage Then CType(p.Parent, TabControl).SelectedTab = CType(p, TabPage)
            p = p.Parent
        End While
        b.PerformClick()
    End Sub

    ''' <summary>A fresh path in a folder of the tests' own: Mono's file dialog can deadlock when
    ''' closed while it makes thumbnails of the images in a crowded folder.</summary>
    Public Function Temp(ByVal name As String) As String
        Dim f As String = IO.Path.Combine(IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "caldano-files")).FullName, name)
        IO.File.Delete(f)
        Return f
    End Function

    ''' <summary>The device as it is now, read by the program's own code; its setters write to it.</summary>
    Public Function Device() As CALDANO.OBDEREN6952
        Dim d As New CALDANO.OBDEREN6952
        d.readRegs(0, 56, False, False, False)
        d.AutoWrite = True
        Return d
    End Function

    ''' <summary>Raises a control's protected On... event method, as a key press, click or focus change does.</summary>
    Public Sub Raise(ByVal c As Object, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Types in a drop-down menu's text box and presses Enter there as Mono delivers it: the
    ''' open drop-down turns Enter into the item's Click, with no KeyDown, and closes.</summary>
    Public Sub EnterInDropDown(ByVal box As ToolStripTextBox, ByVal text As String)
        CType(box.OwnerItem, ToolStripDropDownItem).ShowDropDown()
        box.Text = text
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.D0))
        box.Select()
        box.GetType().GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {Keys.Enter})
    End Sub

    Private Sub Start()
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(
            Sub()
                Dim t As New Windows.Forms.Timer With {.Interval = 300}
                AddHandler t.Tick, AddressOf Answer
                t.Start()
                Form = CALDANO.My.MyProject.Forms.Form52
                StartStatus = Form.ToolStripStatusText.Text
                Form.Show()
                ready.Set()
                Application.Run(Form)
            End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms
            If f.Modal Then
                ' Mono's message box draws its text itself and keeps it in this field.
                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Answered.Add(String.Join(" ", f.Text, TextOf(f), If(fi Is Nothing, "", fi.GetValue(f))).Replace(vbCr, " ").Replace(vbLf, " "))
                If OnDialog IsNot Nothing Then OnDialog(f)
                If f.AcceptButton IsNot Nothing Then f.AcceptButton.PerformClick() Else f.Close()
                Exit For
            End If
        Next
    End Sub

    Private Function TextOf(ByVal c As Control) As String
        Dim s As String = ""
        For Each child As Control In c.Controls
            s &= child.Text & " " & TextOf(child)
        Next
        Return s
    End Function

End Module
