Partial Class Form52
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form52))
        Me.SyncTargDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.SystemTabPage = New System.Windows.Forms.TabPage()
        Me.ESyncBox = New System.Windows.Forms.CheckBox()
        Me.SysOutPanel = New System.Windows.Forms.Panel()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.SRQMDMenu = New System.Windows.Forms.MenuStrip()
        Me.SRQMDItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox23 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripTextBox24 = New System.Windows.Forms.ToolStripTextBox()
        Me.SRQMDItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SRQMDItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSRQBox = New System.Windows.Forms.CheckBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.SYNCToolStripLabel = New System.Windows.Forms.Label()
        Me.SYNCToolStripMenu = New System.Windows.Forms.MenuStrip()
        Me.SYNCToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBox11 = New System.Windows.Forms.ToolStripTextBox()
        Me.PARSYNCComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox12 = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripTextBox13 = New System.Windows.Forms.ToolStripTextBox()
        Me.EZMDComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.SYSREFToolStripLabel = New System.Windows.Forms.Label()
        Me.SYSREFToolStripMenu = New System.Windows.Forms.MenuStrip()
        Me.SYSREFToolStrip = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripTextBox14 = New System.Windows.Forms.ToolStripTextBox()
        Me.SYSCTComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.RAOBox = New System.Windows.Forms.CheckBox()
        Me.FpfdLabel1 = New System.Windows.Forms.Label()
        Me.FpfdLabel2 = New System.Windows.Forms.Label()
        Me.FpfdTextBox = New System.Windows.Forms.TextBox()
        Me.RefLabel1 = New System.Windows.Forms.Label()
        Me.FvcoLabel = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.RefLabel2 = New System.Windows.Forms.Label()
        Me.StatBox = New System.Windows.Forms.TextBox()
        Me.RefreshStatButton = New System.Windows.Forms.Button()
        Me.WrAllSysButton = New System.Windows.Forms.Button()
        Me.RdAllSysButton = New System.Windows.Forms.Button()
        Me.LockDetGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LKCTBox = New System.Windows.Forms.ComboBox()
        Me.LKWINBox = New System.Windows.Forms.ComboBox()
        Me.CPGroupBox = New System.Windows.Forms.GroupBox()
        Me.CPWIDEBox = New System.Windows.Forms.CheckBox()
        Me.CPINVBox = New System.Windows.Forms.CheckBox()
        Me.CPDNBox = New System.Windows.Forms.CheckBox()
        Me.CPMIDBox = New System.Windows.Forms.CheckBox()
        Me.CPUPBox = New System.Windows.Forms.CheckBox()
        Me.CPRSTBox = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CPBox = New System.Windows.Forms.ComboBox()
        Me.PowerGroupBox = New System.Windows.Forms.GroupBox()
        Me.PDPLLBox = New System.Windows.Forms.CheckBox()
        Me.TEMPOBox = New System.Windows.Forms.CheckBox()
        Me.PDALLBox = New System.Windows.Forms.CheckBox()
        Me.PORBox = New System.Windows.Forms.CheckBox()
        Me.RTextBox = New System.Windows.Forms.TextBox()
        Me.NTextBox = New System.Windows.Forms.TextBox()
        Me.VCOTextBox = New System.Windows.Forms.TextBox()
        Me.RefTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.FILTVBox = New System.Windows.Forms.CheckBox()
        Me.PDVCOPKBox = New System.Windows.Forms.CheckBox()
        Me.RefGroupBox = New System.Windows.Forms.GroupBox()
        Me.PDREFPKBox = New System.Windows.Forms.CheckBox()
        Me.FILTRBox = New System.Windows.Forms.CheckBox()
        Me.BSTBox = New System.Windows.Forms.CheckBox()
        Me.StatusGroupBox = New System.Windows.Forms.GroupBox()
        Me.stat0Box = New System.Windows.Forms.CheckBox()
        Me.stat4Box = New System.Windows.Forms.CheckBox()
        Me.stat1Box = New System.Windows.Forms.CheckBox()
        Me.stat5Box = New System.Windows.Forms.CheckBox()
        Me.stat6Box = New System.Windows.Forms.CheckBox()
        Me.x6Box = New System.Windows.Forms.CheckBox()
        Me.x4Box = New System.Windows.Forms.CheckBox()
        Me.x0Box = New System.Windows.Forms.CheckBox()
        Me.x3Box = New System.Windows.Forms.CheckBox()
        Me.x1Box = New System.Windows.Forms.CheckBox()
        Me.x5Box = New System.Windows.Forms.CheckBox()
        Me.stat2Box = New System.Windows.Forms.CheckBox()
        Me.x2Box = New System.Windows.Forms.CheckBox()
        Me.stat3Box = New System.Windows.Forms.CheckBox()
        Me.x7Box = New System.Windows.Forms.CheckBox()
        Me.RegisterTabPage = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.PartBox = New System.Windows.Forms.TextBox()
        Me.RegPanel2 = New System.Windows.Forms.Panel()
        Me.ODRegPanel = New System.Windows.Forms.Panel()
        Me.RegPanel1 = New System.Windows.Forms.Panel()
        Me.ValBox = New System.Windows.Forms.TextBox()
        Me.REGBox = New System.Windows.Forms.TextBox()
        Me.Wr01Button = New System.Windows.Forms.Button()
        Me.h01Box = New System.Windows.Forms.TextBox()
        Me.Rd01Button = New System.Windows.Forms.Button()
        Me.TBR01 = New System.Windows.Forms.TextBox()
        Me.Rd00Button = New System.Windows.Forms.Button()
        Me.h00Box = New System.Windows.Forms.TextBox()
        Me.TBR00 = New System.Windows.Forms.TextBox()
        Me.BB016 = New System.Windows.Forms.TextBox()
        Me.BB017 = New System.Windows.Forms.TextBox()
        Me.BB014 = New System.Windows.Forms.TextBox()
        Me.BB015 = New System.Windows.Forms.TextBox()
        Me.BB012 = New System.Windows.Forms.TextBox()
        Me.BB013 = New System.Windows.Forms.TextBox()
        Me.BB010 = New System.Windows.Forms.TextBox()
        Me.BB011 = New System.Windows.Forms.TextBox()
        Me.BB006 = New System.Windows.Forms.TextBox()
        Me.BB007 = New System.Windows.Forms.TextBox()
        Me.BB004 = New System.Windows.Forms.TextBox()
        Me.BB005 = New System.Windows.Forms.TextBox()
        Me.BB002 = New System.Windows.Forms.TextBox()
        Me.BB003 = New System.Windows.Forms.TextBox()
        Me.BB000 = New System.Windows.Forms.TextBox()
        Me.BB001 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.WrAllButton = New System.Windows.Forms.Button()
        Me.HexDecGroupBox = New System.Windows.Forms.GroupBox()
        Me.DecButton = New System.Windows.Forms.RadioButton()
        Me.HexButton = New System.Windows.Forms.RadioButton()
        Me.RdAllButton = New System.Windows.Forms.Button()
        Me.LoopTabPage = New System.Windows.Forms.TabPage()
        Me.LoopFilterBox = New System.Windows.Forms.GroupBox()
        Me.FilterType4Button = New System.Windows.Forms.RadioButton()
        Me.FiltValsTextBox = New System.Windows.Forms.RichTextBox()
        Me.FilterType3Button = New System.Windows.Forms.RadioButton()
        Me.FilterType1Button = New System.Windows.Forms.RadioButton()
        Me.FilterType2Button = New System.Windows.Forms.RadioButton()
        Me.LoopDesignSimTab = New System.Windows.Forms.TabControl()
        Me.DesignTabPage = New System.Windows.Forms.TabPage()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TargOutPanel = New System.Windows.Forms.Panel()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.PairDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.OutputsDsgnBox = New System.Windows.Forms.ComboBox()
        Me.DlyTargUnitLabel = New System.Windows.Forms.Label()
        Me.FoutTargDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.DDlyTargUnitBox = New System.Windows.Forms.ComboBox()
        Me.OutTypeDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.OutTargDsgnLabel00 = New System.Windows.Forms.Label()
        Me.ADlyTargDsgnBox00 = New System.Windows.Forms.TextBox()
        Me.DDlyTargDsgnBox00 = New System.Windows.Forms.TextBox()
        Me.ADlyTargUnitBox = New System.Windows.Forms.ComboBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.OInvDsgnTargBox00 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.DesignTabControl = New System.Windows.Forms.TabControl()
        Me.FreqTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.DelMdDsgnBox = New System.Windows.Forms.ComboBox()
        Me.SyncMDDsgnBox = New System.Windows.Forms.ComboBox()
        Me.FrefDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FrefDsgnLabel = New System.Windows.Forms.Label()
        Me.RefTabPage = New System.Windows.Forms.TabPage()
        Me.RefNoiseCheckBox = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RefFoffsetBox = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.RefPnBox = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Ref1fBox = New System.Windows.Forms.TextBox()
        Me.Reff0Box = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.RefNoiseFloorBox = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.VCOParamsTabPage = New System.Windows.Forms.TabPage()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.KvcoMinLabel = New System.Windows.Forms.Label()
        Me.KvcoMinDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.KvcoMaxLabel = New System.Windows.Forms.Label()
        Me.KvcoMaxDsgnBox = New System.Windows.Forms.TextBox()
        Me.FvcoMaxDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.FvcoMinDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.VCOLmTabPage = New System.Windows.Forms.TabPage()
        Me.VCONoiseCheckBox = New System.Windows.Forms.CheckBox()
        Me.VCOf0Box = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.VCOFoffsetBox = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.VCOPnBox = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.VCONoiseFloorBox = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.VCO1fBox = New System.Windows.Forms.TextBox()
        Me.SettingsTabPage = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.PSync3v3CalcBox = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.TdstepCalcBox = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.VIcpCalcBox = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.P3v3CalcBox = New System.Windows.Forms.TextBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.FvcoCalcBox = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.FpfdCalcBox = New System.Windows.Forms.TextBox()
        Me.FpfdDsgnLabel = New System.Windows.Forms.Label()
        Me.BWDsgnLabel = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.BWCalcBox = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.BWPanel = New System.Windows.Forms.Panel()
        Me.BWMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.BWToolStripBox = New System.Windows.Forms.ToolStripTextBox()
        Me.BWMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BWToolStripBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.BWToolStripBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.BWToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptBWToolStripBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.OptBWToolStripBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.OptBWToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.SuggestChoiceBox = New System.Windows.Forms.ListBox()
        Me.LoopDesignButton = New System.Windows.Forms.Button()
        Me.ParamTabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TdCalcBox00 = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.OutDsgn0Label00 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.OINVDsgnBox00 = New System.Windows.Forms.CheckBox()
        Me.ADELDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.FoutCalcBox00 = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.PDDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.SRQENDsgnBox00 = New System.Windows.Forms.CheckBox()
        Me.DDELDsgnBox00 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.MODEDsgnBox00 = New System.Windows.Forms.ComboBox()
        Me.MDsgnBox00 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.SYSCTDsgnBox = New System.Windows.Forms.ComboBox()
        Me.PARSYNCDsgnBox = New System.Windows.Forms.ComboBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.SRQMDDsgnBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.FILTRDsgnBox = New System.Windows.Forms.ComboBox()
        Me.FILTVDsgnLockBox = New System.Windows.Forms.CheckBox()
        Me.FILTVDsgnBox = New System.Windows.Forms.ComboBox()
        Me.FILTRDsgnLockBox = New System.Windows.Forms.CheckBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.RAODsgnBox = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.RDsgnBox = New System.Windows.Forms.TextBox()
        Me.NDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LKWINDsgnBox = New System.Windows.Forms.ComboBox()
        Me.IcpDsgnBox = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NDsgnLockBox = New System.Windows.Forms.CheckBox()
        Me.RDsgnLockBox = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LKWINDsgnLockBox = New System.Windows.Forms.CheckBox()
        Me.SuggestButton = New System.Windows.Forms.Button()
        Me.CalcFreqUpdateButton = New System.Windows.Forms.Button()
        Me.LoopFilterGroupBox = New System.Windows.Forms.GroupBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.C3DsgnBox = New System.Windows.Forms.TextBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.R2DsgnBox = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.RzDsgnBox = New System.Windows.Forms.TextBox()
        Me.KvcoCalcBox = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.C2DsgnBox = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CiDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.L1DsgnBox = New System.Windows.Forms.TextBox()
        Me.L1DsgnLockBox = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.R1DsgnBox = New System.Windows.Forms.TextBox()
        Me.CpDsgnBox = New System.Windows.Forms.TextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.SimTabPage = New System.Windows.Forms.TabPage()
        Me.plotChart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.DivisionsGraphBox = New System.Windows.Forms.TextBox()
        Me.YScaleGraphBox = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.YMinGraphBox = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.YMaxGraphBox = New System.Windows.Forms.TextBox()
        Me.PlotButton = New System.Windows.Forms.Button()
        Me.OutputGroupBox = New System.Windows.Forms.GroupBox()
        Me.OutputPlotListBox = New System.Windows.Forms.CheckedListBox()
        Me.TotalNoiseButton = New System.Windows.Forms.RadioButton()
        Me.VCONoiseButton = New System.Windows.Forms.RadioButton()
        Me.RefNoiseButton = New System.Windows.Forms.RadioButton()
        Me.ClosedLoopButton = New System.Windows.Forms.RadioButton()
        Me.OpenLoopButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.XscaleGraphBox = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.PointsGraphBox = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.StopGraphBox = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.StartGraphBox = New System.Windows.Forms.TextBox()
        Me.ScopeTabPage = New System.Windows.Forms.TabPage()
        Me.oscChartNotesBox = New System.Windows.Forms.RichTextBox()
        Me.oscChart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox26 = New System.Windows.Forms.GroupBox()
        Me.oscChartFreqBox = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.oscChartX2X1Box = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.oscChartX2Box = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.oscChartX1Box = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.plotTimeButton = New System.Windows.Forms.Button()
        Me.HiddenTabPage = New System.Windows.Forms.TabPage()
        Me.HiddenRegPanel = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.UnlockTstButton = New System.Windows.Forms.Button()
        Me.setFileMsgRTextBox = New System.Windows.Forms.RichTextBox()
        Me.setFileMsgSaveButton = New System.Windows.Forms.Button()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.HiddenDecButton = New System.Windows.Forms.RadioButton()
        Me.HiddenHexButton = New System.Windows.Forms.RadioButton()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.LmNormRAO1Box = New System.Windows.Forms.TextBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.LmNormIcpBox = New System.Windows.Forms.TextBox()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.LmNormFracBox = New System.Windows.Forms.TextBox()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.OD1Box = New System.Windows.Forms.TextBox()
        Me.OD0Box = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.LmNorm1fBox = New System.Windows.Forms.TextBox()
        Me.LmNormBox = New System.Windows.Forms.TextBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Qfilt4Box = New System.Windows.Forms.TextBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.R1factExpertBox = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.P2factExpertBox = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.P1factExpertBox = New System.Windows.Forms.TextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Z1factExpertBox = New System.Windows.Forms.TextBox()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.FiltTypeExpertBox = New System.Windows.Forms.ComboBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.WrAllHiddenButton = New System.Windows.Forms.Button()
        Me.RdAllHiddenButton = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripPartLabel = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripPart53 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripPart52 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripCommLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip590DropDown = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DC590MenuItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DC590MenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DC590MenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DC590MenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusText = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportRefNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportVCONoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportRefNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportVCONoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportTotalNoiseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportRegsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintOptionsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintFormToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommunicationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyLoopToSysMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopySysToLoopMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPlotMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyTimePlotMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoCALToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutoRSTFNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecommendBWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableAlertsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TroubleshootMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OBDEREN6952QSGMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OBDEREN6952QSGMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintForm1 = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolTipCP = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTipCPActive = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog3 = New System.Windows.Forms.SaveFileDialog()
        Me.MainTabControl.SuspendLayout()
        Me.SystemTabPage.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SRQMDMenu.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SYNCToolStripMenu.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.SYSREFToolStripMenu.SuspendLayout()
        Me.LockDetGroupBox.SuspendLayout()
        Me.CPGroupBox.SuspendLayout()
        Me.PowerGroupBox.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.RefGroupBox.SuspendLayout()
        Me.StatusGroupBox.SuspendLayout()
        Me.RegisterTabPage.SuspendLayout()
        Me.RegPanel1.SuspendLayout()
        Me.HexDecGroupBox.SuspendLayout()
        Me.LoopTabPage.SuspendLayout()
        Me.LoopFilterBox.SuspendLayout()
        Me.LoopDesignSimTab.SuspendLayout()
        Me.DesignTabPage.SuspendLayout()
        Me.TargOutPanel.SuspendLayout()
        Me.DesignTabControl.SuspendLayout()
        Me.FreqTabPage.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.RefTabPage.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.VCOParamsTabPage.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.VCOLmTabPage.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SettingsTabPage.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.BWPanel.SuspendLayout()
        Me.BWMenuStrip.SuspendLayout()
        Me.ParamTabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox22.SuspendLayout()
        Me.LoopFilterGroupBox.SuspendLayout()
        Me.SimTabPage.SuspendLayout()
        CType(Me.plotChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.OutputGroupBox.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.ScopeTabPage.SuspendLayout()
        CType(Me.oscChart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox26.SuspendLayout()
        Me.HiddenTabPage.SuspendLayout()
        Me.HiddenRegPanel.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SyncTargDsgnBox00
        '
        Me.SyncTargDsgnBox00.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.SyncTargDsgnBox00, "SyncTargDsgnBox00")
        Me.SyncTargDsgnBox00.Items.AddRange(New Object() {resources.GetString("SyncTargDsgnBox00.Items"), resources.GetString("SyncTargDsgnBox00.Items1"), resources.GetString("SyncTargDsgnBox00.Items2")})
        Me.SyncTargDsgnBox00.Name = "SyncTargDsgnBox00"
        Me.ToolTip1.SetToolTip(Me.SyncTargDsgnBox00, resources.GetString("SyncTargDsgnBox00.ToolTip"))
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.SystemTabPage)
        Me.MainTabControl.Controls.Add(Me.RegisterTabPage)
        Me.MainTabControl.Controls.Add(Me.LoopTabPage)
        Me.MainTabControl.Controls.Add(Me.HiddenTabPage)
        Me.MainTabControl.HotTrack = True
        resources.ApplyResources(Me.MainTabControl, "MainTabControl")
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.MainTabControl.TabStop = False
        '
        'SystemTabPage
        '
        Me.SystemTabPage.BackColor = System.Drawing.Color.Transparent
        Me.SystemTabPage.BackgroundImage = My.Resources.Resources.OBDEREN6952_diag_wizard
        resources.ApplyResources(Me.SystemTabPage, "SystemTabPage")
        Me.SystemTabPage.Controls.Add(Me.ESyncBox)
        Me.SystemTabPage.Controls.Add(Me.SysOutPanel)
        Me.SystemTabPage.Controls.Add(Me.GroupBox20)
        Me.SystemTabPage.Controls.Add(Me.RAOBox)
        Me.SystemTabPage.Controls.Add(Me.FpfdLabel1)
        Me.SystemTabPage.Controls.Add(Me.FpfdLabel2)
        Me.SystemTabPage.Controls.Add(Me.FpfdTextBox)
        Me.SystemTabPage.Controls.Add(Me.RefLabel1)
        Me.SystemTabPage.Controls.Add(Me.FvcoLabel)
        Me.SystemTabPage.Controls.Add(Me.Label9)
        Me.SystemTabPage.Controls.Add(Me.RefLabel2)
        Me.SystemTabPage.Controls.Add(Me.StatBox)
        Me.SystemTabPage.Controls.Add(Me.RefreshStatButton)
        Me.SystemTabPage.Controls.Add(Me.WrAllSysButton)
        Me.SystemTabPage.Controls.Add(Me.RdAllSysButton)
        Me.SystemTabPage.Controls.Add(Me.LockDetGroupBox)
        Me.SystemTabPage.Controls.Add(Me.CPGroupBox)
        Me.SystemTabPage.Controls.Add(Me.PowerGroupBox)
        Me.SystemTabPage.Controls.Add(Me.RTextBox)
        Me.SystemTabPage.Controls.Add(Me.NTextBox)
        Me.SystemTabPage.Controls.Add(Me.VCOTextBox)
        Me.SystemTabPage.Controls.Add(Me.RefTextBox)
        Me.SystemTabPage.Controls.Add(Me.GroupBox14)
        Me.SystemTabPage.Controls.Add(Me.RefGroupBox)
        Me.SystemTabPage.Controls.Add(Me.StatusGroupBox)
        Me.SystemTabPage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SystemTabPage.Name = "SystemTabPage"
        Me.SystemTabPage.UseVisualStyleBackColor = True
        '
        'ESyncBox
        '
        resources.ApplyResources(Me.ESyncBox, "ESyncBox")
        Me.ESyncBox.BackColor = System.Drawing.Color.Transparent
        Me.ESyncBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ESyncBox.Name = "ESyncBox"
        Me.ESyncBox.UseVisualStyleBackColor = False
        '
        'SysOutPanel
        '
        resources.ApplyResources(Me.SysOutPanel, "SysOutPanel")
        Me.SysOutPanel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SysOutPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SysOutPanel.Name = "SysOutPanel"
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox20.Controls.Add(Me.Panel10)
        Me.GroupBox20.Controls.Add(Me.SSRQBox)
        Me.GroupBox20.Controls.Add(Me.Panel8)
        Me.GroupBox20.Controls.Add(Me.Panel9)
        resources.ApplyResources(Me.GroupBox20, "GroupBox20")
        Me.GroupBox20.ForeColor = System.Drawing.Color.Maroon
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.TabStop = False
        '
        'Panel10
        '
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.SRQMDMenu)
        Me.Panel10.Name = "Panel10"
        '
        'SRQMDMenu
        '
        resources.ApplyResources(Me.SRQMDMenu, "SRQMDMenu")
        Me.SRQMDMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.SRQMDMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SRQMDItem})
        Me.SRQMDMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.SRQMDMenu.Name = "SRQMDMenu"
        Me.ToolTip1.SetToolTip(Me.SRQMDMenu, resources.GetString("SRQMDMenu.ToolTip"))
        '
        'SRQMDItem
        '
        resources.ApplyResources(Me.SRQMDItem, "SRQMDItem")
        Me.SRQMDItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SRQMDItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox23, Me.ToolStripTextBox24, Me.SRQMDItem0, Me.SRQMDItem1})
        Me.SRQMDItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SRQMDItem.Name = "SRQMDItem"
        Me.SRQMDItem.Padding = New System.Windows.Forms.Padding(0)
        '
        'ToolStripTextBox23
        '
        resources.ApplyResources(Me.ToolStripTextBox23, "ToolStripTextBox23")
        Me.ToolStripTextBox23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripTextBox23.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.ToolStripTextBox23.Name = "ToolStripTextBox23"
        Me.ToolStripTextBox23.ReadOnly = True
        '
        'ToolStripTextBox24
        '
        resources.ApplyResources(Me.ToolStripTextBox24, "ToolStripTextBox24")
        Me.ToolStripTextBox24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripTextBox24.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.ToolStripTextBox24.Name = "ToolStripTextBox24"
        Me.ToolStripTextBox24.ReadOnly = True
        '
        'SRQMDItem0
        '
        Me.SRQMDItem0.Name = "SRQMDItem0"
        resources.ApplyResources(Me.SRQMDItem0, "SRQMDItem0")
        '
        'SRQMDItem1
        '
        Me.SRQMDItem1.Name = "SRQMDItem1"
        resources.ApplyResources(Me.SRQMDItem1, "SRQMDItem1")
        '
        'SSRQBox
        '
        resources.ApplyResources(Me.SSRQBox, "SSRQBox")
        Me.SSRQBox.BackColor = System.Drawing.Color.Transparent
        Me.SSRQBox.ForeColor = System.Drawing.Color.Red
        Me.SSRQBox.Name = "SSRQBox"
        Me.ToolTip1.SetToolTip(Me.SSRQBox, resources.GetString("SSRQBox.ToolTip"))
        Me.SSRQBox.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.SYNCToolStripLabel)
        Me.Panel8.Controls.Add(Me.SYNCToolStripMenu)
        Me.Panel8.Name = "Panel8"
        '
        'SYNCToolStripLabel
        '
        Me.SYNCToolStripLabel.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SYNCToolStripLabel, "SYNCToolStripLabel")
        Me.SYNCToolStripLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SYNCToolStripLabel.Name = "SYNCToolStripLabel"
        Me.ToolTip1.SetToolTip(Me.SYNCToolStripLabel, resources.GetString("SYNCToolStripLabel.ToolTip"))
        '
        'SYNCToolStripMenu
        '
        resources.ApplyResources(Me.SYNCToolStripMenu, "SYNCToolStripMenu")
        Me.SYNCToolStripMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.SYNCToolStripMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SYNCToolStrip})
        Me.SYNCToolStripMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.SYNCToolStripMenu.Name = "SYNCToolStripMenu"
        Me.ToolTip1.SetToolTip(Me.SYNCToolStripMenu, resources.GetString("SYNCToolStripMenu.ToolTip"))
        '
        'SYNCToolStrip
        '
        resources.ApplyResources(Me.SYNCToolStrip, "SYNCToolStrip")
        Me.SYNCToolStrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SYNCToolStrip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox11, Me.PARSYNCComboBox, Me.ToolStripSeparator6, Me.ToolStripTextBox12, Me.ToolStripTextBox13, Me.EZMDComboBox})
        Me.SYNCToolStrip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SYNCToolStrip.Name = "SYNCToolStrip"
        Me.SYNCToolStrip.Padding = New System.Windows.Forms.Padding(0)
        '
        'ToolStripTextBox11
        '
        resources.ApplyResources(Me.ToolStripTextBox11, "ToolStripTextBox11")
        Me.ToolStripTextBox11.Name = "ToolStripTextBox11"
        Me.ToolStripTextBox11.ReadOnly = True
        '
        'PARSYNCComboBox
        '
        resources.ApplyResources(Me.PARSYNCComboBox, "PARSYNCComboBox")
        Me.PARSYNCComboBox.Items.AddRange(New Object() {resources.GetString("PARSYNCComboBox.Items"), resources.GetString("PARSYNCComboBox.Items1")})
        Me.PARSYNCComboBox.Name = "PARSYNCComboBox"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        '
        'ToolStripTextBox12
        '
        resources.ApplyResources(Me.ToolStripTextBox12, "ToolStripTextBox12")
        Me.ToolStripTextBox12.Margin = New System.Windows.Forms.Padding(1, 1, 1, 0)
        Me.ToolStripTextBox12.Name = "ToolStripTextBox12"
        Me.ToolStripTextBox12.ReadOnly = True
        '
        'ToolStripTextBox13
        '
        resources.ApplyResources(Me.ToolStripTextBox13, "ToolStripTextBox13")
        Me.ToolStripTextBox13.Margin = New System.Windows.Forms.Padding(1, 0, 1, 1)
        Me.ToolStripTextBox13.Name = "ToolStripTextBox13"
        Me.ToolStripTextBox13.ReadOnly = True
        '
        'EZMDComboBox
        '
        resources.ApplyResources(Me.EZMDComboBox, "EZMDComboBox")
        Me.EZMDComboBox.Items.AddRange(New Object() {resources.GetString("EZMDComboBox.Items"), resources.GetString("EZMDComboBox.Items1")})
        Me.EZMDComboBox.Name = "EZMDComboBox"
        '
        'Panel9
        '
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.SYSREFToolStripLabel)
        Me.Panel9.Controls.Add(Me.SYSREFToolStripMenu)
        Me.Panel9.Name = "Panel9"
        '
        'SYSREFToolStripLabel
        '
        Me.SYSREFToolStripLabel.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.SYSREFToolStripLabel, "SYSREFToolStripLabel")
        Me.SYSREFToolStripLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SYSREFToolStripLabel.Name = "SYSREFToolStripLabel"
        Me.ToolTip1.SetToolTip(Me.SYSREFToolStripLabel, resources.GetString("SYSREFToolStripLabel.ToolTip"))
        '
        'SYSREFToolStripMenu
        '
        resources.ApplyResources(Me.SYSREFToolStripMenu, "SYSREFToolStripMenu")
        Me.SYSREFToolStripMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.SYSREFToolStripMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SYSREFToolStrip})
        Me.SYSREFToolStripMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.SYSREFToolStripMenu.Name = "SYSREFToolStripMenu"
        Me.ToolTip1.SetToolTip(Me.SYSREFToolStripMenu, resources.GetString("SYSREFToolStripMenu.ToolTip"))
        '
        'SYSREFToolStrip
        '
        resources.ApplyResources(Me.SYSREFToolStrip, "SYSREFToolStrip")
        Me.SYSREFToolStrip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SYSREFToolStrip.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator5, Me.ToolStripTextBox14, Me.SYSCTComboBox})
        Me.SYSREFToolStrip.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SYSREFToolStrip.Name = "SYSREFToolStrip"
        Me.SYSREFToolStrip.Padding = New System.Windows.Forms.Padding(0)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'ToolStripTextBox14
        '
        resources.ApplyResources(Me.ToolStripTextBox14, "ToolStripTextBox14")
        Me.ToolStripTextBox14.Name = "ToolStripTextBox14"
        Me.ToolStripTextBox14.ReadOnly = True
        '
        'SYSCTComboBox
        '
        resources.ApplyResources(Me.SYSCTComboBox, "SYSCTComboBox")
        Me.SYSCTComboBox.Items.AddRange(New Object() {resources.GetString("SYSCTComboBox.Items"), resources.GetString("SYSCTComboBox.Items1"), resources.GetString("SYSCTComboBox.Items2"), resources.GetString("SYSCTComboBox.Items3")})
        Me.SYSCTComboBox.Name = "SYSCTComboBox"
        '
        'RAOBox
        '
        resources.ApplyResources(Me.RAOBox, "RAOBox")
        Me.RAOBox.BackColor = System.Drawing.Color.Transparent
        Me.RAOBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RAOBox.Name = "RAOBox"
        Me.RAOBox.UseVisualStyleBackColor = False
        '
        'FpfdLabel1
        '
        Me.FpfdLabel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.FpfdLabel1, "FpfdLabel1")
        Me.FpfdLabel1.Name = "FpfdLabel1"
        '
        'FpfdLabel2
        '
        Me.FpfdLabel2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.FpfdLabel2, "FpfdLabel2")
        Me.FpfdLabel2.Name = "FpfdLabel2"
        '
        'FpfdTextBox
        '
        Me.FpfdTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.FpfdTextBox.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.FpfdTextBox, "FpfdTextBox")
        Me.FpfdTextBox.Name = "FpfdTextBox"
        Me.FpfdTextBox.ReadOnly = True
        Me.FpfdTextBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.FpfdTextBox, resources.GetString("FpfdTextBox.ToolTip"))
        '
        'RefLabel1
        '
        Me.RefLabel1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RefLabel1, "RefLabel1")
        Me.RefLabel1.Name = "RefLabel1"
        Me.ToolTip1.SetToolTip(Me.RefLabel1, resources.GetString("RefLabel1.ToolTip"))
        '
        'FvcoLabel
        '
        Me.FvcoLabel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.FvcoLabel, "FvcoLabel")
        Me.FvcoLabel.Name = "FvcoLabel"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'RefLabel2
        '
        Me.RefLabel2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RefLabel2, "RefLabel2")
        Me.RefLabel2.Name = "RefLabel2"
        '
        'StatBox
        '
        resources.ApplyResources(Me.StatBox, "StatBox")
        Me.StatBox.Name = "StatBox"
        Me.StatBox.ReadOnly = True
        Me.StatBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.StatBox, resources.GetString("StatBox.ToolTip"))
        '
        'RefreshStatButton
        '
        Me.RefreshStatButton.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RefreshStatButton, "RefreshStatButton")
        Me.RefreshStatButton.Image = My.Resources.Resources.status_chip
        Me.RefreshStatButton.Name = "RefreshStatButton"
        Me.ToolTip1.SetToolTip(Me.RefreshStatButton, resources.GetString("RefreshStatButton.ToolTip"))
        Me.RefreshStatButton.UseVisualStyleBackColor = False
        '
        'WrAllSysButton
        '
        Me.WrAllSysButton.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.WrAllSysButton, "WrAllSysButton")
        Me.WrAllSysButton.Image = My.Resources.Resources.write_chip
        Me.WrAllSysButton.Name = "WrAllSysButton"
        Me.ToolTip1.SetToolTip(Me.WrAllSysButton, resources.GetString("WrAllSysButton.ToolTip"))
        Me.WrAllSysButton.UseVisualStyleBackColor = False
        '
        'RdAllSysButton
        '
        Me.RdAllSysButton.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.RdAllSysButton, "RdAllSysButton")
        Me.RdAllSysButton.Image = My.Resources.Resources.read_chip
        Me.RdAllSysButton.Name = "RdAllSysButton"
        Me.ToolTip1.SetToolTip(Me.RdAllSysButton, resources.GetString("RdAllSysButton.ToolTip"))
        Me.RdAllSysButton.UseVisualStyleBackColor = False
        '
        'LockDetGroupBox
        '
        Me.LockDetGroupBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LockDetGroupBox.Controls.Add(Me.Label6)
        Me.LockDetGroupBox.Controls.Add(Me.Label5)
        Me.LockDetGroupBox.Controls.Add(Me.LKCTBox)
        Me.LockDetGroupBox.Controls.Add(Me.LKWINBox)
        resources.ApplyResources(Me.LockDetGroupBox, "LockDetGroupBox")
        Me.LockDetGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.LockDetGroupBox.Name = "LockDetGroupBox"
        Me.LockDetGroupBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.LockDetGroupBox, resources.GetString("LockDetGroupBox.ToolTip"))
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'LKCTBox
        '
        Me.LKCTBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LKCTBox.DropDownWidth = 69
        resources.ApplyResources(Me.LKCTBox, "LKCTBox")
        Me.LKCTBox.FormattingEnabled = True
        Me.LKCTBox.Items.AddRange(New Object() {resources.GetString("LKCTBox.Items"), resources.GetString("LKCTBox.Items1"), resources.GetString("LKCTBox.Items2"), resources.GetString("LKCTBox.Items3")})
        Me.LKCTBox.Name = "LKCTBox"
        Me.ToolTip1.SetToolTip(Me.LKCTBox, resources.GetString("LKCTBox.ToolTip"))
        '
        'LKWINBox
        '
        Me.LKWINBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LKWINBox.DropDownWidth = 69
        resources.ApplyResources(Me.LKWINBox, "LKWINBox")
        Me.LKWINBox.FormattingEnabled = True
        Me.LKWINBox.Items.AddRange(New Object() {resources.GetString("LKWINBox.Items"), resources.GetString("LKWINBox.Items1"), resources.GetString("LKWINBox.Items2"), resources.GetString("LKWINBox.Items3"), resources.GetString("LKWINBox.Items4"), resources.GetString("LKWINBox.Items5"), resources.GetString("LKWINBox.Items6"), resources.GetString("LKWINBox.Items7")})
        Me.LKWINBox.Name = "LKWINBox"
        Me.ToolTip1.SetToolTip(Me.LKWINBox, resources.GetString("LKWINBox.ToolTip"))
        '
        'CPGroupBox
        '
        Me.CPGroupBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CPGroupBox.Controls.Add(Me.CPWIDEBox)
        Me.CPGroupBox.Controls.Add(Me.CPINVBox)
        Me.CPGroupBox.Controls.Add(Me.CPDNBox)
        Me.CPGroupBox.Controls.Add(Me.CPMIDBox)
        Me.CPGroupBox.Controls.Add(Me.CPUPBox)
        Me.CPGroupBox.Controls.Add(Me.CPRSTBox)
        Me.CPGroupBox.Controls.Add(Me.Label7)
        Me.CPGroupBox.Controls.Add(Me.CPBox)
        resources.ApplyResources(Me.CPGroupBox, "CPGroupBox")
        Me.CPGroupBox.ForeColor = System.Drawing.Color.Maroon
        Me.CPGroupBox.Name = "CPGroupBox"
        Me.CPGroupBox.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CPGroupBox, resources.GetString("CPGroupBox.ToolTip"))
        '
        'CPWIDEBox
        '
        resources.ApplyResources(Me.CPWIDEBox, "CPWIDEBox")
        Me.CPWIDEBox.BackColor = System.Drawing.Color.Transparent
        Me.CPWIDEBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CPWIDEBox.Name = "CPWIDEBox"
        Me.ToolTip1.SetToolTip(Me.CPWIDEBox, resources.GetString("CPWIDEBox.ToolTip"))
        Me.CPWIDEBox.UseVisualStyleBackColor = False
        '
        'CPINVBox
        '
        resources.ApplyResources(Me.CPINVBox, "CPINVBox")
        Me.CPINVBox.BackColor = System.Drawing.Color.Transparent
        Me.CPINVBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CPINVBox.Name = "CPINVBox"
        Me.ToolTip1.SetToolTip(Me.CPINVBox, resources.GetString("CPINVBox.ToolTip"))
        Me.CPINVBox.UseVisualStyleBackColor = False
        '
        'CPDNBox
        '
        resources.ApplyResources(Me.CPDNBox, "CPDNBox")
        Me.CPDNBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CPDNBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CPDNBox.Name = "CPDNBox"
        Me.ToolTipCP.SetToolTip(Me.CPDNBox, resources.GetString("CPDNBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.CPDNBox, resources.GetString("CPDNBox.ToolTip1"))
        Me.CPDNBox.UseVisualStyleBackColor = False
        '
        'CPMIDBox
        '
        resources.ApplyResources(Me.CPMIDBox, "CPMIDBox")
        Me.CPMIDBox.BackColor = System.Drawing.Color.Transparent
        Me.CPMIDBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CPMIDBox.Name = "CPMIDBox"
        Me.ToolTipCP.SetToolTip(Me.CPMIDBox, resources.GetString("CPMIDBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.CPMIDBox, resources.GetString("CPMIDBox.ToolTip1"))
        Me.CPMIDBox.UseVisualStyleBackColor = False
        '
        'CPUPBox
        '
        resources.ApplyResources(Me.CPUPBox, "CPUPBox")
        Me.CPUPBox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CPUPBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CPUPBox.Name = "CPUPBox"
        Me.ToolTipCP.SetToolTip(Me.CPUPBox, resources.GetString("CPUPBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.CPUPBox, resources.GetString("CPUPBox.ToolTip1"))
        Me.CPUPBox.UseVisualStyleBackColor = False
        '
        'CPRSTBox
        '
        resources.ApplyResources(Me.CPRSTBox, "CPRSTBox")
        Me.CPRSTBox.BackColor = System.Drawing.Color.Transparent
        Me.CPRSTBox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CPRSTBox.Name = "CPRSTBox"
        Me.ToolTipCP.SetToolTip(Me.CPRSTBox, resources.GetString("CPRSTBox.ToolTip"))
        Me.ToolTip1.SetToolTip(Me.CPRSTBox, resources.GetString("CPRSTBox.ToolTip1"))
        Me.CPRSTBox.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'CPBox
        '
        Me.CPBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
