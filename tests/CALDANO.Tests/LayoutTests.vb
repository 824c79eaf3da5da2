' The main window the program created is laid out: on every tab page no visible siblings overlap,
' no child sticks out of a parent that does not scroll (the output strips are not clipped),
' and the combo boxes the code indexes hold their items.
Public Class LayoutTests

    ' Meant to overlap: the loop filter box sits on the loop tabs; M and PD boxes share a border.
    Private Shared ReadOnly Meant As String() = {"LoopFilterBox LoopDesignSimTab", "PDPanel MPanel"}

    Private Shared Sub Overlaps(ByVal c As Control, ByVal found As List(Of String))
        Dim kids = c.Controls.Cast(Of Control)().Where(Function(k) k.Visible AndAlso k.GetType().Name <> "ShapeContainer").ToList()
        For Each a In kids
            For Each b In kids.Skip(kids.IndexOf(a) + 1)
                If a.Bounds.IntersectsWith(b.Bounds) AndAlso Not Meant.Contains(a.Name & " " & b.Name) AndAlso Not Meant.Contains(b.Name & " " & a.Name) Then found.Add(a.Name & " / " & b.Name)
            Next
            If Not TypeOf c Is ScrollableControl OrElse Not CType(c, ScrollableControl).AutoScroll Then
                If Not Rectangle.Inflate(c.ClientRectangle, 2, 2).Contains(a.Bounds) Then found.Add(a.Name & " outside " & c.Name)
            End If
            Dim tabs = TryCast(a, TabControl), was = tabs?.SelectedTab
            For Each p As Control In If(tabs Is Nothing, {a}, tabs.TabPages.Cast(Of Control)())
                If tabs IsNot Nothing Then tabs.SelectedTab = CType(p, TabPage)
                Overlaps(p, found)
            Next
            If tabs IsNot Nothing Then tabs.SelectedTab = was
        Next
    End Sub

    <Fact>
    Public Sub MainWindowIsLaidOut()
        Dim found As New List(Of String)
        Dim want = {"SyncTargDsgnBox00 3", "PARSYNCComboBox 2", "PARSYNCDsgnBox 2", "EZMDComboBox 2", "SYSCTComboBox 4",
            "SYSCTDsgnBox 4", "SRQMDDsgnBox 2", "OutputsDsgnBox 2", "OutTypeDsgnBox00 4", "DDlyTargUnitBox 2", "ADlyTargUnitBox 2",
            "DelMdDsgnBox 5", "SyncMDDsgnBox 3", "SuggestChoiceBox 2", "FILTRDsgnBox 2", "FILTVDsgnBox 2", "RAODsgnBox 2",
            "XscaleGraphBox 2", "YScaleGraphBox 2"}
        Dim have As String() = Nothing
        Run(Sub()
                Overlaps(Form, found)
                Dim boxes As Object() = {Form.SyncTargDsgnBox00, Form.PARSYNCComboBox, Form.PARSYNCDsgnBox, Form.EZMDComboBox, Form.SYSCTComboBox,
                    Form.SYSCTDsgnBox, Form.SRQMDDsgnBox, Form.OutputsDsgnBox, Form.OutTypeDsgnBox00, Form.DDlyTargUnitBox, Form.ADlyTargUnitBox,
                    Form.DelMdDsgnBox, Form.SyncMDDsgnBox, Form.SuggestChoiceBox, Form.FILTRDsgnBox, Form.FILTVDsgnBox, Form.RAODsgnBox,
                    Form.XscaleGraphBox, Form.YScaleGraphBox}
                have = boxes.Select(Function(b) CStr(b.Name & " " & b.Items.Count)).ToArray()
            End Sub)
        Assert.True(found.Count = 0, String.Join(vbLf, found))
        Assert.Equal(want, have)
    End Sub

End Class
