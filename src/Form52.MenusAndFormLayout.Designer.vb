Partial Class Form52
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form52))
        resources.ApplyResources(Me.DC590MenuItem0, "DC590MenuItem0")
        Me.DC590MenuItem1.BackColor = System.Drawing.Color.Transparent
        Me.DC590MenuItem1.Name = "DC590MenuItem1"
        resources.ApplyResources(Me.DC590MenuItem1, "DC590MenuItem1")
        Me.DC590MenuItem2.BackColor = System.Drawing.Color.Transparent
        Me.DC590MenuItem2.Name = "DC590MenuItem2"
        resources.ApplyResources(Me.DC590MenuItem2, "DC590MenuItem2")
        Me.DC590MenuItem3.BackColor = System.Drawing.Color.Transparent
        Me.DC590MenuItem3.Name = "DC590MenuItem3"
        resources.ApplyResources(Me.DC590MenuItem3, "DC590MenuItem3")
        Me.ToolStripStatusText.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusText.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.ToolStripStatusText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripStatusText, "ToolStripStatusText")
        Me.ToolStripStatusText.Name = "ToolStripStatusText"
        Me.MenuStrip1.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.CommunicationToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSettingsToolStripMenuItem, Me.LoadSettingsToolStripMenuItem, Me.ImportToolStripMenuItem, Me.ExportToolStripMenuItem, Me.ExportRegsMenuItem, Me.PrintOptionsMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintFormToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        resources.ApplyResources(Me.SaveSettingsToolStripMenuItem, "SaveSettingsToolStripMenuItem")
        Me.SaveSettingsToolStripMenuItem.Image = My.Resources.Resources.disk
        Me.SaveSettingsToolStripMenuItem.Name = "SaveSettingsToolStripMenuItem"
        Me.LoadSettingsToolStripMenuItem.Image = My.Resources.Resources.folder
        Me.LoadSettingsToolStripMenuItem.Name = "LoadSettingsToolStripMenuItem"
        resources.ApplyResources(Me.LoadSettingsToolStripMenuItem, "LoadSettingsToolStripMenuItem")
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportRefNoiseToolStripMenuItem, Me.ImportVCONoiseToolStripMenuItem})
        Me.ImportToolStripMenuItem.Image = My.Resources.Resources.down
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        resources.ApplyResources(Me.ImportToolStripMenuItem, "ImportToolStripMenuItem")
        Me.ImportRefNoiseToolStripMenuItem.Image = My.Resources.Resources.graph_trace
        Me.ImportRefNoiseToolStripMenuItem.Name = "ImportRefNoiseToolStripMenuItem"
        resources.ApplyResources(Me.ImportRefNoiseToolStripMenuItem, "ImportRefNoiseToolStripMenuItem")
        Me.ImportVCONoiseToolStripMenuItem.Image = My.Resources.Resources.graph_trace
        Me.ImportVCONoiseToolStripMenuItem.Name = "ImportVCONoiseToolStripMenuItem"
        resources.ApplyResources(Me.ImportVCONoiseToolStripMenuItem, "ImportVCONoiseToolStripMenuItem")
        Me.ExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportRefNoiseToolStripMenuItem, Me.ExportVCONoiseToolStripMenuItem, Me.ExportTotalNoiseToolStripMenuItem})
        Me.ExportToolStripMenuItem.Image = My.Resources.Resources.up
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        resources.ApplyResources(Me.ExportToolStripMenuItem, "ExportToolStripMenuItem")
        Me.ExportRefNoiseToolStripMenuItem.Image = My.Resources.Resources.graph_trace
        Me.ExportRefNoiseToolStripMenuItem.Name = "ExportRefNoiseToolStripMenuItem"
        resources.ApplyResources(Me.ExportRefNoiseToolStripMenuItem, "ExportRefNoiseToolStripMenuItem")
        Me.ExportVCONoiseToolStripMenuItem.Image = My.Resources.Resources.graph_trace
        Me.ExportVCONoiseToolStripMenuItem.Name = "ExportVCONoiseToolStripMenuItem"
        resources.ApplyResources(Me.ExportVCONoiseToolStripMenuItem, "ExportVCONoiseToolStripMenuItem")
        Me.ExportTotalNoiseToolStripMenuItem.Image = My.Resources.Resources.graph_trace
        Me.ExportTotalNoiseToolStripMenuItem.Name = "ExportTotalNoiseToolStripMenuItem"
        resources.ApplyResources(Me.ExportTotalNoiseToolStripMenuItem, "ExportTotalNoiseToolStripMenuItem")
        resources.ApplyResources(Me.ExportRegsMenuItem, "ExportRegsMenuItem")
        Me.ExportRegsMenuItem.Image = My.Resources.Resources.wrtregs
        Me.ExportRegsMenuItem.Name = "ExportRegsMenuItem"
        Me.PrintOptionsMenuItem.Image = My.Resources.Resources.shape_ungroup
        Me.PrintOptionsMenuItem.Name = "PrintOptionsMenuItem"
        resources.ApplyResources(Me.PrintOptionsMenuItem, "PrintOptionsMenuItem")
        Me.PrintPreviewToolStripMenuItem.Image = My.Resources.Resources.picture
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        resources.ApplyResources(Me.PrintPreviewToolStripMenuItem, "PrintPreviewToolStripMenuItem")
        Me.PrintFormToolStripMenuItem.Image = My.Resources.Resources.printer
        Me.PrintFormToolStripMenuItem.Name = "PrintFormToolStripMenuItem"
        resources.ApplyResources(Me.PrintFormToolStripMenuItem, "PrintFormToolStripMenuItem")
        Me.CommunicationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableToolStripMenuItem, Me.DisableToolStripMenuItem})
        Me.CommunicationToolStripMenuItem.Name = "CommunicationToolStripMenuItem"
        resources.ApplyResources(Me.CommunicationToolStripMenuItem, "CommunicationToolStripMenuItem")
        Me.EnableToolStripMenuItem.Checked = True
        Me.EnableToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableToolStripMenuItem.Name = "EnableToolStripMenuItem"
        resources.ApplyResources(Me.EnableToolStripMenuItem, "EnableToolStripMenuItem")
        Me.DisableToolStripMenuItem.Name = "DisableToolStripMenuItem"
        resources.ApplyResources(Me.DisableToolStripMenuItem, "DisableToolStripMenuItem")
        resources.ApplyResources(Me.OptionsToolStripMenuItem, "OptionsToolStripMenuItem")
        Me.OptionsToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyLoopToSysMenuItem, Me.CopySysToLoopMenuItem, Me.CopyPlotMenuItem, Me.CopyTimePlotMenuItem, Me.AutoCALToolStripMenuItem, Me.AutoRSTFNToolStripMenuItem, Me.RecommendBWToolStripMenuItem, Me.EnableAlertsToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.CopyLoopToSysMenuItem.Image = My.Resources.Resources.arrow_large_left
        Me.CopyLoopToSysMenuItem.Name = "CopyLoopToSysMenuItem"
        resources.ApplyResources(Me.CopyLoopToSysMenuItem, "CopyLoopToSysMenuItem")
        resources.ApplyResources(Me.CopySysToLoopMenuItem, "CopySysToLoopMenuItem")
        Me.CopySysToLoopMenuItem.Image = My.Resources.Resources.arrow_large_right
        Me.CopySysToLoopMenuItem.Name = "CopySysToLoopMenuItem"
        Me.CopyPlotMenuItem.Image = My.Resources.Resources.camera
        Me.CopyPlotMenuItem.Name = "CopyPlotMenuItem"
        resources.ApplyResources(Me.CopyPlotMenuItem, "CopyPlotMenuItem")
        Me.CopyTimePlotMenuItem.Image = My.Resources.Resources.camera
        Me.CopyTimePlotMenuItem.Name = "CopyTimePlotMenuItem"
        resources.ApplyResources(Me.CopyTimePlotMenuItem, "CopyTimePlotMenuItem")
        Me.AutoCALToolStripMenuItem.CheckOnClick = True
        Me.AutoCALToolStripMenuItem.Name = "AutoCALToolStripMenuItem"
        resources.ApplyResources(Me.AutoCALToolStripMenuItem, "AutoCALToolStripMenuItem")
        Me.AutoRSTFNToolStripMenuItem.CheckOnClick = True
        Me.AutoRSTFNToolStripMenuItem.Name = "AutoRSTFNToolStripMenuItem"
        resources.ApplyResources(Me.AutoRSTFNToolStripMenuItem, "AutoRSTFNToolStripMenuItem")
        Me.RecommendBWToolStripMenuItem.CheckOnClick = True
        Me.RecommendBWToolStripMenuItem.Name = "RecommendBWToolStripMenuItem"
        resources.ApplyResources(Me.RecommendBWToolStripMenuItem, "RecommendBWToolStripMenuItem")
        Me.EnableAlertsToolStripMenuItem.CheckOnClick = True
        Me.EnableAlertsToolStripMenuItem.Name = "EnableAlertsToolStripMenuItem"
        resources.ApplyResources(Me.EnableAlertsToolStripMenuItem, "EnableAlertsToolStripMenuItem")
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TroubleshootMenuItem, Me.HelpMenuItem, Me.OBDEREN6952QSGMenuItem, Me.OBDEREN6952QSGMenuItem2, Me.UpdateToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        Me.TroubleshootMenuItem.Image = My.Resources.Resources.wand
        Me.TroubleshootMenuItem.Name = "TroubleshootMenuItem"
        resources.ApplyResources(Me.TroubleshootMenuItem, "TroubleshootMenuItem")
        Me.HelpMenuItem.Image = My.Resources.Resources.help
        Me.HelpMenuItem.Name = "HelpMenuItem"
        resources.ApplyResources(Me.HelpMenuItem, "HelpMenuItem")
        Me.OBDEREN6952QSGMenuItem.Image = My.Resources.Resources.Acrobat_1
        Me.OBDEREN6952QSGMenuItem.Name = "OBDEREN6952QSGMenuItem"
        resources.ApplyResources(Me.OBDEREN6952QSGMenuItem, "OBDEREN6952QSGMenuItem")
        Me.OBDEREN6952QSGMenuItem2.Image = My.Resources.Resources.Acrobat_1
        Me.OBDEREN6952QSGMenuItem2.Name = "OBDEREN6952QSGMenuItem2"
        resources.ApplyResources(Me.OBDEREN6952QSGMenuItem2, "OBDEREN6952QSGMenuItem2")
        Me.UpdateToolStripMenuItem.Image = My.Resources.Resources.web
        Me.UpdateToolStripMenuItem.Name = "UpdateToolStripMenuItem"
        resources.ApplyResources(Me.UpdateToolStripMenuItem, "UpdateToolStripMenuItem")
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.information
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        Me.SaveFileDialog1.FileName = "design1"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        Me.SaveFileDialog1.SupportMultiDottedExtensions = True
        Me.OpenFileDialog1.FileName = "design1"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        Me.ToolTip1.AutomaticDelay = 1000
        Me.ToolTip1.AutoPopDelay = 11000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 500
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        Me.PrintForm1.DocumentName = "WizardImage"
        Me.PrintForm1.Form = Me
        Me.PrintForm1.PrintAction = System.Drawing.Printing.PrintAction.PrintToPreview
        Me.PrintForm1.PrinterSettings = CType(resources.GetObject("PrintForm1.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm1.PrintFileName = Nothing
        Me.PageSetupDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.Document = Me.PrintDocument1
        Me.PrintDialog1.UseEXDialog = True
        Me.ToolTipCP.Active = False
        Me.ToolTipCP.AutomaticDelay = 100000
        Me.ToolTipCP.AutoPopDelay = 100000
        Me.ToolTipCP.InitialDelay = 100000
        Me.ToolTipCP.IsBalloon = True
        Me.ToolTipCP.ReshowDelay = 100000
        Me.ToolTipCP.ToolTipTitle = "ALERT!"
        Me.ToolTipCP.UseAnimation = False
        Me.ToolTipCP.UseFading = False
        Me.ToolTipCPActive.Active = False
        Me.ToolTipCPActive.AutomaticDelay = 100
        Me.ToolTipCPActive.AutoPopDelay = 4000
        Me.ToolTipCPActive.ForeColor = System.Drawing.Color.Maroon
        Me.ToolTipCPActive.InitialDelay = 5
        Me.ToolTipCPActive.IsBalloon = True
        Me.ToolTipCPActive.ReshowDelay = 100
        Me.ToolTipCPActive.StripAmpersands = True
        Me.ToolTipCPActive.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Warning
        Me.ToolTipCPActive.ToolTipTitle = " ALERT!"
        Me.ToolTipCPActive.UseAnimation = False
        Me.ToolTipCPActive.UseFading = False
        Me.OpenFileDialog2.FileName = "noiseData"
        resources.ApplyResources(Me.OpenFileDialog2, "OpenFileDialog2")
        Me.OpenFileDialog2.SupportMultiDottedExtensions = True
        Me.SaveFileDialog2.FileName = "noiseData"
        resources.ApplyResources(Me.SaveFileDialog2, "SaveFileDialog2")
        Me.SaveFileDialog2.SupportMultiDottedExtensions = True
        Me.SaveFileDialog3.FileName = "regVals"
        resources.ApplyResources(Me.SaveFileDialog3, "SaveFileDialog3")
        Me.SaveFileDialog3.SupportMultiDottedExtensions = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainTabControl)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form52"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.MainTabControl.ResumeLayout(False)
        Me.SystemTabPage.ResumeLayout(False)
        Me.SystemTabPage.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.SRQMDMenu.ResumeLayout(False)
        Me.SRQMDMenu.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.SYNCToolStripMenu.ResumeLayout(False)
        Me.SYNCToolStripMenu.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.SYSREFToolStripMenu.ResumeLayout(False)
        Me.SYSREFToolStripMenu.PerformLayout()
        Me.LockDetGroupBox.ResumeLayout(False)
        Me.CPGroupBox.ResumeLayout(False)
        Me.CPGroupBox.PerformLayout()
        Me.PowerGroupBox.ResumeLayout(False)
        Me.PowerGroupBox.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.RefGroupBox.ResumeLayout(False)
        Me.RefGroupBox.PerformLayout()
        Me.StatusGroupBox.ResumeLayout(False)
        Me.StatusGroupBox.PerformLayout()
        Me.RegisterTabPage.ResumeLayout(False)
        Me.RegisterTabPage.PerformLayout()
        Me.RegPanel1.ResumeLayout(False)
        Me.RegPanel1.PerformLayout()
        Me.HexDecGroupBox.ResumeLayout(False)
        Me.HexDecGroupBox.PerformLayout()
        Me.LoopTabPage.ResumeLayout(False)
        Me.LoopFilterBox.ResumeLayout(False)
        Me.LoopFilterBox.PerformLayout()
        Me.LoopDesignSimTab.ResumeLayout(False)
        Me.DesignTabPage.ResumeLayout(False)
        Me.DesignTabPage.PerformLayout()
        Me.TargOutPanel.ResumeLayout(False)
        Me.TargOutPanel.PerformLayout()
        Me.DesignTabControl.ResumeLayout(False)
        Me.FreqTabPage.ResumeLayout(False)
        Me.FreqTabPage.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.RefTabPage.ResumeLayout(False)
        Me.RefTabPage.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.VCOParamsTabPage.ResumeLayout(False)
        Me.VCOParamsTabPage.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.VCOLmTabPage.ResumeLayout(False)
        Me.VCOLmTabPage.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SettingsTabPage.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.BWPanel.ResumeLayout(False)
        Me.BWPanel.PerformLayout()
        Me.BWMenuStrip.ResumeLayout(False)
        Me.BWMenuStrip.PerformLayout()
        Me.ParamTabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        Me.LoopFilterGroupBox.ResumeLayout(False)
        Me.LoopFilterGroupBox.PerformLayout()
        Me.SimTabPage.ResumeLayout(False)
        CType(Me.plotChart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.OutputGroupBox.ResumeLayout(False)
        Me.OutputGroupBox.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ScopeTabPage.ResumeLayout(False)
        CType(Me.oscChart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox26.ResumeLayout(False)
        Me.GroupBox26.PerformLayout()
        Me.HiddenTabPage.ResumeLayout(False)
        Me.HiddenTabPage.PerformLayout()
        Me.HiddenRegPanel.ResumeLayout(False)
        Me.HiddenRegPanel.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
