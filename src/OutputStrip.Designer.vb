<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OutputStrip
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DDELBox = New System.Windows.Forms.TextBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.SRQENBox = New System.Windows.Forms.CheckBox()
        Me.MODEPanel = New System.Windows.Forms.Panel()
        Me.MODEMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MODEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MODEToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.MODEToolStripMenuItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MODEToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MODEToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MODEToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OINVBox = New System.Windows.Forms.CheckBox()
        Me.OINVLabel = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape7 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape6 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.OvalShape1 = New Microsoft.VisualBasic.PowerPacks.OvalShape()
        Me.LineShape5 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.LineShape4 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape3 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape2 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.FoutBox = New System.Windows.Forms.TextBox()
        Me.ADELBox = New System.Windows.Forms.ComboBox()
        Me.ADELLabel = New System.Windows.Forms.Label()
        Me.DDELLabel = New System.Windows.Forms.Label()
        Me.OutLabel = New System.Windows.Forms.Label()
        Me.MMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MToolStripTextBox0 = New System.Windows.Forms.ToolStripTextBox()
        Me.MToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox()
        Me.MPToolStripBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox()
        Me.MDToolStripBox = New System.Windows.Forms.ToolStripComboBox()
        Me.MPanel = New System.Windows.Forms.Panel()
        Me.PDMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.PDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDToolStripTextBox = New System.Windows.Forms.ToolStripTextBox()
        Me.PDToolStripMenuItem0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PDPanel = New System.Windows.Forms.Panel()
        Me.GroupBox13.SuspendLayout()
        Me.MODEPanel.SuspendLayout()
        Me.MODEMenuStrip.SuspendLayout()
        Me.MMenuStrip.SuspendLayout()
        Me.MPanel.SuspendLayout()
        Me.PDMenuStrip.SuspendLayout()
        Me.PDPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'DDELBox
        '
        Me.DDELBox.Location = New System.Drawing.Point(228, 35)
        Me.DDELBox.MaxLength = 6
        Me.DDELBox.MinimumSize = New System.Drawing.Size(52, 22)
        Me.DDELBox.Name = "DDELBox"
        Me.DDELBox.Size = New System.Drawing.Size(52, 20)
        Me.DDELBox.TabIndex = 248
        Me.DDELBox.Text = "31"
        Me.DDELBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.DDELBox.WordWrap = False
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.White
        Me.GroupBox13.Controls.Add(Me.SRQENBox)
        Me.GroupBox13.Controls.Add(Me.MODEPanel)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GroupBox13.Location = New System.Drawing.Point(16, -2)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(102, 68)
        Me.GroupBox13.TabIndex = 247
        Me.GroupBox13.TabStop = False
        '
        'SRQENBox
        '
        Me.SRQENBox.AutoSize = True
        Me.SRQENBox.BackColor = System.Drawing.Color.Transparent
        Me.SRQENBox.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.SRQENBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SRQENBox.Location = New System.Drawing.Point(8, 10)
        Me.SRQENBox.Name = "SRQENBox"
        Me.SRQENBox.Size = New System.Drawing.Size(74, 20)
        Me.SRQENBox.TabIndex = 0
        Me.SRQENBox.Text = "SRQEN@"
        Me.SRQENBox.UseVisualStyleBackColor = False
        '
        'MODEPanel
        '
        Me.MODEPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MODEPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MODEPanel.Controls.Add(Me.MODEMenuStrip)
        Me.MODEPanel.Location = New System.Drawing.Point(6, 36)
        Me.MODEPanel.MinimumSize = New System.Drawing.Size(20, 20)
        Me.MODEPanel.Name = "MODEPanel"
        Me.MODEPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.MODEPanel.Size = New System.Drawing.Size(90, 26)
        Me.MODEPanel.TabIndex = 264
        '
        'MODEMenuStrip
        '
        Me.MODEMenuStrip.AutoSize = False
        Me.MODEMenuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MODEMenuStrip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MODEMenuStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MODEMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MODEToolStripMenuItem})
        Me.MODEMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MODEMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MODEMenuStrip.MinimumSize = New System.Drawing.Size(24, 20)
        Me.MODEMenuStrip.Name = "MODEMenuStrip"
        Me.MODEMenuStrip.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.MODEMenuStrip.Size = New System.Drawing.Size(88, 24)
        Me.MODEMenuStrip.TabIndex = 263
        Me.MODEMenuStrip.Text = "SYSREF"
        '
        'MODEToolStripMenuItem
        '
        Me.MODEToolStripMenuItem.AutoSize = False
        Me.MODEToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MODEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MODEToolStripTextBox, Me.MODEToolStripMenuItem0, Me.MODEToolStripMenuItem1, Me.MODEToolStripMenuItem2, Me.MODEToolStripMenuItem3})
        Me.MODEToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MODEToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MODEToolStripMenuItem.Name = "MODEToolStripMenuItem"
        Me.MODEToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.MODEToolStripMenuItem.Size = New System.Drawing.Size(88, 24)
        Me.MODEToolStripMenuItem.Text = "SYSREF"
        '
        'MODEToolStripTextBox
        '
        Me.MODEToolStripTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MODEToolStripTextBox.Name = "MODEToolStripTextBox"
        Me.MODEToolStripTextBox.ReadOnly = True
        Me.MODEToolStripTextBox.Size = New System.Drawing.Size(200, 21)
        Me.MODEToolStripTextBox.Text = "Set MODE@"
        Me.MODEToolStripTextBox.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MODEToolStripMenuItem0
        '
        Me.MODEToolStripMenuItem0.AutoSize = False
        Me.MODEToolStripMenuItem0.Name = "MODEToolStripMenuItem0"
        Me.MODEToolStripMenuItem0.Size = New System.Drawing.Size(250, 22)
        Me.MODEToolStripMenuItem0.Text = "Normal (Run Continuously)"
        '
        'MODEToolStripMenuItem1
        '
        Me.MODEToolStripMenuItem1.AutoSize = False
        Me.MODEToolStripMenuItem1.Name = "MODEToolStripMenuItem1"
        Me.MODEToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.MODEToolStripMenuItem1.Text = "SYSREF run on high SRREQ"
        '
        'MODEToolStripMenuItem2
        '
        Me.MODEToolStripMenuItem2.AutoSize = False
        Me.MODEToolStripMenuItem2.Name = "MODEToolStripMenuItem2"
        Me.MODEToolStripMenuItem2.Size = New System.Drawing.Size(250, 22)
        Me.MODEToolStripMenuItem2.Text = "SYSREF SYNC/SRQ passthrough"
        '
        'MODEToolStripMenuItem3
        '
        Me.MODEToolStripMenuItem3.AutoSize = False
        Me.MODEToolStripMenuItem3.Name = "MODEToolStripMenuItem3"
        Me.MODEToolStripMenuItem3.Size = New System.Drawing.Size(250, 22)
        Me.MODEToolStripMenuItem3.Text = "SYSREF pulsed"
        '
        'OINVBox
        '
        Me.OINVBox.AutoSize = True
        Me.OINVBox.BackColor = System.Drawing.Color.Transparent
        Me.OINVBox.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.OINVBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OINVBox.Location = New System.Drawing.Point(388, 28)
        Me.OINVBox.Name = "OINVBox"
        Me.OINVBox.Size = New System.Drawing.Size(15, 14)
        Me.OINVBox.TabIndex = 1
        Me.OINVBox.UseVisualStyleBackColor = False
        '
        'OINVLabel
        '
        Me.OINVLabel.BackColor = System.Drawing.Color.Transparent
        Me.OINVLabel.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.OINVLabel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OINVLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OINVLabel.Location = New System.Drawing.Point(390, 0)
        Me.OINVLabel.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.OINVLabel.Name = "OINVLabel"
        Me.OINVLabel.Size = New System.Drawing.Size(44, 16)
        Me.OINVLabel.TabIndex = 249
        Me.OINVLabel.Text = "OINV@"
        Me.OINVLabel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.LineShape7, Me.LineShape6, Me.OvalShape1, Me.LineShape5, Me.RectangleShape3, Me.LineShape4, Me.LineShape3, Me.LineShape2, Me.LineShape1, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(564, 148)
        Me.ShapeContainer1.TabIndex = 250
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RectangleShape2.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape2.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.RectangleShape2.FillColor = System.Drawing.Color.WhiteSmoke
        Me.RectangleShape2.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape2.Location = New System.Drawing.Point(437, 0)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(136, 104)
        '
        'LineShape7
        '
        Me.LineShape7.Enabled = False
        Me.LineShape7.Name = "LineShape7"
        Me.LineShape7.X1 = 417
        Me.LineShape7.X2 = 444
        Me.LineShape7.Y1 = 34
        Me.LineShape7.Y2 = 34
        '
        'LineShape6
        '
        Me.LineShape6.Enabled = False
        Me.LineShape6.Name = "LineShape6"
        Me.LineShape6.X1 = 4
        Me.LineShape6.X2 = 4
        Me.LineShape6.Y1 = -2
        Me.LineShape6.Y2 = 80
        '
        'OvalShape1
        '
        Me.OvalShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.OvalShape1.Enabled = False
        Me.OvalShape1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.OvalShape1.Location = New System.Drawing.Point(1, 31)
        Me.OvalShape1.Name = "OvalShape1"
        Me.OvalShape1.Size = New System.Drawing.Size(6, 6)
        '
        'LineShape5
        '
        Me.LineShape5.BorderWidth = 4
        Me.LineShape5.Name = "LineShape5"
        Me.LineShape5.X1 = 436
        Me.LineShape5.X2 = 436
        Me.LineShape5.Y1 = -2
        Me.LineShape5.Y2 = 100
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RectangleShape3.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape3.BorderColor = System.Drawing.Color.Black
        Me.RectangleShape3.BorderWidth = 3
        Me.RectangleShape3.CornerRadius = 4
        Me.RectangleShape3.Enabled = False
        Me.RectangleShape3.FillColor = System.Drawing.Color.White
        Me.RectangleShape3.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape3.Location = New System.Drawing.Point(127, 4)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(80, 60)
        '
        'LineShape4
        '
        Me.LineShape4.BorderWidth = 2
        Me.LineShape4.Enabled = False
        Me.LineShape4.Name = "LineShape4"
        Me.LineShape4.X1 = 382
        Me.LineShape4.X2 = 382
        Me.LineShape4.Y1 = 56
        Me.LineShape4.Y2 = 12
        '
        'LineShape3
        '
        Me.LineShape3.BorderWidth = 2
        Me.LineShape3.Enabled = False
        Me.LineShape3.Name = "LineShape3"
        Me.LineShape3.X1 = 382
        Me.LineShape3.X2 = 417
        Me.LineShape3.Y1 = 56
        Me.LineShape3.Y2 = 34
        '
        'LineShape2
        '
        Me.LineShape2.Enabled = False
        Me.LineShape2.Name = "LineShape2"
        Me.LineShape2.X1 = 4
        Me.LineShape2.X2 = 382
        Me.LineShape2.Y1 = 34
        Me.LineShape2.Y2 = 34
        '
        'LineShape1
        '
        Me.LineShape1.BorderWidth = 2
        Me.LineShape1.Enabled = False
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 382
        Me.LineShape1.X2 = 417
        Me.LineShape1.Y1 = 12
        Me.LineShape1.Y2 = 34
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RectangleShape1.BackStyle = Microsoft.VisualBasic.PowerPacks.BackStyle.Opaque
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Black
        Me.RectangleShape1.BorderWidth = 3
        Me.RectangleShape1.CornerRadius = 4
        Me.RectangleShape1.Enabled = False
        Me.RectangleShape1.FillColor = System.Drawing.Color.White
        Me.RectangleShape1.FillStyle = Microsoft.VisualBasic.PowerPacks.FillStyle.Solid
        Me.RectangleShape1.Location = New System.Drawing.Point(220, 4)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(150, 60)
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label91.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label91.Location = New System.Drawing.Point(524, 20)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(39, 36)
        Me.Label91.TabIndex = 254
        Me.Label91.Text = "MHz" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ns"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FoutBox
        '
        Me.FoutBox.BackColor = System.Drawing.SystemColors.ControlLight
        Me.FoutBox.Cursor = System.Windows.Forms.Cursors.Default
        Me.FoutBox.Location = New System.Drawing.Point(448, 22)
        Me.FoutBox.Multiline = True
        Me.FoutBox.Name = "FoutBox"
        Me.FoutBox.ReadOnly = True
        Me.FoutBox.Size = New System.Drawing.Size(76, 36)
        Me.FoutBox.TabIndex = 255
        Me.FoutBox.TabStop = False
        Me.FoutBox.Text = "1000.0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "400.00"
        Me.FoutBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ADELBox
        '
        Me.ADELBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ADELBox.DropDownHeight = 110
        Me.ADELBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ADELBox.DropDownWidth = 100
        Me.ADELBox.FormattingEnabled = True
        Me.ADELBox.IntegralHeight = False
        Me.ADELBox.ItemHeight = 13
        Me.ADELBox.Items.AddRange(New Object() {"÷1", "÷2"})
        Me.ADELBox.Location = New System.Drawing.Point(292, 35)
        Me.ADELBox.Name = "ADELBox"
        Me.ADELBox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ADELBox.Size = New System.Drawing.Size(70, 21)
        Me.ADELBox.TabIndex = 258
        '
        'ADELLabel
        '
        Me.ADELLabel.BackColor = System.Drawing.Color.Transparent
        Me.ADELLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ADELLabel.ForeColor = System.Drawing.Color.Black
        Me.ADELLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ADELLabel.Location = New System.Drawing.Point(292, 11)
        Me.ADELLabel.Name = "ADELLabel"
        Me.ADELLabel.Size = New System.Drawing.Size(70, 20)
        Me.ADELLabel.TabIndex = 259
        Me.ADELLabel.Text = "ADEL@"
        Me.ADELLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DDELLabel
        '
        Me.DDELLabel.BackColor = System.Drawing.Color.Transparent
        Me.DDELLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DDELLabel.ForeColor = System.Drawing.Color.Black
        Me.DDELLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DDELLabel.Location = New System.Drawing.Point(224, 11)
        Me.DDELLabel.Name = "DDELLabel"
        Me.DDELLabel.Size = New System.Drawing.Size(64, 20)
        Me.DDELLabel.TabIndex = 260
        Me.DDELLabel.Text = "DDEL@"
        Me.DDELLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OutLabel
        '
        Me.OutLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.OutLabel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutLabel.ForeColor = System.Drawing.Color.Black
        Me.OutLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OutLabel.Location = New System.Drawing.Point(452, 2)
        Me.OutLabel.Name = "OutLabel"
        Me.OutLabel.Size = New System.Drawing.Size(72, 20)
        Me.OutLabel.TabIndex = 261
        Me.OutLabel.Text = "OUT@"
        Me.OutLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MMenuStrip
        '
        Me.MMenuStrip.AutoSize = False
        Me.MMenuStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MMenuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.MMenuStrip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MMenuStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MToolStripMenuItem})
        Me.MMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MMenuStrip.MinimumSize = New System.Drawing.Size(24, 20)
        Me.MMenuStrip.Name = "MMenuStrip"
        Me.MMenuStrip.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.MMenuStrip.Size = New System.Drawing.Size(66, 24)
        Me.MMenuStrip.TabIndex = 262
        Me.MMenuStrip.Text = "MMenuStrip"
        '
        'MToolStripMenuItem
        '
        Me.MToolStripMenuItem.AutoSize = False
        Me.MToolStripMenuItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.MToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MToolStripTextBox0, Me.MToolStripTextBox, Me.ToolStripSeparator1, Me.MToolStripTextBox1, Me.MPToolStripBox, Me.ToolStripSeparator2, Me.MToolStripTextBox2, Me.MDToolStripBox})
        Me.MToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MToolStripMenuItem.Name = "MToolStripMenuItem"
        Me.MToolStripMenuItem.Size = New System.Drawing.Size(66, 22)
        Me.MToolStripMenuItem.Text = "/4096"
        '
        'MToolStripTextBox0
        '
        Me.MToolStripTextBox0.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MToolStripTextBox0.Name = "MToolStripTextBox0"
        Me.MToolStripTextBox0.ReadOnly = True
        Me.MToolStripTextBox0.Size = New System.Drawing.Size(121, 21)
        Me.MToolStripTextBox0.Text = "Set Total M@ Divide"
        Me.MToolStripTextBox0.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MToolStripTextBox
        '
        Me.MToolStripTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MToolStripTextBox.MaxLength = 6
        Me.MToolStripTextBox.Name = "MToolStripTextBox"
        Me.MToolStripTextBox.Size = New System.Drawing.Size(121, 21)
        Me.MToolStripTextBox.Text = "/ 32"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(178, 6)
        '
        'MToolStripTextBox1
        '
        Me.MToolStripTextBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MToolStripTextBox1.Name = "MToolStripTextBox1"
        Me.MToolStripTextBox1.ReadOnly = True
        Me.MToolStripTextBox1.Size = New System.Drawing.Size(121, 21)
        Me.MToolStripTextBox1.Text = "Set MP@ Divider"
        Me.MToolStripTextBox1.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MPToolStripBox
        '
        Me.MPToolStripBox.DropDownHeight = 121
        Me.MPToolStripBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MPToolStripBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MPToolStripBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MPToolStripBox.IntegralHeight = False
        Me.MPToolStripBox.Items.AddRange(New Object() {"MP = /1", "/2"})
        Me.MPToolStripBox.MaxDropDownItems = 7
        Me.MPToolStripBox.Name = "MPToolStripBox"
        Me.MPToolStripBox.Size = New System.Drawing.Size(121, 23)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(178, 6)
        '
        'MToolStripTextBox2
        '
        Me.MToolStripTextBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MToolStripTextBox2.Name = "MToolStripTextBox2"
        Me.MToolStripTextBox2.ReadOnly = True
        Me.MToolStripTextBox2.Size = New System.Drawing.Size(121, 21)
        Me.MToolStripTextBox2.Text = "Set MD@ Divider"
        Me.MToolStripTextBox2.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'MDToolStripBox
        '
        Me.MDToolStripBox.DropDownHeight = 121
        Me.MDToolStripBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MDToolStripBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MDToolStripBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDToolStripBox.IntegralHeight = False
        Me.MDToolStripBox.Items.AddRange(New Object() {"MD = /2", "/4"})
        Me.MDToolStripBox.MaxDropDownItems = 7
        Me.MDToolStripBox.Name = "MDToolStripBox"
        Me.MDToolStripBox.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.MDToolStripBox.Size = New System.Drawing.Size(121, 23)
        '
        'MPanel
        '
        Me.MPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MPanel.Controls.Add(Me.MMenuStrip)
        Me.MPanel.Location = New System.Drawing.Point(134, 10)
        Me.MPanel.Margin = New System.Windows.Forms.Padding(1)
        Me.MPanel.MinimumSize = New System.Drawing.Size(20, 20)
        Me.MPanel.Name = "MPanel"
        Me.MPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.MPanel.Size = New System.Drawing.Size(68, 26)
        Me.MPanel.TabIndex = 265
        '
        'PDMenuStrip
        '
        Me.PDMenuStrip.AutoSize = False
        Me.PDMenuStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.PDMenuStrip.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDMenuStrip.GripMargin = New System.Windows.Forms.Padding(0)
        Me.PDMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PDToolStripMenuItem})
        Me.PDMenuStrip.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.PDMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.PDMenuStrip.MdiWindowListItem = Me.PDToolStripMenuItem
        Me.PDMenuStrip.MinimumSize = New System.Drawing.Size(24, 20)
        Me.PDMenuStrip.Name = "PDMenuStrip"
        Me.PDMenuStrip.Padding = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.PDMenuStrip.Size = New System.Drawing.Size(66, 24)
        Me.PDMenuStrip.TabIndex = 267
        Me.PDMenuStrip.Tag = ""
        '
        'PDToolStripMenuItem
        '
        Me.PDToolStripMenuItem.AutoSize = False
        Me.PDToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.PDToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PDToolStripTextBox, Me.PDToolStripMenuItem0, Me.PDToolStripMenuItem1, Me.PDToolStripMenuItem2, Me.PDToolStripMenuItem3})
        Me.PDToolStripMenuItem.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PDToolStripMenuItem.Name = "PDToolStripMenuItem"
        Me.PDToolStripMenuItem.Padding = New System.Windows.Forms.Padding(0)
        Me.PDToolStripMenuItem.Size = New System.Drawing.Size(66, 22)
        Me.PDToolStripMenuItem.Text = "0:Norm"
        '
        'PDToolStripTextBox
        '
        Me.PDToolStripTextBox.AutoSize = False
        Me.PDToolStripTextBox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PDToolStripTextBox.Name = "PDToolStripTextBox"
        Me.PDToolStripTextBox.ReadOnly = True
        Me.PDToolStripTextBox.Size = New System.Drawing.Size(130, 21)
        Me.PDToolStripTextBox.Text = "Set PD@"
        Me.PDToolStripTextBox.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PDToolStripMenuItem0
        '
        Me.PDToolStripMenuItem0.Name = "PDToolStripMenuItem0"
        Me.PDToolStripMenuItem0.Size = New System.Drawing.Size(190, 22)
        Me.PDToolStripMenuItem0.Text = "Normal"
        '
        'PDToolStripMenuItem1
        '
        Me.PDToolStripMenuItem1.Name = "PDToolStripMenuItem1"
        Me.PDToolStripMenuItem1.Size = New System.Drawing.Size(190, 22)
        Me.PDToolStripMenuItem1.Text = "MUTE"
        '
        'PDToolStripMenuItem2
        '
        Me.PDToolStripMenuItem2.Name = "PDToolStripMenuItem2"
        Me.PDToolStripMenuItem2.Size = New System.Drawing.Size(190, 22)
        Me.PDToolStripMenuItem2.Text = "POWERDOWN Divs"
        '
        'PDToolStripMenuItem3
        '
        Me.PDToolStripMenuItem3.Name = "PDToolStripMenuItem3"
        Me.PDToolStripMenuItem3.Size = New System.Drawing.Size(190, 22)
        Me.PDToolStripMenuItem3.Text = "POWERDOWN All"
        '
        'PDPanel
        '
        Me.PDPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PDPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PDPanel.Controls.Add(Me.PDMenuStrip)
        Me.PDPanel.Location = New System.Drawing.Point(134, 34)
        Me.PDPanel.Margin = New System.Windows.Forms.Padding(1)
        Me.PDPanel.MinimumSize = New System.Drawing.Size(20, 20)
        Me.PDPanel.Name = "PDPanel"
        Me.PDPanel.Padding = New System.Windows.Forms.Padding(1)
        Me.PDPanel.Size = New System.Drawing.Size(68, 26)
        Me.PDPanel.TabIndex = 268
        '
        'OutputStrip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PDPanel)
        Me.Controls.Add(Me.MPanel)
        Me.Controls.Add(Me.OINVBox)
        Me.Controls.Add(Me.OutLabel)
        Me.Controls.Add(Me.DDELLabel)
        Me.Controls.Add(Me.ADELLabel)
        Me.Controls.Add(Me.ADELBox)
        Me.Controls.Add(Me.Label91)
        Me.Controls.Add(Me.FoutBox)
        Me.Controls.Add(Me.OINVLabel)
        Me.Controls.Add(Me.DDELBox)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "OutputStrip"
        Me.Size = New System.Drawing.Size(564, 148)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.MODEPanel.ResumeLayout(False)
        Me.MODEMenuStrip.ResumeLayout(False)
        Me.MODEMenuStrip.PerformLayout()
        Me.MMenuStrip.ResumeLayout(False)
        Me.MMenuStrip.PerformLayout()
        Me.MPanel.ResumeLayout(False)
        Me.PDMenuStrip.ResumeLayout(False)
        Me.PDMenuStrip.PerformLayout()
        Me.PDPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DDELBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents OINVBox As System.Windows.Forms.CheckBox
    Friend WithEvents SRQENBox As System.Windows.Forms.CheckBox
    Friend WithEvents OINVLabel As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents FoutBox As System.Windows.Forms.TextBox
    Friend WithEvents LineShape2 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape4 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape3 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents ADELBox As System.Windows.Forms.ComboBox
    Friend WithEvents ADELLabel As System.Windows.Forms.Label
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents DDELLabel As System.Windows.Forms.Label
    Friend WithEvents LineShape5 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents OutLabel As System.Windows.Forms.Label
    Friend WithEvents MMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MPToolStripBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MDToolStripBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents MToolStripTextBox0 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MODEMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MODEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODEToolStripMenuItem0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODEToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODEToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODEToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MODEPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MToolStripTextBox2 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents MPanel As System.Windows.Forms.Panel
    Friend WithEvents PDMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents PDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDToolStripMenuItem0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDPanel As System.Windows.Forms.Panel
    Friend WithEvents MODEToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents OvalShape1 As Microsoft.VisualBasic.PowerPacks.OvalShape
    Friend WithEvents LineShape7 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents LineShape6 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents PDToolStripTextBox As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
End Class
