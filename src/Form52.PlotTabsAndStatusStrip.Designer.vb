Option Strict On '03-20-2009
Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Imports System.Drawing.Printing.PrintDocument
Imports System.Text


Partial Public Class Form52
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form52))
        Dim plotSeries0 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotSeries12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim plotAxisXSeries As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscArea As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim oscLegend As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim oscSeries0 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeries13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim oscSeriesMarker As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.plotChart1.Name = "plotChart1"
        plotSeries0.BorderWidth = 3
        plotSeries0.ChartArea = "ChartArea1"
        plotSeries0.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries0.Color = System.Drawing.Color.Red
        plotSeries0.IsVisibleInLegend = False
        plotSeries0.Legend = "Legend1"
        plotSeries0.Name = "series0"
        plotSeries1.BorderWidth = 3
        plotSeries1.ChartArea = "ChartArea1"
        plotSeries1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries1.Color = System.Drawing.Color.Blue
        plotSeries1.Legend = "Legend1"
        plotSeries1.Name = "series1"
        plotSeries2.BorderWidth = 3
        plotSeries2.ChartArea = "ChartArea1"
        plotSeries2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries2.Color = System.Drawing.Color.Magenta
        plotSeries2.Legend = "Legend1"
        plotSeries2.Name = "series2"
        plotSeries3.BorderWidth = 3
        plotSeries3.ChartArea = "ChartArea1"
        plotSeries3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries3.Color = System.Drawing.Color.Cyan
        plotSeries3.Legend = "Legend1"
        plotSeries3.Name = "series3"
        plotSeries4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        plotSeries4.BorderWidth = 3
        plotSeries4.ChartArea = "ChartArea1"
        plotSeries4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries4.Color = System.Drawing.Color.Green
        plotSeries4.Legend = "Legend1"
        plotSeries4.Name = "series4"
        plotSeries5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        plotSeries5.BorderWidth = 3
        plotSeries5.ChartArea = "ChartArea1"
        plotSeries5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries5.Color = System.Drawing.Color.Orange
        plotSeries5.Legend = "Legend1"
        plotSeries5.Name = "series5"
        plotSeries6.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDotDot
        plotSeries6.BorderWidth = 3
        plotSeries6.ChartArea = "ChartArea1"
        plotSeries6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries6.Color = System.Drawing.Color.Purple
        plotSeries6.Legend = "Legend1"
        plotSeries6.Name = "series6"
        plotSeries7.BorderWidth = 3
        plotSeries7.ChartArea = "ChartArea1"
        plotSeries7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries7.Color = System.Drawing.Color.FromArgb(255, 128, 128)
        plotSeries7.Legend = "Legend1"
        plotSeries7.Name = "Series7"
        plotSeries8.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        plotSeries8.BorderWidth = 3
        plotSeries8.ChartArea = "ChartArea1"
        plotSeries8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries8.Color = System.Drawing.Color.FromArgb(255, 192, 128)
        plotSeries8.Legend = "Legend1"
        plotSeries8.Name = "Series8"
        plotSeries9.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDot
        plotSeries9.BorderWidth = 3
        plotSeries9.ChartArea = "ChartArea1"
        plotSeries9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries9.Color = System.Drawing.Color.FromArgb(192, 192, 0)
        plotSeries9.Legend = "Legend1"
        plotSeries9.Name = "Series9"
        plotSeries10.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.DashDotDot
        plotSeries10.BorderWidth = 3
        plotSeries10.ChartArea = "ChartArea1"
        plotSeries10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries10.Color = System.Drawing.Color.FromArgb(0, 192, 0)
        plotSeries10.Legend = "Legend1"
        plotSeries10.Name = "Series10"
        plotSeries11.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        plotSeries11.BorderWidth = 3
        plotSeries11.ChartArea = "ChartArea1"
        plotSeries11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries11.Color = System.Drawing.Color.FromArgb(128, 128, 255)
        plotSeries11.Legend = "Legend1"
        plotSeries11.Name = "Series11"
        plotSeries12.BorderWidth = 3
        plotSeries12.ChartArea = "ChartArea1"
        plotSeries12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotSeries12.Color = System.Drawing.Color.Purple
        plotSeries12.Legend = "Legend1"
        plotSeries12.Name = "Series12"
        plotAxisXSeries.BorderWidth = 0
        plotAxisXSeries.ChartArea = "ChartArea1"
        plotAxisXSeries.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        plotAxisXSeries.IsVisibleInLegend = False
        plotAxisXSeries.Legend = "Legend1"
        plotAxisXSeries.Name = "axisX"
        Me.plotChart1.Series.Add(plotSeries0)
        Me.plotChart1.Series.Add(plotSeries1)
        Me.plotChart1.Series.Add(plotSeries2)
        Me.plotChart1.Series.Add(plotSeries3)
        Me.plotChart1.Series.Add(plotSeries4)
        Me.plotChart1.Series.Add(plotSeries5)
        Me.plotChart1.Series.Add(plotSeries6)
        Me.plotChart1.Series.Add(plotSeries7)
        Me.plotChart1.Series.Add(plotSeries8)
        Me.plotChart1.Series.Add(plotSeries9)
        Me.plotChart1.Series.Add(plotSeries10)
        Me.plotChart1.Series.Add(plotSeries11)
        Me.plotChart1.Series.Add(plotSeries12)
        Me.plotChart1.Series.Add(plotAxisXSeries)
        Me.plotChart1.SuppressExceptions = True
        Me.ToolTip1.SetToolTip(Me.plotChart1, resources.GetString("plotChart1.ToolTip"))
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label73)
        Me.GroupBox5.Controls.Add(Me.DivisionsGraphBox)
        Me.GroupBox5.Controls.Add(Me.YScaleGraphBox)
        Me.GroupBox5.Controls.Add(Me.Label78)
        Me.GroupBox5.Controls.Add(Me.Label80)
        Me.GroupBox5.Controls.Add(Me.YMinGraphBox)
        Me.GroupBox5.Controls.Add(Me.Label82)
        Me.GroupBox5.Controls.Add(Me.YMaxGraphBox)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label73.Name = "Label73"
        resources.ApplyResources(Me.DivisionsGraphBox, "DivisionsGraphBox")
        Me.DivisionsGraphBox.Name = "DivisionsGraphBox"
        Me.DivisionsGraphBox.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.DivisionsGraphBox, resources.GetString("DivisionsGraphBox.ToolTip"))
        Me.YScaleGraphBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.YScaleGraphBox, "YScaleGraphBox")
        Me.YScaleGraphBox.FormattingEnabled = True
        Me.YScaleGraphBox.Items.AddRange(New Object() {resources.GetString("YScaleGraphBox.Items"), resources.GetString("YScaleGraphBox.Items1")})
        Me.YScaleGraphBox.Name = "YScaleGraphBox"
        Me.YScaleGraphBox.Sorted = True
        Me.ToolTip1.SetToolTip(Me.YScaleGraphBox, resources.GetString("YScaleGraphBox.ToolTip"))
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label78.Name = "Label78"
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label80.Name = "Label80"
        resources.ApplyResources(Me.YMinGraphBox, "YMinGraphBox")
        Me.YMinGraphBox.Name = "YMinGraphBox"
        Me.YMinGraphBox.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.YMinGraphBox, resources.GetString("YMinGraphBox.ToolTip"))
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label82.Name = "Label82"
        resources.ApplyResources(Me.YMaxGraphBox, "YMaxGraphBox")
        Me.YMaxGraphBox.Name = "YMaxGraphBox"
        Me.YMaxGraphBox.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.YMaxGraphBox, resources.GetString("YMaxGraphBox.ToolTip"))
        '
        'PlotButton
        '
        resources.ApplyResources(Me.PlotButton, "PlotButton")
        Me.PlotButton.Image = My.Resources.Resources.graph_trace
        Me.PlotButton.Name = "PlotButton"
        Me.ToolTip1.SetToolTip(Me.PlotButton, resources.GetString("PlotButton.ToolTip"))
        Me.PlotButton.UseVisualStyleBackColor = True
        '
        'OutputGroupBox
        '
        Me.OutputGroupBox.BackColor = System.Drawing.Color.Transparent
        Me.OutputGroupBox.Controls.Add(Me.OutputPlotListBox)
        Me.OutputGroupBox.Controls.Add(Me.TotalNoiseButton)
        Me.OutputGroupBox.Controls.Add(Me.VCONoiseButton)
        Me.OutputGroupBox.Controls.Add(Me.RefNoiseButton)
        Me.OutputGroupBox.Controls.Add(Me.ClosedLoopButton)
        Me.OutputGroupBox.Controls.Add(Me.OpenLoopButton)
        resources.ApplyResources(Me.OutputGroupBox, "OutputGroupBox")
        Me.OutputGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.OutputGroupBox.Name = "OutputGroupBox"
        Me.OutputGroupBox.TabStop = False
        Me.OutputPlotListBox.CheckOnClick = True
        resources.ApplyResources(Me.OutputPlotListBox, "OutputPlotListBox")
        Me.OutputPlotListBox.FormattingEnabled = True
        Me.OutputPlotListBox.Items.AddRange(New Object() {resources.GetString("OutputPlotListBox.Items"), resources.GetString("OutputPlotListBox.Items1"), resources.GetString("OutputPlotListBox.Items2")})
        Me.OutputPlotListBox.Name = "OutputPlotListBox"
        Me.ToolTip1.SetToolTip(Me.OutputPlotListBox, resources.GetString("OutputPlotListBox.ToolTip"))
        resources.ApplyResources(Me.TotalNoiseButton, "TotalNoiseButton")
        Me.TotalNoiseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TotalNoiseButton.Name = "TotalNoiseButton"
        Me.TotalNoiseButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.TotalNoiseButton, resources.GetString("TotalNoiseButton.ToolTip"))
        Me.TotalNoiseButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.VCONoiseButton, "VCONoiseButton")
        Me.VCONoiseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VCONoiseButton.Name = "VCONoiseButton"
        Me.VCONoiseButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.VCONoiseButton, resources.GetString("VCONoiseButton.ToolTip"))
        Me.VCONoiseButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RefNoiseButton, "RefNoiseButton")
        Me.RefNoiseButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RefNoiseButton.Name = "RefNoiseButton"
        Me.RefNoiseButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.RefNoiseButton, resources.GetString("RefNoiseButton.ToolTip"))
        Me.RefNoiseButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.ClosedLoopButton, "ClosedLoopButton")
        Me.ClosedLoopButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ClosedLoopButton.Name = "ClosedLoopButton"
        Me.ClosedLoopButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.ClosedLoopButton, resources.GetString("ClosedLoopButton.ToolTip"))
        Me.ClosedLoopButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.OpenLoopButton, "OpenLoopButton")
        Me.OpenLoopButton.Checked = True
        Me.OpenLoopButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OpenLoopButton.Name = "OpenLoopButton"
        Me.OpenLoopButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.OpenLoopButton, resources.GetString("OpenLoopButton.ToolTip"))
        Me.OpenLoopButton.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.XscaleGraphBox)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.Label49)
        Me.GroupBox4.Controls.Add(Me.PointsGraphBox)
        Me.GroupBox4.Controls.Add(Me.Label51)
        Me.GroupBox4.Controls.Add(Me.Label52)
        Me.GroupBox4.Controls.Add(Me.StopGraphBox)
        Me.GroupBox4.Controls.Add(Me.Label53)
        Me.GroupBox4.Controls.Add(Me.Label54)
        Me.GroupBox4.Controls.Add(Me.StartGraphBox)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.XscaleGraphBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.XscaleGraphBox, "XscaleGraphBox")
        Me.XscaleGraphBox.FormattingEnabled = True
        Me.XscaleGraphBox.Items.AddRange(New Object() {resources.GetString("XscaleGraphBox.Items"), resources.GetString("XscaleGraphBox.Items1")})
        Me.XscaleGraphBox.Name = "XscaleGraphBox"
        Me.ToolTip1.SetToolTip(Me.XscaleGraphBox, resources.GetString("XscaleGraphBox.ToolTip"))
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Name = "Label47"
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Name = "Label49"
        resources.ApplyResources(Me.PointsGraphBox, "PointsGraphBox")
        Me.PointsGraphBox.Name = "PointsGraphBox"
        Me.ToolTip1.SetToolTip(Me.PointsGraphBox, resources.GetString("PointsGraphBox.ToolTip"))
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label51.Name = "Label51"
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label52.Name = "Label52"
        resources.ApplyResources(Me.StopGraphBox, "StopGraphBox")
        Me.StopGraphBox.Name = "StopGraphBox"
        Me.ToolTip1.SetToolTip(Me.StopGraphBox, resources.GetString("StopGraphBox.ToolTip"))
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label53.Name = "Label53"
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Name = "Label54"
        resources.ApplyResources(Me.StartGraphBox, "StartGraphBox")
        Me.StartGraphBox.Name = "StartGraphBox"
        Me.ToolTip1.SetToolTip(Me.StartGraphBox, resources.GetString("StartGraphBox.ToolTip"))
        '
        'ScopeTabPage
        '
        Me.ScopeTabPage.BackColor = System.Drawing.Color.WhiteSmoke
        resources.ApplyResources(Me.ScopeTabPage, "ScopeTabPage")
        Me.ScopeTabPage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ScopeTabPage.Controls.Add(Me.oscChartNotesBox)
        Me.ScopeTabPage.Controls.Add(Me.oscChart)
        Me.ScopeTabPage.Controls.Add(Me.GroupBox26)
        Me.ScopeTabPage.Controls.Add(Me.plotTimeButton)
        Me.ScopeTabPage.Name = "ScopeTabPage"
        Me.oscChartNotesBox.AcceptsTab = True
        Me.oscChartNotesBox.BackColor = System.Drawing.Color.White
        Me.oscChartNotesBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.oscChartNotesBox.DetectUrls = False
        resources.ApplyResources(Me.oscChartNotesBox, "oscChartNotesBox")
        Me.oscChartNotesBox.Name = "oscChartNotesBox"
        Me.oscChartNotesBox.ReadOnly = True
        Me.oscChartNotesBox.TabStop = False
        '
        'oscChart
        '
        Me.oscChart.AntiAliasing = System.Windows.Forms.DataVisualization.Charting.AntiAliasingStyles.Text
        resources.ApplyResources(Me.oscChart, "oscChart")
        Me.oscChart.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Unscaled
        oscArea.AxisX.Interval = 1.0R
        oscArea.AxisX.IntervalOffset = 0.5R
        oscArea.AxisX.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisX.LabelAutoFitMaxFontSize = 9
        oscArea.AxisX.LabelAutoFitStyle = System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont
        oscArea.AxisX.LabelStyle.Format = "0.###"
        oscArea.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscArea.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisX.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        oscArea.AxisX.ScrollBar.IsPositionedInside = False
        oscArea.AxisX.Title = "Time (ns)"
        oscArea.AxisY.Interval = 1.0R
        oscArea.AxisY.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisY.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisY.IsLabelAutoFit = False
        oscArea.AxisY.LabelAutoFitStyle = System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap
        oscArea.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        oscArea.AxisY.LabelStyle.Format = "0.##"
        oscArea.AxisY.MajorGrid.Enabled = False
        oscArea.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        oscArea.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscArea.AxisY.MajorTickMark.Enabled = False
        oscArea.AxisY.MajorTickMark.TickMarkStyle = System.Windows.Forms.DataVisualization.Charting.TickMarkStyle.InsideArea
        oscArea.AxisY.ScaleView.Zoomable = False
        oscArea.AxisY.ScrollBar.Enabled = False
        oscArea.BackImageWrapMode = System.Windows.Forms.DataVisualization.Charting.ChartImageWrapMode.Unscaled
        oscArea.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        oscArea.CursorX.AutoScroll = False
        oscArea.CursorX.Interval = 5.0E-10R
        oscArea.CursorY.AutoScroll = False
        oscArea.InnerPlotPosition.Auto = False
        oscArea.InnerPlotPosition.Height = 87.0!
        oscArea.InnerPlotPosition.Width = 88.5!
        oscArea.InnerPlotPosition.X = 11.5!
        oscArea.Name = "oscChartArea"
        oscArea.Position.Auto = False
        oscArea.Position.Height = 95.0!
        oscArea.Position.Width = 97.0!
        oscArea.Position.X = 1.5!
        oscArea.Position.Y = 3.0!
        Me.oscChart.ChartAreas.Add(oscArea)
        Me.oscChart.IsSoftShadows = False
        oscLegend.Enabled = False
        oscLegend.Name = "Legend1"
        Me.oscChart.Legends.Add(oscLegend)
        Me.oscChart.Name = "oscChart"
        oscSeries0.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries0.BorderWidth = 3
        oscSeries0.ChartArea = "oscChartArea"
        oscSeries0.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries0.Color = System.Drawing.Color.Maroon
        oscSeries0.Legend = "Legend1"
        oscSeries0.Name = "Series0"
        oscSeries0.SmartLabelStyle.Enabled = False
        oscSeries0.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries0.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        oscSeries1.BorderWidth = 3
        oscSeries1.ChartArea = "oscChartArea"
        oscSeries1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries1.Color = System.Drawing.Color.Maroon
        oscSeries1.CustomProperties = "dTickScale=0.5"
        oscSeries1.Legend = "Legend1"
        oscSeries1.Name = "Series1"
        oscSeries1.SmartLabelStyle.Enabled = False
        oscSeries1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries1.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries2.BorderWidth = 3
        oscSeries2.ChartArea = "oscChartArea"
        oscSeries2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries2.Color = System.Drawing.Color.Maroon
        oscSeries2.CustomProperties = "dTickScale=0.5"
        oscSeries2.Legend = "Legend1"
        oscSeries2.Name = "Series2"
        oscSeries2.SmartLabelStyle.Enabled = False
        oscSeries2.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries2.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries3.BorderWidth = 3
        oscSeries3.ChartArea = "oscChartArea"
        oscSeries3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries3.Color = System.Drawing.Color.Maroon
        oscSeries3.CustomProperties = "dTickScale=0.5"
        oscSeries3.Legend = "Legend1"
        oscSeries3.Name = "Series3"
        oscSeries3.SmartLabelStyle.Enabled = False
        oscSeries3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries3.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries4.BorderWidth = 3
        oscSeries4.ChartArea = "oscChartArea"
        oscSeries4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries4.Color = System.Drawing.Color.Maroon
        oscSeries4.CustomProperties = "dTickScale=0.5"
        oscSeries4.Legend = "Legend1"
        oscSeries4.Name = "Series4"
        oscSeries4.SmartLabelStyle.Enabled = False
        oscSeries4.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries4.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries5.BorderWidth = 3
        oscSeries5.ChartArea = "oscChartArea"
        oscSeries5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries5.Color = System.Drawing.Color.Maroon
        oscSeries5.CustomProperties = "dTickScale=0.5"
        oscSeries5.Legend = "Legend1"
        oscSeries5.Name = "Series5"
        oscSeries5.SmartLabelStyle.Enabled = False
        oscSeries5.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries5.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries6.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries6.BorderWidth = 3
        oscSeries6.ChartArea = "oscChartArea"
        oscSeries6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries6.Color = System.Drawing.Color.Maroon
        oscSeries6.CustomProperties = "dTickScale=0.5"
        oscSeries6.Legend = "Legend1"
        oscSeries6.Name = "Series6"
        oscSeries6.SmartLabelStyle.Enabled = False
        oscSeries6.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries6.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries7.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries7.BorderWidth = 3
        oscSeries7.ChartArea = "oscChartArea"
        oscSeries7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries7.Color = System.Drawing.Color.Maroon
        oscSeries7.CustomProperties = "dTickScale=0.5"
        oscSeries7.Legend = "Legend1"
        oscSeries7.Name = "Series7"
        oscSeries7.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries7.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries8.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries8.BorderWidth = 3
        oscSeries8.ChartArea = "oscChartArea"
        oscSeries8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries8.Color = System.Drawing.Color.Maroon
        oscSeries8.CustomProperties = "dTickScale=0.5"
        oscSeries8.Legend = "Legend1"
        oscSeries8.Name = "Series8"
        oscSeries8.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries8.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries9.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries9.BorderWidth = 3
        oscSeries9.ChartArea = "oscChartArea"
        oscSeries9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries9.Color = System.Drawing.Color.Maroon
        oscSeries9.CustomProperties = "dTickScale=0.5"
        oscSeries9.Legend = "Legend1"
        oscSeries9.Name = "Series9"
        oscSeries9.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries9.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries10.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries10.BorderWidth = 3
        oscSeries10.ChartArea = "oscChartArea"
        oscSeries10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries10.Color = System.Drawing.Color.Maroon
        oscSeries10.CustomProperties = "dTickScale=0.5"
        oscSeries10.Legend = "Legend1"
        oscSeries10.Name = "Series10"
        oscSeries10.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries10.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries11.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries11.BorderWidth = 3
        oscSeries11.ChartArea = "oscChartArea"
        oscSeries11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries11.Color = System.Drawing.Color.Maroon
        oscSeries11.CustomProperties = "dTickScale=0.5"
        oscSeries11.Legend = "Legend1"
        oscSeries11.Name = "Series11"
        oscSeries11.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries11.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries12.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries12.BorderWidth = 3
        oscSeries12.ChartArea = "oscChartArea"
        oscSeries12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries12.Color = System.Drawing.Color.Maroon
        oscSeries12.CustomProperties = "dTickScale=0.5"
        oscSeries12.Legend = "Legend1"
        oscSeries12.Name = "Series12"
        oscSeries12.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries12.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries13.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        oscSeries13.BorderWidth = 3
        oscSeries13.ChartArea = "oscChartArea"
        oscSeries13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeries13.Color = System.Drawing.Color.Maroon
        oscSeries13.CustomProperties = "dTickScale=0.5"
        oscSeries13.Legend = "Legend1"
        oscSeries13.Name = "Series13"
        oscSeries13.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeries13.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Double
        oscSeriesMarker.ChartArea = "oscChartArea"
        oscSeriesMarker.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StepLine
        oscSeriesMarker.Color = System.Drawing.Color.Magenta
        oscSeriesMarker.Legend = "Legend1"
        oscSeriesMarker.Name = "SeriesMarker"
        Me.oscChart.Series.Add(oscSeries0)
        Me.oscChart.Series.Add(oscSeries1)
        Me.oscChart.Series.Add(oscSeries2)
        Me.oscChart.Series.Add(oscSeries3)
        Me.oscChart.Series.Add(oscSeries4)
        Me.oscChart.Series.Add(oscSeries5)
        Me.oscChart.Series.Add(oscSeries6)
        Me.oscChart.Series.Add(oscSeries7)
        Me.oscChart.Series.Add(oscSeries8)
        Me.oscChart.Series.Add(oscSeries9)
        Me.oscChart.Series.Add(oscSeries10)
        Me.oscChart.Series.Add(oscSeries11)
        Me.oscChart.Series.Add(oscSeries12)
        Me.oscChart.Series.Add(oscSeries13)
        Me.oscChart.Series.Add(oscSeriesMarker)
        Me.oscChart.SuppressExceptions = True
        Me.ToolTip1.SetToolTip(Me.oscChart, resources.GetString("oscChart.ToolTip"))
        '
        'GroupBox26
        '
        Me.GroupBox26.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GroupBox26, "GroupBox26")
        Me.GroupBox26.Controls.Add(Me.oscChartFreqBox)
        Me.GroupBox26.Controls.Add(Me.Label71)
        Me.GroupBox26.Controls.Add(Me.Label124)
        Me.GroupBox26.Controls.Add(Me.Label123)
        Me.GroupBox26.Controls.Add(Me.Label122)
        Me.GroupBox26.Controls.Add(Me.Label89)
        Me.GroupBox26.Controls.Add(Me.Label22)
        Me.GroupBox26.Controls.Add(Me.oscChartX2X1Box)
        Me.GroupBox26.Controls.Add(Me.Label21)
        Me.GroupBox26.Controls.Add(Me.oscChartX2Box)
        Me.GroupBox26.Controls.Add(Me.Label20)
        Me.GroupBox26.Controls.Add(Me.oscChartX1Box)
        Me.GroupBox26.Controls.Add(Me.Label19)
        Me.GroupBox26.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox26.Name = "GroupBox26"
        Me.GroupBox26.TabStop = False
        Me.oscChartFreqBox.BackColor = System.Drawing.SystemColors.Window
        Me.oscChartFreqBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.oscChartFreqBox, "oscChartFreqBox")
        Me.oscChartFreqBox.Name = "oscChartFreqBox"
        Me.oscChartFreqBox.ReadOnly = True
        Me.oscChartFreqBox.TabStop = False
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label71.Name = "Label71"
        resources.ApplyResources(Me.Label124, "Label124")
        Me.Label124.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label124.Name = "Label124"
        resources.ApplyResources(Me.Label123, "Label123")
        Me.Label123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label123.Name = "Label123"
        resources.ApplyResources(Me.Label122, "Label122")
        Me.Label122.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label122.Name = "Label122"
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label89.Name = "Label89"
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Name = "Label22"
        Me.oscChartX2X1Box.BackColor = System.Drawing.SystemColors.Window
        Me.oscChartX2X1Box.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.oscChartX2X1Box, "oscChartX2X1Box")
        Me.oscChartX2X1Box.Name = "oscChartX2X1Box"
        Me.oscChartX2X1Box.ReadOnly = True
        Me.oscChartX2X1Box.TabStop = False
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Name = "Label21"
        Me.oscChartX2Box.BackColor = System.Drawing.SystemColors.Window
        Me.oscChartX2Box.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.oscChartX2Box, "oscChartX2Box")
        Me.oscChartX2Box.Name = "oscChartX2Box"
        Me.oscChartX2Box.ReadOnly = True
        Me.oscChartX2Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.oscChartX2Box, resources.GetString("oscChartX2Box.ToolTip"))
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Name = "Label20"
        Me.ToolTip1.SetToolTip(Me.Label20, resources.GetString("Label20.ToolTip"))
        Me.oscChartX1Box.BackColor = System.Drawing.SystemColors.Window
        Me.oscChartX1Box.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.oscChartX1Box, "oscChartX1Box")
        Me.oscChartX1Box.Name = "oscChartX1Box"
        Me.oscChartX1Box.ReadOnly = True
        Me.oscChartX1Box.TabStop = False
        Me.ToolTip1.SetToolTip(Me.oscChartX1Box, resources.GetString("oscChartX1Box.ToolTip"))
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        Me.ToolTip1.SetToolTip(Me.Label19, resources.GetString("Label19.ToolTip"))
        resources.ApplyResources(Me.plotTimeButton, "plotTimeButton")
        Me.plotTimeButton.Name = "plotTimeButton"
        Me.plotTimeButton.TabStop = False
        Me.ToolTip1.SetToolTip(Me.plotTimeButton, resources.GetString("plotTimeButton.ToolTip"))
        Me.plotTimeButton.UseVisualStyleBackColor = True
        '
        'HiddenTabPage
        '
        Me.HiddenTabPage.BackColor = System.Drawing.SystemColors.Window
        Me.HiddenTabPage.Controls.Add(Me.HiddenRegPanel)
        Me.HiddenTabPage.Controls.Add(Me.UnlockTstButton)
        Me.HiddenTabPage.Controls.Add(Me.setFileMsgRTextBox)
        Me.HiddenTabPage.Controls.Add(Me.setFileMsgSaveButton)
        Me.HiddenTabPage.Controls.Add(Me.Label151)
        Me.HiddenTabPage.Controls.Add(Me.Label2)
        Me.HiddenTabPage.Controls.Add(Me.GroupBox9)
        Me.HiddenTabPage.Controls.Add(Me.GroupBox18)
        Me.HiddenTabPage.Controls.Add(Me.WrAllHiddenButton)
        Me.HiddenTabPage.Controls.Add(Me.RdAllHiddenButton)
        resources.ApplyResources(Me.HiddenTabPage, "HiddenTabPage")
        Me.HiddenTabPage.Name = "HiddenTabPage"
        Me.HiddenRegPanel.BackColor = System.Drawing.SystemColors.Window
        Me.HiddenRegPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.HiddenRegPanel.Controls.Add(Me.TextBox1)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox2)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox31)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox32)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox33)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox34)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox35)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox36)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox37)
        Me.HiddenRegPanel.Controls.Add(Me.TextBox38)
        resources.ApplyResources(Me.HiddenRegPanel, "HiddenRegPanel")
        Me.HiddenRegPanel.Name = "HiddenRegPanel"
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.TabStop = False
        Me.TextBox2.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.TabStop = False
        Me.TextBox31.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox31.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox31, "TextBox31")
        Me.TextBox31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox31.Name = "TextBox31"
        Me.TextBox31.ReadOnly = True
        Me.TextBox31.TabStop = False
        Me.TextBox32.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox32.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox32, "TextBox32")
        Me.TextBox32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.TabStop = False
        Me.TextBox33.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox33.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox33, "TextBox33")
        Me.TextBox33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.TabStop = False
        Me.TextBox34.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox34.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox34, "TextBox34")
        Me.TextBox34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.TabStop = False
        Me.TextBox35.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox35.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox35, "TextBox35")
        Me.TextBox35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.TabStop = False
        Me.TextBox36.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox36.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox36, "TextBox36")
        Me.TextBox36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.TabStop = False
        Me.TextBox37.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox37.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox37, "TextBox37")
        Me.TextBox37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.TabStop = False
        Me.TextBox38.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox38.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TextBox38, "TextBox38")
        Me.TextBox38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TextBox38.Name = "TextBox38"
        Me.TextBox38.ReadOnly = True
        Me.TextBox38.TabStop = False
        resources.ApplyResources(Me.UnlockTstButton, "UnlockTstButton")
        Me.UnlockTstButton.Name = "UnlockTstButton"
        Me.UnlockTstButton.TabStop = False
        Me.UnlockTstButton.UseVisualStyleBackColor = True
        Me.setFileMsgRTextBox.AcceptsTab = True
        Me.setFileMsgRTextBox.AutoWordSelection = True
        Me.setFileMsgRTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.setFileMsgRTextBox.EnableAutoDragDrop = True
        resources.ApplyResources(Me.setFileMsgRTextBox, "setFileMsgRTextBox")
        Me.setFileMsgRTextBox.Name = "setFileMsgRTextBox"
        resources.ApplyResources(Me.setFileMsgSaveButton, "setFileMsgSaveButton")
        Me.setFileMsgSaveButton.Name = "setFileMsgSaveButton"
        Me.setFileMsgSaveButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.Label151, "Label151")
        Me.Label151.Name = "Label151"
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.HiddenDecButton)
        Me.GroupBox9.Controls.Add(Me.HiddenHexButton)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        resources.ApplyResources(Me.HiddenDecButton, "HiddenDecButton")
        Me.HiddenDecButton.Name = "HiddenDecButton"
        Me.HiddenDecButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.HiddenDecButton, resources.GetString("HiddenDecButton.ToolTip"))
        Me.HiddenDecButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.HiddenHexButton, "HiddenHexButton")
        Me.HiddenHexButton.Checked = True
        Me.HiddenHexButton.Name = "HiddenHexButton"
        Me.HiddenHexButton.TabStop = True
        Me.ToolTip1.SetToolTip(Me.HiddenHexButton, resources.GetString("HiddenHexButton.ToolTip"))
        Me.HiddenHexButton.UseVisualStyleBackColor = True
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox18.Controls.Add(Me.LmNormRAO1Box)
        Me.GroupBox18.Controls.Add(Me.Label104)
        Me.GroupBox18.Controls.Add(Me.Label105)
        Me.GroupBox18.Controls.Add(Me.LmNormIcpBox)
        Me.GroupBox18.Controls.Add(Me.Label143)
        Me.GroupBox18.Controls.Add(Me.Label144)
        Me.GroupBox18.Controls.Add(Me.LmNormFracBox)
        Me.GroupBox18.Controls.Add(Me.Label140)
        Me.GroupBox18.Controls.Add(Me.Label141)
        Me.GroupBox18.Controls.Add(Me.OD1Box)
        Me.GroupBox18.Controls.Add(Me.OD0Box)
        Me.GroupBox18.Controls.Add(Me.Label129)
        Me.GroupBox18.Controls.Add(Me.Label130)
        Me.GroupBox18.Controls.Add(Me.Label131)
        Me.GroupBox18.Controls.Add(Me.Label132)
        Me.GroupBox18.Controls.Add(Me.LmNorm1fBox)
        Me.GroupBox18.Controls.Add(Me.LmNormBox)
        Me.GroupBox18.Controls.Add(Me.Label146)
        Me.GroupBox18.Controls.Add(Me.Qfilt4Box)
        Me.GroupBox18.Controls.Add(Me.Label137)
        Me.GroupBox18.Controls.Add(Me.Label74)
        Me.GroupBox18.Controls.Add(Me.Label79)
        Me.GroupBox18.Controls.Add(Me.Label111)
        Me.GroupBox18.Controls.Add(Me.R1factExpertBox)
        Me.GroupBox18.Controls.Add(Me.Label110)
        Me.GroupBox18.Controls.Add(Me.P2factExpertBox)
        Me.GroupBox18.Controls.Add(Me.Label109)
        Me.GroupBox18.Controls.Add(Me.P1factExpertBox)
        Me.GroupBox18.Controls.Add(Me.Label108)
        Me.GroupBox18.Controls.Add(Me.Z1factExpertBox)
        Me.GroupBox18.Controls.Add(Me.Label107)
        Me.GroupBox18.Controls.Add(Me.FiltTypeExpertBox)
        Me.GroupBox18.Controls.Add(Me.Label102)
        Me.GroupBox18.Controls.Add(Me.ShapeContainer1)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        resources.ApplyResources(Me.LmNormRAO1Box, "LmNormRAO1Box")
        Me.LmNormRAO1Box.Name = "LmNormRAO1Box"
        Me.ToolTip1.SetToolTip(Me.LmNormRAO1Box, resources.GetString("LmNormRAO1Box.ToolTip"))
        resources.ApplyResources(Me.Label104, "Label104")
        Me.Label104.Name = "Label104"
        resources.ApplyResources(Me.Label105, "Label105")
        Me.Label105.Name = "Label105"
        resources.ApplyResources(Me.LmNormIcpBox, "LmNormIcpBox")
        Me.LmNormIcpBox.Name = "LmNormIcpBox"
        Me.ToolTip1.SetToolTip(Me.LmNormIcpBox, resources.GetString("LmNormIcpBox.ToolTip"))
        resources.ApplyResources(Me.Label143, "Label143")
        Me.Label143.Name = "Label143"
        resources.ApplyResources(Me.Label144, "Label144")
        Me.Label144.Name = "Label144"
        resources.ApplyResources(Me.LmNormFracBox, "LmNormFracBox")
        Me.LmNormFracBox.Name = "LmNormFracBox"
        Me.ToolTip1.SetToolTip(Me.LmNormFracBox, resources.GetString("LmNormFracBox.ToolTip"))
        resources.ApplyResources(Me.Label140, "Label140")
        Me.Label140.Name = "Label140"
        resources.ApplyResources(Me.Label141, "Label141")
        Me.Label141.Name = "Label141"
        resources.ApplyResources(Me.OD1Box, "OD1Box")
        Me.OD1Box.Name = "OD1Box"
        resources.ApplyResources(Me.OD0Box, "OD0Box")
        Me.OD0Box.Name = "OD0Box"
        resources.ApplyResources(Me.Label129, "Label129")
        Me.Label129.Name = "Label129"
        resources.ApplyResources(Me.Label130, "Label130")
        Me.Label130.Name = "Label130"
        resources.ApplyResources(Me.Label131, "Label131")
        Me.Label131.Name = "Label131"
        resources.ApplyResources(Me.Label132, "Label132")
        Me.Label132.Name = "Label132"
        resources.ApplyResources(Me.LmNorm1fBox, "LmNorm1fBox")
        Me.LmNorm1fBox.Name = "LmNorm1fBox"
        resources.ApplyResources(Me.LmNormBox, "LmNormBox")
        Me.LmNormBox.Name = "LmNormBox"
        Me.ToolTip1.SetToolTip(Me.LmNormBox, resources.GetString("LmNormBox.ToolTip"))
        resources.ApplyResources(Me.Label146, "Label146")
        Me.Label146.Name = "Label146"
        resources.ApplyResources(Me.Qfilt4Box, "Qfilt4Box")
        Me.Qfilt4Box.Name = "Qfilt4Box"
        resources.ApplyResources(Me.Label137, "Label137")
        Me.Label137.Name = "Label137"
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        resources.ApplyResources(Me.Label111, "Label111")
        Me.Label111.Name = "Label111"
        resources.ApplyResources(Me.R1factExpertBox, "R1factExpertBox")
        Me.R1factExpertBox.Name = "R1factExpertBox"
        resources.ApplyResources(Me.Label110, "Label110")
        Me.Label110.Name = "Label110"
        resources.ApplyResources(Me.P2factExpertBox, "P2factExpertBox")
        Me.P2factExpertBox.Name = "P2factExpertBox"
        resources.ApplyResources(Me.Label109, "Label109")
        Me.Label109.Name = "Label109"
        resources.ApplyResources(Me.P1factExpertBox, "P1factExpertBox")
        Me.P1factExpertBox.Name = "P1factExpertBox"
        resources.ApplyResources(Me.Label108, "Label108")
        Me.Label108.Name = "Label108"
        resources.ApplyResources(Me.Z1factExpertBox, "Z1factExpertBox")
        Me.Z1factExpertBox.Name = "Z1factExpertBox"
        resources.ApplyResources(Me.Label107, "Label107")
        Me.Label107.Name = "Label107"
        Me.FiltTypeExpertBox.AllowDrop = True
        resources.ApplyResources(Me.FiltTypeExpertBox, "FiltTypeExpertBox")
        Me.FiltTypeExpertBox.FormattingEnabled = True
        Me.FiltTypeExpertBox.Items.AddRange(New Object() {resources.GetString("FiltTypeExpertBox.Items"), resources.GetString("FiltTypeExpertBox.Items1"), resources.GetString("FiltTypeExpertBox.Items2"), resources.GetString("FiltTypeExpertBox.Items3")})
        Me.FiltTypeExpertBox.Name = "FiltTypeExpertBox"
        resources.ApplyResources(Me.Label102, "Label102")
        Me.Label102.Name = "Label102"
        resources.ApplyResources(Me.ShapeContainer1, "ShapeContainer1")
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.TabStop = False
        Me.LineShape1.Name = "LineShape1"
        resources.ApplyResources(Me.LineShape1, "LineShape1")
        resources.ApplyResources(Me.WrAllHiddenButton, "WrAllHiddenButton")
        Me.WrAllHiddenButton.Image = My.Resources.Resources.write_chip
        Me.WrAllHiddenButton.Name = "WrAllHiddenButton"
        Me.ToolTip1.SetToolTip(Me.WrAllHiddenButton, resources.GetString("WrAllHiddenButton.ToolTip"))
        Me.WrAllHiddenButton.UseVisualStyleBackColor = True
        resources.ApplyResources(Me.RdAllHiddenButton, "RdAllHiddenButton")
        Me.RdAllHiddenButton.Image = My.Resources.Resources.read_chip
        Me.RdAllHiddenButton.Name = "RdAllHiddenButton"
        Me.ToolTip1.SetToolTip(Me.RdAllHiddenButton, resources.GetString("RdAllHiddenButton.ToolTip"))
        Me.RdAllHiddenButton.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPartLabel, Me.ToolStripCommLabel, Me.ToolStrip590DropDown, Me.ToolStripStatusText})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.ShowItemToolTips = True
        Me.StatusStrip1.SizingGrip = False
        Me.ToolStripPartLabel.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripPartLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripPartLabel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPart53, Me.ToolStripPart52})
        Me.ToolStripPartLabel.Name = "ToolStripPartLabel"
        resources.ApplyResources(Me.ToolStripPartLabel, "ToolStripPartLabel")
        resources.ApplyResources(Me.ToolStripPart53, "ToolStripPart53")
        Me.ToolStripPart53.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripPart53.Name = "ToolStripPart53"
        resources.ApplyResources(Me.ToolStripPart52, "ToolStripPart52")
        Me.ToolStripPart52.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripPart52.Name = "ToolStripPart52"
        Me.ToolStripCommLabel.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripCommLabel.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.ToolStripCommLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripCommLabel, "ToolStripCommLabel")
        Me.ToolStripCommLabel.Name = "ToolStripCommLabel"
        Me.ToolStrip590DropDown.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip590DropDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStrip590DropDown.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DC590MenuItem0, Me.DC590MenuItem1, Me.DC590MenuItem2, Me.DC590MenuItem3})
        resources.ApplyResources(Me.ToolStrip590DropDown, "ToolStrip590DropDown")
        Me.ToolStrip590DropDown.Name = "ToolStrip590DropDown"
        Me.DC590MenuItem0.BackColor = System.Drawing.Color.Transparent
        Me.DC590MenuItem0.Name = "DC590MenuItem0"
    End Sub

End Class
