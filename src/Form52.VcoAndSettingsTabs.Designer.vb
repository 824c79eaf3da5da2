Partial Class Form52
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form52))
        Dim TextAnnotation1 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim TextAnnotation2 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim AnnotationGroup1 As System.Windows.Forms.DataVisualization.Charting.AnnotationGroup = New System.Windows.Forms.DataVisualization.Charting.AnnotationGroup()
        Dim TextAnnotation3 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim TextAnnotation4 As System.Windows.Forms.DataVisualization.Charting.TextAnnotation = New System.Windows.Forms.DataVisualization.Charting.TextAnnotation()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.VCOParamsTabPage.Controls.Add(Me.Panel5)
        Me.VCOParamsTabPage.Controls.Add(Me.FvcoMaxDsgnBox)
        Me.VCOParamsTabPage.Controls.Add(Me.Label46)
        Me.VCOParamsTabPage.Controls.Add(Me.Label48)
        Me.VCOParamsTabPage.Controls.Add(Me.FvcoMinDsgnBox)
        Me.VCOParamsTabPage.Controls.Add(Me.Label18)
        Me.VCOParamsTabPage.Controls.Add(Me.Label17)
        resources.ApplyResources(Me.VCOParamsTabPage, "VCOParamsTabPage")
        Me.VCOParamsTabPage.Name = "VCOParamsTabPage"
        Me.ToolTip1.SetToolTip(Me.VCOParamsTabPage, resources.GetString("VCOParamsTabPage.ToolTip"))
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Transparent
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label44)
        Me.Panel5.Controls.Add(Me.KvcoMinLabel)
        Me.Panel5.Controls.Add(Me.KvcoMinDsgnBox)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.KvcoMaxLabel)
        Me.Panel5.Controls.Add(Me.KvcoMaxDsgnBox)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        Me.ToolTip1.SetToolTip(Me.Label44, resources.GetString("Label44.ToolTip"))
        '
        'KvcoMinLabel
        '
        resources.ApplyResources(Me.KvcoMinLabel, "KvcoMinLabel")
        Me.KvcoMinLabel.Name = "KvcoMinLabel"
        Me.ToolTip1.SetToolTip(Me.KvcoMinLabel, resources.GetString("KvcoMinLabel.ToolTip"))
        '
        'KvcoMinDsgnBox
        '
        resources.ApplyResources(Me.KvcoMinDsgnBox, "KvcoMinDsgnBox")
        Me.KvcoMinDsgnBox.Name = "KvcoMinDsgnBox"
        Me.ToolTip1.SetToolTip(Me.KvcoMinDsgnBox, resources.GetString("KvcoMinDsgnBox.ToolTip"))
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        Me.ToolTip1.SetToolTip(Me.Label34, resources.GetString("Label34.ToolTip"))
        '
        'KvcoMaxLabel
        '
        resources.ApplyResources(Me.KvcoMaxLabel, "KvcoMaxLabel")
        Me.KvcoMaxLabel.Name = "KvcoMaxLabel"
        Me.ToolTip1.SetToolTip(Me.KvcoMaxLabel, resources.GetString("KvcoMaxLabel.ToolTip"))
        '
        'KvcoMaxDsgnBox
        '
        resources.ApplyResources(Me.KvcoMaxDsgnBox, "KvcoMaxDsgnBox")
        Me.KvcoMaxDsgnBox.Name = "KvcoMaxDsgnBox"
        Me.ToolTip1.SetToolTip(Me.KvcoMaxDsgnBox, resources.GetString("KvcoMaxDsgnBox.ToolTip"))
        '
        'FvcoMaxDsgnBox
        '
        resources.ApplyResources(Me.FvcoMaxDsgnBox, "FvcoMaxDsgnBox")
        Me.FvcoMaxDsgnBox.Name = "FvcoMaxDsgnBox"
        Me.ToolTip1.SetToolTip(Me.FvcoMaxDsgnBox, resources.GetString("FvcoMaxDsgnBox.ToolTip"))
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        Me.ToolTip1.SetToolTip(Me.Label46, resources.GetString("Label46.ToolTip"))
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        Me.ToolTip1.SetToolTip(Me.Label48, resources.GetString("Label48.ToolTip"))
        '
        'FvcoMinDsgnBox
        '
        resources.ApplyResources(Me.FvcoMinDsgnBox, "FvcoMinDsgnBox")
        Me.FvcoMinDsgnBox.Name = "FvcoMinDsgnBox"
        Me.ToolTip1.SetToolTip(Me.FvcoMinDsgnBox, resources.GetString("FvcoMinDsgnBox.ToolTip"))
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        Me.ToolTip1.SetToolTip(Me.Label18, resources.GetString("Label18.ToolTip"))
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        Me.ToolTip1.SetToolTip(Me.Label17, resources.GetString("Label17.ToolTip"))
        '
        'VCOLmTabPage
        '
        Me.VCOLmTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.VCOLmTabPage.Controls.Add(Me.VCONoiseCheckBox)
        Me.VCOLmTabPage.Controls.Add(Me.VCOf0Box)
        Me.VCOLmTabPage.Controls.Add(Me.Label138)
        Me.VCOLmTabPage.Controls.Add(Me.Label139)
        Me.VCOLmTabPage.Controls.Add(Me.Panel4)
        Me.VCOLmTabPage.Controls.Add(Me.VCONoiseFloorBox)
        Me.VCOLmTabPage.Controls.Add(Me.Label68)
        Me.VCOLmTabPage.Controls.Add(Me.Label69)
        Me.VCOLmTabPage.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.VCOLmTabPage, "VCOLmTabPage")
        Me.VCOLmTabPage.Name = "VCOLmTabPage"
        Me.ToolTip1.SetToolTip(Me.VCOLmTabPage, resources.GetString("VCOLmTabPage.ToolTip"))
        '
        'VCONoiseCheckBox
        '
        resources.ApplyResources(Me.VCONoiseCheckBox, "VCONoiseCheckBox")
        Me.VCONoiseCheckBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VCONoiseCheckBox.Name = "VCONoiseCheckBox"
        Me.ToolTip1.SetToolTip(Me.VCONoiseCheckBox, resources.GetString("VCONoiseCheckBox.ToolTip"))
        Me.VCONoiseCheckBox.UseVisualStyleBackColor = True
        '
        'VCOf0Box
        '
        resources.ApplyResources(Me.VCOf0Box, "VCOf0Box")
        Me.VCOf0Box.Name = "VCOf0Box"
        Me.ToolTip1.SetToolTip(Me.VCOf0Box, resources.GetString("VCOf0Box.ToolTip"))
        '
        'Label138
        '
        Me.Label138.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label138, "Label138")
        Me.Label138.Name = "Label138"
        Me.ToolTip1.SetToolTip(Me.Label138, resources.GetString("Label138.ToolTip"))
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label139, "Label139")
        Me.Label139.Name = "Label139"
        Me.ToolTip1.SetToolTip(Me.Label139, resources.GetString("Label139.ToolTip"))
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.VCOFoffsetBox)
        Me.Panel4.Controls.Add(Me.Label62)
        Me.Panel4.Controls.Add(Me.Label63)
        Me.Panel4.Controls.Add(Me.VCOPnBox)
        Me.Panel4.Controls.Add(Me.Label66)
        Me.Panel4.Controls.Add(Me.Label67)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'VCOFoffsetBox
        '
        resources.ApplyResources(Me.VCOFoffsetBox, "VCOFoffsetBox")
        Me.VCOFoffsetBox.Name = "VCOFoffsetBox"
        Me.ToolTip1.SetToolTip(Me.VCOFoffsetBox, resources.GetString("VCOFoffsetBox.ToolTip"))
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        Me.ToolTip1.SetToolTip(Me.Label62, resources.GetString("Label62.ToolTip"))
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        Me.ToolTip1.SetToolTip(Me.Label63, resources.GetString("Label63.ToolTip"))
        '
        'VCOPnBox
        '
        resources.ApplyResources(Me.VCOPnBox, "VCOPnBox")
        Me.VCOPnBox.Name = "VCOPnBox"
        Me.ToolTip1.SetToolTip(Me.VCOPnBox, resources.GetString("VCOPnBox.ToolTip"))
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        Me.ToolTip1.SetToolTip(Me.Label66, resources.GetString("Label66.ToolTip"))
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        Me.ToolTip1.SetToolTip(Me.Label67, resources.GetString("Label67.ToolTip"))
        '
        'VCONoiseFloorBox
        '
        resources.ApplyResources(Me.VCONoiseFloorBox, "VCONoiseFloorBox")
        Me.VCONoiseFloorBox.Name = "VCONoiseFloorBox"
        Me.ToolTip1.SetToolTip(Me.VCONoiseFloorBox, resources.GetString("VCONoiseFloorBox.ToolTip"))
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        Me.ToolTip1.SetToolTip(Me.Label68, resources.GetString("Label68.ToolTip"))
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        Me.ToolTip1.SetToolTip(Me.Label69, resources.GetString("Label69.ToolTip"))
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label65)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.VCO1fBox)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        Me.ToolTip1.SetToolTip(Me.Label65, resources.GetString("Label65.ToolTip"))
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        Me.ToolTip1.SetToolTip(Me.Label64, resources.GetString("Label64.ToolTip"))
        '
        'VCO1fBox
        '
        resources.ApplyResources(Me.VCO1fBox, "VCO1fBox")
        Me.VCO1fBox.Name = "VCO1fBox"
        Me.ToolTip1.SetToolTip(Me.VCO1fBox, resources.GetString("VCO1fBox.ToolTip"))
        Me.ToolTipCP.SetToolTip(Me.VCO1fBox, resources.GetString("VCO1fBox.ToolTip1"))
        '
        'SettingsTabPage
        '
        Me.SettingsTabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SettingsTabPage.Controls.Add(Me.GroupBox1)
        Me.SettingsTabPage.Controls.Add(Me.GroupBox2)
        Me.SettingsTabPage.Controls.Add(Me.LoopFilterGroupBox)
        resources.ApplyResources(Me.SettingsTabPage, "SettingsTabPage")
        Me.SettingsTabPage.Name = "SettingsTabPage"
        Me.SettingsTabPage.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label92)
        Me.GroupBox1.Controls.Add(Me.PSync3v3CalcBox)
        Me.GroupBox1.Controls.Add(Me.Label93)
        Me.GroupBox1.Controls.Add(Me.TdstepCalcBox)
        Me.GroupBox1.Controls.Add(Me.Label121)
        Me.GroupBox1.Controls.Add(Me.Label106)
        Me.GroupBox1.Controls.Add(Me.Label115)
        Me.GroupBox1.Controls.Add(Me.Label103)
        Me.GroupBox1.Controls.Add(Me.VIcpCalcBox)
        Me.GroupBox1.Controls.Add(Me.Label114)
        Me.GroupBox1.Controls.Add(Me.P3v3CalcBox)
        Me.GroupBox1.Controls.Add(Me.Label133)
        Me.GroupBox1.Controls.Add(Me.FvcoCalcBox)
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.FpfdCalcBox)
        Me.GroupBox1.Controls.Add(Me.FpfdDsgnLabel)
        Me.GroupBox1.Controls.Add(Me.BWDsgnLabel)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.BWCalcBox)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label92
        '
        resources.ApplyResources(Me.Label92, "Label92")
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label92.Name = "Label92"
        '
        'PSync3v3CalcBox
        '
        Me.PSync3v3CalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.PSync3v3CalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.PSync3v3CalcBox, "PSync3v3CalcBox")
        Me.PSync3v3CalcBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.PSync3v3CalcBox.Name = "PSync3v3CalcBox"
        Me.PSync3v3CalcBox.ReadOnly = True
        Me.PSync3v3CalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PSync3v3CalcBox, resources.GetString("PSync3v3CalcBox.ToolTip"))
        '
        'Label93
        '
        resources.ApplyResources(Me.Label93, "Label93")
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label93.Name = "Label93"
        '
        'TdstepCalcBox
        '
        Me.TdstepCalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.TdstepCalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TdstepCalcBox, "TdstepCalcBox")
        Me.TdstepCalcBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TdstepCalcBox.Name = "TdstepCalcBox"
        Me.TdstepCalcBox.ReadOnly = True
        Me.TdstepCalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TdstepCalcBox, resources.GetString("TdstepCalcBox.ToolTip"))
        '
        'Label121
        '
        resources.ApplyResources(Me.Label121, "Label121")
        Me.Label121.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label121.Name = "Label121"
        '
        'Label106
        '
        resources.ApplyResources(Me.Label106, "Label106")
        Me.Label106.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label106.Name = "Label106"
        '
        'Label115
        '
        resources.ApplyResources(Me.Label115, "Label115")
        Me.Label115.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label115.Name = "Label115"
        '
        'Label103
        '
        resources.ApplyResources(Me.Label103, "Label103")
        Me.Label103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label103.Name = "Label103"
        '
        'VIcpCalcBox
        '
        Me.VIcpCalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.VIcpCalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.VIcpCalcBox, "VIcpCalcBox")
        Me.VIcpCalcBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.VIcpCalcBox.Name = "VIcpCalcBox"
        Me.VIcpCalcBox.ReadOnly = True
        Me.VIcpCalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.VIcpCalcBox, resources.GetString("VIcpCalcBox.ToolTip"))
        '
        'Label114
        '
        resources.ApplyResources(Me.Label114, "Label114")
        Me.Label114.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label114.Name = "Label114"
        '
        'P3v3CalcBox
        '
        Me.P3v3CalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.P3v3CalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.P3v3CalcBox, "P3v3CalcBox")
        Me.P3v3CalcBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.P3v3CalcBox.Name = "P3v3CalcBox"
        Me.P3v3CalcBox.ReadOnly = True
        Me.P3v3CalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.P3v3CalcBox, resources.GetString("P3v3CalcBox.ToolTip"))
        '
        'Label133
        '
        resources.ApplyResources(Me.Label133, "Label133")
        Me.Label133.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label133.Name = "Label133"
        '
        'FvcoCalcBox
        '
        Me.FvcoCalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.FvcoCalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FvcoCalcBox, "FvcoCalcBox")
        Me.FvcoCalcBox.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FvcoCalcBox.Name = "FvcoCalcBox"
        Me.FvcoCalcBox.ReadOnly = True
        Me.FvcoCalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FvcoCalcBox, resources.GetString("FvcoCalcBox.ToolTip"))
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label76.Name = "Label76"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label77.Name = "Label77"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Name = "Label24"
        '
        'FpfdCalcBox
        '
        Me.FpfdCalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.FpfdCalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FpfdCalcBox, "FpfdCalcBox")
        Me.FpfdCalcBox.Name = "FpfdCalcBox"
        Me.FpfdCalcBox.ReadOnly = True
        Me.FpfdCalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FpfdCalcBox, resources.GetString("FpfdCalcBox.ToolTip"))
        '
        'FpfdDsgnLabel
        '
        resources.ApplyResources(Me.FpfdDsgnLabel, "FpfdDsgnLabel")
        Me.FpfdDsgnLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FpfdDsgnLabel.Name = "FpfdDsgnLabel"
        '
        'BWDsgnLabel
        '
        resources.ApplyResources(Me.BWDsgnLabel, "BWDsgnLabel")
        Me.BWDsgnLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.BWDsgnLabel.Name = "BWDsgnLabel"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Name = "Label28"
        '
        'BWCalcBox
        '
        Me.BWCalcBox.BackColor = System.Drawing.SystemColors.Control
        Me.BWCalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.BWCalcBox, "BWCalcBox")
        Me.BWCalcBox.Name = "BWCalcBox"
        Me.BWCalcBox.ReadOnly = True
        Me.BWCalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.BWCalcBox, resources.GetString("BWCalcBox.ToolTip"))
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.BWPanel)
        Me.GroupBox2.Controls.Add(Me.SuggestChoiceBox)
        Me.GroupBox2.Controls.Add(Me.LoopDesignButton)
        Me.GroupBox2.Controls.Add(Me.ParamTabControl)
        Me.GroupBox2.Controls.Add(Me.SuggestButton)
        Me.GroupBox2.Controls.Add(Me.CalcFreqUpdateButton)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'BWPanel
        '
        Me.BWPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BWPanel.Controls.Add(Me.BWMenuStrip)
        resources.ApplyResources(Me.BWPanel, "BWPanel")
        Me.BWPanel.Name = "BWPanel"
        '
        'BWMenuStrip
        '
        Me.BWMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BWToolStripBox, Me.BWMenuItem})
        Me.BWMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        resources.ApplyResources(Me.BWMenuStrip, "BWMenuStrip")
        Me.BWMenuStrip.Name = "BWMenuStrip"
        '
        'BWToolStripBox
        '
        resources.ApplyResources(Me.BWToolStripBox, "BWToolStripBox")
        Me.BWToolStripBox.Name = "BWToolStripBox"
        Me.BWToolStripBox.ReadOnly = True
        '
        'BWMenuItem
        '
        resources.ApplyResources(Me.BWMenuItem, "BWMenuItem")
        Me.BWMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BWToolStripBox1, Me.BWToolStripBox2, Me.BWToolStripTextBox, Me.ToolStripSeparator1, Me.OptBWToolStripBox1, Me.OptBWToolStripBox2, Me.OptBWToolStripTextBox})
        Me.BWMenuItem.Name = "BWMenuItem"
        Me.BWMenuItem.Padding = New System.Windows.Forms.Padding(0)
        '
        'BWToolStripBox1
        '
        resources.ApplyResources(Me.BWToolStripBox1, "BWToolStripBox1")
        Me.BWToolStripBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.BWToolStripBox1.Name = "BWToolStripBox1"
        Me.BWToolStripBox1.ReadOnly = True
        '
        'BWToolStripBox2
        '
        resources.ApplyResources(Me.BWToolStripBox2, "BWToolStripBox2")
        Me.BWToolStripBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.BWToolStripBox2.Name = "BWToolStripBox2"
        Me.BWToolStripBox2.ReadOnly = True
        '
        'BWToolStripTextBox
        '
        resources.ApplyResources(Me.BWToolStripTextBox, "BWToolStripTextBox")
        Me.BWToolStripTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.BWToolStripTextBox.Name = "BWToolStripTextBox"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'OptBWToolStripBox1
        '
        resources.ApplyResources(Me.OptBWToolStripBox1, "OptBWToolStripBox1")
        Me.OptBWToolStripBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.OptBWToolStripBox1.Name = "OptBWToolStripBox1"
        Me.OptBWToolStripBox1.ReadOnly = True
        '
        'OptBWToolStripBox2
        '
        resources.ApplyResources(Me.OptBWToolStripBox2, "OptBWToolStripBox2")
        Me.OptBWToolStripBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.OptBWToolStripBox2.Name = "OptBWToolStripBox2"
        Me.OptBWToolStripBox2.ReadOnly = True
        '
        'OptBWToolStripTextBox
        '
        resources.ApplyResources(Me.OptBWToolStripTextBox, "OptBWToolStripTextBox")
        Me.OptBWToolStripTextBox.Margin = New System.Windows.Forms.Padding(0)
        Me.OptBWToolStripTextBox.Name = "OptBWToolStripTextBox"
        Me.OptBWToolStripTextBox.ReadOnly = True
        '
        'SuggestChoiceBox
        '
        Me.SuggestChoiceBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.SuggestChoiceBox, "SuggestChoiceBox")
        Me.SuggestChoiceBox.Items.AddRange(New Object() {resources.GetString("SuggestChoiceBox.Items"), resources.GetString("SuggestChoiceBox.Items1")})
        Me.SuggestChoiceBox.Name = "SuggestChoiceBox"
        '
        'LoopDesignButton
        '
        Me.LoopDesignButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LoopDesignButton.Image = My.Resources.Resources.filter
        resources.ApplyResources(Me.LoopDesignButton, "LoopDesignButton")
        Me.LoopDesignButton.Name = "LoopDesignButton"
        Me.ToolTip1.SetToolTip(Me.LoopDesignButton, resources.GetString("LoopDesignButton.ToolTip"))
        Me.LoopDesignButton.UseVisualStyleBackColor = True
        '
        'ParamTabControl
        '
        Me.ParamTabControl.Controls.Add(Me.TabPage1)
        Me.ParamTabControl.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.ParamTabControl, "ParamTabControl")
        Me.ParamTabControl.Name = "ParamTabControl"
        Me.ParamTabControl.SelectedIndex = 0
        Me.ParamTabControl.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.TdCalcBox00)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.OutDsgn0Label00)
        Me.TabPage1.Controls.Add(Me.Label85)
        Me.TabPage1.Controls.Add(Me.OINVDsgnBox00)
        Me.TabPage1.Controls.Add(Me.ADELDsgnBox00)
        Me.TabPage1.Controls.Add(Me.FoutCalcBox00)
        Me.TabPage1.Controls.Add(Me.Label91)
        Me.TabPage1.Controls.Add(Me.PDDsgnBox00)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.SRQENDsgnBox00)
        Me.TabPage1.Controls.Add(Me.DDELDsgnBox00)
        Me.TabPage1.Controls.Add(Me.Label81)
        Me.TabPage1.Controls.Add(Me.Label84)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.Label83)
        Me.TabPage1.Controls.Add(Me.Label88)
        Me.TabPage1.Controls.Add(Me.MODEDsgnBox00)
        Me.TabPage1.Controls.Add(Me.MDsgnBox00)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'TdCalcBox00
        '
        Me.TdCalcBox00.BackColor = System.Drawing.SystemColors.Control
        Me.TdCalcBox00.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TdCalcBox00, "TdCalcBox00")
        Me.TdCalcBox00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TdCalcBox00.Name = "TdCalcBox00"
        Me.TdCalcBox00.ReadOnly = True
        Me.TdCalcBox00.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TdCalcBox00, resources.GetString("TdCalcBox00.ToolTip"))
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'OutDsgn0Label00
        '
        resources.ApplyResources(Me.OutDsgn0Label00, "OutDsgn0Label00")
        Me.OutDsgn0Label00.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OutDsgn0Label00.Name = "OutDsgn0Label00"
        '
        'Label85
        '
        resources.ApplyResources(Me.Label85, "Label85")
        Me.Label85.Name = "Label85"
        '
        'OINVDsgnBox00
        '
        resources.ApplyResources(Me.OINVDsgnBox00, "OINVDsgnBox00")
        Me.OINVDsgnBox00.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OINVDsgnBox00.Name = "OINVDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.OINVDsgnBox00, resources.GetString("OINVDsgnBox00.ToolTip"))
        Me.OINVDsgnBox00.UseVisualStyleBackColor = True
        '
        'ADELDsgnBox00
        '
        Me.ADELDsgnBox00.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ADELDsgnBox00.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ADELDsgnBox00.DropDownHeight = 110
        Me.ADELDsgnBox00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ADELDsgnBox00.DropDownWidth = 100
        Me.ADELDsgnBox00.FormattingEnabled = True
        resources.ApplyResources(Me.ADELDsgnBox00, "ADELDsgnBox00")
        Me.ADELDsgnBox00.Items.AddRange(New Object() {resources.GetString("ADELDsgnBox00.Items"), resources.GetString("ADELDsgnBox00.Items1")})
        Me.ADELDsgnBox00.Name = "ADELDsgnBox00"
        '
        'FoutCalcBox00
        '
        Me.FoutCalcBox00.BackColor = System.Drawing.SystemColors.Control
        Me.FoutCalcBox00.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FoutCalcBox00, "FoutCalcBox00")
        Me.FoutCalcBox00.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FoutCalcBox00.Name = "FoutCalcBox00"
        Me.FoutCalcBox00.ReadOnly = True
        Me.FoutCalcBox00.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FoutCalcBox00, resources.GetString("FoutCalcBox00.ToolTip"))
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.Name = "Label91"
        '
        'PDDsgnBox00
        '
        Me.PDDsgnBox00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.PDDsgnBox00.DropDownWidth = 176
        Me.PDDsgnBox00.FormatString = "0"
        Me.PDDsgnBox00.FormattingEnabled = True
        resources.ApplyResources(Me.PDDsgnBox00, "PDDsgnBox00")
        Me.PDDsgnBox00.Name = "PDDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.PDDsgnBox00, resources.GetString("PDDsgnBox00.ToolTip"))
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'SRQENDsgnBox00
        '
        resources.ApplyResources(Me.SRQENDsgnBox00, "SRQENDsgnBox00")
        Me.SRQENDsgnBox00.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SRQENDsgnBox00.Name = "SRQENDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.SRQENDsgnBox00, resources.GetString("SRQENDsgnBox00.ToolTip"))
        Me.SRQENDsgnBox00.UseVisualStyleBackColor = True
        '
        'DDELDsgnBox00
        '
        resources.ApplyResources(Me.DDELDsgnBox00, "DDELDsgnBox00")
        Me.DDELDsgnBox00.Name = "DDELDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.DDELDsgnBox00, resources.GetString("DDELDsgnBox00.ToolTip"))
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'MODEDsgnBox00
        '
        Me.MODEDsgnBox00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MODEDsgnBox00.DropDownWidth = 240
        resources.ApplyResources(Me.MODEDsgnBox00, "MODEDsgnBox00")
        Me.MODEDsgnBox00.FormattingEnabled = True
        Me.MODEDsgnBox00.Name = "MODEDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.MODEDsgnBox00, resources.GetString("MODEDsgnBox00.ToolTip"))
        '
        'MDsgnBox00
        '
        resources.ApplyResources(Me.MDsgnBox00, "MDsgnBox00")
        Me.MDsgnBox00.Name = "MDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.MDsgnBox00, resources.GetString("MDsgnBox00.ToolTip"))
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Controls.Add(Me.GroupBox22)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label87)
        Me.GroupBox8.Controls.Add(Me.Label86)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label125)
        Me.GroupBox8.Controls.Add(Me.SYSCTDsgnBox)
        Me.GroupBox8.Controls.Add(Me.PARSYNCDsgnBox)
        Me.GroupBox8.Controls.Add(Me.Label70)
        Me.GroupBox8.Controls.Add(Me.SRQMDDsgnBox)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'Label87
        '
        resources.ApplyResources(Me.Label87, "Label87")
        Me.Label87.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label87.Name = "Label87"
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Name = "Label30"
        '
        'Label125
        '
        resources.ApplyResources(Me.Label125, "Label125")
        Me.Label125.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label125.Name = "Label125"
        '
        'SYSCTDsgnBox
        '
        Me.SYSCTDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.SYSCTDsgnBox, "SYSCTDsgnBox")
        Me.SYSCTDsgnBox.FormattingEnabled = True
        Me.SYSCTDsgnBox.Items.AddRange(New Object() {resources.GetString("SYSCTDsgnBox.Items"), resources.GetString("SYSCTDsgnBox.Items1"), resources.GetString("SYSCTDsgnBox.Items2"), resources.GetString("SYSCTDsgnBox.Items3")})
        Me.SYSCTDsgnBox.Name = "SYSCTDsgnBox"
        Me.ToolTip1.SetToolTip(Me.SYSCTDsgnBox, resources.GetString("SYSCTDsgnBox.ToolTip"))
        '
        'PARSYNCDsgnBox
        '
        Me.PARSYNCDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.PARSYNCDsgnBox, "PARSYNCDsgnBox")
        Me.PARSYNCDsgnBox.FormattingEnabled = True
        Me.PARSYNCDsgnBox.Items.AddRange(New Object() {resources.GetString("PARSYNCDsgnBox.Items"), resources.GetString("PARSYNCDsgnBox.Items1")})
        Me.PARSYNCDsgnBox.Name = "PARSYNCDsgnBox"
        Me.ToolTip1.SetToolTip(Me.PARSYNCDsgnBox, resources.GetString("PARSYNCDsgnBox.ToolTip"))
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label70.Name = "Label70"
        '
        'SRQMDDsgnBox
        '
        Me.SRQMDDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.SRQMDDsgnBox, "SRQMDDsgnBox")
        Me.SRQMDDsgnBox.FormattingEnabled = True
        Me.SRQMDDsgnBox.Items.AddRange(New Object() {resources.GetString("SRQMDDsgnBox.Items"), resources.GetString("SRQMDDsgnBox.Items1")})
        Me.SRQMDDsgnBox.Name = "SRQMDDsgnBox"
        Me.ToolTip1.SetToolTip(Me.SRQMDDsgnBox, resources.GetString("SRQMDDsgnBox.ToolTip"))
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.FILTRDsgnBox)
        Me.GroupBox7.Controls.Add(Me.FILTVDsgnLockBox)
        Me.GroupBox7.Controls.Add(Me.FILTVDsgnBox)
        Me.GroupBox7.Controls.Add(Me.FILTRDsgnLockBox)
        Me.GroupBox7.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'FILTRDsgnBox
        '
        Me.FILTRDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.FILTRDsgnBox, "FILTRDsgnBox")
        Me.FILTRDsgnBox.FormattingEnabled = True
        Me.FILTRDsgnBox.Items.AddRange(New Object() {resources.GetString("FILTRDsgnBox.Items"), resources.GetString("FILTRDsgnBox.Items1")})
        Me.FILTRDsgnBox.Name = "FILTRDsgnBox"
        Me.ToolTip1.SetToolTip(Me.FILTRDsgnBox, resources.GetString("FILTRDsgnBox.ToolTip"))
        '
        'FILTVDsgnLockBox
        '
        Me.FILTVDsgnLockBox.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.FILTVDsgnLockBox, "FILTVDsgnLockBox")
        Me.FILTVDsgnLockBox.Name = "FILTVDsgnLockBox"
        Me.FILTVDsgnLockBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FILTVDsgnLockBox, resources.GetString("FILTVDsgnLockBox.ToolTip"))
        Me.FILTVDsgnLockBox.UseVisualStyleBackColor = True
        '
        'FILTVDsgnBox
        '
        Me.FILTVDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.FILTVDsgnBox, "FILTVDsgnBox")
        Me.FILTVDsgnBox.FormattingEnabled = True
        Me.FILTVDsgnBox.Items.AddRange(New Object() {resources.GetString("FILTVDsgnBox.Items"), resources.GetString("FILTVDsgnBox.Items1")})
        Me.FILTVDsgnBox.Name = "FILTVDsgnBox"
        Me.ToolTip1.SetToolTip(Me.FILTVDsgnBox, resources.GetString("FILTVDsgnBox.ToolTip"))
        '
        'FILTRDsgnLockBox
        '
        Me.FILTRDsgnLockBox.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.FILTRDsgnLockBox, "FILTRDsgnLockBox")
        Me.FILTRDsgnLockBox.Name = "FILTRDsgnLockBox"
        Me.FILTRDsgnLockBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FILTRDsgnLockBox, resources.GetString("FILTRDsgnLockBox.ToolTip"))
        Me.FILTRDsgnLockBox.UseVisualStyleBackColor = True
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Name = "Label26"
        '
        'GroupBox22
        '
        Me.GroupBox22.Controls.Add(Me.RAODsgnBox)
        Me.GroupBox22.Controls.Add(Me.Label29)
        Me.GroupBox22.Controls.Add(Me.RDsgnBox)
        Me.GroupBox22.Controls.Add(Me.NDsgnBox)
        Me.GroupBox22.Controls.Add(Me.Label40)
        Me.GroupBox22.Controls.Add(Me.LKWINDsgnBox)
        Me.GroupBox22.Controls.Add(Me.IcpDsgnBox)
        Me.GroupBox22.Controls.Add(Me.Label39)
        Me.GroupBox22.Controls.Add(Me.Label164)
        Me.GroupBox22.Controls.Add(Me.Label27)
        Me.GroupBox22.Controls.Add(Me.NDsgnLockBox)
        Me.GroupBox22.Controls.Add(Me.RDsgnLockBox)
        Me.GroupBox22.Controls.Add(Me.Label31)
        Me.GroupBox22.Controls.Add(Me.LKWINDsgnLockBox)
        resources.ApplyResources(Me.GroupBox22, "GroupBox22")
        Me.GroupBox22.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox22.Name = "GroupBox22"
        Me.GroupBox22.TabStop = False
        '
        'RAODsgnBox
        '
        Me.RAODsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.RAODsgnBox, "RAODsgnBox")
        Me.RAODsgnBox.FormattingEnabled = True
        Me.RAODsgnBox.Items.AddRange(New Object() {resources.GetString("RAODsgnBox.Items"), resources.GetString("RAODsgnBox.Items1")})
        Me.RAODsgnBox.Name = "RAODsgnBox"
        Me.ToolTip1.SetToolTip(Me.RAODsgnBox, resources.GetString("RAODsgnBox.ToolTip"))
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Name = "Label29"
        '
        'RDsgnBox
        '
        resources.ApplyResources(Me.RDsgnBox, "RDsgnBox")
        Me.RDsgnBox.Name = "RDsgnBox"
        Me.ToolTip1.SetToolTip(Me.RDsgnBox, resources.GetString("RDsgnBox.ToolTip"))
        '
        'NDsgnBox
        '
        resources.ApplyResources(Me.NDsgnBox, "NDsgnBox")
        Me.NDsgnBox.Name = "NDsgnBox"
        Me.ToolTip1.SetToolTip(Me.NDsgnBox, resources.GetString("NDsgnBox.ToolTip"))
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Name = "Label40"
        '
        'LKWINDsgnBox
        '
        Me.LKWINDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.LKWINDsgnBox, "LKWINDsgnBox")
        Me.LKWINDsgnBox.FormattingEnabled = True
        Me.LKWINDsgnBox.Items.AddRange(New Object() {resources.GetString("LKWINDsgnBox.Items"), resources.GetString("LKWINDsgnBox.Items1"), resources.GetString("LKWINDsgnBox.Items2"), resources.GetString("LKWINDsgnBox.Items3"), resources.GetString("LKWINDsgnBox.Items4"), resources.GetString("LKWINDsgnBox.Items5"), resources.GetString("LKWINDsgnBox.Items6"), resources.GetString("LKWINDsgnBox.Items7")})
        Me.LKWINDsgnBox.Name = "LKWINDsgnBox"
        Me.ToolTip1.SetToolTip(Me.LKWINDsgnBox, resources.GetString("LKWINDsgnBox.ToolTip"))
        '
        'IcpDsgnBox
        '
        Me.IcpDsgnBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.IcpDsgnBox, "IcpDsgnBox")
        Me.IcpDsgnBox.FormattingEnabled = True
        Me.IcpDsgnBox.Items.AddRange(New Object() {resources.GetString("IcpDsgnBox.Items"), resources.GetString("IcpDsgnBox.Items1"), resources.GetString("IcpDsgnBox.Items2"), resources.GetString("IcpDsgnBox.Items3"), resources.GetString("IcpDsgnBox.Items4"), resources.GetString("IcpDsgnBox.Items5"), resources.GetString("IcpDsgnBox.Items6"), resources.GetString("IcpDsgnBox.Items7")})
        Me.IcpDsgnBox.Name = "IcpDsgnBox"
        Me.ToolTip1.SetToolTip(Me.IcpDsgnBox, resources.GetString("IcpDsgnBox.ToolTip"))
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Name = "Label39"
        '
        'Label164
        '
        resources.ApplyResources(Me.Label164, "Label164")
        Me.Label164.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label164.Name = "Label164"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Name = "Label27"
        '
        'NDsgnLockBox
        '
        resources.ApplyResources(Me.NDsgnLockBox, "NDsgnLockBox")
        Me.NDsgnLockBox.Name = "NDsgnLockBox"
        Me.NDsgnLockBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.NDsgnLockBox, resources.GetString("NDsgnLockBox.ToolTip"))
        Me.NDsgnLockBox.UseVisualStyleBackColor = True
        '
        'RDsgnLockBox
        '
        resources.ApplyResources(Me.RDsgnLockBox, "RDsgnLockBox")
        Me.RDsgnLockBox.Name = "RDsgnLockBox"
        Me.RDsgnLockBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.RDsgnLockBox, resources.GetString("RDsgnLockBox.ToolTip"))
        Me.RDsgnLockBox.UseVisualStyleBackColor = True
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Name = "Label31"
        '
        'LKWINDsgnLockBox
        '
        Me.LKWINDsgnLockBox.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.LKWINDsgnLockBox, "LKWINDsgnLockBox")
        Me.LKWINDsgnLockBox.Name = "LKWINDsgnLockBox"
        Me.LKWINDsgnLockBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.LKWINDsgnLockBox, resources.GetString("LKWINDsgnLockBox.ToolTip"))
        Me.LKWINDsgnLockBox.UseVisualStyleBackColor = True
        '
        'SuggestButton
        '
        Me.SuggestButton.BackColor = System.Drawing.Color.Transparent
        Me.SuggestButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SuggestButton.Image = My.Resources.Resources.compute
        resources.ApplyResources(Me.SuggestButton, "SuggestButton")
        Me.SuggestButton.Name = "SuggestButton"
        Me.ToolTip1.SetToolTip(Me.SuggestButton, resources.GetString("SuggestButton.ToolTip"))
        Me.SuggestButton.UseVisualStyleBackColor = False
        '
        'CalcFreqUpdateButton
        '
        Me.CalcFreqUpdateButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CalcFreqUpdateButton.Image = My.Resources.Resources.calculator
        resources.ApplyResources(Me.CalcFreqUpdateButton, "CalcFreqUpdateButton")
        Me.CalcFreqUpdateButton.Name = "CalcFreqUpdateButton"
        Me.ToolTip1.SetToolTip(Me.CalcFreqUpdateButton, resources.GetString("CalcFreqUpdateButton.ToolTip"))
        Me.CalcFreqUpdateButton.UseVisualStyleBackColor = True
        '
        'LoopFilterGroupBox
        '
        Me.LoopFilterGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.LoopFilterGroupBox.Controls.Add(Me.Label95)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label145)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label96)
        Me.LoopFilterGroupBox.Controls.Add(Me.C3DsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label142)
        Me.LoopFilterGroupBox.Controls.Add(Me.R2DsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label43)
        Me.LoopFilterGroupBox.Controls.Add(Me.RzDsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.KvcoCalcBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label101)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label35)
        Me.LoopFilterGroupBox.Controls.Add(Me.C2DsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label45)
        Me.LoopFilterGroupBox.Controls.Add(Me.CiDsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label38)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label42)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label99)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label37)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label36)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label97)
        Me.LoopFilterGroupBox.Controls.Add(Me.L1DsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.L1DsgnLockBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label41)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label98)
        Me.LoopFilterGroupBox.Controls.Add(Me.R1DsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.CpDsgnBox)
        Me.LoopFilterGroupBox.Controls.Add(Me.Label100)
        resources.ApplyResources(Me.LoopFilterGroupBox, "LoopFilterGroupBox")
        Me.LoopFilterGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.LoopFilterGroupBox.Name = "LoopFilterGroupBox"
        Me.LoopFilterGroupBox.TabStop = False
        '
        'Label95
        '
        resources.ApplyResources(Me.Label95, "Label95")
        Me.Label95.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label95.Name = "Label95"
        '
        'Label145
        '
        resources.ApplyResources(Me.Label145, "Label145")
        Me.Label145.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label145.Name = "Label145"
        '
        'Label96
        '
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label96, "Label96")
        Me.Label96.Name = "Label96"
        '
        'C3DsgnBox
        '
        resources.ApplyResources(Me.C3DsgnBox, "C3DsgnBox")
        Me.C3DsgnBox.Name = "C3DsgnBox"
        Me.ToolTip1.SetToolTip(Me.C3DsgnBox, resources.GetString("C3DsgnBox.ToolTip"))
        '
        'Label142
        '
        Me.Label142.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label142, "Label142")
        Me.Label142.Name = "Label142"
        '
        'R2DsgnBox
        '
        resources.ApplyResources(Me.R2DsgnBox, "R2DsgnBox")
        Me.R2DsgnBox.Name = "R2DsgnBox"
        Me.ToolTip1.SetToolTip(Me.R2DsgnBox, resources.GetString("R2DsgnBox.ToolTip"))
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Name = "Label43"
        '
        'RzDsgnBox
        '
        resources.ApplyResources(Me.RzDsgnBox, "RzDsgnBox")
        Me.RzDsgnBox.Name = "RzDsgnBox"
        Me.ToolTip1.SetToolTip(Me.RzDsgnBox, resources.GetString("RzDsgnBox.ToolTip"))
        '
        'KvcoCalcBox
        '
        Me.KvcoCalcBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.KvcoCalcBox, "KvcoCalcBox")
        Me.KvcoCalcBox.Name = "KvcoCalcBox"
        Me.KvcoCalcBox.ReadOnly = True
        Me.KvcoCalcBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.KvcoCalcBox, resources.GetString("KvcoCalcBox.ToolTip"))
        '
        'Label101
        '
        resources.ApplyResources(Me.Label101, "Label101")
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.Name = "Label101"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Name = "Label35"
        '
        'C2DsgnBox
        '
        resources.ApplyResources(Me.C2DsgnBox, "C2DsgnBox")
        Me.C2DsgnBox.Name = "C2DsgnBox"
        Me.ToolTip1.SetToolTip(Me.C2DsgnBox, resources.GetString("C2DsgnBox.ToolTip"))
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label45.Name = "Label45"
        '
        'CiDsgnBox
        '
        resources.ApplyResources(Me.CiDsgnBox, "CiDsgnBox")
        Me.CiDsgnBox.Name = "CiDsgnBox"
        Me.ToolTip1.SetToolTip(Me.CiDsgnBox, resources.GetString("CiDsgnBox.ToolTip"))
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Name = "Label38"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label42.Name = "Label42"
        '
        'Label99
        '
        resources.ApplyResources(Me.Label99, "Label99")
        Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label99.Name = "Label99"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Name = "Label37"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Name = "Label36"
        '
        'Label97
        '
        resources.ApplyResources(Me.Label97, "Label97")
        Me.Label97.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label97.Name = "Label97"
        '
        'L1DsgnBox
        '
        resources.ApplyResources(Me.L1DsgnBox, "L1DsgnBox")
        Me.L1DsgnBox.Name = "L1DsgnBox"
        Me.ToolTip1.SetToolTip(Me.L1DsgnBox, resources.GetString("L1DsgnBox.ToolTip"))
        '
        'L1DsgnLockBox
        '
        resources.ApplyResources(Me.L1DsgnLockBox, "L1DsgnLockBox")
        Me.L1DsgnLockBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.L1DsgnLockBox.Name = "L1DsgnLockBox"
        Me.L1DsgnLockBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.L1DsgnLockBox, resources.GetString("L1DsgnLockBox.ToolTip"))
        Me.L1DsgnLockBox.UseVisualStyleBackColor = True
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Name = "Label41"
        '
        'Label98
        '
        resources.ApplyResources(Me.Label98, "Label98")
        Me.Label98.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label98.Name = "Label98"
        '
        'R1DsgnBox
        '
        resources.ApplyResources(Me.R1DsgnBox, "R1DsgnBox")
        Me.R1DsgnBox.Name = "R1DsgnBox"
        Me.ToolTip1.SetToolTip(Me.R1DsgnBox, resources.GetString("R1DsgnBox.ToolTip"))
        '
        'CpDsgnBox
        '
        resources.ApplyResources(Me.CpDsgnBox, "CpDsgnBox")
        Me.CpDsgnBox.Name = "CpDsgnBox"
        Me.ToolTip1.SetToolTip(Me.CpDsgnBox, resources.GetString("CpDsgnBox.ToolTip"))
        '
        'Label100
        '
        resources.ApplyResources(Me.Label100, "Label100")
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.Name = "Label100"
        '
        'SimTabPage
        '
        Me.SimTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.SimTabPage, "SimTabPage")
        Me.SimTabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SimTabPage.Controls.Add(Me.plotChart1)
        Me.SimTabPage.Controls.Add(Me.GroupBox5)
        Me.SimTabPage.Controls.Add(Me.PlotButton)
        Me.SimTabPage.Controls.Add(Me.OutputGroupBox)
        Me.SimTabPage.Controls.Add(Me.GroupBox4)
        Me.SimTabPage.Name = "SimTabPage"
        '
        'plotChart1
        '
        TextAnnotation1.Alignment = System.Drawing.ContentAlignment.BottomLeft
        TextAnnotation1.AnchorAlignment = System.Drawing.ContentAlignment.MiddleCenter
        TextAnnotation1.Height = 5.0R
        TextAnnotation1.Name = "pointText"
        TextAnnotation1.Text = "(0.0, 0.0)"
        TextAnnotation1.Visible = False
        TextAnnotation1.Width = 20.0R
        TextAnnotation1.X = 0.5R
        TextAnnotation1.Y = 94.5R
        TextAnnotation2.Alignment = System.Drawing.ContentAlignment.TopLeft
        TextAnnotation2.Height = 5.0R
        TextAnnotation2.Name = "statFreq"
        TextAnnotation2.Text = "1234.5678"
        TextAnnotation2.Visible = False
        TextAnnotation2.Width = 14.0R
        TextAnnotation2.X = 85.5R
        TextAnnotation2.Y = 0.5R
        TextAnnotation3.Alignment = System.Drawing.ContentAlignment.TopLeft
        TextAnnotation3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        TextAnnotation3.Height = 10.0R
        TextAnnotation3.Name = "statTitle"
        TextAnnotation3.Text = "DSB Noise"
        TextAnnotation3.Width = 100.0R
        TextAnnotation3.X = 0.0R
        TextAnnotation3.Y = 0.0R
        TextAnnotation4.Alignment = System.Drawing.ContentAlignment.TopLeft
        TextAnnotation4.Height = 80.0R
        TextAnnotation4.IsMultiline = True
        TextAnnotation4.Name = "statData"
        TextAnnotation4.Text = "statData"
        TextAnnotation4.Width = 100.0R
        TextAnnotation4.X = 0.0R
        TextAnnotation4.Y = 10.5R
        AnnotationGroup1.Annotations.Add(TextAnnotation3)
        AnnotationGroup1.Annotations.Add(TextAnnotation4)
        AnnotationGroup1.Height = 40.0R
        AnnotationGroup1.Name = "statGroup"
        AnnotationGroup1.Visible = False
        AnnotationGroup1.Width = 14.0R
        AnnotationGroup1.X = 85.5R
        AnnotationGroup1.Y = 4.0R
        Me.plotChart1.Annotations.Add(TextAnnotation1)
        Me.plotChart1.Annotations.Add(TextAnnotation2)
        Me.plotChart1.Annotations.Add(AnnotationGroup1)
        Me.plotChart1.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea5.AxisX.IsLabelAutoFit = False
        ChartArea5.AxisX.LabelAutoFitMaxFontSize = 9
        ChartArea5.AxisX.LabelAutoFitMinFontSize = 7
        ChartArea5.AxisX.LabelStyle.Format = "0.#"
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea5.AxisX.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea5.AxisX.Title = "Offset Frequency (Hz)"
        ChartArea5.AxisX2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea5.AxisY.IsLabelAutoFit = False
        ChartArea5.AxisY.LabelAutoFitMaxFontSize = 9
        ChartArea5.AxisY.LabelAutoFitMinFontSize = 7
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea5.AxisY.MinorGrid.LineColor = System.Drawing.Color.Silver
        ChartArea5.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea5.AxisY.Title = "( dBc )"
        ChartArea5.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea5.CursorX.AutoScroll = False
        ChartArea5.CursorX.Interval = 0.05R
        ChartArea5.CursorX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea5.CursorY.AutoScroll = False
        ChartArea5.CursorY.Interval = 0.05R
        ChartArea5.CursorY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea5.InnerPlotPosition.Auto = False
        ChartArea5.InnerPlotPosition.Height = 79.0!
        ChartArea5.InnerPlotPosition.Width = 89.0!
        ChartArea5.InnerPlotPosition.X = 11.0!
        ChartArea5.InnerPlotPosition.Y = 9.0!
        ChartArea5.Name = "ChartArea1"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 100.0!
        ChartArea5.Position.Width = 83.0!
        Me.plotChart1.ChartAreas.Add(ChartArea5)
        Me.plotChart1.Cursor = System.Windows.Forms.Cursors.Cross
        Legend5.Alignment = System.Drawing.StringAlignment.Far
        Legend5.BorderColor = System.Drawing.Color.DarkGray
        Legend5.DockedToChartArea = "ChartArea1"
        Legend5.Enabled = False
        Legend5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.3!)
        Legend5.IsDockedInsideChartArea = False
        Legend5.IsTextAutoFit = False
        Legend5.Name = "Legend1"
        Legend5.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.plotChart1.Legends.Add(Legend5)
        resources.ApplyResources(Me.plotChart1, "plotChart1")
    End Sub

End Class
